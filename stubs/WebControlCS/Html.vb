' Stand-in for WebControlCS's HtmlReader/HtmlWriter pairs, which turn pasted HTML (a text block)
' into clean, well-formed XHTML: the reader walks the HTML (parsed by HtmlAgilityPack) node by node,
' the writer copies each node with what it holds, leaving out scripts, styles, comments and Office
' markup, and with FilterOutput on keeps only the listed elements (others give just their content)
' and attributes. HtmlWriter and HtmlWriter1 keep the formatting (bold, font, borders...);
' HtmlWriter2 keeps only the structure (paragraphs, lists, tables) and the text.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports HtmlAgilityPack

Namespace Global.WebControlCS

    Public Class HtmlReader
        Private ReadOnly doc As New HtmlDocument()
        Private started As Boolean
        Friend Current As HtmlNode

        Public Sub New(ByVal html As String)
            doc.OptionFixNestedTags = True
            doc.LoadHtml(html)
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return started AndAlso Current Is Nothing
            End Get
        End Property

        ' Moves to the next node in document order (to the first one on the first call).
        Public Function Read() As Boolean
            If Not started Then
                started = True
                Current = doc.DocumentNode.FirstChild
            ElseIf Current IsNot Nothing Then
                If Current.HasChildNodes Then Current = Current.FirstChild Else Skip()
            End If
            Return Current IsNot Nothing
        End Function

        ' Moves past the current node and all it holds.
        Friend Sub Skip()
            Dim n As HtmlNode = Current
            While n IsNot Nothing AndAlso n.NextSibling Is Nothing
                n = n.ParentNode
            End While
            Current = If(n Is Nothing, Nothing, n.NextSibling)
        End Sub
    End Class

    Public Class HtmlReader1
        Inherits HtmlReader
        Public Sub New(ByVal html As String)
            MyBase.New(html)
        End Sub
    End Class

    Public Class HtmlReader2
        Inherits HtmlReader
        Public Sub New(ByVal html As String)
            MyBase.New(html)
        End Sub
    End Class

    Public Class HtmlWriter
        Private Shared ReadOnly Dropped As New HashSet(Of String)(Split("script style head title meta link xml object embed iframe noscript"))
        Private Shared ReadOnly Void As New HashSet(Of String)(Split("br hr img col input area base wbr"))
        Private Shared ReadOnly FormatElements As New HashSet(Of String)(Split("html body div span p br hr b strong i em u s strike sub sup font small big center blockquote pre h1 h2 h3 h4 h5 h6 ul ol li dl dt dd table thead tbody tfoot tr td th caption col colgroup"))
        Private Shared ReadOnly FormatAttributes As New HashSet(Of String)(Split("align valign colspan rowspan width height border cellpadding cellspacing style color face size bgcolor"))
        Private ReadOnly w As XmlWriter

        ' On: only the listed elements and attributes are kept. Off: any well-formed ones.
        Public Property FilterOutput As Boolean

        Public Sub New(ByVal output As StringBuilder)
            w = XmlWriter.Create(output, New XmlWriterSettings With {.OmitXmlDeclaration = True, .ConformanceLevel = ConformanceLevel.Fragment})
        End Sub

        Protected Overridable ReadOnly Property Elements As HashSet(Of String)
            Get
                Return FormatElements
            End Get
        End Property

        Protected Overridable ReadOnly Property Attributes As HashSet(Of String)
            Get
                Return FormatAttributes
            End Get
        End Property

        ' Writes the reader's node with all it holds and moves the reader past it.
        Public Sub WriteNode(ByVal reader As HtmlReader, ByVal defattr As Boolean)
            Write(reader.Current)
            reader.Skip()
            w.Flush()
        End Sub

        Private Sub Write(ByVal node As HtmlNode)
            If node.NodeType = HtmlNodeType.Text Then
                w.WriteString(HtmlEntity.DeEntitize(CType(node, HtmlTextNode).Text))
                Return
            ElseIf node.NodeType <> HtmlNodeType.Element Then
                Return
            End If
            Dim name As String = node.Name.ToLowerInvariant()
            If Dropped.Contains(name) Then Return
            Dim keep As Boolean = Regex.IsMatch(name, "^[a-z][a-z0-9]*$") AndAlso (Not FilterOutput OrElse Elements.Contains(name))
            If keep Then
                w.WriteStartElement(name)
                Dim written As New HashSet(Of String)
                For Each a As HtmlAttribute In node.Attributes
                    Dim an As String = a.Name.ToLowerInvariant()
                    If Regex.IsMatch(an, "^[a-z][a-z0-9_-]*$") AndAlso Not an.StartsWith("on") AndAlso (Not FilterOutput OrElse Attributes.Contains(an)) AndAlso written.Add(an) Then
                        w.WriteAttributeString(an, HtmlEntity.DeEntitize(a.Value))
                    End If
                Next
            End If
            For Each c As HtmlNode In node.ChildNodes
                Write(c)
            Next
            If keep Then
                If Void.Contains(name) Then w.WriteEndElement() Else w.WriteFullEndElement()
            End If
        End Sub
    End Class

    Public Class HtmlWriter1
        Inherits HtmlWriter
        Public Sub New(ByVal output As StringBuilder)
            MyBase.New(output)
        End Sub
    End Class

    Public Class HtmlWriter2
        Inherits HtmlWriter
        Private Shared ReadOnly PlainElements As New HashSet(Of String)(Split("html body div p br ul ol li dl dt dd table thead tbody tfoot tr td th caption"))
        Private Shared ReadOnly PlainAttributes As New HashSet(Of String)(Split("colspan rowspan"))

        Public Sub New(ByVal output As StringBuilder)
            MyBase.New(output)
        End Sub

        Protected Overrides ReadOnly Property Elements As HashSet(Of String)
            Get
                Return PlainElements
            End Get
        End Property

        Protected Overrides ReadOnly Property Attributes As HashSet(Of String)
            Get
                Return PlainAttributes
            End Get
        End Property
    End Class

End Namespace
