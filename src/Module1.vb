''' <summary>
''' Downloads, file names, the page check of Button2 and the search encoding of Button16.
''' </summary>
Module Module1

    ''' <summary>
    ''' Saves what the address serves to the path, making the folder if it is missing. A failed
    ''' download is skipped, so a caller's loop goes on with the next image.
    ''' </summary>
    Public Sub DownloadFile(ByVal url As String, ByVal path As String)
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            Using wc As New Net.WebClient
                wc.DownloadFile(url, path)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''去掉文件名不能含有的字符
    Public Function SanitizeFileName(ByVal name As String) As String
        For Each c As Char In "\/:*?""<>|" & New String(IO.Path.GetInvalidFileNameChars())
            name = Replace(name, c, "")
        Next
        Return name
    End Function

    ''' <summary>
    ''' 1 for a Tmall product page, 0 for a 1688 product page, 5 for a JD product page, -1 otherwise.
    ''' </summary>
    Public Function getFangWenPage(ByVal url As String) As Integer
        If url.IndexOf("detail.tmall.com") <> -1 Then
            Return 1
        ElseIf url.IndexOf("detail.1688.com") <> -1 Then
            Return 0
        ElseIf url.IndexOf("item.jd.com") <> -1 Then
            Return 5
        End If
        Return -1
    End Function

    ''UTF-8 URL编码
    Public Function URLEncode1(ByVal str As String) As String
        Return Uri.EscapeDataString(str)
    End Function
End Module
