Imports System.Windows.Forms.SendKeys
Imports System.Threading.Thread
Imports System.Drawing.Point
Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps levels 2 to 6 to a word. Any other level leaves the return value at its default of
    ''' Nothing.
    ''' </summary>
    Private Function GetMonetoryType(ByVal l As Integer) As String
        If l = 2 Then
            GetMonetoryType = "Thousands"
        ElseIf l = 3 Then
            GetMonetoryType = "Lakhs"
        ElseIf l = 4 Then
            GetMonetoryType = "Millions"
        ElseIf l = 5 Then
            GetMonetoryType = "Crores"
        ElseIf l = 6 Then
            GetMonetoryType = "Billions"
        Else
        End If
    End Function
    ''' <summary>
    ''' Exceptions are swallowed, so a failing reformat never stops the spreadsheet command itself.
    ''' </summary>
    Private Sub ExcelObj_CommandExecute(ByVal sender As System.Object, ByVal e As AxOWC11.ISpreadsheetEventSink_CommandExecuteEvent) Handles ExcelObj.CommandExecute
        Try
            If e.command = 1003 Then
                SetRoundValue()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Whole-sheet formatting pass over rows 5 to mdl_NoOfRows, driven by the type label in row 4
    ''' of each column.
    ''' </summary>
    Private Sub SetRoundValue()
        Try
            ' Protection is lifted first, because formats and values cannot be written to a locked
            ' sheet.
            If ExcelObj.ActiveSheet.Protection.Enabled = True Then ExcelObj.ActiveSheet.Protection.Enabled = False
            Dim cur_col As String = ""
            Dim i As Integer
            ' Resets column A to General only down to the first empty serial cell, so the serial
            ' numbers do not pick up a money format.
            For i = 5 To mdl_GlobalVar.mdl_NoOfRows
                If ExcelObj.ActiveSheet.Range("A" & i).Text.ToString.Trim = "" Then Exit For
                ExcelObj.ActiveSheet.Range("A" & i).NumberFormat = "General"
            Next
            For i = 5 To mdl_GlobalVar.mdl_NoOfRows
                Dim col As Integer
                Dim ActualColoumn As Integer
                ' Loop index col is the spreadsheet column number, starting at 2 (B). For example,
                ' col 28 gives ActualColoumn 1 and so "AB".
                For col = 2 To TotalCols + 1
                    If col > 26 Then
                        ActualColoumn = col - 27
                        cur_col = "A" & Chr(ActualColoumn + 65)
                    Else
                        cur_col = Chr(col + 64)
                    End If
                    ' Money cells are reformatted only while the active cell is outside column A.
                    If ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "monetary" And ExcelObj.ActiveCell.Column() > 1 Then
                        If ExcelObj.ActiveSheet.Range(cur_col & i).Text.ToString.Trim = "" Then
                        ElseIf ExcelObj.ActiveSheet.Range(cur_col & i).Text.ToString.Trim = "-" Then
                            ' A lone dash is treated as no amount and the cell is emptied.
                            ExcelObj.ActiveSheet.Range(cur_col & i).Value = ""
                        Else
                            If LvlOfRounding = 0 Or LvlOfRounding = 1 Then
                                ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "0"
                                ExcelObj.ActiveSheet.Range(cur_col & i).Value = GetRoundOff(ExcelObj.ActiveSheet.Range(cur_col & i).Value)
                            Else
                                ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "0.00"
                                ' The rounded value is written back as text with exactly two
                                ' decimals, for example 3.1 becomes "3.10".
                                Dim ss As Double = GetRoundOff(ExcelObj.ActiveSheet.Range(cur_col & i).Value)
                                ExcelObj.ActiveSheet.Range(cur_col & i).Value = ss.ToString("#0.00")
                            End If
                        End If
                    ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "decimal" Then
                        ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "0.00"
                    ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "num:percent" Or ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "decimal" Or ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "pure" Then
                        ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "0.0000"
                    ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "in-ca-types:DINNumber" Then
                        ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "00000000"
                    ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "num:perShare" Then
                        ExcelObj.ActiveSheet.Range(cur_col & i).NumberFormat = "0.00"
                    ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "shares" Then
                        ' The format goes to the active cell, not to cur_col & i; mdl_ShareType 1
                        ' means two decimals, otherwise whole numbers.
                        If mdl_GlobalVar.mdl_ShareType = 1 Then
                            ExcelObj.ActiveCell.NumberFormat = "0.00"
                        Else
                            ExcelObj.ActiveCell.NumberFormat = "0"
                        End If
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rounds half away from zero by reading the text after the last dot and not by arithmetic.
    ''' Non-numeric or empty text becomes 0 through Val.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        If LvlOfRounding = 1 Or LvlOfRounding = 0 Then
            If amnt1.Contains(".") = True Then
                If (Val(amnt1) >= 0) = True Then
                    ' st1 keeps the dot, for example ".5" from "12.5"; Val(".5") is 0.5, so "12.5"
                    ' gives 12 + 1 = 13.
                    Dim st1 As String = amnt1.Substring(amnt1.LastIndexOf("."))
                    If (Val(st1) >= 0.5) = True Then
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If

                Else
                    ' Negative case: "-3.7" gives integer part -3, and ".7" ≥ 0.5 moves it to -4;
                    ' "-3.2" stays -3.
                    Dim st1 As String = amnt1.Substring(amnt1.LastIndexOf("."))
                    If (Val(st1) >= 0.5) = True Then
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                End If
            Else
                GetRoundOff = Val(amnt1)
            End If
        Else
            ' Scales by 100 so that the same dot test rounds to cents. amnt1 is a String, so the
            ' product is turned back into text here.
            amnt1 = Val(amnt1) * 100
            ' For example, "1.235" becomes "123.5", and ".5" rounds it up to 124 / 100 = 1.24;
            ' "2.5" becomes "250", has no dot and returns 2.5.
            If amnt1.Contains(".") = True Then
                If (Val(amnt1) >= 0) = True Then
                    Dim st1 As String = amnt1.Substring(amnt1.LastIndexOf("."))
                    If (Val(st1) >= 0.5) = True Then
                        GetRoundOff = (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100
                    Else
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                Else
                    Dim st1 As String = amnt1.Substring(amnt1.LastIndexOf("."))
                    If (Val(st1) >= 0.5) = True Then
                        GetRoundOff = (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100
                    Else
                        GetRoundOff = Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                End If

            Else
                GetRoundOff = Val(amnt1) / 100
            End If
        End If
    End Function
    ''' <summary>
    ''' Decides whether a double-clicked cell may be edited: locked cells get protection and an
    ''' Enter keystroke, other cells are unprotected, and then SetFormula runs.
    ''' </summary>
    Private Sub ExcelObj_DblClick(ByVal sender As Object, ByVal e1 As System.EventArgs) Handles ExcelObj.DblClick
        Try
            If SetExcelFor120 = True Then
                ' In the SetExcelFor120 layout, columns F, I, L and O and the header row are
                ' read-only.
                If ExcelObj.ActiveCell.Column() = 6 Or ExcelObj.ActiveCell.Column() = 9 Or ExcelObj.ActiveCell.Column() = 12 Or ExcelObj.ActiveCell.Column() = 15 Or ExcelObj.ActiveCell.Row = 1 Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    ' The short pause lets the control process the protection change before the
                    ' Enter keystroke leaves the cell.
                    Call Sleep(100)
                    Call SendKeys.Send("{Enter}")
                    Exit Sub
                Else
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If
            ElseIf SetExcelForDirector = True Then
                If ExcelObj.ActiveCell.Column() = 17 Or ExcelObj.ActiveCell.Row = 1 Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    Call Sleep(100)
                    Call SendKeys.Send("{Enter}")
                    Exit Sub
                Else
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If
            ElseIf SetExcelForDebenture = True Then
                If ExcelObj.ActiveCell.Column() = 5 Or ExcelObj.ActiveCell.Row = 1 Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    Call Sleep(100)
                    Call SendKeys.Send("{Enter}")
                    Exit Sub
                Else
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If
            End If
            ' Row 1 is locked whatever the layout. After a navigation key (fromKey True) no Enter
            ' is sent and SetFormula still runs.
            If ExcelObj.ActiveCell.Row = 1 Then
                ExcelObj.ActiveSheet.Protection.Enabled = True
                If fromKey = False Then
                    Call Sleep(100)
                    Call SendKeys.Send("{Enter}")
                    Exit Sub
                End If

            Else
                ExcelObj.ActiveSheet.Protection.Enabled = False
            End If
            SetFormula()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Formats a single cell once its edit is committed, using the same type labels as
    ''' SetRoundValue, and rounds money by rewriting e.finalValue before it is stored.
    ''' </summary>
    Private Sub ExcelObj_EndEdit(ByVal sender As Object, ByVal e As AxOWC11.ISpreadsheetEventSink_EndEditEvent) Handles ExcelObj.EndEdit
        Try
            ' Only data cells are handled: column A holds serials, and rows 1 to 4 hold the
            ' header, the LinkIDs and the type labels.
            If (ExcelObj.ActiveCell.Column() > 1) And (ExcelObj.ActiveCell.Row() > 4) Then
                ' The cell's column letters, two of them past Z, pick its own type label.
                Dim cur_col As String = ColumnLetter(ExcelObj.ActiveCell.Column())
                If ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "monetary" Then
                    If LvlOfRounding = 0 Or LvlOfRounding = 1 Then
                        ExcelObj.ActiveCell.NumberFormat = "0"
                        e.finalValue.Value = GetRoundOff(e.finalValue.Value).ToString
                    Else
                        ExcelObj.ActiveCell.NumberFormat = "0.00"
                        e.finalValue.Value = GetRoundOff(e.finalValue.Value).ToString
                    End If
                    ' Refresh makes the new format and the rounded value show at once.
                    ExcelObj.Refresh()
                ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "decimal" Then
                    ExcelObj.ActiveCell.NumberFormat = "0.00"
                ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "num:percent" Or ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "pure" Then
                    ExcelObj.ActiveCell.NumberFormat = "0.0000"
                ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "in-ca-types:DINNumber" Then
                    ExcelObj.ActiveCell.NumberFormat = "00000000"
                ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "num:perShare" Then
                    ExcelObj.ActiveCell.NumberFormat = "0.00"
                ElseIf ExcelObj.ActiveSheet.Range(cur_col & 4).Text = "shares" Then
                    If mdl_GlobalVar.mdl_ShareType = 1 Then
                        ExcelObj.ActiveCell.NumberFormat = "0.00"
                    Else
                        ExcelObj.ActiveCell.NumberFormat = "0"
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Navigation keys show help for the cell or renumber the rows. Any other key locks row 1 or
    ''' unlocks the other rows.
    ''' </summary>
    Private Sub ExcelObj_KeyDownEvent(ByVal sender As Object, ByVal e As AxOWC11.ISpreadsheetEventSink_KeyDownEvent) Handles ExcelObj.KeyDownEvent
        Try
            ' Key codes 37 to 40 are the arrow keys, 9 is Tab and 13 is Enter.
            If e.keyCode = 38 Or e.keyCode = 37 Or e.keyCode = 39 Or e.keyCode = 40 Or e.keyCode = 9 Or e.keyCode = 13 Then
                fromKey = True
                Try
                    ' Strips "$AB$12" down to "AB" by dropping the first "$" and cutting at the
                    ' second, so two-letter columns work.
                    Dim cur_col As String = ExcelObj.ActiveCell.Address.Substring(1)
                    cur_col = cur_col.Substring(0, cur_col.IndexOf("$"))
                    Dim pnt As System.Drawing.Point = New System.Drawing.Point(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
                    Dim ActiveCellText As String = ""
                    ActiveCellText = GetToolTipText()
                    ' With no help text, SetSNo runs instead of a tooltip.
                    If ActiveCellText = "" Then
                        SetSNo()
                    Else
                        TT_Sheet.Active = True
                        TT_Sheet.IsBalloon = False
                        TT_Sheet.ToolTipIcon = ToolTipIcon.Info
                        ' The tooltip title is the column's type label from row 4, and the tooltip
                        ' is shown at the mouse position read above.
                        TT_Sheet.ToolTipTitle = ExcelObj.ActiveSheet.Range(cur_col & 4).Value
                        TT_Sheet.SetToolTip(CType(ExcelObj, Control), ActiveCellText)
                        TT_Sheet.Show(ActiveCellText, ExcelObj, ExcelObj.PointToClient(pnt))
                    End If
                Catch ex As Exception

                End Try
            ElseIf ExcelObj.ActiveCell.Row = 1 Then
                ' Protection and Enter are applied only when the sheet is not already locked, so
                ' repeated keys on row 1 do not send repeated Enters.
                If ExcelObj.ActiveSheet.Protection.Enabled = False Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    Call Sleep(100)
                    Call SendKeys.Send("{Enter}")
                    Exit Sub
                End If

            Else
                ExcelObj.ActiveSheet.Protection.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads the sheet for the chosen year while a topmost wait form is shown; DoEvents lets that
    ''' form paint before the work starts.
    ''' </summary>
    Private Sub cmb_year_SelectedIndexChanged(ByVal sender As Object, ByVal e1 As System.EventArgs) Handles cmb_year.SelectedIndexChanged
        obj_frm_wait = New frm_wait
        obj_frm_wait.TopMost = True
        obj_frm_wait.Show()
        Application.DoEvents()
        ' Index 0, or no selection, just clears the sheet.
        If cmb_year.SelectedIndex <= 0 Then
            ClearSheet()
            obj_frm_wait.Close()
            Exit Sub
        End If
        ClearSheet()
        If cmb_year.SelectedIndex = 1 Then
            yyyy = Gbl_CurrentYear
        ElseIf cmb_year.SelectedIndex = 2 Then
            yyyy = Gbl_PreviousYear
        End If
        mdl_rec = GetNoOfRecords(Val(lbl_ID.Text))
        ' Row count is the record count plus 4 header rows, with a floor of 50. For example, 60
        ' records give 64 rows, and 46 or fewer give 50.
        If mdl_rec > 46 Then
            mdl_GlobalVar.mdl_NoOfRows = mdl_rec + 4
        Else
            mdl_GlobalVar.mdl_NoOfRows = 50
        End If

        If GroupBox1.Visible = True Then
            ' In the grouped layout the current combo item is kept in ITM before the combo is
            ' refilled from IDOfParent.
            If mdl_GlobalFunctions.NullCheckString(cmb.SelectedItem).Trim <> "" Then ITM = cmb.SelectedItem
            ClearSheet()
            FillCombo(IDOfParent)
            Try
            Catch ex As Exception

            End Try
        Else
            Dim mRec As Integer = 1
            Try

                ' LoadData runs before DS_Tuple is read, and its rows are then placed group by
                ' group.
                LoadData(lbl_ID.Text)
                If DS_Tuple.Tables(0).Rows.Count > 0 Then
                    ClearSheet()
                    Dim NoofEle As Integer
                    For NoofEle = 1 To NoofRecords Step 1
                        ' Picks the rows of one group for the chosen year; yyyy is placed into the
                        ' filter as a number.
                        Dim dr() As DataRow = DS_Tuple.Tables(0).Select("GroupID=" & NoofEle & " and Flag1=" & yyyy)
                        Dim ColIndex As Integer
                        Dim RowStarted As Boolean = False
                        For ColIndex = 1 To TotalCols Step 1
                            Dim cur_col As String
                            Dim ActualColoumn As Integer
                            ' ColIndex n maps to spreadsheet column n + 1, so 1 is "B", 25 is "Z"
                            ' and 26 is "AA".
                            If ColIndex >= 26 Then
                                ActualColoumn = ColIndex - 26
                                cur_col = "A" & Chr(ActualColoumn + 65)
                            Else
                                cur_col = Chr(ColIndex + 65)
                            End If
                            For i As Integer = 0 To dr.Length - 1 Step 1
                                ' A row's Data goes to the column whose LinkID in row 2 equals the
                                ' row's LinkID, and only the first match is used.
                                If ExcelObj.ActiveSheet.Range(cur_col & 2).Value = dr(i).Item("LinkID") Then
                                    ' The group's first match, in whatever column, starts a new
                                    ' sheet row: its serial goes to column A and mRec moves on.
                                    If Not RowStarted Then
                                        RowStarted = True
                                        ExcelObj.ActiveSheet.Range("A" & mRec + 4).Value = mRec
                                        mRec = mRec + 1
                                    End If
                                    ' After the increment, mRec + 3 is the row just numbered. For
                                    ' the first group, A5 gets 1, mRec becomes 2 and data lands in
                                    ' row 5.
                                    ExcelObj.ActiveSheet.Range(cur_col & (mRec + 3)).Value = dr(i).Item("Data")
                                    Exit For
                                End If
                            Next
                        Next
                    Next
                End If
                ' Formulas and rounding are applied only after every value has been placed.
                Call SetFormula()
                SetRoundValue()
            Catch ex As Exception

            End Try

        End If
        ' The wait form is closed in its own Try, so a failure while closing does not raise past
        ' the handler.
        Try
            obj_frm_wait.Close()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Mouse clicks on the form reuse the form's KeyDown handler, with Nothing passed as the key
    ''' arguments.
    ''' </summary>
    Private Sub frm_FillTouple_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Call frm_FillTouple_KeyDown(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Double-clicks follow the same path as single clicks.
    ''' </summary>
    Private Sub frm_FillTouple_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Call frm_FillTouple_KeyDown(sender, Nothing)
    End Sub


End Class
