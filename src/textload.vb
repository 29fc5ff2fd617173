''' <summary>
''' Text helpers: the regular-expression filters and the UTF-8 text files under txtini\.
''' </summary>
Module textload

    ''' <summary>
    ''' Filters the text by mode: 10 drops spaces, tabs and line breaks (ChrW(160) stays), 1 keeps
    ''' only the Chinese characters, 8 keeps only the digits. Any other mode returns the text as is.
    ''' </summary>
    Public Function RegExpStr(ByVal str As String, ByVal mode As Integer) As String
        Select Case mode
            Case 10
                Return Text.RegularExpressions.Regex.Replace(str, "[ \t\r\n]", "")
            Case 1
                Return Text.RegularExpressions.Regex.Replace(str, "[^\u4e00-\u9fa5]", "")
            Case 8
                Return Text.RegularExpressions.Regex.Replace(str, "[^0-9]", "")
        End Select
        Return str
    End Function

    ''' <summary>
    ''' Replaces the markup in the text, tags and character entities, with th.
    ''' </summary>
    Public Function zufuchuli(ByVal str As String, ByVal th As String) As String
        Return Text.RegularExpressions.Regex.Replace(str, "<[^>]*>|&#?\w+;", th)
    End Function

    ''追加一行文本
    Public Sub ZhuiJiaSingle(ByVal path As String, ByVal str As String)
        IO.File.AppendAllText(path, str & vbCrLf, Text.Encoding.UTF8)
    End Sub

    ''读取文本的所有行
    Public Function DuWenBen(ByVal path As String) As String()
        Return IO.File.ReadAllLines(path, Text.Encoding.UTF8)
    End Function
End Module
