#Region "Imports"
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports QUATANO.mdl_GlobalFunctions
Imports QUATANO.mdl_GlobalVar

#End Region

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves or clears the auto-fill settings and then reloads dtAuto and dtCompData, so the form's
    ''' in-memory copies match the database. When flg is 1, it writes the current LabelCol, AfRw,
    ''' AfCl and LvlOfRounding and turns the flag on. Any other value only clears AutoFillFlag and
    ''' leaves the stored columns and rounding as they were. Any exception is shown in a message, and
    ''' if a step fails the two tables keep their earlier contents.
    ''' </summary>
    Private Sub ActDeactAutoFill(ByVal flg As Integer)
        Try
            ' The company name plus ".mdb" is appended to ConnSTR, so each company's settings live
            ' in its own Access file.
            Using cn As OleDbConnection = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            Dim da As OleDbDataAdapter = New OleDbDataAdapter
            Dim cmd As New OleDbCommand("", cn)
            ' One open connection serves both update branches and the reload below, which is why
            ' it is opened before the branch.
            cn.Open()
            '------End of common code for both flows o.w it will repeat----
            If flg = 1 Then
                ' There is no WHERE clause, so every row in AutoFill gets the same column
                ' positions and the flag set to 1.
                cmd.CommandText = "Update AutoFill set LabelCol = " & LabelCol.ToString & " , AfterRow = " & AfRw.ToString & " , AfterCol =  " & AfCl.ToString & ", AutoFillFlag = 1"
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
                ' This also has no WHERE clause, so every CompanyMas row receives the same level
                ' of rounding.
                cmd.CommandText = "Update CompanyMas set levelofrounding = " & LvlOfRounding.ToString()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Else

                cmd.CommandText = "Update AutoFill set AutoFillFlag = 0"
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            End If
            cmd.CommandText = "Select * from AutoFill"
            ' A new adapter is built from the select text and the connection, replacing the one
            ' created at the top.
            da = New OleDbDataAdapter(cmd.CommandText, cn)
            dtAuto = New DataTable
            da.Fill(dtAuto)
            ' The same adapter is reused by changing its select text. The second Fill goes into a
            ' fresh table, so dtCompData holds only the levelofrounding column.
            da.SelectCommand.CommandText = "Select levelofrounding from companymas"
            dtCompData = New DataTable
            da.Fill(dtCompData)
            cn.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Calls Refreshtable and then repaints, so the collapsed tree is drawn from the refreshed
    ''' rows.
    ''' </summary>
    Private Sub trv_Cal_NodeCollapsed(ByVal sender As Object, ByVal e As AdvancedDataGridView.CollapsedEventArgs) Handles trv_Cal.NodeCollapsed
        Refreshtable()
        trv_Cal.Refresh()
    End Sub
    ''' <summary>
    ''' After Refreshtable, each direct child that is a schedule (Type 2) or has a linked schedule
    ''' (Type 1) is colour-checked by CheckIfAmountMatched. chkflg works as a toggle: when it is
    ''' already 1 on entry, it is only reset to 0 and the children are skipped. Otherwise it is 1
    ''' during the loop and back to 0 afterwards.
    ''' </summary>
    Private Sub trv_Cal_NodeExpanded(ByVal sender As Object, ByVal e As AdvancedDataGridView.ExpandedEventArgs) Handles trv_Cal.NodeExpanded
        Refreshtable()
        If chkflg = 0 Then
            chkflg = 1
            For Each Child As AdvancedDataGridView.TreeGridNode In e.Node.Nodes
                If Child.Cells(5).Value.ToString.ToLower = "DepreciationAmortisationImpairment".ToLower Then
                End If

                ' Or evaluates both checks, so each child causes two lookups in ds.Tables(0) by
                ' its Tag(0) id.
                If checkIfSchedule(Child) = True Or CheckIfHasSchedule(Child) = True Then
                    Try
                        ' Tag(0) holds the row id, and Val turns it into a number. The per-child
                        ' Try lets the loop go on to the next child when one check throws.
                        CheckIfAmountMatched(Val(Child.Tag(0)))
                    Catch ex As Exception

                    End Try
                End If
            Next
            chkflg = 0
        Else
            chkflg = 0
        End If
        trv_Cal.Refresh()
    End Sub
    ''' <summary>
    ''' Compares a statement line with its linked schedule for both years and colours column 0 of
    ''' both rows bold italic: green when both years agree, red otherwise. A Type 1 row takes the
    ''' path that follows its own ScheduleOf link, and a Type 2 schedule row takes the path that
    ''' follows the ScheduleOf of its total row. A Type 3 row is first swapped for the node
    ''' GetScheduleNode returns. FixedAssetsAbstract rows are left uncoloured.
    ''' </summary>
    Private Function CheckIfAmountMatched(ByVal id As Integer) As Boolean
        Dim node, nodeSch, nodeAbs As AdvancedDataGridView.TreeGridNode
        Dim AsActCmp, AsIndAmnt As Double
        node = GetNode(id)
        ' The name in column 5 is compared case-insensitively, so any casing of
        ' FixedAssetsAbstract skips all colouring.
        If node.Cells(5).Value.ToString.ToLower.Trim = "FixedAssetsAbstract".Trim.ToLower Then

        Else
            If CheckIfUnderSchedule(node) = True Then
                node = GetScheduleNode(Val(node.Tag(0)))
            End If
            ' In this Type 1 path, the line's own amounts are read from the original id passed in,
            ' even when node was swapped above.
            If CheckIfHasSchedule(node) = True Then
                Dim SchId As Integer
                Dim SchActual_Year, SchActual_Prev, SchInd_Year, SchInd_Prev As Double
                SchActual_Year = 0
                SchActual_Prev = 0
                SchInd_Year = 0
                SchInd_Prev = 0
                '----amount of the tagged node-------
                GetActualAmnt(id, SchActual_Year, SchActual_Prev)
                '-----Get schedule node id
                SchId = ds.Tables(0).Select("Id = " & Val(node.Tag(0)))(0)("ScheduleOf").ToString
                ' A ScheduleOf of 0 means there is no linked schedule, so the jump leaves both
                ' rows' styles unchanged.
                If SchId = 0 Then GoTo ExitHere
                ' If the schedule row's name contains "abstract", it holds the total itself.
                ' Otherwise its first child is taken as the total row.
                nodeSch = GetNode(SchId)
                If nodeSch.Cells(5).Value.ToString.ToLower.Contains("abstract") Then
                    nodeAbs = nodeSch
                Else
                    nodeAbs = nodeSch.Nodes(0)
                End If
                ' Net deferred tax lines have no single total row in the schedule, so the total is
                ' built from two rows. For example, with liability 500 and asset 200 in column 2,
                ' the year total is 300; column 3 gives the previous year the same way.
                If node.Cells(5).Value.ToString.ToLower = "NetDeferredTaxLiability".ToLower Then
                    Dim rowDefrdTaxAsset = GetNodeByName("DeferredTaxAsset", nodeSch, False)
                    Dim rowDefrdTaxLib = GetNodeByName("DeferredTaxLiability", nodeSch, False)
                    ' NullCheckString lets an empty cell reach Val, and Val of an empty or
                    ' non-numeric string gives 0, so a missing row value counts as 0.
                    AsIndAmnt = Val(NullCheckString(rowDefrdTaxLib.Cells(2).Value)) - Val(NullCheckString(rowDefrdTaxAsset.Cells(2).Value))
                    SchInd_Prev = Val(NullCheckString(rowDefrdTaxLib.Cells(3).Value)) - Val(NullCheckString(rowDefrdTaxAsset.Cells(3).Value))
                ElseIf node.Cells(5).Value.ToString.ToLower = "NetDeferredTaxAsset".ToLower Then
                    Dim rowDefrdTaxAsset = GetNodeByName("DeferredTaxAsset", nodeSch, False)
                    Dim rowDefrdTaxLib = GetNodeByName("DeferredTaxLiability", nodeSch, False)
                    AsIndAmnt = Val(NullCheckString(rowDefrdTaxAsset.Cells(2).Value)) - Val(NullCheckString(rowDefrdTaxLib.Cells(2).Value))
                    SchInd_Prev = Val(NullCheckString(rowDefrdTaxAsset.Cells(3).Value)) - Val(NullCheckString(rowDefrdTaxLib.Cells(3).Value))
                Else
                    ' For every other line, the schedule total is the amount of the total row,
                    ' with both years read through GetActualAmnt.
                    GetActualAmnt(Val(nodeAbs.Tag(0)), AsIndAmnt, SchInd_Prev)

                End If
                ' Both years must match. Each side goes through GetRoundOff and is then formatted
                ' to two decimals, so only the printed cents count: values that GetRoundOff
                ' returned as 1234.004 and 1234.001 both print as 1234.00 and match.
                If GetRoundOff(SchActual_Year).ToString("#0.00") = GetRoundOff(AsIndAmnt).ToString("#0.00") And GetRoundOff(SchActual_Prev).ToString("#0.00") = GetRoundOff(SchInd_Prev).ToString("#0.00") Then
                    ' Only column 0's style changes. The line and its schedule row always get the
                    ' same colour, so a mismatch shows at both ends.
                    node.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                    node.Cells(0).Style.ForeColor = Color.Green
                    nodeSch.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                    nodeSch.Cells(0).Style.ForeColor = Color.Green
                Else
                    node.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                    node.Cells(0).Style.ForeColor = Color.Red
                    nodeSch.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                    nodeSch.Cells(0).Style.ForeColor = Color.Red
                End If

            Else
                ' In this Type 2 path, node is the schedule itself, and its total is checked
                ' against the statement line named by ScheduleOf.
                If checkIfSchedule(node) = True Then
                    Dim SchnodeAbs As AdvancedDataGridView.TreeGridNode
                    ' This uses the same rule as above: an "abstract" name means the row holds its
                    ' own total, otherwise the first child does.
                    If node.Cells(5).Value.ToString.ToLower.Contains("abstract") Then
                        SchnodeAbs = node
                    Else
                        SchnodeAbs = node.Nodes(0)
                    End If
                    Dim SchInd_Year, SchInd_Prev, SchActual_Year, SchActual_Prev As Double
                    SchInd_Year = 0
                    SchInd_Prev = 0
                    SchActual_Year = 0
                    SchActual_Prev = 0
                    Dim SchId As Integer
                    ' ScheduleOf is read from the total row, not from the schedule row. Val turns
                    ' an empty value into 0.
                    SchId = Val(ds.Tables(0).Select("Id = " & Val(SchnodeAbs.Tag(0)).ToString)(0)("ScheduleOf").ToString)
                    ' In the deferred-tax schedule, the sign of the netting follows the linked
                    ' line. A NetDeferredTaxLiability link uses liability minus asset; any other
                    ' link uses asset minus liability.
                    If node.Cells(5).Value.ToString.ToLower = "NotesDeferredTaxAssetsAndLiabilities".ToLower Then
                        Dim sdNdTx = GetNode(SchId)
                        If sdNdTx.Cells(5).Value.ToString.ToLower = "NetDeferredTaxLiability".ToLower() Then
                            Dim rowDefrdTaxAsset = GetNodeByName("DeferredTaxAsset", node, False)
                            Dim rowDefrdTaxLib = GetNodeByName("DeferredTaxLiability", node, False)
                            SchInd_Year = Val(NullCheckString(rowDefrdTaxLib.Cells(2).Value)) - Val(NullCheckString(rowDefrdTaxAsset.Cells(2).Value))
                            SchInd_Prev = Val(NullCheckString(rowDefrdTaxLib.Cells(3).Value)) - Val(NullCheckString(rowDefrdTaxAsset.Cells(3).Value))
                        Else
                            Dim rowDefrdTaxAsset = GetNodeByName("DeferredTaxAsset", node, False)
                            Dim rowDefrdTaxLib = GetNodeByName("DeferredTaxLiability", node, False)
                            SchInd_Year = Val(NullCheckString(rowDefrdTaxAsset.Cells(2).Value)) - Val(NullCheckString(rowDefrdTaxLib.Cells(2).Value))
                            SchInd_Prev = Val(NullCheckString(rowDefrdTaxAsset.Cells(3).Value)) - Val(NullCheckString(rowDefrdTaxLib.Cells(3).Value))
                        End If

                    Else
                        ' Other schedules take their totals from the total row's amounts for both
                        ' years.
                        GetActualAmnt(Val(SchnodeAbs.Tag(0)), SchInd_Year, SchInd_Prev)
                    End If
                    ' These are the linked statement line's amounts that the schedule totals must
                    ' equal.
                    GetActualAmnt(SchId, SchActual_Year, SchActual_Prev)
                    ' This uses the same two-decimal comparison over both years as the Type 1
                    ' path.
                    If GetRoundOff(SchInd_Year).ToString("#0.00") = GetRoundOff(SchActual_Year).ToString("#0.00") And GetRoundOff(SchInd_Prev).ToString("#0.00") = GetRoundOff(SchActual_Prev).ToString("#0.00") Then
                        node.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                        node.Cells(0).Style.ForeColor = Color.Green

                        Dim RowAct As AdvancedDataGridView.TreeGridNode
                        ' The linked line is looked up again by SchId so that it gets the same
                        ' colour as the schedule.
                        RowAct = GetNode(SchId)
                        RowAct.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                        RowAct.Cells(0).Style.ForeColor = Color.Green

                    Else
                        node.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                        node.Cells(0).Style.ForeColor = Color.Red

                        Dim RowAct As AdvancedDataGridView.TreeGridNode
                        RowAct = GetNode(SchId)
                        RowAct.Cells(0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
                        RowAct.Cells(0).Style.ForeColor = Color.Red

                    End If
                End If
            End If
        End If
ExitHere:
    End Function
    ''' <summary>
    ''' AutoFillEnabled is set before the modal dialog opens. The AutoFill global is read once the
    ''' dialog closes, and only when it is true does ActDeactAutoFill(1) save what LabelCol, AfRw,
    ''' AfCl and LvlOfRounding hold at that moment. Otherwise nothing is written.
    ''' </summary>
    Private Sub btn_Act_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Act.Click
        AutoFillEnabled = True
        Dim frm As New Frm_AutoFilDetaill
        frm.ShowDialog()
        If AutoFill Then
            ActDeactAutoFill(1)
        End If
    End Sub
    ''' <summary>
    ''' Each Type check looks up the row in ds.Tables(0) by the node's Tag(0) id and takes the first
    ''' match, so the id must exist there or the lookup throws to the caller. NullCheckString and
    ''' Trim let a null or padded Type still be compared.
    ''' </summary>
    Private Function checkIfSchedule(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        If NullCheckString(ds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Type")).Trim = "2" Then '1- Abstract(No Cal),2-Schedules(No Cal),3-Cal-UnderSchedule,4-Cal-NoSchedule
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True only for Type 3. CheckIfAmountMatched uses it to swap the row for its schedule node
    ''' first.
    ''' </summary>
    Private Function CheckIfUnderSchedule(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        If NullCheckString(ds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Type")).Trim = "3" Then '1- Abstract(No Cal),2-Schedules(No Cal),3-Cal-UnderSchedule,4-Cal-NoSchedule
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when the element named ScheduleName (any case) is an ancestor of the node, followed
    ''' through PatentID in ds.Tables(0).
    ''' </summary>
    Private Function CheckIfUnderSchedule(ByVal node As AdvancedDataGridView.TreeGridNode, ByVal ScheduleName As String) As Boolean
        Dim rows() As DataRow = ds.Tables(0).Select("Id = " & Val(node.Tag(0)).ToString)
        For depth As Integer = 1 To 100
            If rows.Length = 0 Then Exit For
            rows = ds.Tables(0).Select("Id = " & Val(NullCheckString(rows(0)("PatentID"))).ToString)
            If rows.Length > 0 AndAlso NullCheckString(rows(0)("Name")).Trim.ToLower = ScheduleName.Trim.ToLower Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' The rest of the form treats Type 1 as a row with a linked schedule: CheckIfAmountMatched
    ''' follows its ScheduleOf, and the menus offer to rename or remove that schedule.
    ''' </summary>
    Private Function CheckIfHasSchedule(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        If NullCheckString(ds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Type")).Trim = "1" Then '1- Abstract(No Cal),2-Schedules(No Cal),3-Cal-UnderSchedule,4-Cal-NoSchedule
            Return True
        Else
            Return False
        End If
    End Function

    Private Function GetScheduleId(ByVal id As Integer, Optional ByVal node As AdvancedDataGridView.TreeGridNode = Nothing) As Integer
        If node Is Nothing Then node = GetNode(id)

        Dim q As String = ""


    End Function
    Private Function GetScheduleOfId(ByVal id As Integer) As Integer


    End Function
    ''' <summary>
    ''' The client coordinates saved in menuX and menuY are where CellMouseClick shows its context menus
    ''' inside trv_Cal.
    ''' </summary>
    Private Sub trv_Cal_MouseClick(sender As Object, e As MouseEventArgs) Handles trv_Cal.MouseClick
        menuX = e.X
        menuY = e.Y
    End Sub
    ''' <summary>
    ''' Picks the right-click menu for the current row. The root gets no menu. A total row with both
    ''' year cells filled gets ContextMenuStrip3. When the first year is selected, a row with any
    ''' value gets ContextMenuStrip1 and an empty row gets ContextMenuStrip4. For other years, the
    ''' choice depends on whether Tag(4) holds rows.
    ''' </summary>
    Private Sub trv_Cal_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles trv_Cal.CellMouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The root is recognised by comparing Tag(0) ids with the first top-level node.
            If trv_Cal.CurrentNode.Tag(0) = trv_Cal.Nodes(0).Tag(0) Then 'if root node
                Exit Sub
            End If
            If ChechkIfTotalNode(trv_Cal.CurrentNode) = True And trv_Cal.CurrentNode.Cells(2).Value IsNot Nothing And trv_Cal.CurrentNode.Cells(3).Value IsNot Nothing Then
                If CheckIfHasFootNote(trv_Cal.CurrentNode) = True Then
                    ToolStripMenuItem12.Visible = True
                    ToolStripMenuItem6.Visible = True
                    ' Tag(1) and Tag(4) each hold a table whose first row carries a FootNote, and
                    ' each one enables one view item. When a table has no rows, that item keeps
                    ' whatever Enabled state it had before.
                    If trv_Cal.CurrentNode.Tag(1).Rows.Count > 0 Then
                        If NullCheckString(trv_Cal.CurrentNode.Tag(1).Rows(0).Item("FootNote")).Trim = "" Then
                            ToolStripMenuItem7.Enabled = False
                        Else
                            ToolStripMenuItem7.Enabled = True
                        End If
                    End If
                    If trv_Cal.CurrentNode.Tag(4).Rows.Count > 0 Then
                        If NullCheckString(trv_Cal.CurrentNode.Tag(4).Rows(0).Item("FootNote")).Trim = "" Then
                            ToolStripMenuItem8.Enabled = False
                        Else
                            ToolStripMenuItem8.Enabled = True
                        End If
                    End If
                Else
                    ToolStripMenuItem12.Visible = False
                    ToolStripMenuItem6.Visible = False
                End If
                Me.ContextMenuStrip3.Show(Me.trv_Cal, menuX, menuY)
            Else
                If Cmb_SelectYear.SelectedIndex = 0 Then
                    ' Either year cell having a value is enough for the full menu.
                    If trv_Cal.CurrentNode.Cells(2).Value IsNot Nothing Or trv_Cal.CurrentNode.Cells(3).Value IsNot Nothing Then

                        ' The GoToSchedule visibility set in this block is always replaced by the
                        ' has-schedule check below, so only that check decides it.
                        If checkIfSchedule(trv_Cal.CurrentNode) = True Then
                            Me.GoToolStripMenuItem.Visible = True
                            Me.GoToScheduleToolStripMenuItem.Visible = False
                        ElseIf CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
                            Me.GoToolStripMenuItem.Visible = True
                            Me.GoToScheduleToolStripMenuItem.Visible = False
                        Else
                            Me.GoToolStripMenuItem.Visible = False
                        End If
                        ' The same menu item reads "Rename Schedule" or "Add Schedule" depending
                        ' on whether a link already exists.
                        If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                            AddScheduleToolStripMenuItem.Text = "Rename Schedule"
                            RemoveLinkedScheduleToolStripMenuItem.Visible = True
                            Me.GoToScheduleToolStripMenuItem.Visible = True
                        Else
                            AddScheduleToolStripMenuItem.Text = "Add Schedule"
                            RemoveLinkedScheduleToolStripMenuItem.Visible = False
                            Me.GoToScheduleToolStripMenuItem.Visible = False
                        End If
                        'FootNotes
                        If CheckIfHasFootNote(trv_Cal.CurrentNode) = True Then
                            RemoveFootNoteToolStripMenuItem.Visible = True
                            ToolStripMenuItem1.Visible = True
                            ' This follows the same rule as the total-row menu: an empty table
                            ' leaves the item's Enabled state unchanged.
                            If trv_Cal.CurrentNode.Tag(1).Rows.Count > 0 Then
                                If NullCheckString(trv_Cal.CurrentNode.Tag(1).Rows(0).Item("FootNote")).Trim = "" Then
                                    ToolStripMenuItem2.Enabled = False
                                Else
                                    ToolStripMenuItem2.Enabled = True
                                End If
                            End If
                            If trv_Cal.CurrentNode.Tag(4).Rows.Count > 0 Then
                                If NullCheckString(trv_Cal.CurrentNode.Tag(4).Rows(0).Item("FootNote")).Trim = "" Then
                                    ToolStripMenuItem3.Enabled = False
                                Else
                                    ToolStripMenuItem3.Enabled = True
                                End If
                            End If
                        Else
                            RemoveFootNoteToolStripMenuItem.Visible = False
                            ToolStripMenuItem1.Visible = False
                        End If

                        ViewDetailsToolStripMenuItem.Visible = True
                        Me.ContextMenuStrip1.Show(Me.trv_Cal, menuX, menuY)
                    Else
                        ' For rows without values: a schedule offers removal, a row under a
                        ' schedule offers neither add nor remove, and any other row offers adding
                        ' a schedule.
                        If checkIfSchedule(trv_Cal.CurrentNode) = True Then
                            cms4_AddSch.Visible = False
                            cms4_RemoveSch.Visible = True
                            GoToScheduleToolStripMenuItem1.Visible = False
                            GoToParentToolStripMenuItem.Visible = True
                        ElseIf CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
                            cms4_AddSch.Visible = False
                            cms4_RemoveSch.Visible = False
                            GoToScheduleToolStripMenuItem1.Visible = False
                            GoToParentToolStripMenuItem.Visible = True
                        Else
                            cms4_AddSch.Visible = True
                            cms4_RemoveSch.Visible = False
                            GoToParentToolStripMenuItem.Visible = False
                        End If
                        ' This overrides GoToScheduleToolStripMenuItem1 for every row, including
                        ' the Type 2 and 3 rows set above.
                        If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                            GoToScheduleToolStripMenuItem1.Visible = True
                            RemoveLinkedScheduleToolStripMenuItem1.Visible = True
                        Else
                            RemoveLinkedScheduleToolStripMenuItem1.Visible = False
                            GoToScheduleToolStripMenuItem1.Visible = False
                        End If
                        Me.ContextMenuStrip4.Show(Me.trv_Cal, menuX, menuY)
                    End If
                Else
                    If trv_Cal.CurrentNode.Tag(4).Rows.Count > 0 Then
                        If CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then

                        Else

                        End If
                        ' ContextMenuStrip1 opens with whatever item visibility and enabling were
                        ' last set on it.
                        Me.ContextMenuStrip1.Show(Me.trv_Cal, menuX, menuY)
                    Else
                        ' Only the add and remove items are adjusted here, so the navigation items
                        ' in ContextMenuStrip4 keep their previous visibility.
                        If checkIfSchedule(trv_Cal.CurrentNode) = True Then
                            cms4_AddSch.Visible = False
                            cms4_RemoveSch.Visible = True
                        ElseIf CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
                            cms4_AddSch.Visible = False
                            cms4_RemoveSch.Visible = False
                        Else
                            cms4_AddSch.Visible = True
                            cms4_RemoveSch.Visible = False
                        End If
                        Me.ContextMenuStrip4.Show(Me.trv_Cal, menuX, menuY)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves to the linked cell through GotoLinkedCell.
    ''' </summary>
    Private Sub TreeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TreeToolStripMenuItem.Click
        GotoLinkedCell()

    End Sub

End Class
