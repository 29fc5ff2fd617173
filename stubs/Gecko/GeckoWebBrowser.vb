' Stand-in for GeckoFx's browser control (no browser engine): it loads an address with the
' machine's own networking, parses the page with AngleSharp, keeps the history and raises the
' events that the program handles. It renders no page: it paints the page's title and address.

''' <summary>
''' Stand-in for GeckoFx's start-up call; there is no engine to start.
''' </summary>
Public NotInheritable Class Xpcom
    Public Shared Sub Initialize(ByVal binDirectory As String)
    End Sub
End Class

Public Class DomEventArgs
    Inherits EventArgs
End Class

Public Class GeckoCreateWindowEventArgs
    Inherits EventArgs
    Public Property Uri As String
    Public Property Cancel As Boolean
End Class

Public Class GeckoWebBrowser
    Inherits Control

    Public Event DOMContentLoaded As EventHandler(Of DomEventArgs)
    Public Event CreateWindow As EventHandler(Of GeckoCreateWindowEventArgs)

    Public Property FrameEventsPropagateToMainWindow As Boolean
    Public Property UseHttpActivityObserver As Boolean
    Public Property Url As Uri
    Public Property Document As GeckoDomDocument

    Private ReadOnly history As New List(Of Uri)
    Private place As Integer = -1
    Private pending As Uri
    ' The page loads on the next tick of the message loop, so a caller sees IsBusy and may Stop.
    Private WithEvents loader As New Timer With {.Interval = 1}

    Public ReadOnly Property IsBusy As Boolean
        Get
            Return loader.Enabled
        End Get
    End Property

    ''' <summary>
    ''' Loads the address; one with no scheme, such as www.baidu.com, is taken as http.
    ''' </summary>
    Public Sub Navigate(ByVal address As String)
        Dim target As Uri = Nothing
        If Not Uri.TryCreate(address, UriKind.Absolute, target) Then target = New Uri("http://" & address)
        history.RemoveRange(place + 1, history.Count - place - 1)
        history.Add(target)
        place = history.Count - 1
        Load(target)
    End Sub

    Public Sub GoBack()
        If place > 0 Then place -= 1 : Load(history(place))
    End Sub

    Public Sub GoForward()
        If place < history.Count - 1 Then place += 1 : Load(history(place))
    End Sub

    Public Sub Reload()
        If place >= 0 Then Load(history(place))
    End Sub

    Public Sub [Stop]()
        loader.Stop()
    End Sub

    Private Sub Load(ByVal target As Uri)
        pending = target
        loader.Start()
    End Sub

    Private Sub loader_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles loader.Tick
        loader.Stop()
        Document = New GeckoDomDocument(Fetch(pending), Me)
        Url = pending
        Invalidate()
        RaiseEvent DOMContentLoaded(Me, New DomEventArgs)
    End Sub

    ''' <summary>
    ''' An address that cannot be loaded gives an empty page, as a browser's error page would.
    ''' </summary>
    Private Shared Function Fetch(ByVal target As Uri) As AngleSharp.Html.Dom.IHtmlDocument
        Dim page As New IO.MemoryStream
        Try
            If target.Scheme <> "about" Then
                Using res = Net.WebRequest.Create(target).GetResponse()
                    res.GetResponseStream().CopyTo(page)
                End Using
            End If
        Catch ex As Exception
            page = New IO.MemoryStream
        End Try
        page.Position = 0
        Return New AngleSharp.Html.Parser.HtmlParser().ParseDocument(page)
    End Function

    ''' <summary>
    ''' A link with target="_blank" asks the program for a new window; the browser itself stays.
    ''' </summary>
    Friend Sub OpenWindow(ByVal address As String)
        RaiseEvent CreateWindow(Me, New GeckoCreateWindowEventArgs With {.Uri = address})
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Document IsNot Nothing Then
            e.Graphics.DrawString(Document.Dom.Title & vbCrLf & Url.ToString, Font, Drawing.Brushes.Black, 4, 4)
        End If
    End Sub
End Class
