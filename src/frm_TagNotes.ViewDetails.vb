Option Explicit On

Imports WebControl
Imports WebControlCS
Imports System.Windows.Forms

Imports QUATANO.mdl_GlobalObjects
Imports QUATANO.mdl_GlobalFunctions
Imports QUATANO.mdl_GlobalConstants

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node Tag layout used throughout: Tag(0) is the id, Tag(1) the current-year DataTable and
    ''' Tag(4) the previous-year one, while Cells(2) and Cells(3) show the two year amounts and
    ''' Cells(5) the element name.
    ''' </summary>
    Private Sub ViewDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewDetailsToolStripMenuItem.Click
        Try
            chkflgforupdate = False
            Dim obj As New Frm_ShowDetails
            obj.SendOption(trv_Cal.CurrentNode.Tag(1), trv_Cal.CurrentNode.Tag(4), Val(trv_Cal.CurrentNode.Tag(0)))
            obj.ShowDialog()
            If chkflgforupdate = False Then Exit Sub
            If PrevDataTable Is Nothing = False Then
                ' Copy gives the node its own table, so clearing the shared field on the next step
                ' leaves the node's data intact.
                trv_Cal.CurrentNode.Tag(4) = PrevDataTable.Copy
            End If
            If CurDataTable Is Nothing = False Then
                trv_Cal.CurrentNode.Tag(1) = CurDataTable.Copy
            End If
            PrevDataTable = Nothing : CurDataTable = Nothing
            SetNodeText(Val(trv_Cal.CurrentNode.Tag(0)), trv_Cal.CurrentNode)
            ' And binds tighter than OrElse, so the schedule check pairs only with the empty root
            ' name; OrElse stops at the first match, so the parent lookups run only when the
            ' earlier tests fail.
            If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "ScheduleReservesAndSurplus".ToLower OrElse _
            CheckIfUnderSchedule(trv_Cal.CurrentNode) And GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.ToLower.Trim = "" OrElse _
            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionPackingMaterialsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionStoresSparesAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionOtherMaterialsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "CostTradedGoodsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseFinishedGoodsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseWorkinProgressAbstract".ToLower OrElse _
trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                ' Nodes under these schedules and material abstracts are recalculated from the
                ' parent id rather than from the edited node.
                UpdateAmnt1(Val(trv_Cal.CurrentNode.Parent.Tag(0)))
            Else
                UpdateAmnt(Val(trv_Cal.CurrentNode.Tag(0)), trv_Cal.CurrentNode)
                ' Only cash-flow statements rebuild the closing cash balance after the normal
                ' update.
                If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or _
                GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then
                    Dim nRow As DataRow
                    Dim nRow1 As DataRow
                    Dim curnode, prevnode, NetIncreaseDecrease As AdvancedDataGridView.TreeGridNode
                    ' The first Ending row whose node lies under this statement's root is used;
                    ' the Exit For on the last step of the block stops the outer loop there.
                    For Each nRow In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                        curnode = GetNode(Val(nRow("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                        If curnode Is Nothing = False Then
                            ' Takes the first Beginning row found under the same root; if there is
                            ' none, or no net-change node, the closing balance is left as it is.
                            For Each nRow1 In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                prevnode = GetNode(Val(nRow1("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                If prevnode Is Nothing = False Then
                                    Exit For
                                End If
                            Next
                            NetIncreaseDecrease = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode), False)
                            If prevnode Is Nothing OrElse NetIncreaseDecrease Is Nothing Then Exit For
                            ' Closing equals opening plus net change, per year: opening 500 and
                            ' net increase 120 give 620; blank cells count as 0 through Val.
                            curnode.Cells(2).Value = Val(NullCheckString(prevnode.Cells(2).Value).Trim) + Val(NullCheckString(NetIncreaseDecrease.Cells(2).Value).Trim)
                            curnode.Cells(3).Value = Val(NullCheckString(prevnode.Cells(3).Value).Trim) + Val(NullCheckString(NetIncreaseDecrease.Cells(3).Value).Trim)
                            ' The closing node's line items are replaced with one row per year
                            ' holding the computed amount and the label from Cells(4).
                            CType(curnode.Tag(1), DataTable).Rows.Clear()
                            CType(curnode.Tag(4), DataTable).Rows.Clear()
                            CType(curnode.Tag(1), DataTable).Rows.Add(0, Val(curnode.Tag.item(0).ToString), Val(NullCheckString(curnode.Cells(2).Value)), "", NullCheckString(curnode.Cells(4).Value).Trim, "")
                            CType(curnode.Tag(4), DataTable).Rows.Add(0, Val(curnode.Tag.item(0).ToString), Val(NullCheckString(curnode.Cells(3).Value)), "", NullCheckString(curnode.Cells(4).Value).Trim, "")
                            ' The id goes into PrevDtDel and DtDel before the new rows go into
                            ' Prevdt and dt, matching the order the footnote handlers use.
                            PrevDtDel.Rows.Add(Val(curnode.Tag(0)), "")

                            DtDel.Rows.Add(Val(curnode.Tag(0)), "")
                            Prevdt.Rows.Add(0, Val(curnode.Tag.item(0).ToString), Val(NullCheckString(curnode.Cells(3).Value)), "", NullCheckString(curnode.Cells(4).Value).Trim, "")
                            dt.Rows.Add(0, Val(curnode.Tag.item(0).ToString), Val(NullCheckString(curnode.Cells(2).Value)), "", NullCheckString(curnode.Cells(4).Value).Trim, "")
                            Exit For
                        End If
                    Next
                End If
            End If
            saveSelectedNode()
            ' The combo text picks which summary the label shows; other statements leave
            ' lbl_Message unchanged.
            If WebCombo1.Text = "Balance Sheet" Then
                Try
                    Dim srcnode, appnode, balnode As AdvancedDataGridView.TreeGridNode
                    balnode = GetNodeByName("SourcesAndApplicationOfFunds", Nothing, False)
                    srcnode = GetNodeByName("SourcesofFunds", balnode, False)
                    appnode = GetNodeByName("ApplicationofFunds", balnode, False)
                    ' Sources minus applications per year: sources 1000 and applications 990
                    ' report a difference of 10, and 0 means the sheet balances.
                    lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(srcnode.Cells(2).Value) - Val(appnode.Cells(2).Value)).ToString & " , Previous Year : " & (Val(srcnode.Cells(3).Value) - Val(appnode.Cells(3).Value)).ToString
                Catch ex As Exception
                    lbl_Message.Text = ""
                    MessageBox.Show("Problem in fetching Balance Sheet Difference")
                End Try
            ElseIf WebCombo1.Text = "Income Statement" Then
                Try
                    Dim NetProfitLoss As AdvancedDataGridView.TreeGridNode
                    Dim IncomeStatementMain As AdvancedDataGridView.TreeGridNode
                    IncomeStatementMain = GetNodeByName("IncomeStatementMain", Nothing, False)
                    NetProfitLoss = GetNodeByName("NetProfitLoss", IncomeStatementMain, False)
                    lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(NetProfitLoss.Cells(2).Value).ToString & " , Previous Year : " & Val(NetProfitLoss.Cells(3).Value).ToString
                Catch ex As Exception
                    ' A missing node makes the cell access throw; the label is cleared and the
                    ' user is told, while the rest of the handler still runs.
                    lbl_Message.Text = ""
                    MessageBox.Show("Problem in fetching Net Profit Loss")
                End Try
            End If
            ' Only nodes that have or sit under a schedule are checked against their schedule
            ' totals.
            If CheckIfHasSchedule(trv_Cal.CurrentNode) Or CheckIfUnderSchedule(trv_Cal.CurrentNode) Then
                CheckIfAmountMatched(Val(trv_Cal.CurrentNode.Tag(0)))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the current-year footnote: the dialog is prefilled from the first row of Tag(1), and an
    ''' empty table makes Rows(0) throw into the Catch, which shows the error.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Try
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows(0).Item("FootNote"))
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            ' FormType is assigned before ShowDialog and is reached through the form type's name,
            ' not through obj_Frm_Opacity.
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            ' The id goes into DtDel, then every row is re-added to dt with footnte as its seventh
            ' value, so the whole node is resent, not just the note.
            DtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")
            Dim nRow As DataRow
            For Each nRow In CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows
                nRow("FootNote") = footnte

                dt.Rows.Add(0, Val(nRow("LinkId")), Val(NullCheckString(nRow("Amount"))), NullCheckString(nRow("Relation")), NullCheckString(nRow("LabelName")), NullCheckString(nRow("LabelRelation")), footnte)
            Next
            saveSelectedNode()
            ' A non-blank note marks the current-year cell with the modified font; a blank one
            ' restores the regular font, and a footnte of Nothing throws at Trim into the Catch.
            If footnte.Trim <> "" Then
                SetModifiedFont(trv_Cal.CurrentNode, 2)
            Else
                SetRegularFontSpecific(trv_Cal.CurrentNode, 2)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Previous-year counterpart of the handler above, using Tag(4), PrevDtDel, Prevdt and cell 3
    ''' in place of Tag(1), DtDel, dt and cell 2.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Try
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows(0).Item("FootNote"))
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            PrevDtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")
            Dim nRow As DataRow
            For Each nRow In CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows
                nRow("FootNote") = footnte

                Prevdt.Rows.Add(0, Val(nRow("LinkId")), Val(NullCheckString(nRow("Amount"))), NullCheckString(nRow("Relation")), NullCheckString(nRow("LabelName")), NullCheckString(nRow("LabelRelation")), footnte)
            Next
            saveSelectedNode()
            If footnte.Trim <> "" Then
                SetModifiedFont(trv_Cal.CurrentNode, 3)
            Else
                SetRegularFontSpecific(trv_Cal.CurrentNode, 3)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
