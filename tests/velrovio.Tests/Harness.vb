Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("Form1")>
Public Class Form1Collection
    Implements ICollectionFixture(Of Cleanup)
End Class

''' <summary>Removes what the tests left beside Application.StartupPath once they have all run.</summary>
Public Class Cleanup
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each folder In {"\txtini", "\image"}
            If IO.Directory.Exists(Application.StartupPath & folder) Then IO.Directory.Delete(Application.StartupPath & folder, True)
        Next
    End Sub
End Class

''' <summary>
''' One Form1 on its own UI thread, started as the program starts it, with the shipped txtini files
''' beside Application.StartupPath; and a loopback server that answers every http and https
''' address with the file data\host\path, or, for an image address, with the address itself.
''' </summary>
Public Class Harness
    Implements IWebRequestCreate

    Public Shared ReadOnly Root As String = Application.StartupPath
    Public Shared ReadOnly Data As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    Public Shared ReadOnly Requested As New Concurrent.ConcurrentQueue(Of String)
    Public Shared Form As velrovio.Form1
    Private Shared Port As Integer

    Shared Sub New()
        IO.Directory.CreateDirectory(Root & "\txtini")
        For Each f In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "txtini"))
            IO.File.Copy(f, Root & "\txtini\" & IO.Path.GetFileName(f), True)
        Next
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim server As New Threading.Thread(Sub() Serve(listener)) With {.IsBackground = True}
        server.Start()
        WebRequest.RegisterPrefix("http://", New Harness)
        WebRequest.RegisterPrefix("https://", New Harness)
        Dim shown As New Threading.ManualResetEvent(False)
        ' The UI thread touches no shared member of this class while this constructor runs.
        Dim made As velrovio.Form1 = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           made = New velrovio.Form1
                                           AddHandler made.Shown, Sub() shown.Set()
                                           Application.Run(made)
                                       End Sub) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        shown.WaitOne()
        Form = made
    End Sub

    ''' <summary>Sends http and https addresses to the loopback server, as http.</summary>
    Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
        Return WebRequest.CreateDefault(New Uri("http://127.0.0.1:" & Port & "/" & uri.Host & uri.PathAndQuery))
    End Function

    Private Shared Sub Serve(ByVal listener As Sockets.TcpListener)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Try
                    stream.ReadTimeout = 5000
                    Dim reader As New IO.StreamReader(stream, Text.Encoding.ASCII)
                    Dim asked = reader.ReadLine().Split(" "c)(1).Substring(1)
                    Do While reader.ReadLine() <> ""
                    Loop
                    Requested.Enqueue(asked)
                    Dim path = Uri.UnescapeDataString(asked.Split("?"c)(0))
                    Dim file = IO.Path.Combine(Data, path)
                    Dim status = "200 OK"
                    Dim body As Byte() = {}
                    If IO.File.Exists(file) Then
                        body = IO.File.ReadAllBytes(file)
                    ElseIf Text.RegularExpressions.Regex.IsMatch(path, "\.(jpg|jpeg|gif)$") Then
                        body = Text.Encoding.UTF8.GetBytes(path)
                    Else
                        status = "404 Not Found"
                    End If
                    Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                Catch ex As Exception
                    ' A broken connection is reported and the server goes on with the next.
                    Console.WriteLine("SERVER " & ex.ToString)
                End Try
            End Using
        Loop
    End Sub

    Public Shared Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    Public Shared Sub Ui(ByVal a As Action)
        Form.Invoke(a)
    End Sub

    ''' <summary>Waits until no browser is loading.</summary>
    Public Shared Sub Settle()
        Threading.Thread.Sleep(50)
        Do While Ui(Function() Form.wb1.IsBusy Or Form.wb2.IsBusy Or Form.wb3.IsBusy Or Form.wb4.IsBusy)
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Loads the address of the loopback server's host in the browser.</summary>
    Public Shared Sub Load(ByVal wb As Gecko.GeckoWebBrowser, ByVal address As String)
        Ui(Sub() wb.Navigate(address))
        Settle()
    End Sub

    ''' <summary>Clicks without waiting, for a click that opens a dialog.</summary>
    Public Shared Sub Press(ByVal b As Button)
        Form.BeginInvoke(New Action(AddressOf b.PerformClick))
    End Sub

    ''' <summary>Waits for the dialog that a click opened.</summary>
    Public Shared Function Dialog() As Form
        For i = 1 To 1000
            Dim d = Ui(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot Form AndAlso f.Visible))
            If d IsNot Nothing Then Return d
            Threading.Thread.Sleep(20)
        Next
        Throw New TimeoutException("no dialog")
    End Function

    ''' <summary>Closes the message box that a click opened and gives its caption and text.</summary>
    Public Shared Function Message() As String
        Dim d = Dialog()
        Dim said = d.Text & ":" & CStr(d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d))
        Ui(Sub() d.AcceptButton.PerformClick())
        Return said
    End Function

    Public Shared Function ReadText(ByVal path As String) As String
        Return IO.File.ReadAllText(Root & path)
    End Function
End Class
