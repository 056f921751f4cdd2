' Stand-in for Microsoft Word's interop library (Microsoft.Office.Interop.Word), a host program: opens a
' .docx (a zip holding word/document.xml), turns its paragraphs and tables into HTML, copies it to the
' clipboard (HTML and text) and saves it as an HTML file. Binary .doc files are not read.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Xml.Linq

Namespace Microsoft.Office.Interop.Word

    Public Enum WdSaveFormat
        wdFormatHTML = 8
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
    End Enum

    Public Class Application
        Public ReadOnly Property Documents As New Documents

        ''' <summary>
        ''' Quit does nothing in this stub, whereas Word's Quit closes the Word application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents
        ''' <summary>
        ''' ConfirmConversions, ReadOnly, Revert and Visible are all ignored here, whereas Word's
        ''' Open acts on each of them.
        ''' </summary>
        Public Function Open(ByVal FileName As Object, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                             Optional ByVal Revert As Object = Nothing, Optional ByVal Visible As Object = Nothing) As Document
            Return New Document(CStr(FileName))
        End Function
    End Class

    Public Class Document
        Private Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Friend ReadOnly Html As New StringBuilder
        Friend ReadOnly Text As New StringBuilder

        Public ReadOnly Property ActiveWindow As Window

        Friend Sub New(ByVal file As String)
            Dim entry As ZipArchiveEntry = Nothing
            Using stream = System.IO.File.OpenRead(file)
                Try
                    entry = New ZipArchive(stream, ZipArchiveMode.Read).GetEntry("word/document.xml")
                Catch ex As InvalidDataException
                End Try
                If entry Is Nothing Then Throw New IOException("Only Word documents in the .docx format can be read: " & file)
                Using s = entry.Open
                    Blocks(XDocument.Load(s).Root.Element(W + "body"))
                End Using
            End Using
            _ActiveWindow = New Window(Me)
        End Sub

        Public Sub SaveAs(ByVal FileName As Object, Optional ByVal FileFormat As Object = WdSaveFormat.wdFormatHTML)
            ' FileFormat is ignored, so the body is always written as this minimal HTML, unlike
            ' Word, which saves in whatever format is passed.
            System.IO.File.WriteAllText(CStr(FileName), "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head><body>" & Html.ToString & "</body></html>", Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Close does nothing and SaveChanges is ignored, whereas Word's Close closes the document
        ''' and acts on SaveChanges.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub

        Private Sub Blocks(ByVal parent As XElement)
            For Each el In parent.Elements
                If el.Name = W + "p" Then
                    Dim jc = Val(el.Element(W + "pPr"), "jc")
                    Html.Append(If(jc = "center" OrElse jc = "right", "<p align=""" & jc & """>", "<p>"))
                    For Each r In el.Descendants(W + "r")
                        Dim rPr = r.Element(W + "rPr")
                        Dim tags = {"b", "i"}.Where(Function(t) rPr IsNot Nothing AndAlso rPr.Element(W + t) IsNot Nothing AndAlso Not {"0", "false"}.Contains(Val(rPr, t))).ToArray
                        Html.Append(String.Concat(tags.Select(Function(t) "<" & t & ">")))
                        For Each c In r.Elements
                            If c.Name = W + "t" Then
                                Html.Append(System.Net.WebUtility.HtmlEncode(c.Value))
                                Text.Append(c.Value)
                            ElseIf c.Name = W + "tab" Then
                                Html.Append(" ")
                                Text.Append(vbTab)
                            ElseIf c.Name = W + "br" OrElse c.Name = W + "cr" Then
                                Html.Append("<br>")
                                Text.Append(vbCrLf)
                            End If
                        Next
                        Html.Append(String.Concat(tags.Reverse.Select(Function(t) "</" & t & ">")))
                    Next
                    Html.Append("</p>")
                    Text.Append(vbCrLf)
                ElseIf el.Name = W + "tbl" Then
                    Html.Append("<table border=""1"" cellspacing=""0"">")
                    For Each tr In el.Elements(W + "tr")
                        Html.Append("<tr>")
                        For Each tc In tr.Elements(W + "tc")
                            Dim span = Val(tc.Element(W + "tcPr"), "gridSpan")
                            Html.Append(If(span = "", "<td>", "<td colspan=""" & span & """>"))
                            Blocks(tc)
                            Html.Append("</td>")
                            If Text.Length >= 2 Then Text.Length -= 2
                            Text.Append(vbTab)
                        Next
                        Html.Append("</tr>")
                        Text.Append(vbCrLf)
                    Next
                    Html.Append("</table>")
                ElseIf el.Name = W + "sdt" AndAlso el.Element(W + "sdtContent") IsNot Nothing Then
                    Blocks(el.Element(W + "sdtContent"))
                End If
            Next
        End Sub

        ''' <summary>The w:val of the named child of a properties element, or "".</summary>
        Private Shared Function Val(ByVal props As XElement, ByVal name As String) As String
            Dim a = props?.Element(W + name)?.Attribute(W + "val")
            Return If(a Is Nothing, "", a.Value)
        End Function
    End Class

    Public Class Window
        Public ReadOnly Property Selection As Selection

        Friend Sub New(ByVal doc As Document)
            _Selection = New Selection(doc)
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly _doc As Document
        Private _whole As Boolean

        Friend Sub New(ByVal doc As Document)
            _doc = doc
        End Sub

        Public Sub WholeStory()
            _whole = True
        End Sub

        ''' <summary>Puts the selection on the clipboard as HTML (the HTML clipboard format's fragment) and as text.</summary>
        Public Sub Copy()
            If Not _whole Then Return
            Dim data As New DataObject
            data.SetData(DataFormats.Html, "Version:0.9" & vbCrLf & "<html><body><!--StartFragment-->" & _doc.Html.ToString & "<!--EndFragment--></body></html>")
            data.SetData(DataFormats.Text, _doc.Text.ToString)
            Clipboard.SetDataObject(data, True)
        End Sub
    End Class

End Namespace
