Imports System.Collections.Generic
Imports System.Web.Mail
Imports Microsoft.Win32
Imports WebControlCS.Master_Data
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports QUATANO.SharingData
Imports AxOWC11
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports QUATANO.WordDialog
Imports WEB = System.Web.UI.WebControls
Imports WRD = Microsoft.Office.Interop.Word
Imports RemoteClass.SecurityMaster
Imports WebControlCS
Imports System.Web

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the current node's links with the active cell (and its offset cell in node mode),
    ''' updates the grid and then triggers the roll-up of totals.
    ''' </summary>
    Private Sub ReplaceNode()
        ' lstLbl(0) and lstLbl(1) fill the last two columns of every link row added below;
        ' lstLbl(0) also becomes the node's grid label.
        Dim lstLbl As List(Of String) = GetLabelName()
        Dim dts As DataTable
        Dim dtp As DataTable
        If Cmb_SelectYear.SelectedIndex = 0 Then
            'NOdE
            If DtDel.Select("Id = " & trv_Cal.CurrentNode.Tag(0).ToString).Length = 0 Then
                ' The DtDel lookup just above keeps a node from being queued twice; PrevDtDel is
                ' appended alongside without its own check.
                DtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0).ToString), "")
                PrevDtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0).ToString), "")
            End If
            ' The tables are copied so that RemoveColor can be called for every old relation
            ' before the originals are cleared further down.
            dts = CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(1), DataTable).Copy
            For Each dr As DataRow In dts.Rows
                Try
                    Dim Ele As String = NullCheckString(dr("Relation"))
                    ' Any failure while uncolouring a relation is swallowed, so one bad relation
                    ' string does not stop the rest from being processed.
                    RemoveColor(Ele)
                Catch ex As Exception

                End Try
            Next
            dtp = CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(4), DataTable).Copy
            For Each dr As DataRow In dtp.Rows
                Try
                    Dim Ele As String = NullCheckString(dr("Relation"))
                    RemoveColor(Ele)
                Catch ex As Exception

                End Try
            Next
            ' Old rows are removed from the shared tables by LinkId before the node's own tables
            ' are cleared, so that both stores drop the same links.
            For Each dr As DataRow In Prevdt.Select("LinkId = " & trv_Cal.CurrentNode.Tag(0).ToString)
                Prevdt.Rows.Remove(dr)
            Next
            CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(4), DataTable).Rows.Clear()
            For Each dr As DataRow In dt.Select("LinkId = " & trv_Cal.CurrentNode.Tag(0).ToString)
                dt.Rows.Remove(dr)
            Next
            CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(1), DataTable).Rows.Clear()
            ' A protected sheet rejects formatting, so protection is switched off around each
            ' colour write and switched back on afterwards.
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
            AxSpreadsheet1.ActiveCell.Interior.ColorIndex = 36
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
            AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Interior.ColorIndex = 36
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            ' The previous-year row takes its amount and relation from the offset cell. Val
            ' returns 0 for an empty cell, and commas are stripped first, so "1,250" is stored as
            ' 1250.
            CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(4), DataTable).Rows.Add(0, Val(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row + AfRw & "," & AxSpreadsheet1.ActiveCell.Column + AfCl & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            Prevdt.Rows.Add(0, Val(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row + AfRw & "," & AxSpreadsheet1.ActiveCell.Column + AfCl & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            ' The current-year row takes its amount and relation from the active cell itself.
            CType(CType(trv_Cal.CurrentNode.Tag, ArrayList)(1), DataTable).Rows.Add(0, Val(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            dt.Rows.Add(0, Val(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            ' Grid column 2 shows the current year, column 3 the previous year and column 4 the
            ' label; all of these are set before the totals are recalculated.
            trv_Cal.CurrentNode.Cells(2).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")))
            trv_Cal.CurrentNode.Cells(3).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")))
            trv_Cal.CurrentNode.Cells(4).Value = lstLbl(0)

            ' And binds tighter than Or here, so the schedule test only counts when the root name
            ' is empty. Because Or does not short-circuit, every parent comparison is always
            ' evaluated.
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

                ' For reserves schedules and the consumption or inventory-change groups, the
                ' roll-up is started from the parent's id instead of the node itself.
                UpdateAmnt1(Val(CType(trv_Cal.CurrentNode.Parent, AdvancedDataGridView.TreeGridNode).Tag(0)))
            Else
                ' Every other node is rolled up from itself. This must finish before the cash-flow
                ' block below, because that block reads the freshly updated net increase.
                UpdateAmnt(Val(trv_Cal.CurrentNode.Tag(0)), trv_Cal.CurrentNode)

                'CASH FLOW
                If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or _
                 GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then
                    ' Only the first ending-cash row whose node exists under this node's root is
                    ' recalculated; the Exit For at the end stops the loop after it.
                    For Each dRr As DataRow In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                        Dim EndNode As AdvancedDataGridView.TreeGridNode = GetNode(Val(dRr("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                        If Not EndNode Is Nothing Then
                            Dim BeginNode As AdvancedDataGridView.TreeGridNode
                            ' Picks the first beginning-cash row that resolves to a node under the
                            ' same root.
                            For Each dRrr As DataRow In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                BeginNode = GetNode(Val(dRrr("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                If Not BeginNode Is Nothing Then
                                    Exit For
                                End If
                            Next
                            Dim Incr As AdvancedDataGridView.TreeGridNode = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode), False)
                            ' Closing cash equals opening cash plus the net increase for each
                            ' year. For example, an opening balance of 500 and a net increase of
                            ' 120 gives a closing balance of 620.
                            EndNode.Cells(2).Value = Val(NullCheckString(BeginNode.Cells(2).Value).Trim) + Val(NullCheckString(Incr.Cells(2).Value).Trim)
                            EndNode.Cells(3).Value = Val(NullCheckString(BeginNode.Cells(3).Value).Trim) + Val(NullCheckString(Incr.Cells(3).Value).Trim)
                            ' The ending node is left with a single calculated row per year, with
                            ' an empty relation because it is not tied to any cell.
                            CType(EndNode.Tag(1), DataTable).Rows.Clear()
                            CType(EndNode.Tag(4), DataTable).Rows.Clear()
                            CType(EndNode.Tag(1), DataTable).Rows.Add(0, Val(EndNode.Tag.item(0).ToString), Val(NullCheckString(EndNode.Cells(2).Value)), "", NullCheckString(EndNode.Cells(4).Value).Trim, "")
                            CType(EndNode.Tag(4), DataTable).Rows.Add(0, Val(EndNode.Tag.item(0).ToString), Val(NullCheckString(EndNode.Cells(3).Value)), "", NullCheckString(EndNode.Cells(4).Value).Trim, "")
                            ' The ending node is queued in the deletion tables and its calculated
                            ' rows are appended to dt and Prevdt, so the shared tables carry the
                            ' new total.
                            PrevDtDel.Rows.Add(Val(EndNode.Tag(0)), "")
                            DtDel.Rows.Add(Val(EndNode.Tag(0)), "")
                            For Each dr As DataRow In Prevdt.Select("LinkId = " & Val(EndNode.Tag.item(0).ToString))
                                Prevdt.Rows.Remove(dr)
                            Next
                            For Each dr As DataRow In dt.Select("LinkId = " & Val(EndNode.Tag.item(0).ToString))
                                dt.Rows.Remove(dr)
                            Next
                            Prevdt.Rows.Add(0, Val(EndNode.Tag.item(0).ToString), Val(NullCheckString(EndNode.Cells(3).Value)), "", NullCheckString(EndNode.Cells(4).Value).Trim, "")
                            dt.Rows.Add(0, Val(EndNode.Tag.item(0).ToString), Val(NullCheckString(EndNode.Cells(2).Value)), "", NullCheckString(EndNode.Cells(4).Value).Trim, "")
                            Exit For
                        End If
                    Next
                End If
            End If
        Else
            'TAB
            If DtDel.Select("Id = " & CInt(trv_Cal.CurrentNode.Tag(0).ToString)).Length = 0 Then
                ' Tab mode converts the id with CInt rather than Val, so a non-numeric Tag(0)
                ' throws an exception here instead of becoming 0.
                DtDel.Rows.Add(CInt(trv_Cal.CurrentNode.Tag(0).ToString), "")
                PrevDtDel.Rows.Add(CInt(trv_Cal.CurrentNode.Tag(0).ToString), "")
            End If
            For Each dr As DataRow In Prevdt.Select("LinkId = " & CInt(trv_Cal.CurrentNode.Tag(0).ToString))
                Prevdt.Rows.Remove(dr)
            Next
            ' Tab mode clears the old rows without calling RemoveColor, so highlights on
            ' previously linked cells remain.
            CType(trv_Cal.CurrentNode.Tag, ArrayList)(4).Rows.Clear()
            For Each dr As DataRow In dt.Select("LinkId = " & CInt(trv_Cal.CurrentNode.Tag(0).ToString))
                dt.Rows.Remove(dr)
            Next
            CType(trv_Cal.CurrentNode.Tag, ArrayList)(1).Rows.Clear()
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
            AxSpreadsheet1.ActiveCell.Interior.ColorIndex = 36
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False
            ' AfRw and AfCl still move the highlight to the offset cell, even though both years'
            ' values come from the active cell.
            AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Interior.ColorIndex = 36
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            ' Val yields 0 for an empty or non-numeric active cell, as in node mode.
            trv_Cal.CurrentNode.Tag(1).Rows.Add(0, CDbl(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            dt.Rows.Add(0, CDbl(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            trv_Cal.CurrentNode.Tag(4).Rows.Add(0, CDbl(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            Prevdt.Rows.Add(0, CDbl(trv_Cal.CurrentNode.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row & "," & AxSpreadsheet1.ActiveCell.Column & "^" & AxSpreadsheet1.ActiveSheet.Index, lstLbl(0), lstLbl(1))
            trv_Cal.CurrentNode.Cells(2).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")))
            ' Column 3 repeats the active cell's value, so in tab mode the current and previous
            ' years are shown as equal.
            trv_Cal.CurrentNode.Cells(3).Value = GetRoundOff(Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")))
            trv_Cal.CurrentNode.Cells(4).Value = lstLbl(0)
            ' Tab mode always uses the plain roll-up, with no schedule routing and no cash-flow
            ' recalculation.
            UpdateAmnt(Val(trv_Cal.CurrentNode.Tag(0)), trv_Cal.CurrentNode)
        End If
    End Sub
    Private Sub trv_Cal_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles trv_Cal.CellBeginEdit
        ' The values are captured before any edit is applied, so they hold what the row showed
        ' when editing began.
        Cell1 = NullCheckString(trv_Cal.CurrentNode.Cells(1).Value).ToString.Trim
        Cell2 = NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).ToString.Trim
        Cell3 = NullCheckString(trv_Cal.CurrentNode.Cells(3).Value).ToString.Trim
        Cell4 = NullCheckString(trv_Cal.CurrentNode.Cells(4).Value).ToString.Trim
    End Sub
End Class
