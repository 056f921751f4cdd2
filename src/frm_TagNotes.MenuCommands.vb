Imports System.Data.OleDb

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation first, and only a Yes answer changes anything. Nodes whose column 5
    ''' name is FixedAssetsAbstract or NetBlockAbstract are unlinked in the database. Any other node
    ''' instead removes the node that its ScheduleOf value points to.
    ''' </summary>
    Private Sub RemoveLinkedScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveLinkedScheduleToolStripMenuItem.Click
        Dim Res As DialogResult = MessageBox.Show("If you remove the schedule , all the tagged data of the schedule will be deleted." & vbCrLf & "Do you still want to remove the schedule?", "Web-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Res = Windows.Forms.DialogResult.Yes Then
            ' Both sides are trimmed and lower-cased, so the name check ignores case and
            ' surrounding spaces.
            If trv_Cal.CurrentNode.Cells(5).Value.ToString().Trim().ToLower() = "FixedAssetsAbstract".ToLower().Trim() Or trv_Cal.CurrentNode.Cells(5).Value.ToString().Trim().ToLower() = "NetBlockAbstract".ToLower().Trim() Then
                Dim myadp As OleDbDataAdapter
                ' The database file name is built from ConnSTR, then Global_Comp, then the ".mdb"
                ' suffix.
                Dim Conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Try
                    myadp = New OleDbDataAdapter
                    Dim Cmd As New OleDbCommand("", Conn)
                    Conn.Open()
                    ' The database row is cleared only when CheckIfHasSchedule reports a schedule.
                    ' Column 1 is blanked either way.
                    If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                        Dim ID As Integer = CInt(Val(trv_Cal.CurrentNode.Tag(0).ToString))
                        ' Type and Extra2 are overwritten with a single space rather than set to
                        ' null. The row is found by the node's Id in Tag(0), which Val turns into
                        ' a number.
                        Cmd.CommandText = "Update MasterTreeCalNew set Type = ' ' , Extra2 = ' ' where Id = " & ID.ToString
                        Cmd.CommandType = CommandType.Text
                        Cmd.ExecuteNonQuery()
                        ' Clearing the rows first stops Fill from adding the reloaded rows next to
                        ' the old copies, so the in-memory table matches the database again.
                        ds.Tables("MasterTreeCalNew").Rows.Clear()
                        myadp = New OleDbDataAdapter("Select * from MasterTreeCalNew", Conn)
                        myadp.Fill(ds, "MasterTreeCalNew")
                    End If
                    trv_Cal.CurrentNode.Cells(1).Value = ""
                    Conn.Close()

                Catch ex As Exception
                    ' On any failure the connection is closed and the error is shown. Column 1
                    ' is then left as it was if the failure came before it was cleared.
                    If Conn.State = ConnectionState.Open Then Conn.Close()
                    MessageBox.Show(ex.Message, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Else
                ' The current node's Id must match a row in the first table, and that row's
                ' ScheduleOf must be numeric. That number is the Id GetNode looks up, and
                ' RemoveNode drops the node it returns.
                Dim CurrentId As Integer = CInt(ds.Tables(0).Select("Id = " & Val(trv_Cal.CurrentNode.Tag(0)))(0)("ScheduleOf").ToString)
                Dim Del_nd As AdvancedDataGridView.TreeGridNode
                Del_nd = GetNode(CurrentId, Nothing)
                RemoveNode(Del_nd)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Recursively expands the subtree under tn, but stops at tuple rows. A tuple node is neither
    ''' expanded nor descended, so everything beneath it stays as it was.
    ''' </summary>
    Private Sub ExpandAll(ByVal tn As AdvancedDataGridView.TreeGridNode)
        If ds.Tables(0).Select("Id=" & tn.Tag(0) & "and ItemType='tuple'").Length > 0 Then
            Exit Sub
        End If
        For Each nd As AdvancedDataGridView.TreeGridNode In tn.Nodes
            If ds.Tables(0).Select("Id=" & nd.Tag(0) & "and ItemType='tuple'").Length > 0 Then
            Else
                nd.Expand()
                ' DoEvents lets the grid repaint and handle input between expansions, which
                ' matters on deep trees where this recursion runs a long time.
                Application.DoEvents()
                ExpandAll(nd)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The node is expanded here first because ExpandAll only expands its children.
    ''' </summary>
    Private Sub ExpandAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click
        trv_Cal.CurrentNode.Expand()
        ExpandAll(trv_Cal.CurrentNode)
    End Sub

    ''' <summary>
    ''' Opens the property view for the node's Id with the "TagNotes" source. This variant is
    ''' non-modal (Show) and sets TopLevel.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem1.Click
        obj_Frm_Property = New Frm_Property
        obj_Frm_Property.TopLevel = True
        obj_Frm_Property.SendOption(CInt(trv_Cal.CurrentNode.Tag(0)), "TagNotes")
        obj_Frm_Opacity = New Frm_Opacity
        obj_Frm_Opacity.Show()
    End Sub

    ''' <summary>
    ''' Same as the handler above, except the form is TopMost, Frm_Opacity.FormType is set to
    ''' "Property" and the opacity form is shown modally.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        obj_Frm_Property = New Frm_Property
        obj_Frm_Property.TopMost = True
        obj_Frm_Property.SendOption(CInt(trv_Cal.CurrentNode.Tag(0)), "TagNotes")
        obj_Frm_Opacity = New Frm_Opacity
        Frm_Opacity.FormType = "Property"
        obj_Frm_Opacity.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds a current-year footnote to the selected node. The spreadsheet selection is copied to
    ''' the clipboard so its text can prefill the footnote box.
    ''' </summary>
    Private Sub CurrentYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentYearToolStripMenuItem.Click
        Try
            CType(AxSpreadsheet1.Selection, OWC11._Range).Copy()
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(Clipboard.GetText())
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            ' footnte is read only after the modal dialog closes, so it must hold the entered text
            ' by then. A blank value means nothing is saved.
            If footnte.Trim() <> "" Then
                ' Records the node Id with an empty second value in DtDel before new rows are
                ' written to dt.
                DtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")
                ' Each row of the node's current-year table (Tag(1)) gets the footnote. A copy of
                ' each row goes into dt with 0 as its first column. Val turns an amount such as
                ' "1500.75" into 1500.75 and stops at the first character it cannot read, so
                ' "12,500" becomes 12.
                For Each dr As DataRow In CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows
                    dr("FootNote") = footnte
                    dt.Rows.Add(0, Val(dr("LinkId")), Val(NullCheckString(dr("Amount"))), NullCheckString(dr("Relation")), NullCheckString(dr("LabelName")), NullCheckString(dr("LabelRelation")), footnte)
                Next
                saveSelectedNode()
                ' 2 is the current-year column, matching the column the mouse-over tip reads.
                SetModifiedFont(trv_Cal.CurrentNode, 2)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a non-balloon tooltip near the mouse for 4000 ms. The X offset is added and the Y
    ''' offset subtracted, so a mouse at (300,200) within _Control with the defaults gives the
    ''' position (320,180), which is passed relative to _Control.
    ''' </summary>
    Public Sub PopupBalloon(ByVal _Message As String, ByVal _Control As Control, Optional ByVal _TipIcon As ToolTipIcon = ToolTipIcon.Info, Optional ByVal _TipTitle As String = "Input Validation Error..!!", Optional ByVal addXaXIS As Integer = 20, Optional ByVal addyaXIS As Integer = 20)
        ' construct the "balloon tip" that pops up 
        ' our error messages
        _ToolTip.IsBalloon = False
        _ToolTip.ToolTipTitle = _TipTitle
        _ToolTip.ToolTipIcon = _TipIcon
        _ToolTip.UseAnimation = True
        _ToolTip.UseFading = True
        ' display the tooltip
        _ToolTip.Show(_Message, _Control, (_Control.PointToClient(Control.MousePosition).X + addXaXIS), (_Control.PointToClient(Control.MousePosition).Y - addyaXIS), 4000)
    End Sub

    ''' <summary>
    ''' Hovering over column 2 shows the first current-year row's footnote (Tag(1)), and column 3
    ''' shows the first previous-year row's footnote (Tag(4)). RowIndex -1 is the header and is
    ''' skipped. Any error, such as a row without those tables in its Tag, is caught and no tip
    ''' appears.
    ''' </summary>
    Private Sub trv_Cal_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.CellMouseEnter
        Try
            If e.ColumnIndex = 2 And e.RowIndex >= 0 Then
                If CType(trv_Cal.Rows(e.RowIndex).Tag(1), DataTable).Rows.Count > 0 Then
                    If NullCheckString(CType(trv_Cal.Rows(e.RowIndex).Tag(1), DataTable).Rows(0)("FootNote")).Trim() <> "" Then
                        PopupBalloon(CStr(CType(trv_Cal.Rows(e.RowIndex).Tag(1), DataTable).Rows(0)("FootNote")), Me, ToolTipIcon.Info, "Foot Note", 20, 20)
                    End If
                End If
            ElseIf e.ColumnIndex = 3 And e.RowIndex >= 0 Then
                If CType(trv_Cal.Rows(e.RowIndex).Tag(4), DataTable).Rows.Count > 0 Then
                    If NullCheckString(CType(trv_Cal.Rows(e.RowIndex).Tag(4), DataTable).Rows(0)("FootNote")).Trim() <> "" Then
                        PopupBalloon(CStr(CType(trv_Cal.Rows(e.RowIndex).Tag(4), DataTable).Rows(0)("FootNote")), Me, ToolTipIcon.Info, "Foot Note", 20, 20)
                    End If
                End If
            End If


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the current-year handler, but uses Tag(4), PrevDtDel and Prevdt, and marks column 3.
    ''' </summary>
    Private Sub PreviousYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousYearToolStripMenuItem.Click
        Try
            CType(AxSpreadsheet1.Selection, OWC11._Range).Copy()
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(Clipboard.GetText())
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            If footnte.Trim() <> "" Then
                PrevDtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")
                For Each dr As DataRow In CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows

                    dr("FootNote") = footnte
                    Prevdt.Rows.Add(0, Val(dr("LinkId")), Val(NullCheckString(dr("Amount"))), NullCheckString(dr("Relation")), NullCheckString(dr("LabelName")), NullCheckString(dr("LabelRelation")), footnte)
                Next
                saveSelectedNode()
                SetModifiedFont(trv_Cal.CurrentNode, 3)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Yes sets FinanPrntTyp to 1 (preferred labels) and No sets it to 2 (element labels) before
    ''' printing. Cancel prints nothing. levelMX ends as the deepest node level among the grid's
    ''' rows.
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        Dim levelMX As Integer = 0

        Dim Res As DialogResult = MessageBox.Show("Do you want to see Preferred Label instead of Element Label?" & vbCrLf & "Click Yes to see labels in there Preferred labels, No to see labels in there Element Labels.", "Web-XBRL", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Asterisk)
        If Res = Windows.Forms.DialogResult.Yes Then
            FinanPrntTyp = 1
            For Each row As DataGridViewRow In trv_Cal.Rows
                Dim NOD As AdvancedDataGridView.TreeGridNode = trv_Cal.GetNodeForRow(row)
                If NOD.Level > levelMX Then
                    levelMX = NOD.Level
                End If
            Next
            PrintFinancialStatement(ds, trv_Cal)
        ElseIf Res = Windows.Forms.DialogResult.No Then
            FinanPrntTyp = 2
            For Each row As DataGridViewRow In trv_Cal.Rows
                Dim NOD As AdvancedDataGridView.TreeGridNode = trv_Cal.GetNodeForRow(row)
                If NOD.Level > levelMX Then
                    levelMX = NOD.Level
                End If
            Next
            PrintFinancialStatement(ds, trv_Cal)
        End If
    End Sub
    Private Sub btn_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Export.Click
        ExportToExcel()
    End Sub
    Private Sub bkw_FillTree_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkw_FillTree.RunWorkerCompleted
    End Sub
    Private Sub btn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_help.Click
        Dim obj_help As New frm_help
        obj_help.ShowDialog()
    End Sub
    ''' <summary>
    ''' Only leaf nodes become editable. A total node opens just column 4, and any other leaf opens
    ''' columns 2 to 4 with the cursor placed in column 2.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not trv_Cal.CurrentNode.HasChildren Then
            If ChechkIfTotalNode(trv_Cal.CurrentNode) Then
                trv_Cal.CurrentNode.Cells(4).ReadOnly = False
                trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(4)
            Else
                trv_Cal.CurrentNode.Cells(2).ReadOnly = False
                trv_Cal.CurrentNode.Cells(3).ReadOnly = False
                trv_Cal.CurrentNode.Cells(4).ReadOnly = False
                trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads both linked-amount tables from the database while a wait form is shown. Only the
    ''' subtree under the ScheduleShareCapital node then gets its displayed amounts updated.
    ''' </summary>
    Public Sub refreshData()
        obj_frm_wait = New frm_wait
        obj_frm_wait.Show()
        Dim Conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            Conn.Open()
            Dim myadp As OleDbDataAdapter
            myadp = New OleDbDataAdapter("Select * from LinkedAmount", Conn)
            ds.Tables("LinkedAmount").Rows.Clear()
            ds.Tables("PreviousLinkedAmount").Rows.Clear()
            myadp.Fill(ds, "LinkedAmount")
            ' The same adapter is reused by swapping its select text, and its connection stays open
            ' for the second Fill.
            myadp.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            myadp.Fill(ds, "PreviousLinkedAmount")
        Catch
            Conn.Dispose()
            obj_frm_wait.Close()
            Throw
        End Try
        Conn.Close()
        Dim nd As AdvancedDataGridView.TreeGridNode = GetNodeByName("ScheduleShareCapital", Nothing, False)
        refreshNode(nd)
        obj_frm_wait.Close()
    End Sub
    ''' <summary>
    ''' Walks the subtree recursively and updates leaves only. Column 2 takes Amount1 from the first
    ''' LinkedAmount row whose LinkId equals the node Id, and column 3 does the same from
    ''' PreviousLinkedAmount. A leaf with no match keeps its old value. For example, a node with
    ''' Tag(0) "12" and an Amount1 of "1500.456" passes "1500.456" to GetRoundOff. Any error stops
    ''' the walk silently.
    ''' </summary>
    Private Sub refreshNode(ByVal nd As AdvancedDataGridView.TreeGridNode)
        Try
            For Each ND1 As AdvancedDataGridView.TreeGridNode In nd.Nodes
                If Not ND1.HasChildren Then
                    If ds.Tables("LinkedAmount").Select("LinkId = " & Val(ND1.Tag(0))).Length > 0 Then
                        ND1.Cells(2).Value = GetRoundOff(CStr(Val(ds.Tables("LinkedAmount").Select("LinkId = " & Val(ND1.Tag(0)))(0)("Amount1"))))
                    End If
                    If ds.Tables("PreviousLinkedAmount").Select("LinkId = " & Val(ND1.Tag(0))).Length > 0 Then
                        ND1.Cells(3).Value = GetRoundOff(CStr(Val(ds.Tables("PreviousLinkedAmount").Select("LinkId = " & Val(ND1.Tag(0)))(0)("Amount1"))))
                    End If
                Else
                    refreshNode(ND1)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns True when either the current or the previous linked-amount table has a row for this
    ''' LinkId whose FlagN1 is not empty. Unlike the other lookups, Tag(0) is used here without Val.
    ''' </summary>
    Private Function CheckIfHasFootNote(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        If ds.Tables("LinkedAmount").Select("LinkId = " & node.Tag(0) & " and FlagN1 <> ''").Length > 0 Or ds.Tables("PreviousLinkedAmount").Select("LinkId = " & node.Tag(0) & " and FlagN1 <> ''").Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
