Imports System.Windows.Forms
Imports mshtml
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form


#Region "Tree key events"

    Private Sub trv_Cal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trv_Cal.KeyDown

        If e.KeyCode = Keys.F4 Then

            ' F4 adds nothing to schedules, rows under a schedule, parent rows, total rows or the
            ' root, which is found by its Tag(0) matching Nodes(0); VB Or does not short-circuit,
            ' so every check is evaluated.
            If checkIfSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Or trv_Cal.CurrentNode.HasChildren = True Or trv_Cal.Nodes(0).Tag(0) = trv_Cal.CurrentNode.Tag(0) Or ChechkIfTotalNode(trv_Cal.CurrentNode) Then
                Exit Sub

            ElseIf mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "GrossBlock".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "NetBlockAbstract".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "AccumulatedDepreciationAmortisationImpairment".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "NetBlock".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "CapitalWorkinProgressNet".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "ExpenditurePendingAllocationNet".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "ShareFixedAssetsJointVenturesNet".ToLower Or mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "FixedAssets".ToLower Then
                ' Reached when column 5, trimmed and lowercased, equals one of the fixed-asset
                ' names, so " NetBlock " also matches; these rows are sent back to the abstract
                ' parent rather than given a schedule.
                MessageBox.Show("Please Add Schedule On Fixed Assets [Abstract]")
            Else
                AddSchedule(trv_Cal.CurrentNode)
                ' Amounts are checked only if AddSchedule actually left a schedule; Tag(0) goes
                ' through Val then CInt, so "12abc" becomes 12 and non-numeric text becomes 0.
                If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                    CheckIfAmountMatched(CInt(Val(trv_Cal.CurrentNode.Tag(0))))
                End If

            End If
        ElseIf e.KeyCode = Keys.F5 Then
            Try
                ' Jumps only from a linked leaf that is not a total; any exception, such as Tag(1)
                ' not holding a DataTable, is swallowed and the key does nothing.
                If CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows.Count > 0 And Not trv_Cal.CurrentNode.HasChildren And Not ChechkIfTotalNode(trv_Cal.CurrentNode) = True Then
                    GotoLinkedCell()
                Else
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
        ElseIf e.Control = True And (e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract) Then

            ' This Ctrl+minus branch sits ahead of the plain minus calculator branch, so
            ' Ctrl+minus flips the sign and never opens the calculator.
            Try
                If CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows.Count > 0 And Not ChechkIfTotalNode(trv_Cal.CurrentNode) = True Then
                    ChangeSign(sender)
                Else
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
        ElseIf e.KeyCode = Keys.Delete Then
            Try
                If CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows.Count > 0 And Not trv_Cal.CurrentNode.HasChildren = True And Not ChechkIfTotalNode(trv_Cal.CurrentNode) = True Then
                    ' Delete unlinks only linked, non-total leaves, the same test F5 uses.
                    RemoveLinkage(trv_Cal.CurrentNode, "")
                Else
                    Exit Sub
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        ElseIf e.KeyCode = Keys.F6 Then
            ' F6 reuses the Properties menu handler with an empty EventArgs.
            PropertiesToolStripMenuItem_Click(sender, New System.EventArgs)
        ElseIf e.KeyCode = Keys.F7 Then
            ' F7 toggles: a row owning a schedule jumps to it, a schedule or a row inside one
            ' jumps back to its parent, and any other row is ignored.
            If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                GoToSchedule()
            ElseIf checkIfSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) Then
                GotoParent()
            Else
            End If
        ElseIf e.KeyCode = Keys.Tab And Not trv_Cal.CurrentNode Is Nothing Then
            ' Any editable cell in the row leaves Tab to the grid; only fully read-only leaf rows
            ' turn Tab into a double-click on the current cell.
            For Each cell As DataGridViewCell In trv_Cal.CurrentNode.Cells
                If cell.ReadOnly = False Then
                    Exit Sub
                End If
            Next
            If Not trv_Cal.CurrentNode.HasChildren Then
                Dim ee As New DataGridViewCellEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
                trv_Cal_CellDoubleClick(sender, ee)
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.E Then
            ' The node is expanded before ExpandAll walks its descendants.
            trv_Cal.CurrentNode.Expand()
            ExpandAll(trv_Cal.CurrentNode)

        ElseIf (e.KeyCode = Keys.Add Or e.Shift = True And e.KeyCode = Keys.Oemplus) And (trv_Cal.CurrentCell.ColumnIndex = 2 Or trv_Cal.CurrentCell.ColumnIndex = 3) Then
            ' Calculator keys act only in amount columns 2 and 3; And binds tighter than Or, so
            ' the test is Add, or Shift together with the plus key.
            Dim ee As New DataGridViewCellCancelEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellBeginEdit(sender, ee)
            ' A new calculator is built on every key press, and its result replaces the cell value
            ' before CellEndEdit is called.
            frmCal = New frmCalculator1
            trv_Cal.CurrentCell.Value = frmCal.dispalyCal("+"c, CDec(mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentCell.Value).Trim), False)

            Dim eee As New DataGridViewCellEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellEndEdit(sender, eee)
        ElseIf (e.KeyCode = Keys.Multiply Or e.Shift = True And e.KeyCode = Keys.D8) And (trv_Cal.CurrentCell.ColumnIndex = 2 Or trv_Cal.CurrentCell.ColumnIndex = 3) Then
            Dim ee As New DataGridViewCellCancelEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellBeginEdit(sender, ee)
            frmCal = New frmCalculator1
            trv_Cal.CurrentCell.Value = frmCal.dispalyCal("*"c, CDec(mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentCell.Value).Trim), False)

            Dim eee As New DataGridViewCellEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellEndEdit(sender, eee)
        ElseIf (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus) And (trv_Cal.CurrentCell.ColumnIndex = 2 Or trv_Cal.CurrentCell.ColumnIndex = 3) Then
            ' Plain minus only gets here without Ctrl, because Ctrl+minus was taken earlier.
            Dim ee As New DataGridViewCellCancelEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellBeginEdit(sender, ee)
            frmCal = New frmCalculator1
            trv_Cal.CurrentCell.Value = frmCal.dispalyCal("-"c, CDec(mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentCell.Value).Trim), False)

            Dim eee As New DataGridViewCellEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellEndEdit(sender, eee)
        ElseIf (e.KeyCode = Keys.Divide Or e.Shift = True And e.KeyCode = Keys.OemQuestion) And (trv_Cal.CurrentCell.ColumnIndex = 2 Or trv_Cal.CurrentCell.ColumnIndex = 3) Then
            ' Divide mirrors the other operators, with Shift plus the question-mark key as the
            ' alternative.
            Dim ee As New DataGridViewCellCancelEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellBeginEdit(sender, ee)
            frmCal = New frmCalculator1
            trv_Cal.CurrentCell.Value = frmCal.dispalyCal("/"c, CDec(mdl_GlobalFunctions.NullCheckString(trv_Cal.CurrentCell.Value).Trim), False)

            Dim eee As New DataGridViewCellEventArgs(trv_Cal.CurrentCell.ColumnIndex, trv_Cal.CurrentCell.RowIndex)
            trv_Cal_CellEndEdit(sender, eee)

        End If
    End Sub

#End Region
    Private Sub btn_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Search.Click
        ' An empty tree opens no dialog.
        If trv_Cal.Nodes.Count > 0 Then
            Dim SelectNode As New Frm_NewSelectNode
            SelectNode.SendOption(ds, trv_Cal.Nodes(0), "TagNotes", trv_Cal)
            ' Places the dialog to the right of the left splitter panel, level with WebTextBox1's
            ' offset and 40 pixels below its top.
            SelectNode.Location = New Point(CInt(SplitContainer1.Panel1.Width + WebTextBox1.Location.X), WebTextBox1.Location.Y + 40)
            SelectNode.ShowDialog()
            ' Returns focus so the tree's shortcuts work again once the modal dialog closes.
            trv_Cal.Focus()
        End If
    End Sub

    Private Sub ChangeSignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSignToolStripMenuItem.Click
        ' Unlike Ctrl+minus, the menu item calls ChangeSign without the linked-row and total-row
        ' checks.
        ChangeSign(sender)
    End Sub
End Class
