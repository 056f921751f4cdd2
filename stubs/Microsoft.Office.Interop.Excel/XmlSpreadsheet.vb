' Part of the stand-ins for Excel (Microsoft.Office.Interop.Excel) and the Office Web Components spreadsheet
' (OWC11/AxOWC11), linked into both: a workbook of sheets and cells, the XML Spreadsheet 2003 format that
' Excel's "XML Spreadsheet" save and the spreadsheet's XMLData/Export use, simple formulas, number formats,
' colours and the tab-separated text that copy and paste put on the clipboard.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' SsBook holds the SsSheets and the index of the active one. Each SsSheet keeps only the cells it
''' has created, in a dictionary keyed by the row shifted 20 bits left and or'd with the column, and
''' tracks the highest row and column created. SsUtil reads and changes these cells: GetValue
''' evaluates a formula on every read, and SetValue and SetRange store typed entries. SetRange and
''' PasteText call Touch so that the sheet's Changed handler runs.
''' </summary>
Friend Class SsCell
    Public Value As Object          ' Double, String, Boolean, Date or Nothing
    Public Formula As String        ' A1 style, e.g. "=C5*D5/100000"
    Public NumberFormat As String
    Public Interior As Integer = -1 ' OLE colour (R + G*256 + B*65536), -1 = none
    Public FontColor As Integer = -1
    Public Bold As Boolean
    Public Comment As String
End Class

Friend Class SsSheet
    Public Name As String
    Public Cells As New Dictionary(Of Long, SsCell)
    Public Widths As New Dictionary(Of Integer, Double) ' column -> width in points
    Public Protect As Boolean
    Public MaxR, MaxC As Integer
    Public Changed As Action

    Public Function Cell(r As Integer, c As Integer, Optional create As Boolean = False) As SsCell
        Dim x As SsCell = Nothing
        If Not Cells.TryGetValue(CLng(r) << 20 Or c, x) AndAlso create Then
            x = New SsCell
            Cells(CLng(r) << 20 Or c) = x
            MaxR = Math.Max(MaxR, r) : MaxC = Math.Max(MaxC, c)
        End If
        Return x
    End Function

    ''' <summary>First and last row and column holding a value, formula or comment: {r1, c1, r2, c2}.</summary>
    Public Function UsedBounds() As Integer()
        Dim b() As Integer = {Integer.MaxValue, Integer.MaxValue, 0, 0}
        For Each kv In Cells
            If kv.Value.Value Is Nothing AndAlso kv.Value.Formula Is Nothing AndAlso kv.Value.Comment Is Nothing Then Continue For
            Dim r As Integer = CInt(kv.Key >> 20), c As Integer = CInt(kv.Key And &HFFFFF)
            b(0) = Math.Min(b(0), r) : b(1) = Math.Min(b(1), c) : b(2) = Math.Max(b(2), r) : b(3) = Math.Max(b(3), c)
        Next
        If b(2) = 0 Then Return {1, 1, 1, 1}
        Return b
    End Function

    ''' <summary>Column width in points (48 when not set).</summary>
    Public Function Width(c As Integer) As Double
        Dim w As Double
        Return If(Widths.TryGetValue(c, w), w, 48)
    End Function

    Public Sub Touch()
        If Changed IsNot Nothing Then Changed()
    End Sub
End Class

Friend Class SsBook
    Public Sheets As New List(Of SsSheet)
    Public Active As Integer
End Class

Friend Module SsUtil
    Const NsSs As String = "urn:schemas-microsoft-com:office:spreadsheet"
    Const NsX As String = "urn:schemas-microsoft-com:office:excel"
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ''' <summary>The cells of a block {r1, c1, r2, c2} counted by rows ("r"), by columns ("k") or one by one.</summary>
    Function BlockCount(b() As Integer, mode As Char) As Integer
        Dim rows As Integer = b(2) - b(0) + 1, cols As Integer = b(3) - b(1) + 1
        Return If(mode = "r"c, rows, If(mode = "k"c, cols, rows * cols))
    End Function

    ''' <summary>The index-th column (from 1) of a block.</summary>
    Function BlockColumn(b() As Integer, index As Object) As Integer()
        Dim c As Integer = b(1) + CInt(index) - 1
        Return {b(0), c, b(2), c}
    End Function

    ' Excel's default palette, ColorIndex 1 to 56.
    ReadOnly Palette() As String = ("000000 FFFFFF FF0000 00FF00 0000FF FFFF00 FF00FF 00FFFF 800000 008000 000080 808000 800080 008080 C0C0C0 808080 " &
        "9999FF 993366 FFFFCC CCFFFF 660066 FF8080 0066CC CCCCFF 000080 FF00FF FFFF00 00FFFF 800080 800000 008080 0000FF " &
        "00CCFF CCFFFF CCFFCC FFFF99 99CCFF FF99CC CC99FF FFCC99 3366FF 33CCCC 99CC00 FFCC00 FF9900 FF6600 666699 969696 " &
        "003366 339966 003300 333300 993300 993366 333399 333333").Split(" "c)

    Public Function ColName(c As Integer) As String
        Dim s As String = ""
        While c > 0
            s = Chr(65 + (c - 1) Mod 26) & s
            c = (c - 1) \ 26
        End While
        Return s
    End Function

    Public Function ColNumber(letters As String) As Integer
        Dim n As Integer = 0
        For Each ch As Char In letters.ToUpperInvariant()
            n = n * 26 + (AscW(ch) - 64)
        Next
        Return n
    End Function

    ''' <summary>Row or column argument: a number, a numeric text, or column letters.</summary>
    Public Function ToIndex(x As Object) As Integer
        If TypeOf x Is String AndAlso Not IsNumeric(x) Then Return ColNumber(CStr(x).Trim)
        Return CInt(x)
    End Function

    ''' <summary>"B5", "$C$7" or "B5:C7" to {r1, c1, r2, c2}.</summary>
    Public Function ParseAddress(a As String) As Integer()
        Dim b(3) As Integer
        Dim parts() As String = a.Replace("$", "").Split(":"c)
        For i As Integer = 0 To 1
            Dim m As Match = Regex.Match(parts(Math.Min(i, parts.Length - 1)).Trim, "^([A-Za-z]+)(\d+)$")
            If Not m.Success Then Throw New ArgumentException("Bad range: " & a)
            b(i * 2) = CInt(m.Groups(2).Value) : b(i * 2 + 1) = ColNumber(m.Groups(1).Value)
        Next
        Return {Math.Min(b(0), b(2)), Math.Min(b(1), b(3)), Math.Max(b(0), b(2)), Math.Max(b(1), b(3))}
    End Function

    Public Function Address(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, absRow As Boolean, absCol As Boolean, r1c1 As Boolean) As String
        Dim one = Function(r As Integer, c As Integer) If(r1c1, "R" & r & "C" & c, If(absCol, "$", "") & ColName(c) & If(absRow, "$", "") & r)
        If r1 = r2 AndAlso c1 = c2 Then Return one(r1, c1)
        Return one(r1, c1) & ":" & one(r2, c2)
    End Function

    ' ---- values, formulas, text ----

    Public Function GetValue(s As SsSheet, r As Integer, c As Integer) As Object
        Dim x As SsCell = s.Cell(r, c)
        If x Is Nothing Then Return Nothing
        If x.Formula IsNot Nothing Then
            Try
                Return Evaluate(s, x.Formula, 0)
            Catch ex As DivideByZeroException
                ' Excel's Value gives an error code for such a cell, not the text "#DIV/0!".
                Return "#DIV/0!"
            Catch ex As Exception
                Return x.Value ' a formula this evaluator can't do keeps the value the file gave
            End Try
        End If
        Return x.Value
    End Function

    Public Function GetText(s As SsSheet, r As Integer, c As Integer) As String
        Dim x As SsCell = s.Cell(r, c)
        If x Is Nothing Then Return ""
        Return FormatValue(GetValue(s, r, c), x.NumberFormat)
    End Function

    ''' <summary>Stores a value the way Excel takes a typed entry: "=..." is a formula, numeric text a number.</summary>
    Public Sub SetValue(s As SsSheet, r As Integer, c As Integer, v As Object)
        If TypeOf v Is DBNull Then v = Nothing
        If TypeOf v Is String Then
            Dim t As String = CStr(v)
            If t.Length > 1 AndAlso t.StartsWith("=") Then
                s.Cell(r, c, True).Formula = t : s.Cell(r, c).Value = Nothing : Return
            End If
            ' Only numbers in invariant-culture form are converted. Excel also turns typed dates,
            ' percentages and TRUE/FALSE into values, but these stay text here.
            v = ParseInput(t)
        ElseIf v IsNot Nothing AndAlso IsNumeric(v) AndAlso Not TypeOf v Is Boolean Then
            v = CDbl(v)
        End If
        Dim x As SsCell = s.Cell(r, c, v IsNot Nothing)
        If x Is Nothing Then Return
        x.Value = v : x.Formula = Nothing
    End Sub

    Public Sub SetRange(s As SsSheet, b() As Integer, v As Object)
        If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
            For Each kv In s.Cells
                Dim r As Integer = CInt(kv.Key >> 20), c As Integer = CInt(kv.Key And &HFFFFF)
                If r >= b(0) AndAlso r <= b(2) AndAlso c >= b(1) AndAlso c <= b(3) Then kv.Value.Value = Nothing : kv.Value.Formula = Nothing
            Next
        Else
            For r As Integer = b(0) To b(2)
                For c As Integer = b(1) To b(3)
                    SetValue(s, r, c, v)
                Next
            Next
        End If
        s.Touch()
    End Sub

    Public Function ParseInput(t As String) As Object
        If t = "" Then Return Nothing
        Dim d As Double
        If Double.TryParse(t.Trim, NumberStyles.Float Or NumberStyles.AllowThousands, Inv, d) Then Return d
        Return t
    End Function

    Public Function FormatValue(v As Object, fmt As String) As String
        If v Is Nothing Then Return ""
        If TypeOf v Is String Then Return CStr(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
        Dim f As String = If(fmt, "")
        Select Case f.ToLowerInvariant
            Case "", "general", "general number", "@" : f = ""
            Case "standard" : f = "#,##0.00"
            Case "fixed" : f = "0.00"
            Case "percent" : f = "0.00%"
            Case "short date" : f = "d"
        End Select
        ' Bracketed sections, _ spacing and * fill codes are dropped. What remains is read as a
        ' .NET format string rather than by Excel's own number-format rules.
        f = Regex.Replace(f, "\[[^\]]*\]|_.|\*.", "")
        If TypeOf v Is Date Then
            ' A date under a format with no d or y code, such as h:mm, gets the current culture's
            ' short date, where Excel would show it by that format.
            If f = "" OrElse Not Regex.IsMatch(f, "[dy]", RegexOptions.IgnoreCase) Then Return CDate(v).ToShortDateString
            If Not f.Contains("h") Then f = f.Replace("m", "M")
            Return CDate(v).ToString(f.Replace("AM/PM", "tt"))
        End If
        Dim d As Double = CDbl(v)
        If f = "" Then Return d.ToString("0.##########")
        Try
            Return d.ToString(f)
        Catch ex As FormatException
            Return d.ToString("0.##########")
        End Try
    End Function

    ''' <summary>Evaluates + - * / and brackets over numbers and A1 cell references.</summary>
    Public Function Evaluate(s As SsSheet, formula As String, depth As Integer) As Double
        If depth > 50 Then Throw New InvalidOperationException("Circular reference")
        Dim toks As New List(Of String)
        For Each m As Match In Regex.Matches(formula.TrimStart("="c), "\s*(\$?[A-Za-z]{1,3}\$?\d+|\d+(\.\d*)?([eE][-+]?\d+)?|\.\d+|[-+*/()])\s*|(.)")
            ' Functions such as SUM, colon ranges, ^, & and comparisons all end in
            ' NotSupportedException. GetValue turns that into the stored value, where Excel would
            ' compute them.
            If m.Groups(4).Success Then Throw New NotSupportedException(formula)
            toks.Add(m.Groups(1).Value)
        Next
        Dim p As Integer = 0
        Dim expr As Func(Of Double) = Nothing
        Dim atom As Func(Of Double) =
            Function()
                If p >= toks.Count Then Throw New NotSupportedException(formula)
                Dim t As String = toks(p) : p += 1
                If t = "-" Then Return -atom()
                If t = "+" Then Return atom()
                If t = "(" Then
                    Dim v As Double = expr()
                    If p >= toks.Count OrElse toks(p) <> ")" Then Throw New NotSupportedException(formula)
                    p += 1
                    Return v
                End If
                If Char.IsLetter(t.TrimStart("$"c)(0)) Then
                    Dim b() As Integer = ParseAddress(t)
                    Dim x As SsCell = s.Cell(b(0), b(1))
                    Dim cv As Object = If(x Is Nothing, Nothing, x.Value)
                    If x IsNot Nothing AndAlso x.Formula IsNot Nothing Then
                        Try
                            cv = Evaluate(s, x.Formula, depth + 1)
                        Catch ex As NotSupportedException
                        End Try
                    End If
                    If cv Is Nothing Then Return 0
                    If TypeOf cv Is Boolean Then Return If(CBool(cv), 1, 0)
                    Return Convert.ToDouble(cv, Inv) ' text that is no number fails, as #VALUE! in Excel
                End If
                Return Double.Parse(t, Inv)
            End Function
        Dim term As Func(Of Double) =
            Function()
                Dim v As Double = atom()
                While p < toks.Count AndAlso (toks(p) = "*" OrElse toks(p) = "/")
                    p += 1
                    If toks(p - 1) = "*" Then
                        v *= atom()
                    Else
                        Dim d As Double = atom()
                        If d = 0 Then Throw New DivideByZeroException()
                        v /= d
                    End If
                End While
                Return v
            End Function
        expr = Function()
                   Dim v As Double = term()
                   While p < toks.Count AndAlso (toks(p) = "+" OrElse toks(p) = "-")
                       p += 1
                       If toks(p - 1) = "+" Then v += term() Else v -= term()
                   End While
                   Return v
               End Function
        Dim result As Double = expr()
        If p <> toks.Count Then Throw New NotSupportedException(formula)
        Return result
    End Function

    ' XML Spreadsheet formulas are in R1C1 style, relative to the cell.
    Public Function ToR1C1(f As String, r As Integer, c As Integer) As String
        Return Regex.Replace(f, "(?<![A-Za-z0-9_])(\$?)([A-Za-z]{1,3})(\$?)(\d+)(?![A-Za-z0-9_(])",
            Function(m)
                Dim rr As Integer = CInt(m.Groups(4).Value), cc As Integer = ColNumber(m.Groups(2).Value)
                Return "R" & If(m.Groups(3).Value = "$", rr.ToString, If(rr = r, "", "[" & (rr - r) & "]")) &
                       "C" & If(m.Groups(1).Value = "$", cc.ToString, If(cc = c, "", "[" & (cc - c) & "]"))
            End Function)
    End Function

    Public Function ToA1(f As String, r As Integer, c As Integer) As String
        Return Regex.Replace(f, "(?<![A-Za-z0-9_])R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?(?![A-Za-z0-9_(])",
            Function(m)
                Dim part = Function(g As String, cur As Integer, ByRef abs As String) As Integer
                               If g = "" Then Return cur
                               If g.StartsWith("[") Then Return cur + CInt(g.Trim("["c, "]"c))
                               abs = "$" : Return CInt(g)
                           End Function
                Dim ar As String = "", ac As String = ""
                Dim rr As Integer = part(m.Groups(1).Value, r, ar), cc As Integer = part(m.Groups(2).Value, c, ac)
                Return ac & ColName(cc) & ar & rr
            End Function)
    End Function

    ' ---- colours ----

    Public Function OleFromHex(h As String) As Integer
        h = h.TrimStart("#"c)
        If h.Length <> 6 Then Return -1
        Dim rgb As Integer = Convert.ToInt32(h, 16)
        Return (rgb >> 16) Or (rgb And &HFF00) Or ((rgb And &HFF) << 16)
    End Function

    Public Function HexFromOle(ole As Integer) As String
        Return "#" & (ole And &HFF).ToString("X2") & ((ole >> 8) And &HFF).ToString("X2") & ((ole >> 16) And &HFF).ToString("X2")
    End Function

    Public Function OleFromIndex(i As Integer) As Integer
        If i < 1 OrElse i > 56 Then Return -1
        Return OleFromHex(Palette(i - 1))
    End Function

    Public Function IndexFromOle(ole As Integer) As Integer
        If ole < 0 Then Return 0
        Dim i As Integer = Array.IndexOf(Palette, HexFromOle(ole).TrimStart("#"c))
        Return If(i < 0, 0, i + 1)
    End Function

    Public Function ToColor(ole As Integer) As Color
        Return Color.FromArgb(ole And &HFF, (ole >> 8) And &HFF, (ole >> 16) And &HFF)
    End Function

    ' ---- clipboard text ----

    Public Sub CopyText(s As SsSheet, b() As Integer)
        Dim sb As New StringBuilder
        For r As Integer = b(0) To b(2)
            For c As Integer = b(1) To b(3)
                If c > b(1) Then sb.Append(vbTab)
                sb.Append(GetText(s, r, c))
            Next
            sb.Append(vbCrLf)
        Next
        ' Only plain text goes on the clipboard, whereas Excel's Copy also places its formatted
        ' and native clipboard formats.
        Clipboard.SetText(sb.ToString)
    End Sub

    Public Sub PasteText(s As SsSheet, r As Integer, c As Integer)
        Dim lines() As String = Clipboard.GetText().Replace(vbCrLf, vbLf).Split(ChrW(10))
        Dim n As Integer = If(lines.Length > 0 AndAlso lines(lines.Length - 1) = "", lines.Length - 1, lines.Length)
        For i As Integer = 0 To n - 1
            Dim f() As String = lines(i).Split(ChrW(9))
            For j As Integer = 0 To f.Length - 1
                SetValue(s, r + i, c + j, f(j))
            Next
        Next
        s.Touch()
    End Sub

    ' ---- XML Spreadsheet 2003 ----

    Private Function Attr(e As XmlElement, name As String) As String
        Dim v As String = e.GetAttribute(name, NsSs)
        Return If(v = "", e.GetAttribute(name), v)
    End Function

    Private Function Kids(e As XmlNode, name As String) As IEnumerable(Of XmlElement)
        Return e.ChildNodes.OfType(Of XmlElement).Where(Function(k) k.LocalName = name)
    End Function

    Public Function ReadXml(xml As String) As SsBook
        Dim doc As New XmlDocument
        doc.LoadXml(xml)
        Dim book As New SsBook
        Dim styles As New Dictionary(Of String, SsCell)
        ' Only Interior, Font and NumberFormat are read from each Style, and a style's Parent is
        ' not followed. Alignment, borders and inherited settings are lost.
        For Each st As XmlElement In doc.GetElementsByTagName("Style", NsSs)
            Dim x As New SsCell
            For Each k As XmlElement In st.ChildNodes.OfType(Of XmlElement)
                Select Case k.LocalName
                    Case "Interior" : If Attr(k, "Color") <> "" Then x.Interior = OleFromHex(Attr(k, "Color"))
                    Case "Font" : If Attr(k, "Color") <> "" Then x.FontColor = OleFromHex(Attr(k, "Color"))
                        x.Bold = Attr(k, "Bold") = "1"
                    Case "NumberFormat" : If Attr(k, "Format") <> "" Then x.NumberFormat = Attr(k, "Format")
                End Select
            Next
            styles(Attr(st, "ID")) = x
        Next
        For Each a As XmlElement In doc.GetElementsByTagName("ActiveSheet", NsX)
            book.Active = CInt(Val(a.InnerText))
        Next
        For Each ws As XmlElement In doc.GetElementsByTagName("Worksheet", NsSs)
            Dim sh As New SsSheet With {.Name = Attr(ws, "Name"), .Protect = Attr(ws, "Protected") = "1"}
            For Each tb As XmlElement In Kids(ws, "Table")
                Dim col As Integer = 0, row As Integer = 0
                For Each ce As XmlElement In Kids(tb, "Column")
                    col = If(Attr(ce, "Index") <> "", CInt(Attr(ce, "Index")), col + 1)
                    Dim span As Integer = CInt(Val(Attr(ce, "Span")))
                    If Attr(ce, "Width") <> "" Then
                        For k As Integer = col To col + span
                            sh.Widths(k) = Val(Attr(ce, "Width"))
                        Next
                    End If
                    col += span
                Next
                For Each re As XmlElement In Kids(tb, "Row")
                    row = If(Attr(re, "Index") <> "", CInt(Attr(re, "Index")), row + 1)
                    col = 0
                    For Each ce As XmlElement In Kids(re, "Cell")
                        col = If(Attr(ce, "Index") <> "", CInt(Attr(ce, "Index")), col + 1)
                        Dim x As SsCell = sh.Cell(row, col, True), st As SsCell = Nothing
                        If styles.TryGetValue(Attr(ce, "StyleID"), st) Then
                            x.Interior = st.Interior : x.FontColor = st.FontColor : x.Bold = st.Bold : x.NumberFormat = st.NumberFormat
                        End If
                        If Attr(ce, "Formula") <> "" Then x.Formula = ToA1(Attr(ce, "Formula"), row, col)
                        For Each d As XmlElement In Kids(ce, "Data")
                            Dim t As String = d.InnerText
                            Select Case Attr(d, "Type")
                                Case "Number" : x.Value = Double.Parse(t, Inv)
                                Case "DateTime" : x.Value = DateTime.Parse(t, Inv)
                                Case "Boolean" : x.Value = (t.Trim = "1")
                                Case Else : x.Value = t
                            End Select
                        Next
                        For Each cm As XmlElement In Kids(ce, "Comment")
                            x.Comment = cm.InnerText
                        Next
                        ' MergeAcross only skips the covered columns; unlike in Excel, the merge
                        ' itself is not kept.
                        col += CInt(Val(Attr(ce, "MergeAcross")))
                    Next
                    row += CInt(Val(Attr(re, "Span")))
                Next
            Next
            book.Sheets.Add(sh)
        Next
        If book.Sheets.Count = 0 Then book.Sheets.Add(New SsSheet With {.Name = "Sheet1"})
        book.Active = Math.Max(0, Math.Min(book.Active, book.Sheets.Count - 1))
        Return book
    End Function

    Public Function WriteXml(book As SsBook) As String
        Dim styles As New List(Of String)
        Dim styleOf = Function(x As SsCell) As String
                          If x.Interior < 0 AndAlso x.FontColor < 0 AndAlso Not x.Bold AndAlso x.NumberFormat Is Nothing Then Return Nothing
                          Dim k As String = x.Interior & "|" & x.FontColor & "|" & x.Bold & "|" & x.NumberFormat
                          If Not styles.Contains(k) Then styles.Add(k)
                          Return "s" & (styles.IndexOf(k) + 21)
                      End Function
        For Each x As SsCell In book.Sheets.SelectMany(Function(sh) sh.Cells.Values)
            styleOf(x)
        Next
        Dim sw As New StringWriter
        sw.WriteLine("<?xml version=""1.0""?>")
        Dim w As XmlWriter = XmlWriter.Create(sw, New XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = True})
        w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
        w.WriteStartElement("", "Workbook", NsSs)
        w.WriteAttributeString("xmlns", "o", Nothing, "urn:schemas-microsoft-com:office:office")
        w.WriteAttributeString("xmlns", "x", Nothing, NsX)
        w.WriteAttributeString("xmlns", "ss", Nothing, NsSs)
        w.WriteAttributeString("xmlns", "html", Nothing, "http://www.w3.org/TR/REC-html40")
        w.WriteStartElement("", "ExcelWorkbook", NsX)
        w.WriteElementString("ActiveSheet", NsX, book.Active.ToString)
        w.WriteEndElement()
        w.WriteStartElement("", "Styles", NsSs)
        w.WriteStartElement("", "Style", NsSs)
        w.WriteAttributeString("ss", "ID", NsSs, "Default") : w.WriteAttributeString("ss", "Name", NsSs, "Normal")
        w.WriteEndElement()
        For i As Integer = 0 To styles.Count - 1
            Dim p() As String = styles(i).Split({"|"c}, 4)
            w.WriteStartElement("", "Style", NsSs)
            w.WriteAttributeString("ss", "ID", NsSs, "s" & (i + 21))
            If CInt(p(0)) >= 0 Then
                w.WriteStartElement("", "Interior", NsSs)
                w.WriteAttributeString("ss", "Color", NsSs, HexFromOle(CInt(p(0)))) : w.WriteAttributeString("ss", "Pattern", NsSs, "Solid")
                w.WriteEndElement()
            End If
            If CInt(p(1)) >= 0 OrElse CBool(p(2)) Then
                w.WriteStartElement("", "Font", NsSs)
                If CInt(p(1)) >= 0 Then w.WriteAttributeString("ss", "Color", NsSs, HexFromOle(CInt(p(1))))
                If CBool(p(2)) Then w.WriteAttributeString("ss", "Bold", NsSs, "1")
                w.WriteEndElement()
            End If
            If p(3) <> "" Then
                w.WriteStartElement("", "NumberFormat", NsSs)
                w.WriteAttributeString("ss", "Format", NsSs, p(3))
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        Next
        w.WriteEndElement()
        For Each sh As SsSheet In book.Sheets
            w.WriteStartElement("", "Worksheet", NsSs)
            w.WriteAttributeString("ss", "Name", NsSs, sh.Name)
            If sh.Protect Then w.WriteAttributeString("ss", "Protected", NsSs, "1")
            w.WriteStartElement("", "Table", NsSs)
            For Each kv In sh.Widths.OrderBy(Function(k) k.Key)
                w.WriteStartElement("", "Column", NsSs)
                w.WriteAttributeString("ss", "Index", NsSs, kv.Key.ToString)
                w.WriteAttributeString("ss", "AutoFitWidth", NsSs, "0")
                w.WriteAttributeString("ss", "Width", NsSs, kv.Value.ToString(Inv))
                w.WriteEndElement()
            Next
            For Each rowCells In sh.Cells.OrderBy(Function(k) k.Key).GroupBy(Function(k) CInt(k.Key >> 20))
                w.WriteStartElement("", "Row", NsSs)
                w.WriteAttributeString("ss", "Index", NsSs, rowCells.Key.ToString)
                For Each kv In rowCells
                    Dim x As SsCell = kv.Value, c As Integer = CInt(kv.Key And &HFFFFF)
                    w.WriteStartElement("", "Cell", NsSs)
                    w.WriteAttributeString("ss", "Index", NsSs, c.ToString)
                    Dim sid As String = styleOf(x)
                    If sid IsNot Nothing Then w.WriteAttributeString("ss", "StyleID", NsSs, sid)
                    If x.Formula IsNot Nothing Then w.WriteAttributeString("ss", "Formula", NsSs, ToR1C1(x.Formula, rowCells.Key, c))
                    ' The evaluated value is written as the Data. A division by zero therefore
                    ' goes out as the String "#DIV/0!", where Excel writes a Data of Type Error.
                    Dim v As Object = GetValue(sh, rowCells.Key, c)
                    If v IsNot Nothing Then
                        w.WriteStartElement("", "Data", NsSs)
                        If TypeOf v Is Double Then
                            w.WriteAttributeString("ss", "Type", NsSs, "Number") : w.WriteString(CDbl(v).ToString("R", Inv))
                        ElseIf TypeOf v Is Date Then
                            w.WriteAttributeString("ss", "Type", NsSs, "DateTime") : w.WriteString(CDate(v).ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv))
                        ElseIf TypeOf v Is Boolean Then
                            w.WriteAttributeString("ss", "Type", NsSs, "Boolean") : w.WriteString(If(CBool(v), "1", "0"))
                        Else
                            w.WriteAttributeString("ss", "Type", NsSs, "String") : w.WriteString(CStr(v))
                        End If
                        w.WriteEndElement()
                    End If
                    If x.Comment IsNot Nothing Then
                        w.WriteStartElement("", "Comment", NsSs)
                        w.WriteElementString("", "Data", NsSs, x.Comment)
                        w.WriteEndElement()
                    End If
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            Next
            w.WriteEndElement() : w.WriteEndElement()
        Next
        w.WriteEndElement()
        w.Flush()
        Return sw.ToString
    End Function

    ''' <summary>
    ''' Writes a plain bordered table from row and column 1 to the used bounds, keeping only fill,
    ''' font colour and bold, whereas Excel's HTML output keeps much more of the formatting.
    ''' </summary>
    Public Function WriteHtml(book As SsBook) As String
        Dim sb As New StringBuilder("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head><body>" & vbCrLf)
        For Each sh As SsSheet In book.Sheets
            Dim b() As Integer = sh.UsedBounds
            sb.AppendLine("<h3>" & Net.WebUtility.HtmlEncode(sh.Name) & "</h3><table border=""1"" cellspacing=""0"">")
            For r As Integer = 1 To b(2)
                sb.Append("<tr>")
                For c As Integer = 1 To b(3)
                    Dim x As SsCell = sh.Cell(r, c)
                    Dim st As String = ""
                    If x IsNot Nothing AndAlso x.Interior >= 0 Then st &= "background:" & HexFromOle(x.Interior) & ";"
                    If x IsNot Nothing AndAlso x.FontColor >= 0 Then st &= "color:" & HexFromOle(x.FontColor) & ";"
                    If x IsNot Nothing AndAlso x.Bold Then st &= "font-weight:bold;"
                    sb.Append("<td" & If(st = "", "", " style=""" & st & """") & ">" & Net.WebUtility.HtmlEncode(GetText(sh, r, c)) & "</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table>")
        Next
        Return sb.AppendLine("</body></html>").ToString
    End Function
End Module
