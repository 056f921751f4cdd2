' Stand-in for Microsoft Excel through its COM interop (Microsoft.Office.Interop.Excel). Excel is a host program:
' no window is shown; the file work the code asks for is done here. Workbooks.Open reads .xls/.xlsx through the
' ExcelDataReader package and XML Spreadsheet 2003 files itself; SaveAs/Save write XML Spreadsheet 2003.
Imports System.IO
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Wraps SsBook, SsSheet and SsCell in Excel's object names: Workbooks.Open builds the SsBook,
    ''' Workbook wraps each SsSheet in a Worksheet, and each Range carries a block {r1, c1, r2, c2}
    ''' over its sheet.
    ''' </summary>
    Public Enum XlFileFormat
        xlXMLSpreadsheet = 46
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Class Application
        Private ReadOnly _window As New Window
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Parent As Object
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Windows(Optional Index As Object = Nothing) As Window
            Get
                ' Index is ignored here, whereas Excel's Windows picks a window by number or
                ' caption.
                Return _window
            End Get
        End Property

        ''' <summary>
        ''' Does nothing, while Excel's Quit shuts the application down.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Window
        Public Property Visible As Boolean
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Dim book As SsBook
            Dim head As String = ""
            Using sr As New StreamReader(Filename, True)
                Dim buf(63) As Char
                head = New String(buf, 0, sr.Read(buf, 0, 64)).TrimStart()
            End Using
            If head.StartsWith("<") Then
                book = ReadXml(File.ReadAllText(Filename))
            Else
                book = New SsBook
                Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), rd As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
                    Do
                        Dim sh As New SsSheet With {.Name = rd.Name}
                        Dim r As Integer = 0
                        While rd.Read()
                            r += 1
                            For c As Integer = 0 To rd.FieldCount - 1
                                Dim v As Object = rd.GetValue(c)
                                If v Is Nothing Then Continue For
                                Dim x As SsCell = sh.Cell(r, c + 1, True)
                                x.Value = If(TypeOf v Is String OrElse TypeOf v Is Boolean OrElse TypeOf v Is Date, v, CDbl(v))
                                Dim f As String = rd.GetNumberFormatString(c)
                                If f IsNot Nothing AndAlso f <> "General" Then x.NumberFormat = f
                            Next
                        End While
                        For c As Integer = 1 To sh.MaxC
                            sh.Widths(c) = Math.Round(rd.GetColumnWidth(c - 1) * 5.25 + 3.75, 2)
                        Next
                        book.Sheets.Add(sh)
                    Loop While rd.NextResult()
                End Using
            End If
            Return New Workbook(book, Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _book As SsBook
        Private _path As String
        Private ReadOnly _sheets As Sheets

        Friend Sub New(book As SsBook, path As String)
            _book = book : _path = path
            _sheets = New Sheets(book.Sheets.Select(Function(s) New Worksheet(s)).ToList)
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>Writes the workbook as XML Spreadsheet 2003, the one format the code saves in.</summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ConflictResolution As Object = Nothing,
                          Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
            ' FileFormat, Password and the other arguments are ignored, so even Save of a book
            ' opened from .xls or .xlsx writes XML Spreadsheet, whereas Excel saves in the format
            ' given or the book's own.
            If Filename IsNot Nothing Then _path = CStr(Filename)
            File.WriteAllText(_path, WriteXml(_book))
        End Sub

        Public Sub Save()
            SaveAs()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then SaveAs(Filename)
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _list As List(Of Worksheet)

        Friend Sub New(list As List(Of Worksheet))
            _list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        ''' <summary>By 1-based position or by sheet name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Dim w As Worksheet = _list.FirstOrDefault(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    ' An unknown name gives Nothing here, whereas Excel raises an error.
                    If w IsNot Nothing OrElse Not IsNumeric(Index) Then Return w
                End If
                Return _list(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly S As SsSheet

        Friend Sub New(s As SsSheet)
            Me.S = s
        End Sub

        Public Property Name As String
            Get
                Return S.Name
            End Get
            Set(value As String)
                S.Name = value
            End Set
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(S, S.UsedBounds)
            End Get
        End Property

        Public ReadOnly Property Cells(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Dim r As Integer = ToIndex(RowIndex), c As Integer = ToIndex(ColumnIndex)
                Return New Range(S, {r, c, r, c})
            End Get
        End Property
    End Class

    ''' <summary>A block of cells {r1, c1, r2, c2}; Rows/Columns give the same block counted by rows or columns.</summary>
    Public Class Range
        Friend ReadOnly S As SsSheet, B() As Integer, Mode As Char

        Friend Sub New(s As SsSheet, b() As Integer, Optional mode As Char = "c"c)
            Me.S = s : Me.B = b : Me.Mode = mode
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(S, B)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(S, B, "r"c)
            End Get
        End Property

        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As Range
            Get
                Return New Range(S, If(Index Is Nothing, B, BlockColumn(B, Index)), "k"c)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return BlockCount(B, Mode)
            End Get
        End Property

        ''' <summary>In characters of the standard font, as Excel gives it; kept in points in the sheet.</summary>
        Public Property ColumnWidth As Object
            Get
                Return Math.Round((S.Width(B(1)) - 3.75) / 5.25, 2)
            End Get
            Set(value As Object)
                For c As Integer = B(1) To B(3)
                    S.Widths(c) = Math.Round(CDbl(value) * 5.25 + 3.75, 2)
                Next
            End Set
        End Property

        Public Property Value As Object
            Get
                ' Only the top-left cell's value is returned, whereas Excel returns a
                ' two-dimensional array for a block of several cells.
                Return GetValue(S, B(0), B(1))
            End Get
            Set(v As Object)
                SetRange(S, B, v)
            End Set
        End Property

        Public Function AddComment(Optional Text As Object = Nothing) As Object
            S.Cell(B(0), B(1), True).Comment = If(Text Is Nothing, "", CStr(Text))
            ' Returns Nothing, where Excel returns the new Comment object.
            Return Nothing
        End Function

        ''' <summary>Puts the cells' text on the clipboard, tab-separated, one line per row.</summary>
        Public Function Copy(Optional Destination As Object = Nothing) As Object
            CopyText(S, B)
            Return True
        End Function
    End Class

End Namespace
