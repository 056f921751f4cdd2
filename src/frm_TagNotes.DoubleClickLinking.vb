#Region "Imports"
Imports System
Imports System.Web
Imports System.Collections
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms

#End Region


Partial Public Class frm_TagNotes

#Region "Tree Events"


    ''' <summary>
    ''' Handles a double-click on a tree row. A total node stores its own displayed amounts as link
    ''' rows that point at no cell. A node for which CheckIfUnderAutoVal returns 5 opens a tuple
    ''' form instead. Any other leaf passes schedule checks and is then linked to the active
    ''' spreadsheet cell for the current year and to the cell offset by AfRw and AfCl for the
    ''' previous year. Totals are recomputed and the balance or profit message is refreshed. A node
    ''' with children that is neither a total nor auto-valued gets no action.
    ''' </summary>
    Private Sub trv_Cal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.CellDoubleClick
        Try
            Dim strSplitlbl As List(Of String)
            ' A zero rounding level blocks tagging. Frm_AutoFilDetaill is shown modally as the
            ' only chance to leave a nonzero LvlOfRounding. If it is still zero afterwards, the
            ' double-click ends with nothing changed.
            If LvlOfRounding = 0 Then
                MessageBox.Show("Please Select a Valid Rounding Off Value")
                Dim objChooseFilters As New Frm_AutoFilDetaill
                objChooseFilters.ShowDialog()
                If LvlOfRounding = 0 Then
                    Exit Sub
                End If
            End If
            ' Index 0 of the returned list goes to column 4 and to the label column of every link
            ' row, and index 1 goes to the last column. The non-total path therefore needs at
            ' least two entries.
            strSplitlbl = GetLabelName()
            ' A total node is stored from the amounts already shown in the tree. It is not linked
            ' to any spreadsheet cell.
            If ChechkIfTotalNode(trv_Cal.CurrentNode) = True Then
                trv_Cal.CurrentNode.Cells(2).Value = trv_Cal.CurrentNode.Cells(2).Value
                trv_Cal.CurrentNode.Cells(3).Value = trv_Cal.CurrentNode.Cells(3).Value
                trv_Cal.CurrentNode.Cells(4).Value = NullCheckString(strSplitlbl(0))
                ' Tag holds an ArrayList: item 0 is the node id, item 1 is the current-year link
                ' table and item 4 is the previous-year link table. Both tables are emptied and
                ' given one row with a blank cell reference. Item(1) and Item(4) are typed Object,
                ' so Rows is reached through late binding.
                DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Clear()
                DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Clear()
                ' Every link row has the layout 0, node id, amount, "row,col^sheet" reference,
                ' label, second label part. Column 2 feeds the current-year table and column 3 the
                ' previous-year table, matching the Current Year and Previous Year text built at
                ' the end.
                DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), trv_Cal.CurrentNode.Cells(2).Value, "", trv_Cal.CurrentNode.Cells(4).Value.ToString, "")
                DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), trv_Cal.CurrentNode.Cells(3).Value, "", trv_Cal.CurrentNode.Cells(4).Value.ToString, "")

                ' The node id is queued in both PrevDtDel and DtDel with an empty second value.
                ' Prevdt and dt get the matching replacement rows below, so each pair of form-wide
                ' tables receives entries for the same node.
                PrevDtDel.Rows.Add(Val(DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")
                DtDel.Rows.Add(Val(DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")

                Prevdt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), trv_Cal.CurrentNode.Cells(3).Value, "", trv_Cal.CurrentNode.Cells(4).Value.ToString, "")
                dt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), trv_Cal.CurrentNode.Cells(2).Value, "", trv_Cal.CurrentNode.Cells(4).Value.ToString, "")
                ' The total path saves and returns here. It never reaches the schedule checks, the
                ' balance or profit message, or CheckIfAmountMatched.
                saveSelectedNode()
                Exit Sub

            End If

            ' A result of 5 opens frm_FillTouple as an MDI child, set up for the
            ' DetailsOfEveryClassOfShareCapital element using that element's node id. No cell is
            ' linked on this path.
            If CheckIfUnderAutoVal(trv_Cal.CurrentNode) = 5 Then
                obj_Filltouple = New frm_FillTouple
                obj_Filltouple.MdiParent = DirectCast(obj_frm_main, Form)
                obj_Filltouple.SetFormFromID("DetailsOfEveryClassOfShareCapital", Val(DirectCast(GetNodeByName("DetailsOfEveryClassOfShareCapital"), System.Windows.Forms.DataGridViewBand).Tag(0)))
                obj_Filltouple.Show()
            Else
                ' Only leaf nodes are linked to cells. Everything from here to the end is inside
                ' this test.
                If trv_Cal.CurrentNode.HasChildren <> True Then
                    Dim objrowNode As AdvancedDataGridView.TreeGridNode
                    objrowNode = GetRootNodeByNode(trv_Cal.CurrentNode)
                    ' Leaves under the five main statement roots skip the schedule checks below;
                    ' the root's column 5 name is compared trimmed and case-insensitively. Every
                    ' other leaf must first have its owning line tagged.
                    If objrowNode.Cells(5).Value.ToString.Trim.ToLower <> "SourcesAndApplicationOfFunds".ToLower And objrowNode.Cells(5).Value.ToString.Trim.ToLower <> "IncomeStatementMain".ToLower And objrowNode.Cells(5).Value.ToString.Trim.ToLower <> "StatementOfCashFlowsdirectMethod".ToLower And objrowNode.Cells(5).Value.ToString.Trim.ToLower <> "StatementOfCashFlowsIndirectMethod".ToLower And objrowNode.Cells(5).Value.ToString.Trim.ToLower <> "additionaldetailsincomestatement".ToLower Then
                        If CheckIfUnderSchedule(trv_Cal.CurrentNode) Then
                            ' Reads the ScheduleOf id from this node's row in ds.Tables(0). If no
                            ' row has this Id, indexing the empty Select result throws and the
                            ' outer handler shows the exception.
                            Dim intScheduleID As Integer = Val(ds.Tables(0).Select("Id = " & Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)).ToString)(0).Item("ScheduleOf").ToString)
                            ' The schedule counts as tagged when ds.Tables(1) or ds.Tables(2) has
                            ' a row with that LinkId. Otherwise, for Balance Sheet or Income
                            ' Statement, the user is told where to tag and FocusNode is given the
                            ' schedule id. For any other WebCombo1 text the code falls through and
                            ' links anyway.
                            If ds.Tables(1).Select("LinkId = " & intScheduleID.ToString).Length = 0 And (ds.Tables(2).Select("LinkId = " & intScheduleID.ToString).Length = 0) Then
                                If WebCombo1.Text = "Balance Sheet" Then
                                    MessageBox.Show("Kindly Tag the value in the element in Sources And Application Of Funds")
                                    FocusNode(intScheduleID)
                                    Exit Sub
                                ElseIf WebCombo1.Text = "Income Statement" Then
                                    MessageBox.Show("Kindly Tag the value in the element in Income Statement")
                                    FocusNode(intScheduleID)
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' A leaf that is not under a schedule is blocked in two cases:
                            ' ParentAvailable returns non-blank text for the parent's element
                            ' name, or CheckIfCanHaveParent does so for the node. As above, the
                            ' block applies only when WebCombo1 shows Balance Sheet or Income
                            ' Statement.
                            If ParentAvailable(trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString).Trim <> "" Then
                                If WebCombo1.Text = "Balance Sheet" Then
                                    MessageBox.Show("Please provide schedule name in Sources And Application Of Funds")
                                    Exit Sub
                                ElseIf WebCombo1.Text = "Income Statement" Then
                                    MessageBox.Show("Please provide schedule name in Income Statement")
                                    Exit Sub
                                End If
                            Else
                                If (CheckIfCanHaveParent(trv_Cal.CurrentNode).Trim <> "") Then
                                    If WebCombo1.Text = "Balance Sheet" Then
                                        MessageBox.Show("Please provide schedule name in Sources And Application Of Funds")
                                        Exit Sub
                                    ElseIf WebCombo1.Text = "Income Statement" Then

                                        MessageBox.Show("Please provide schedule name in Income Statement")
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                    End If
                    ' Builds two references in the form row,col^sheetIndex: the active cell for
                    ' the current year, and the cell shifted by AfRw rows and AfCl columns for the
                    ' previous year. With the active cell at row 5, column 3 on sheet 2 and
                    ' offsets 0 and 1, they are "5,3^2" and "5,4^2".
                    Dim strSplitAFMainn(4) As String
                    Dim stAccntingMainn, stAccntingSubb As String
                    Dim intTagSubMainn As Integer

                    strSplitAFMainn(0) = (AxSpreadsheet1.ActiveCell.Row).ToString
                    strSplitAFMainn(1) = ","
                    strSplitAFMainn(2) = (AxSpreadsheet1.ActiveCell.Column).ToString
                    strSplitAFMainn(3) = "^"
                    strSplitAFMainn(4) = (AxSpreadsheet1.ActiveSheet.Index).ToString

                    stAccntingMainn = String.Concat(strSplitAFMainn)

                    strSplitAFMainn(0) = (AxSpreadsheet1.ActiveCell.Row + AfRw).ToString
                    strSplitAFMainn(1) = ","
                    strSplitAFMainn(2) = (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString
                    strSplitAFMainn(3) = "^"
                    strSplitAFMainn(4) = (AxSpreadsheet1.ActiveSheet.Index).ToString

                    stAccntingSubb = String.Concat(strSplitAFMainn)

                    ' A result of 0 means the cell pair is not linked yet. Any other value is used
                    ' as the id of the node that holds it, through GetNode in the relink branch.
                    intTagSubMainn = CheckIfLabelMapped(stAccntingMainn, stAccntingSubb)
                    If intTagSubMainn = 0 Then

                        ' A node that already has link rows in either year does not take a second
                        ' link. ContextMenuStrip2 is shown at menuX, menuY and nothing is written.
                        If DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Count > 0 Or DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Count > 0 Then
                            ContextMenuStrip2.Show(trv_Cal, menuX, menuY)

                            Exit Sub
                        End If

                        Dim dtLabel As DataTable = DirectCast(DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1), DataTable).Copy()
                        ' Protection is turned off only around each colour change and then
                        ' restored, so the sheet stays protected. Both linked cells get fill
                        ' colour index 36, the same index the relink branch uses.
                        AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
                        AxSpreadsheet1.ActiveCell.Interior.ColorIndex = 36
                        AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
                        AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
                        AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Interior.ColorIndex = 36
                        AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
                        ' Each year's row is written twice: into the node's own Tag table and into
                        ' the form-wide table (Item(4) with Prevdt, Item(1) with dt). Commas are
                        ' stripped before Val because Val stops at the first comma, which would
                        ' turn "1,234,567" into 1 instead of 1234567.
                        DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row + AfRw).ToString & "," & (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))

                        Prevdt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row + AfRw).ToString & "," & (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))

                        DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row).ToString & "," & (AxSpreadsheet1.ActiveCell.Column).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))
                        dt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row).ToString & "," & (AxSpreadsheet1.ActiveCell.Column).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))


                        ' The tree shows amounts passed through GetRoundOff, while the link rows
                        ' above keep the unrounded Val results.
                        trv_Cal.CurrentNode.Cells(2).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")))
                        trv_Cal.CurrentNode.Cells(3).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")))
                        trv_Cal.CurrentNode.Cells(4).Value = strSplitlbl(0)
                        ' And binds tighter than Or, so the test reads: the root is named
                        ' ScheduleReservesAndSurplus, or the node is under a schedule with a blank
                        ' root name, or the parent is one of the listed Abstract elements. Those
                        ' cases call UpdateAmnt1 with the parent's id; all others call UpdateAmnt
                        ' with the node's id and node. Or and And evaluate every operand, so the
                        ' parent's column 5 is always read.
                        If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "ScheduleReservesAndSurplus".ToLower Or CheckIfUnderSchedule(trv_Cal.CurrentNode) And GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.ToLower.Trim = "" Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionPackingMaterialsAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionStoresSparesAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionOtherMaterialsAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "CostTradedGoodsAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseFinishedGoodsAbstract".ToLower Or _
                        trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or _
                       trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseWorkinProgressAbstract".ToLower Or _
                       trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                            UpdateAmnt1(Val(DirectCast(trv_Cal.CurrentNode.Parent, System.Windows.Forms.DataGridViewBand).Tag(0)))
                        Else
                            UpdateAmnt(Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)), trv_Cal.CurrentNode)
                            ' Under either cash flow root, the ending cash node is recomputed as
                            ' beginning cash plus NetIncreaseDecreaseCashCashEquivalents,
                            ' separately for each year. A beginning balance of 1000 and a net
                            ' increase of 250 give an ending balance of 1250.
                            If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then
                                Dim objrow, objrowBegin As DataRow
                                Dim nodeNew, nodeNewBegin, objrownodeNew As AdvancedDataGridView.TreeGridNode
                                ' LIKE '%Ending%' matches Ending anywhere in ActualName. A row
                                ' whose GetNode lookup under this root returns Nothing is skipped.
                                For Each objrow In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                                    nodeNew = GetNode(Val(objrow("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                    If Not nodeNew Is Nothing Then
                                        For Each objrowBegin In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                            nodeNewBegin = GetNode(Val(objrowBegin("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                            If Not nodeNewBegin Is Nothing Then
                                                Exit For
                                            End If
                                        Next
                                        objrownodeNew = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode))
                                        nodeNew.Cells(2).Value = Val(NullCheckString(nodeNewBegin.Cells(2).Value).Trim) + Val(NullCheckString(objrownodeNew.Cells(2).Value).Trim)
                                        nodeNew.Cells(3).Value = Val(NullCheckString(nodeNewBegin.Cells(3).Value).Trim) + Val(NullCheckString(objrownodeNew.Cells(3).Value).Trim)
                                        ' The ending node is then stored like a total. Its link
                                        ' tables are reset to one row with no cell reference
                                        ' carrying the new amounts, and the form-wide tables get
                                        ' matching entries.
                                        DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Clear()
                                        DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Clear()
                                        DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(2).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                        DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(3).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")

                                        PrevDtDel.Rows.Add(Val(DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")
                                        DtDel.Rows.Add(Val(DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")

                                        Prevdt.Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(3).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                        dt.Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(2).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                        ' Only the first ending node found under this root is
                                        ' updated.
                                        Exit For
                                    End If
                                Next
                            End If

                        End If

                        ' saveSelectedNode runs last, after the amounts, cash balance and font
                        ' have been updated.
                        SetRegularFont(trv_Cal.CurrentNode)
                        saveSelectedNode()

                    Else
                        ' On Yes, the cell's existing link is removed from the node that held it,
                        ' using the second label part, before the current node is checked. If the
                        ' current node already has links, the menu appears after that removal has
                        ' already happened. On No nothing is linked, but the balance or profit
                        ' message below is still refreshed.
                        Dim intResult As DialogResult = MessageBox.Show("Already mapped. Do you want to relink this cell with a new?", "Information Message", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        If intResult = Windows.Forms.DialogResult.Yes Then
                            RemoveLinkage(GetNode(intTagSubMainn), strSplitlbl(1))
                            If DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Count > 0 Or DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Count > 0 Then
                                ContextMenuStrip2.Show(trv_Cal, menuX, menuY)

                                Exit Sub
                            End If
                            ' From here the steps repeat the unmapped branch exactly, so a change
                            ' to either branch has to be made in both.
                            Dim dtLabel As DataTable = DirectCast(DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1), DataTable).Copy()
                            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
                            AxSpreadsheet1.ActiveCell.Interior.ColorIndex = 36
                            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
                            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
                            AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Interior.ColorIndex = 36
                            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
                            DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row + AfRw).ToString & "," & (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))
                            Prevdt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row + AfRw).ToString & "," & (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))

                            DirectCast(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row).ToString & "," & (AxSpreadsheet1.ActiveCell.Column).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))
                            dt.Rows.Add(0, Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), (AxSpreadsheet1.ActiveCell.Row).ToString & "," & (AxSpreadsheet1.ActiveCell.Column).ToString & "^" & (AxSpreadsheet1.ActiveSheet.Index).ToString, strSplitlbl(0), strSplitlbl(1))


                            trv_Cal.CurrentNode.Cells(2).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")))
                            trv_Cal.CurrentNode.Cells(3).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")))
                            trv_Cal.CurrentNode.Cells(4).Value = strSplitlbl(0)
                            If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "ScheduleReservesAndSurplus".ToLower Or CheckIfUnderSchedule(trv_Cal.CurrentNode) And GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.ToLower.Trim = "" Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionPackingMaterialsAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionStoresSparesAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionOtherMaterialsAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "CostTradedGoodsAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseFinishedGoodsAbstract".ToLower Or _
                            trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or _
                           trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseWorkinProgressAbstract".ToLower Or _
                           trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                                UpdateAmnt1(Val(DirectCast(trv_Cal.CurrentNode.Parent, System.Windows.Forms.DataGridViewBand).Tag(0)))
                            Else
                                UpdateAmnt(Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)), trv_Cal.CurrentNode)
                                If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then
                                    Dim objrow, objrowBegin As DataRow
                                    Dim nodeNew, nodeNewBegin, objrownodeNew As AdvancedDataGridView.TreeGridNode
                                    For Each objrow In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                                        nodeNew = GetNode(Val(objrow("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                        If Not nodeNew Is Nothing Then
                                            For Each objrowBegin In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                                nodeNewBegin = GetNode(Val(objrowBegin("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                                If Not nodeNewBegin Is Nothing Then
                                                    Exit For
                                                End If
                                            Next
                                            objrownodeNew = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode))
                                            nodeNew.Cells(2).Value = Val(NullCheckString(nodeNewBegin.Cells(2).Value).Trim) + Val(NullCheckString(objrownodeNew.Cells(2).Value).Trim)
                                            nodeNew.Cells(3).Value = Val(NullCheckString(nodeNewBegin.Cells(3).Value).Trim) + Val(NullCheckString(objrownodeNew.Cells(3).Value).Trim)
                                            DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Clear()
                                            DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Clear()
                                            DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(1).Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(2).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                            DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(4).Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(3).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")

                                            PrevDtDel.Rows.Add(Val(DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")
                                            DtDel.Rows.Add(Val(DirectCast(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag, System.Collections.ArrayList).Item(0)), "")

                                            Prevdt.Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(3).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                            dt.Rows.Add(0, Val(DirectCast(nodeNew, System.Windows.Forms.DataGridViewBand).Tag.item(0).ToString), Val(NullCheckString(nodeNew.Cells(2).Value)), "", NullCheckString(nodeNew.Cells(4).Value).Trim, "")
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If

                            SetRegularFont(trv_Cal.CurrentNode)
                            saveSelectedNode()
                        End If
                    End If
                    ' Runs for every leaf that reaches this point, including a declined relink.
                    ' The difference is Sources minus Application for each year: 5000 against 4800
                    ' shows 200. If any of the three nodes is not found, the property access
                    ' throws and the catch blanks the label.
                    If WebCombo1.Text = "Balance Sheet" Then
                        Try
                            Dim objNodeSAF, objNodeSOF, objNodeAOF As AdvancedDataGridView.TreeGridNode
                            objNodeSAF = GetNodeByName("SourcesAndApplicationOfFunds")
                            objNodeSOF = GetNodeByName("SourcesofFunds", objNodeSAF)
                            objNodeAOF = GetNodeByName("ApplicationofFunds", objNodeSAF)
                            lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(objNodeSOF.Cells(2).Value) - Val(objNodeAOF.Cells(2).Value)).ToString & " , Previous Year : " & (Val(objNodeSOF.Cells(3).Value) - Val(objNodeAOF.Cells(3).Value)).ToString
                        Catch ex As Exception
                            lbl_Message.Text = ""
                            MessageBox.Show("Problem in fetching Balance Sheet Difference")
                        End Try
                    ElseIf WebCombo1.Text = "Income Statement" Then
                        ' Net profit is read as it stands from the NetProfitLoss node under
                        ' IncomeStatementMain. A missing node ends in the catch with a blank
                        ' label. Any other WebCombo1 text leaves the label unchanged.
                        Try
                            Dim objNodeProfitLoss, objNodeIncomeStmt As AdvancedDataGridView.TreeGridNode
                            objNodeIncomeStmt = GetNodeByName("IncomeStatementMain")
                            objNodeProfitLoss = GetNodeByName("NetProfitLoss", objNodeIncomeStmt)
                            lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(objNodeProfitLoss.Cells(2).Value).ToString & " , Previous Year : " & Val(objNodeProfitLoss.Cells(3).Value).ToString
                        Catch ex As Exception
                            lbl_Message.Text = ""
                            MessageBox.Show("Problem in fetching Net Profit Loss")
                        End Try

                    End If
                    ' Both checks always run, because Or does not short-circuit. When either one
                    ' holds, CheckIfAmountMatched gets the node's id.
                    If CheckIfHasSchedule(trv_Cal.CurrentNode) Or CheckIfUnderSchedule(trv_Cal.CurrentNode) Then
                        CheckIfAmountMatched(Val(DirectCast(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)))
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any other failure shows the full exception text. Nothing written before the failure
            ' is rolled back, so rows already added to dt, Prevdt or the Tag tables remain.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


#End Region
End Class
