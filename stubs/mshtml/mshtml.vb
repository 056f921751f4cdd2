' Stand-in for the mshtml interop library (the document model of Internet Explorer's browser control):
' the document, element, input/form and collection types that frm_auditor reads, over HtmlAgilityPack
' nodes. A form's submit hands its fields to the browser (AxSHDocVw.AxWebBrowser) through Navigator.
Imports HtmlAgilityPack

Namespace mshtml

    Public Interface IHTMLElement
        ReadOnly Property all As IHTMLElementCollection
        ReadOnly Property innerText As String
    End Interface

    Public Interface IHTMLInputElement
        ReadOnly Property form As IHTMLFormElement
        Property value As String
    End Interface

    Public Interface IHTMLFormElement
        Function item(ByVal name As Object) As Object
        Sub submit()
    End Interface

    Public Interface IHTMLElementCollection
        Inherits IEnumerable
        Default ReadOnly Property item(ByVal index As Object) As Object
    End Interface

    ''' <summary>The page the browser shows; loading a new page replaces its content in place.</summary>
    Public Class HTMLDocument
        Friend Doc As New HtmlAgilityPack.HtmlDocument
        Public Property url As String = "about:blank"
        ''' <summary>Set by the browser: loads (url, method, url-encoded form data).</summary>
        Public Navigator As Action(Of String, String, String)

        Public Sub Load(ByVal html As String, ByVal pageUrl As String)
            HtmlNode.ElementsFlags.Remove("form")
            Doc = New HtmlAgilityPack.HtmlDocument
            Doc.LoadHtml(html)
            url = pageUrl
        End Sub

        Public ReadOnly Property title As String
            Get
                Dim t = Doc.DocumentNode.SelectSingleNode("//title")
                Return If(t Is Nothing, "", HtmlEntity.DeEntitize(t.InnerText).Trim)
            End Get
        End Property

        Public ReadOnly Property all As IHTMLElementCollection
            Get
                Return New HTMLElementCollection(Doc.DocumentNode.Descendants(), Me)
            End Get
        End Property

        Public Function getElementsByTagName(ByVal v As String) As IHTMLElementCollection
            Return New HTMLElementCollection(Doc.DocumentNode.Descendants(v.ToLower), Me)
        End Function
    End Class

    Public Class HTMLElementCollection
        Implements IHTMLElementCollection
        Private ReadOnly _items As List(Of HTMLElementClass)

        Public Sub New(ByVal nodes As IEnumerable(Of HtmlNode), ByVal doc As HTMLDocument)
            _items = nodes.Where(Function(n) n.NodeType = HtmlNodeType.Element).Select(Function(n) New HTMLElementClass(n, doc)).ToList
        End Sub

        ''' <summary>By position, or by id/name; Nothing when there is no such element.</summary>
        Default Public ReadOnly Property item(ByVal index As Object) As Object Implements IHTMLElementCollection.item
            Get
                If TypeOf index Is String Then
                    ' A name shared by several elements gives only the first match here; the real
                    ' mshtml collection returns a collection of all of them in that case.
                    Return _items.FirstOrDefault(Function(e) e.Node.GetAttributeValue("id", "") = index OrElse e.Node.GetAttributeValue("name", "") = index)
                End If
                Dim i As Integer = CInt(index)
                Return If(i >= 0 AndAlso i < _items.Count, _items(i), Nothing)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator
        End Function
    End Class

    ''' <summary>Any element of the page; it answers as an input or a form element too.</summary>
    Public Class HTMLElementClass
        Implements IHTMLElement, IHTMLInputElement, IHTMLFormElement
        Friend ReadOnly Node As HtmlNode
        Private ReadOnly _doc As HTMLDocument

        Public Sub New(ByVal node As HtmlNode, ByVal doc As HTMLDocument)
            Me.Node = node
            _doc = doc
        End Sub

        Public ReadOnly Property all As IHTMLElementCollection Implements IHTMLElement.all
            Get
                Return New HTMLElementCollection(Node.Descendants(), _doc)
            End Get
        End Property

        Public ReadOnly Property innerText As String Implements IHTMLElement.innerText
            Get
                ' This is the raw node text, with script and style content and source whitespace
                ' kept; mshtml's innerText gives the rendered text instead.
                Return HtmlEntity.DeEntitize(Node.InnerText)
            End Get
        End Property

        Public Property value As String Implements IHTMLInputElement.value
            Get
                Select Case Node.Name
                    Case "textarea"
                        Return HtmlEntity.DeEntitize(Node.InnerText)
                    Case "select"
                        Dim opt = If(Node.Descendants("option").FirstOrDefault(Function(o) o.Attributes.Contains("selected")), Node.Descendants("option").FirstOrDefault)
                        If opt Is Nothing Then Return ""
                        Return HtmlEntity.DeEntitize(opt.GetAttributeValue("value", opt.InnerText))
                    Case Else
                        Return HtmlEntity.DeEntitize(Node.GetAttributeValue("value", ""))
                End Select
            End Get
            Set(ByVal v As String)
                If Node.Name = "textarea" Then
                    Node.InnerHtml = System.Net.WebUtility.HtmlEncode(v)
                Else
                    Node.SetAttributeValue("value", System.Net.WebUtility.HtmlEncode(v))
                End If
            End Set
        End Property

        Public ReadOnly Property form As IHTMLFormElement Implements IHTMLInputElement.form
            Get
                Dim f = Node.Ancestors("form").FirstOrDefault
                Return If(f Is Nothing, Nothing, New HTMLElementClass(f, _doc))
            End Get
        End Property

        ''' <summary>The form's control with this name or id.</summary>
        Public Function item(ByVal name As Object) As Object Implements IHTMLFormElement.item
            Dim fields = Node.Descendants().Where(Function(n) n.Name = "input" OrElse n.Name = "select" OrElse n.Name = "textarea")
            Return New HTMLElementCollection(fields, _doc).item(CStr(name))
        End Function

        ''' <summary>Sends the form's successful controls to its action, as a browser does.</summary>
        Public Sub submit() Implements IHTMLFormElement.submit
            Dim pairs As New List(Of String)
            For Each n In Node.Descendants().Where(Function(d) d.Name = "input" OrElse d.Name = "select" OrElse d.Name = "textarea")
                Dim name = HtmlEntity.DeEntitize(n.GetAttributeValue("name", ""))
                Dim type = n.GetAttributeValue("type", "text").ToLower
                If name = "" OrElse n.Attributes.Contains("disabled") OrElse {"submit", "button", "reset", "image", "file"}.Contains(type) Then Continue For
                If (type = "checkbox" OrElse type = "radio") AndAlso Not n.Attributes.Contains("checked") Then Continue For
                ' A checked checkbox or radio with no value attribute sends an empty value here,
                ' where a browser sends "on"; a multiple select sends one pair here, where a
                ' browser sends every selected option.
                pairs.Add(Uri.EscapeDataString(name) & "=" & Uri.EscapeDataString(New HTMLElementClass(n, _doc).value))
            Next
            Dim action = HtmlEntity.DeEntitize(Node.GetAttributeValue("action", ""))
            Dim target = If(action = "", _doc.url, New Uri(New Uri(_doc.url), action).ToString)
            _doc.Navigator(target, Node.GetAttributeValue("method", "get").ToLower, String.Join("&", pairs))
        End Sub
    End Class

End Namespace
