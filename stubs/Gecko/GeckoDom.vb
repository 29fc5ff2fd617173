' Stand-in for GeckoFx's DOM classes: thin wrappers over an AngleSharp document, with the members
' that the program reads.

Public Class GeckoNode
    Friend ReadOnly Dom As INode
    Friend ReadOnly Browser As GeckoWebBrowser

    Friend Sub New(ByVal dom As INode, ByVal browser As GeckoWebBrowser)
        Me.Dom = dom
        Me.Browser = browser
    End Sub

    Public ReadOnly Property TextContent As String
        Get
            Return Dom.TextContent
        End Get
    End Property

    Public ReadOnly Property Parent As GeckoNode
        Get
            Return Wrap(Dom.Parent, Browser)
        End Get
    End Property

    Friend Shared Function Wrap(ByVal dom As INode, ByVal browser As GeckoWebBrowser) As GeckoNode
        If dom Is Nothing Then Return Nothing
        If TypeOf dom Is IElement Then Return New GeckoHtmlElement(dom, browser)
        Return New GeckoNode(dom, browser)
    End Function

    Friend Shared Function List(ByVal elements As IEnumerable(Of IElement), ByVal browser As GeckoWebBrowser) As List(Of GeckoHtmlElement)
        Return elements.Select(Function(el) New GeckoHtmlElement(el, browser)).ToList()
    End Function
End Class

Public Class GeckoElement
    Inherits GeckoNode

    Friend Sub New(ByVal dom As INode, ByVal browser As GeckoWebBrowser)
        MyBase.New(dom, browser)
    End Sub

    Public Function GetAttribute(ByVal name As String) As String
        Return CType(Dom, IElement).GetAttribute(name)
    End Function

    Public Function GetElementsByTagName(ByVal name As String) As List(Of GeckoHtmlElement)
        Return List(CType(Dom, IElement).GetElementsByTagName(name), Browser)
    End Function
End Class

Public Class GeckoHtmlElement
    Inherits GeckoElement

    Friend Sub New(ByVal dom As INode, ByVal browser As GeckoWebBrowser)
        MyBase.New(dom, browser)
    End Sub

    Public ReadOnly Property OuterHtml As String
        Get
            Return CType(Dom, IElement).OuterHtml
        End Get
    End Property

    Public ReadOnly Property InnerHtml As String
        Get
            Return CType(Dom, IElement).InnerHtml
        End Get
    End Property

    ''' <summary>
    ''' Follows a link's href, resolved against the page; a "javascript:" href does nothing.
    ''' </summary>
    Public Sub Click()
        ' This stub's Click only follows the href: it raises no click event, so no onclick handler
        ' or other script on the page runs, unlike GeckoFx, where Click has the engine dispatch a
        ' real click to the element.
        Dim href As String = GetAttribute("href")
        If href Is Nothing OrElse href.StartsWith("javascript:") Then Return
        Dim target As New Uri(Browser.Url, href)
        If GetAttribute("target") = "_blank" Then
            Browser.OpenWindow(target.ToString)
        Else
            Browser.Navigate(target.ToString)
        End If
    End Sub
End Class

Public Class GeckoDomDocument
    Implements IDisposable

    Friend ReadOnly Dom As AngleSharp.Html.Dom.IHtmlDocument
    Private ReadOnly Browser As GeckoWebBrowser

    Friend Sub New(ByVal dom As AngleSharp.Html.Dom.IHtmlDocument, ByVal browser As GeckoWebBrowser)
        Me.Dom = dom
        Me.Browser = browser
    End Sub

    Public Function GetElementById(ByVal id As String) As GeckoHtmlElement
        Return GeckoNode.Wrap(Dom.GetElementById(id), Browser)
    End Function

    Public Function GetElementsByTagName(ByVal name As String) As List(Of GeckoHtmlElement)
        Return GeckoNode.List(Dom.GetElementsByTagName(name), Browser)
    End Function

    Public ReadOnly Property Images As List(Of GeckoHtmlElement)
        Get
            Return GeckoNode.List(Dom.Images, Browser)
        End Get
    End Property

    Public ReadOnly Property Body As GeckoHtmlElement
        Get
            Return GeckoNode.Wrap(Dom.Body, Browser)
        End Get
    End Property

    Public ReadOnly Property Head As GeckoHtmlElement
        Get
            Return GeckoNode.Wrap(Dom.Head, Browser)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Dom.Dispose()
    End Sub
End Class
