' Stand-in for Internet Explorer's COM interop (mshtml): a page parsed with HtmlAgilityPack,
' with only the members that GoogleRankChecker calls.
Imports System.Collections.Generic
Imports HtmlAgilityPack

Namespace mshtml

    Public Class HTMLDocument
        Private ReadOnly sUrl As String
        Private ReadOnly oPage As New HtmlAgilityPack.HtmlDocument

        Friend Sub New(ByVal URL As String, ByVal Html As String)
            sUrl = URL
            oPage.LoadHtml(Html)
        End Sub

        Public ReadOnly Property url() As String
            Get
                Return sUrl
            End Get
        End Property

        Public Function getElementById(ByVal v As String) As Object
            Dim oNode As HtmlNode = oPage.GetElementbyId(v)
            If oNode Is Nothing Then Return Nothing
            Return HTMLGenericElement.Wrap(oNode, sUrl)
        End Function
    End Class

    Public Class HTMLGenericElement
        Protected ReadOnly oNode As HtmlNode
        Protected ReadOnly sPageUrl As String

        Friend Sub New(ByVal Node As HtmlNode, ByVal PageUrl As String)
            oNode = Node
            sPageUrl = PageUrl
        End Sub

        ''' <summary>
        ''' Only div, li and a get their own classes here; every other tag becomes an
        ''' HTMLGenericElement, whereas mshtml gives each tag its own element class.
        ''' </summary>
        Friend Shared Function Wrap(ByVal Node As HtmlNode, ByVal PageUrl As String) As HTMLGenericElement
            Select Case Node.Name.ToLower
                Case "div"
                    Return New HTMLDivElement(Node, PageUrl)
                Case "li"
                    Return New HTMLLIElement(Node, PageUrl)
                Case "a"
                    Return New HTMLAnchorElement(Node, PageUrl)
                Case Else
                    Return New HTMLGenericElement(Node, PageUrl)
            End Select
        End Function

        ''' <summary>
        ''' Fills a List once at call time, whereas mshtml returns a live collection that follows
        ''' later changes to the page.
        ''' </summary>
        Public Function getElementsByTagName(ByVal v As String) As System.Collections.IEnumerable
            Dim oElements As New List(Of HTMLGenericElement)
            For Each oChild As HtmlNode In oNode.Descendants(v.ToLower)
                oElements.Add(Wrap(oChild, sPageUrl))
            Next
            Return oElements
        End Function
    End Class

    Public Class HTMLDivElement
        Inherits HTMLGenericElement
        Friend Sub New(ByVal Node As HtmlNode, ByVal PageUrl As String)
            MyBase.New(Node, PageUrl)
        End Sub
    End Class

    Public Class HTMLLIElement
        Inherits HTMLGenericElement
        Friend Sub New(ByVal Node As HtmlNode, ByVal PageUrl As String)
            MyBase.New(Node, PageUrl)
        End Sub
    End Class

    Public Class HTMLAnchorElement
        Inherits HTMLGenericElement
        Friend Sub New(ByVal Node As HtmlNode, ByVal PageUrl As String)
            MyBase.New(Node, PageUrl)
        End Sub

        Public ReadOnly Property href() As String
            Get
                Dim sHref As String = HtmlEntity.DeEntitize(oNode.GetAttributeValue("href", ""))
                Return New Uri(New Uri(sPageUrl), sHref).ToString
            End Get
        End Property
    End Class

End Namespace
