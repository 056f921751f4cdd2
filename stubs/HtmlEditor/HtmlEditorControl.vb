' Stand-in for Microsoft.ConsultingServices.HtmlEditor's HtmlEditorControl (an HTML editor over Internet
' Explorer's MSHTML, which Mono lacks): it holds the body's HTML (HtmlAgilityPack) and shows its text in a
' TextBox; a selection there maps back to the HTML it was shown from (SelectedHtml).
Imports System.Text
Imports HtmlAgilityPack

Namespace Microsoft.ConsultingServices.HtmlEditor

    Public Class HtmlEditorControl
        Inherits UserControl

        Private Shared ReadOnly BlockTags As String() = {"p", "div", "table", "tr", "li", "ul", "ol", "h1", "h2", "h3", "h4", "h5", "h6", "blockquote", "pre"}
        Private Shared ReadOnly TableParts As String() = {"table", "tbody", "thead", "tfoot", "tr"}
        Private ReadOnly _view As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .HideSelection = False}
        Private _body As New HtmlAgilityPack.HtmlDocument
        ''' <summary>Where each node's text lies in the shown text: start, end, end without trailing white space.</summary>
        Private ReadOnly _ranges As New Dictionary(Of HtmlNode, Integer())
        Private _shown As String = ""
        Private _showing As Boolean

        ''' <summary>
        ''' ToolbarDock and ToolbarVisible are only stored here, whereas the real control shows an
        ''' editing toolbar and places or hides it according to them.
        ''' </summary>
        Public Property ToolbarDock As DockStyle = DockStyle.Top
        Public Property ToolbarVisible As Boolean = True

        Public Sub New()
            Controls.Add(_view)
            AddHandler _view.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler _view.TextChanged, AddressOf View_TextChanged
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _view.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                _view.ReadOnly = value
            End Set
        End Property

        ''' <summary>The body's content; a whole document may be set, of which the body is kept.</summary>
        Public Property InnerHtml As String
            Get
                Return _body.DocumentNode.OuterHtml
            End Get
            Set(ByVal value As String)
                ShowHtml(value)
            End Set
        End Property

        Public Property BodyHtml As String
            Get
                Return "<body>" & InnerHtml & "</body>"
            End Get
            Set(ByVal value As String)
                ShowHtml(value)
            End Set
        End Property

        Public ReadOnly Property DocumentHtml As String
            Get
                Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head>" & BodyHtml & "</html>"
            End Get
        End Property

        Public Property InnerText As String
            Get
                Return _shown
            End Get
            Set(ByVal value As String)
                ShowHtml(Encode(value))
            End Set
        End Property

        Public ReadOnly Property SelectedText As String
            Get
                Return _view.SelectedText
            End Get
        End Property

        ''' <summary>The HTML of the selection: the selected parts of the nodes below the nearest node that
        ''' holds the whole selection (a table is kept whole around selected cells).</summary>
        Public ReadOnly Property SelectedHtml As String
            Get
                Dim s = _view.SelectionStart, e = s + _view.SelectedText.Length
                If e = s Then Return ""
                Dim c = _body.DocumentNode
                Do
                    Dim hits = c.ChildNodes.Where(Function(k) Intersects(k, s, e)).ToList
                    If hits.Count <> 1 OrElse hits(0).NodeType <> HtmlNodeType.Element Then Exit Do
                    Dim r = _ranges(hits(0))
                    If s <= r(0) AndAlso e >= r(2) Then Exit Do
                    c = hits(0)
                Loop
                If TableParts.Contains(c.Name) Then c = c.AncestorsAndSelf("table").First.ParentNode
                Return String.Concat(c.ChildNodes.Select(Function(k) Fragment(k, s, e)))
            End Get
        End Property

        ''' <summary>Selects the first occurrence of the text.</summary>
        Public Function FindFirst(ByVal text As String) As Boolean
            text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            Dim i = If(text = "", -1, _shown.IndexOf(text, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Return False
            _view.Select(i, text.Length)
            _view.ScrollToCaret()
            Return True
        End Function

        ''' <summary>Pastes the clipboard's HTML (the fragment of the HTML clipboard format) or text at the end of the body.</summary>
        Public Sub TextPaste()
            ' The pasted content is appended after the whole body here, whatever the selection,
            ' whereas the real control pastes at the caret and replaces any selection.
            If _view.ReadOnly Then Return
            Dim data = Clipboard.GetDataObject
            If data Is Nothing Then Return
            Dim html As String
            If data.GetDataPresent(DataFormats.Html) Then
                html = CStr(data.GetData(DataFormats.Html))
                Dim a = html.IndexOf("<!--StartFragment-->"), b = html.IndexOf("<!--EndFragment-->")
                If a >= 0 AndAlso b > a Then html = html.Substring(a + 20, b - a - 20)
            ElseIf data.GetDataPresent(DataFormats.Text) Then
                html = Encode(CStr(data.GetData(DataFormats.Text)))
            Else
                Return
            End If
            ShowHtml(InnerHtml & html)
        End Sub

        Private Shared Function Encode(ByVal text As String) As String
            Return System.Net.WebUtility.HtmlEncode(If(text, "")).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>")
        End Function

        Private Sub ShowHtml(ByVal html As String)
            Dim doc As New HtmlAgilityPack.HtmlDocument
            doc.LoadHtml(If(html, ""))
            Dim body = doc.DocumentNode.SelectSingleNode("//body")
            If body IsNot Nothing Then doc.LoadHtml(body.InnerHtml)
            _body = doc
            Render()
            _showing = True
            _view.Select(0, 0)
            _view.Text = _shown
            _showing = False
        End Sub

        ''' <summary>Typing replaces the HTML by the typed text.</summary>
        Private Sub View_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _showing Then Return
            ' Any keystroke here rebuilds the body as encoded plain text, so every tag and
            ' attribute is lost, whereas the real editor edits the document in place and keeps its
            ' markup.
            _body = New HtmlAgilityPack.HtmlDocument
            _body.LoadHtml(Encode(_view.Text))
            Render()
        End Sub

        Private Sub Render()
            _ranges.Clear()
            Dim sb As New StringBuilder
            Walk(_body.DocumentNode, sb)
            _shown = sb.ToString.TrimEnd(ChrW(13), ChrW(10))
        End Sub

        Private Sub Walk(ByVal n As HtmlNode, ByVal sb As StringBuilder)
            Dim block = BlockTags.Contains(n.Name)
            If block AndAlso sb.Length > 0 AndAlso sb(sb.Length - 1) <> vbLf AndAlso sb(sb.Length - 1) <> vbTab Then sb.Append(vbCrLf)
            Dim start = sb.Length
            Select Case n.NodeType
                Case HtmlNodeType.Text
                    Dim t = System.Text.RegularExpressions.Regex.Replace(HtmlEntity.DeEntitize(n.InnerText), "\s+", " ")
                    If sb.Length = 0 OrElse sb(sb.Length - 1) = vbLf OrElse sb(sb.Length - 1) = vbTab Then t = t.TrimStart
                    sb.Append(t)
                Case HtmlNodeType.Comment
                Case Else
                    If n.Name = "br" Then sb.Append(vbCrLf)
                    If {"head", "title", "style", "script"}.Contains(n.Name) Then Exit Select
                    For Each c In n.ChildNodes
                        Walk(c, sb)
                    Next
                    If block AndAlso sb.Length > 0 AndAlso sb(sb.Length - 1) <> vbLf Then sb.Append(vbCrLf)
                    If n.Name = "td" OrElse n.Name = "th" Then
                        Do While sb.Length > start AndAlso sb(sb.Length - 1) = vbLf
                            sb.Length -= 2
                        Loop
                        If n.ParentNode.ChildNodes.Last(Function(k) k.Name = "td" OrElse k.Name = "th") IsNot n Then sb.Append(vbTab)
                    End If
            End Select
            Dim last = sb.Length
            Do While last > start AndAlso Char.IsWhiteSpace(sb(last - 1))
                last -= 1
            Loop
            _ranges(n) = {start, sb.Length, last}
        End Sub

        Private Function Intersects(ByVal n As HtmlNode, ByVal s As Integer, ByVal e As Integer) As Boolean
            Dim r As Integer() = Nothing
            Return _ranges.TryGetValue(n, r) AndAlso r(0) < e AndAlso r(1) > s
        End Function

        Private Function Fragment(ByVal n As HtmlNode, ByVal s As Integer, ByVal e As Integer) As String
            If Not Intersects(n, s, e) Then Return ""
            Dim r = _ranges(n)
            If n.NodeType = HtmlNodeType.Text Then
                Dim a = Math.Max(s, r(0)), b = Math.Min(e, r(1))
                Return System.Net.WebUtility.HtmlEncode(_shown.Substring(a, b - a))
            End If
            Dim inner = String.Concat(n.ChildNodes.Select(Function(k) Fragment(k, s, e)))
            If n.NodeType <> HtmlNodeType.Element Then Return inner
            Dim attrs = String.Concat(n.Attributes.Select(Function(a) " " & a.Name & "=""" & a.Value & """"))
            Return "<" & n.Name & attrs & ">" & inner & If(HtmlNode.IsEmptyElement(n.Name), "", "</" & n.Name & ">")
        End Function

    End Class

End Namespace
