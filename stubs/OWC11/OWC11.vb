' Stand-in for the Office Web Components spreadsheet's object model (OWC11): worksheets, ranges of cells and
' their values, formulas, number formats, colours and protection, over the workbook kept by AxOWC11.AxSpreadsheet.
Namespace OWC11

    Public Enum SheetExportActionEnum
        ssExportActionNone = 0
        ssExportActionOpenInExcel = 1
    End Enum

    Public Enum SheetExportFormat
        ssExportHTML = 0
        ssExportXMLSpreadsheet = 1
    End Enum

    Public Enum XlReferenceStyle
        xlA1 = 1
        xlR1C1 = -4150
    End Enum

    ''' <summary>A value handed to an event by reference (EndEdit's finalValue).</summary>
    Public Class [ByRef]
        Public Property Value As Object
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _owner As AxOWC11.AxSpreadsheet

        Friend Sub New(owner As AxOWC11.AxSpreadsheet)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.WsList.Count
            End Get
        End Property

        ''' <summary>By 1-based position or by sheet name (a numeric text that names no sheet is a position).</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Dim w As Worksheet = _owner.WsList.FirstOrDefault(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If w IsNot Nothing OrElse Not IsNumeric(Index) Then Return w
                End If
                Return _owner.WsList(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>Adds a sheet before or after the one given (at the end otherwise) and activates it.</summary>
        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Worksheet
            Dim pos As Integer = _owner.WsList.Count
            If TypeOf Before Is Worksheet Then pos = CType(Before, Worksheet).Index - 1
            If TypeOf After Is Worksheet Then pos = CType(After, Worksheet).Index
            Dim n As Integer = _owner.WsList.Count + 1
            While _owner.WsList.Any(Function(s) s.Name = "Sheet" & n)
                n += 1
            End While
            Dim ws As Worksheet = _owner.AddSheet(New SsSheet With {.Name = "Sheet" & n}, pos)
            ws.Activate()
            Return ws
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _owner.WsList.GetEnumerator
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly S As SsSheet, Owner As AxOWC11.AxSpreadsheet
        Friend Cur() As Integer = {1, 1}, Sel() As Integer = {1, 1, 1, 1}

        Friend Sub New(owner As AxOWC11.AxSpreadsheet, s As SsSheet)
            Me.Owner = owner : Me.S = s
        End Sub

        Public Property Name As String
            Get
                Return S.Name
            End Get
            Set(value As String)
                S.Name = value
                Owner.ShowSheet()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Owner.WsList.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property [Next] As Worksheet
            Get
                Return If(Index < Owner.WsList.Count, Owner.WsList(Index), Nothing)
            End Get
        End Property

        Public ReadOnly Property Previous As Worksheet
            Get
                Return If(Index > 1, Owner.WsList(Index - 2), Nothing)
            End Get
        End Property

        Public Sub Activate()
            Owner.ActivateSheet(Me)
        End Sub

        Public ReadOnly Property Protection As Protection
            Get
                Return New Protection(Me)
            End Get
        End Property

        Public ReadOnly Property Cells(Optional Row As Object = Nothing, Optional Column As Object = Nothing) As _Range
            Get
                If Row Is Nothing Then Return New _Range(Me, {1, 1, 65536, 256})
                Dim r As Integer = ToIndex(Row), c As Integer = ToIndex(Column)
                Return New _Range(Me, {r, c, r, c})
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As _Range
            Get
                Dim b() As Integer = ParseAddress(CStr(Cell1))
                If Cell2 IsNot Nothing Then
                    Dim e() As Integer = ParseAddress(CStr(Cell2))
                    b = {Math.Min(b(0), e(0)), Math.Min(b(1), e(1)), Math.Max(b(2), e(2)), Math.Max(b(3), e(3))}
                End If
                Return New _Range(Me, b)
            End Get
        End Property

        ''' <summary>Whole row(s): Rows(5) or Rows(5, Type.Missing) is row 5.</summary>
        Public ReadOnly Property Rows(Optional Row As Object = Nothing, Optional Column As Object = Nothing) As _Range
            Get
                If Row Is Nothing Then Return New _Range(Me, {1, 1, 65536, 256}, "r"c)
                Return New _Range(Me, {CInt(Row), 1, CInt(Row), 256}, "r"c)
            End Get
        End Property

        Public ReadOnly Property Columns(Optional Column As Object = Nothing) As _Range
            Get
                If Column Is Nothing Then Return New _Range(Me, {1, 1, 65536, 256}, "k"c)
                Dim c As Integer = ToIndex(Column)
                Return New _Range(Me, {1, c, 65536, c}, "k"c)
            End Get
        End Property

        Public ReadOnly Property UsedRange As _Range
            Get
                Return New _Range(Me, S.UsedBounds)
            End Get
        End Property
    End Class

    Public Class Protection
        Private ReadOnly _ws As Worksheet

        Friend Sub New(ws As Worksheet)
            _ws = ws
        End Sub

        ''' <summary>While on, the user can't edit the sheet's cells in the grid.</summary>
        Public Property Enabled As Boolean
            Get
                Return _ws.S.Protect
            End Get
            Set(value As Boolean)
                _ws.S.Protect = value
                _ws.Owner.ApplyProtection()
            End Set
        End Property

        ''' <summary>
        ''' Both Allow settings are only stored and never checked: a protected sheet here is simply
        ''' read-only in the grid, unlike the object model, where they let rows or columns still be
        ''' formatted.
        ''' </summary>
        Public Property AllowFormattingRows As Boolean
        Public Property AllowFormattingColumns As Boolean
    End Class

    ''' <summary>A block of cells {r1, c1, r2, c2} of one sheet; Rows/Columns count it by rows or columns.</summary>
    Public Class _Range
        Friend ReadOnly Ws As Worksheet, B() As Integer, Mode As Char

        Friend Sub New(ws As Worksheet, b() As Integer, Optional mode As Char = "c"c)
            Me.Ws = ws : Me.B = b : Me.Mode = mode
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return B(0)
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return B(1)
            End Get
        End Property

        Public ReadOnly Property Rows(Optional Index As Object = Nothing) As _Range
            Get
                If Index Is Nothing Then Return New _Range(Ws, B, "r"c)
                Dim r As Integer = B(0) + CInt(Index) - 1
                Return New _Range(Ws, {r, B(1), r, B(3)}, "r"c)
            End Get
        End Property

        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As _Range
            Get
                Return New _Range(Ws, If(Index Is Nothing, B, BlockColumn(B, Index)), "k"c)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return BlockCount(B, Mode)
            End Get
        End Property

        Public Function Address(Optional RowAbsolute As Object = True, Optional ColumnAbsolute As Object = True, Optional ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1,
                                Optional External As Object = Nothing, Optional RelativeTo As Object = Nothing) As String
            Return SsUtil.Address(B(0), B(1), B(2), B(3), CBool(RowAbsolute), CBool(ColumnAbsolute), ReferenceStyle = XlReferenceStyle.xlR1C1)
        End Function

        Public Property Value As Object
            Get
                ' Only the value of the block's top-left cell is returned, unlike the object
                ' model, where a multi-cell range gives a two-dimensional array of values.
                Return GetValue(Ws.S, B(0), B(1))
            End Get
            Set(v As Object)
                SetRange(Ws.S, B, v)
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return GetText(Ws.S, B(0), B(1))
            End Get
        End Property

        Public Property Formula As Object
            Get
                Dim x As SsCell = Ws.S.Cell(B(0), B(1))
                If x IsNot Nothing AndAlso x.Formula IsNot Nothing Then Return x.Formula
                Return FormatValue(GetValue(Ws.S, B(0), B(1)), Nothing)
            End Get
            Set(v As Object)
                SetRange(Ws.S, B, v)
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Dim x As SsCell = Ws.S.Cell(B(0), B(1))
                Return If(x Is Nothing OrElse x.NumberFormat Is Nothing, "General", x.NumberFormat)
            End Get
            Set(v As Object)
                Dim f As String = CStr(v)
                ForEachCell(Sub(x) x.NumberFormat = If(f = "General", Nothing, f))
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public Property ColumnWidth As Object
            Get
                Return Math.Round((Ws.S.Width(B(1)) - 3.75) / 5.25, 2)
            End Get
            Set(value As Object)
                For c As Integer = B(1) To Math.Min(B(3), 256)
                    Ws.S.Widths(c) = Math.Round(CDbl(value) * 5.25 + 3.75, 2)
                Next
                Ws.Owner.ShowSheet()
            End Set
        End Property

        ''' <summary>Makes the block the selection of its sheet (activating the sheet) with the first cell active.</summary>
        Public Function [Select]() As Object
            Ws.Cur = {B(0), B(1)}
            Ws.Sel = CType(B.Clone, Integer())
            Ws.Owner.ActivateSheet(Ws)
            Return True
        End Function

        Public Function Activate() As Object
            Return [Select]()
        End Function

        Public Function Copy(Optional Destination As Object = Nothing) As Object
            ' Destination is ignored, so the block always goes to the clipboard as text, whereas
            ' the object model copies straight into Destination when one is given.
            CopyText(Ws.S, B)
            Return True
        End Function

        ''' <summary>Pastes the clipboard's tab-separated text with this block's first cell at its top left.</summary>
        Public Sub Paste()
            PasteText(Ws.S, B(0), B(1))
        End Sub

        Friend Sub ForEachCell(act As Action(Of SsCell))
            ' whole rows/columns stop at the last used row/column
            For r As Integer = B(0) To If(B(2) >= 65536, Math.Max(B(0), Ws.S.MaxR), B(2))
                For c As Integer = B(1) To If(B(3) >= 256, Math.Max(B(1), Ws.S.MaxC), B(3))
                    act(Ws.S.Cell(r, c, True))
                Next
            Next
            Ws.S.Touch()
        End Sub
    End Class

    ''' <summary>Cell fill: Color is an OLE colour (RGB()), ColorIndex a position in Excel's palette (0 = none).</summary>
    Public Class Interior
        Private ReadOnly _r As _Range

        Friend Sub New(r As _Range)
            _r = r
        End Sub

        Public Property Color As Object
            Get
                Dim x As SsCell = _r.Ws.S.Cell(_r.B(0), _r.B(1))
                Return If(x Is Nothing OrElse x.Interior < 0, &HFFFFFF, x.Interior)
            End Get
            Set(v As Object)
                _r.ForEachCell(Sub(x) x.Interior = CInt(v))
            End Set
        End Property

        Public Property ColorIndex As Object
            Get
                Dim x As SsCell = _r.Ws.S.Cell(_r.B(0), _r.B(1))
                Return If(x Is Nothing, 0, IndexFromOle(x.Interior))
            End Get
            Set(v As Object)
                _r.ForEachCell(Sub(x) x.Interior = OleFromIndex(CInt(v)))
            End Set
        End Property
    End Class

    ''' <summary>Font colour as an OLE colour (255 = red).</summary>
    Public Class Font
        Private ReadOnly _r As _Range

        Friend Sub New(r As _Range)
            _r = r
        End Sub

        Public Property Color As Object
            Get
                Dim x As SsCell = _r.Ws.S.Cell(_r.B(0), _r.B(1))
                Return If(x Is Nothing OrElse x.FontColor < 0, 0, x.FontColor)
            End Get
            Set(v As Object)
                _r.ForEachCell(Sub(x) x.FontColor = CInt(v))
            End Set
        End Property

    End Class

End Namespace
