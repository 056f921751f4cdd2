' Stand-in for the Office Web Components spreadsheet control (AxOWC11.AxSpreadsheet, an ActiveX control hosted
' through AxHost): a grid of sheets and cells shown in a DataGridView with a tab per sheet. XMLData loads and
' Export writes XML Spreadsheet 2003 (or HTML); clicks, edits and keys raise the control's events.
Imports System.ComponentModel
Imports System.IO

Namespace AxOWC11

    Public Class ISpreadsheetEventSink_CommandExecuteEvent
        Public command As Object
        Public succeeded As Boolean

        Public Sub New(command As Object, succeeded As Boolean)
            Me.command = command : Me.succeeded = succeeded
        End Sub
    End Class

    Public Class ISpreadsheetEventSink_EndEditEvent
        Public accept As Boolean
        Public finalValue As Object
        Public cancel As Object
        Public errorDescription As Object

        Public Sub New(accept As Boolean, finalValue As Object, cancel As Object, errorDescription As Object)
            Me.accept = accept : Me.finalValue = finalValue : Me.cancel = cancel : Me.errorDescription = errorDescription
        End Sub
    End Class

    Public Class ISpreadsheetEventSink_KeyDownEvent
        Public keyCode As Integer
        Public shift As Integer

        Public Sub New(keyCode As Integer, shift As Integer)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    Public Class ISpreadsheetEventSink_SheetChangeEvent
        Public sh As Object
        Public target As OWC11._Range

        Public Sub New(sh As Object, target As OWC11._Range)
            Me.sh = sh : Me.target = target
        End Sub
    End Class

    Public Class AxSpreadsheet
        Inherits UserControl
        Implements ISupportInitialize

        Public Event ClickEvent(sender As Object, e As EventArgs)
        Public Event DblClick(sender As Object, e As EventArgs)
        Public Event KeyDownEvent(sender As Object, e As ISpreadsheetEventSink_KeyDownEvent)
        Public Event EndEdit(sender As Object, e As ISpreadsheetEventSink_EndEditEvent)
        Public Event SheetChange(sender As Object, e As ISpreadsheetEventSink_SheetChangeEvent)
        Public Event CommandExecute(sender As Object, e As ISpreadsheetEventSink_CommandExecuteEvent)

        Private WithEvents Grid As New DataGridView
        Private ReadOnly Tabs As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
        Friend Book As SsBook
        Friend WsList As New List(Of OWC11.Worksheet)
        Private _active As OWC11.Worksheet
        Private _viewable As String
        Private _showing As Boolean
        Private _bold As System.Drawing.Font

        Public Property DataSource As Object
        ''' <summary>
        ''' DisplayToolbar is only stored and no toolbar is ever shown, unlike the spreadsheet
        ''' control, which shows or hides its toolbar by this setting.
        ''' </summary>
        Public Property DisplayToolbar As Boolean
        ''' <summary>
        ''' OcxState is only stored, whereas AxHost uses it to restore the ActiveX control's saved
        ''' state.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Sub New()
            With Grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .RowHeadersWidth = 50
                .BackgroundColor = Color.White
            End With
            Controls.Add(Grid)
            Controls.Add(Tabs)
            LoadBook(New SsBook With {.Sheets = New List(Of SsSheet) From {New SsSheet With {.Name = "Sheet1"}}})
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property ActiveSheet As OWC11.Worksheet
            Get
                Return _active
            End Get
        End Property

        Public ReadOnly Property ActiveCell As OWC11._Range
            Get
                Return New OWC11._Range(_active, {_active.Cur(0), _active.Cur(1), _active.Cur(0), _active.Cur(1)})
            End Get
        End Property

        Public ReadOnly Property Selection As OWC11._Range
            Get
                Return New OWC11._Range(_active, CType(_active.Sel.Clone, Integer()))
            End Get
        End Property

        Public ReadOnly Property Sheets As OWC11.Sheets
            Get
                Return New OWC11.Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property Cells(Optional Row As Object = Nothing, Optional Column As Object = Nothing) As OWC11._Range
            Get
                Return _active.Cells(Row, Column)
            End Get
        End Property

        ''' <summary>The whole workbook as XML Spreadsheet 2003; setting it replaces every sheet.</summary>
        Public Property XMLData As String
            Get
                Return WriteXml(Book)
            End Get
            Set(value As String)
                LoadBook(ReadXml(value))
            End Set
        End Property

        ''' <summary>The block shown in the grid, e.g. "$A$1:$AZ$120".</summary>
        Public Property ViewableRange As String
            Get
                Return If(_viewable, "$A$1:$" & ColName(Grid.ColumnCount) & "$" & Grid.RowCount)
            End Get
            Set(value As String)
                _viewable = value
                ShowSheet()
            End Set
        End Property

        ''' <summary>The grid inside holds the focus, so the control counts as focused when it does.</summary>
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        ''' <summary>Writes the workbook as XML Spreadsheet (the default) or HTML; without a file name to the temp folder.
        ''' Opening the file in Excel (ssExportActionOpenInExcel) is left out: there is no Excel.</summary>
        Public Sub Export(Optional Filename As Object = Nothing, Optional Action As Object = Nothing, Optional Format As Object = Nothing)
            Dim html As Boolean = Format IsNot Nothing AndAlso CInt(Format) = OWC11.SheetExportFormat.ssExportHTML
            Dim file As String = CStr(Filename)
            If String.IsNullOrEmpty(file) Then file = Path.Combine(Path.GetTempPath(), "Spreadsheet" & If(html, ".htm", ".xml"))
            IO.File.WriteAllText(file, If(html, WriteHtml(Book), WriteXml(Book)))
        End Sub

        ''' <summary>The type name alone, which the click handlers compare the sender with.</summary>
        Public Overrides Function ToString() As String
            Return GetType(AxSpreadsheet).FullName
        End Function

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            Grid.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        ' ---- sheets ----

        Private Sub LoadBook(b As SsBook)
            Book = b
            WsList.Clear()
            For Each s As SsSheet In b.Sheets
                s.Changed = AddressOf SheetTouched
                WsList.Add(New OWC11.Worksheet(Me, s))
            Next
            _active = WsList(b.Active)
            ShowSheet()
        End Sub

        Friend Function AddSheet(s As SsSheet, pos As Integer) As OWC11.Worksheet
            s.Changed = AddressOf SheetTouched
            Book.Sheets.Insert(pos, s)
            Dim ws As New OWC11.Worksheet(Me, s)
            WsList.Insert(pos, ws)
            Book.Active = WsList.IndexOf(_active)
            ShowSheet()
            Return ws
        End Function

        Friend Sub ActivateSheet(ws As OWC11.Worksheet)
            _active = ws
            Book.Active = ws.Index - 1
            ShowSheet()
        End Sub

        Friend Sub ApplyProtection()
            Grid.ReadOnly = _active.S.Protect
        End Sub

        ''' <summary>Shows the active sheet: tabs, columns A.. and rows 1.. (the viewable range, or the used cells and a margin).</summary>
        Friend Sub ShowSheet()
            _showing = True
            Try
                Tabs.Items.Clear()
                For Each w As OWC11.Worksheet In WsList
                    Dim t As New ToolStripButton(w.Name) With {.Checked = w Is _active, .Tag = w}
                    AddHandler t.Click, Sub(o, e) CType(CType(o, ToolStripItem).Tag, OWC11.Worksheet).Activate()
                    Tabs.Items.Add(t)
                Next
                Dim s As SsSheet = _active.S
                Dim nr As Integer = Math.Max(s.MaxR + 20, 100), nc As Integer = Math.Max(s.MaxC + 5, 26)
                ' Only the end row and column of the viewable range are used, as counts from A1,
                ' so "$C$5:$H$20" shows A1 through H20 rather than only the C5:H20 block the
                ' spreadsheet control would show.
                If _viewable IsNot Nothing Then
                    Dim b() As Integer = ParseAddress(_viewable)
                    nr = b(2) : nc = b(3)
                End If
                Grid.Columns.Clear()
                Dim cols As New List(Of DataGridViewColumn)
                For c As Integer = 1 To nc
                    cols.Add(New DataGridViewTextBoxColumn With {.HeaderText = ColName(c), .SortMode = DataGridViewColumnSortMode.NotSortable, .Width = Math.Max(CInt(s.Width(c) * 4 / 3), 5)})
                Next
                Grid.Columns.AddRange(cols.ToArray)
                Grid.RowCount = nr
                Grid.ReadOnly = s.Protect
                If _active.Cur(0) <= nr AndAlso _active.Cur(1) <= nc Then
                    Grid.CurrentCell = Grid(_active.Cur(1) - 1, _active.Cur(0) - 1)
                    For r As Integer = _active.Sel(0) To Math.Min(_active.Sel(2), nr)
                        For c As Integer = _active.Sel(1) To Math.Min(_active.Sel(3), nc)
                            Grid(c - 1, r - 1).Selected = True
                        Next
                    Next
                End If
            Finally
                _showing = False
            End Try
        End Sub

        Private Sub SheetTouched()
            If _viewable Is Nothing AndAlso (_active.S.MaxR > Grid.RowCount OrElse _active.S.MaxC > Grid.ColumnCount) Then ShowSheet()
            Grid.Invalidate()
        End Sub

        ' ---- the grid ----

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles Grid.CellValueNeeded
            e.Value = GetText(_active.S, e.RowIndex + 1, e.ColumnIndex + 1)
        End Sub

        ''' <summary>A typed entry: EndEdit may change (finalValue.Value) or cancel it, then it is stored and SheetChange raised.</summary>
        Private Sub Grid_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles Grid.CellValuePushed
            Dim r As Integer = e.RowIndex + 1, c As Integer = e.ColumnIndex + 1
            Dim fv As New OWC11.ByRef With {.Value = If(e.Value, "")}
            Dim ee As New ISpreadsheetEventSink_EndEditEvent(True, fv, False, "")
            RaiseEvent EndEdit(Me, ee)
            If CBool(ee.cancel) Then Return
            SetValue(_active.S, r, c, fv.Value)
            _active.S.Touch()
            RaiseEvent SheetChange(Me, New ISpreadsheetEventSink_SheetChangeEvent(_active, New OWC11._Range(_active, {r, c, r, c})))
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Grid.CellFormatting
            Dim x As SsCell = _active.S.Cell(e.RowIndex + 1, e.ColumnIndex + 1)
            If x Is Nothing Then Return
            If x.Interior >= 0 Then e.CellStyle.BackColor = ToColor(x.Interior)
            If x.FontColor >= 0 Then e.CellStyle.ForeColor = ToColor(x.FontColor)
            If x.Bold Then
                If _bold Is Nothing Then _bold = New System.Drawing.Font(Grid.Font, FontStyle.Bold)
                e.CellStyle.Font = _bold
            End If
            If TypeOf GetValue(_active.S, e.RowIndex + 1, e.ColumnIndex + 1) Is Double Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End Sub

        Private Sub Grid_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid.RowPostPaint
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, Grid.Font, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, Grid.RowHeadersWidth, e.RowBounds.Height),
                                  Grid.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        End Sub

        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs) Handles Grid.CurrentCellChanged
            If _showing OrElse Grid.CurrentCell Is Nothing Then Return
            Dim r As Integer = Grid.CurrentCell.RowIndex + 1, c As Integer = Grid.CurrentCell.ColumnIndex + 1
            _active.Cur = {r, c}
            _active.Sel = {r, c, r, c}
        End Sub

        Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs) Handles Grid.SelectionChanged
            If _showing OrElse Grid.SelectedCells.Count = 0 Then Return
            Dim b() As Integer = {Integer.MaxValue, Integer.MaxValue, 0, 0}
            For Each cell As DataGridViewCell In Grid.SelectedCells
                b(0) = Math.Min(b(0), cell.RowIndex + 1) : b(1) = Math.Min(b(1), cell.ColumnIndex + 1)
                b(2) = Math.Max(b(2), cell.RowIndex + 1) : b(3) = Math.Max(b(3), cell.ColumnIndex + 1)
            Next
            _active.Sel = b
        End Sub

        Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseDown
            ' a right click first makes the cell active, as in the spreadsheet, for the context menu
            If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso Not Grid(e.ColumnIndex, e.RowIndex).Selected Then
                Grid.CurrentCell = Grid(e.ColumnIndex, e.RowIndex)
            End If
        End Sub

        Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
            RaiseEvent DblClick(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Ctrl+C copies the selection, Ctrl+V pastes at the active cell (command 1003), Delete clears; other keys raise KeyDownEvent.</summary>
        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
            If e.Control AndAlso e.KeyCode = Keys.C Then
                Selection.Copy()
                e.Handled = True
            ElseIf e.Control AndAlso e.KeyCode = Keys.V AndAlso Not Grid.ReadOnly Then
                ActiveCell.Paste()
                e.Handled = True
                RaiseEvent CommandExecute(Me, New ISpreadsheetEventSink_CommandExecuteEvent(1003, True))
                ' The SheetChange target is only the active cell here, not the whole block the
                ' paste filled, unlike the control, whose target is the changed range.
                RaiseEvent SheetChange(Me, New ISpreadsheetEventSink_SheetChangeEvent(_active, ActiveCell))
            ElseIf e.KeyCode = Keys.Delete AndAlso Not Grid.ReadOnly Then
                Selection.Value = Nothing
                e.Handled = True
                RaiseEvent SheetChange(Me, New ISpreadsheetEventSink_SheetChangeEvent(_active, Selection))
            Else
                RaiseEvent KeyDownEvent(Me, New ISpreadsheetEventSink_KeyDownEvent(CInt(e.KeyCode), If(e.Shift, 1, 0) Or If(e.Control, 2, 0) Or If(e.Alt, 4, 0)))
            End If
        End Sub
    End Class

End Namespace
