Imports System.io
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports Microsoft.Web.WebUtil.HtmEncUtil
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the selected spreadsheet cell onto a tree node. The active cell supplies the
    ''' current-year amount, and the cell offset by AfRw rows and AfCl columns supplies the
    ''' previous-year amount. Both amounts are written into the node's own tables and into the
    ''' form-wide dt and Prevdt tables. Totals are then recalculated, and the balance sheet
    ''' difference or net profit is refreshed.
    ''' </summary>
    Private Sub AddAmountToNode(ByVal node As AdvancedDataGridView.TreeGridNode)
        ' ReasonList must hold at least two entries, because items 0 and 1 fill the last two
        ' columns of every row added below.
        Dim ReasonList As List(Of String) = GetLabelName()

        Dim drMain As DataTable = CType(node.Tag, ArrayList)(1).Copy

        ' The sheet is unprotected only around each colour change and protected again straight
        ' after, so the user still cannot edit cells.
        AxSpreadsheet1.ActiveSheet.Protection.Enabled = False

        AxSpreadsheet1.ActiveCell.Interior.ColorIndex = 36

        AxSpreadsheet1.ActiveSheet.Protection.Enabled = True

        AxSpreadsheet1.ActiveSheet.Protection.Enabled = False

        ' AfRw and AfCl locate the previous-year cell. For example, AfRw = 0 and AfCl = 1 marks
        ' the cell just to the right of the active one.
        AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Interior.ColorIndex = 36

        AxSpreadsheet1.ActiveSheet.Protection.Enabled = True

        ' Tag item 4 holds the node's previous-year rows. A cell showing "1,250.00" at row 5,
        ' column 3 of sheet 1 is stored as 1250 with location "5,3^1". Val turns blank or
        ' non-numeric text into 0.
        With CType(node.Tag, ArrayList)(4).Rows
            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Row.ToString + "," + AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Column.ToString + "^" + AxSpreadsheet1.ActiveSheet.Index.ToString, ReasonList(0), ReasonList(1))
        End With

        With Prevdt.Rows
            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row + AfRw, AxSpreadsheet1.ActiveCell.Column + AfCl).Row.ToString + "," + (AxSpreadsheet1.ActiveCell.Column + AfCl).ToString + "^" + AxSpreadsheet1.ActiveSheet.Index.ToString, ReasonList(0), ReasonList(1))
        End With

        ' Tag item 1 holds the node's current-year rows, taken from the active cell itself.
        With CType(node.Tag, ArrayList)(1).Rows
            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row.ToString + "," + AxSpreadsheet1.ActiveCell.Column.ToString + "^" + AxSpreadsheet1.ActiveSheet.Index.ToString, ReasonList(0), ReasonList(1))
        End With


        ' dt gathers the current-year rows from every node edited on this form, in the same column
        ' order as the node's own table.
        With dt.Rows
            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(AxSpreadsheet1.ActiveCell.Value).Trim.Replace(",", "")), AxSpreadsheet1.ActiveCell.Row.ToString + "," + AxSpreadsheet1.ActiveCell.Column.ToString + "^" + AxSpreadsheet1.ActiveSheet.Index.ToString, ReasonList(0), ReasonList(1))
        End With


        ' Refreshes the node's displayed text from its id after the new rows exist, so the new
        ' amounts are shown.
        SetNodeText(node.Tag.item(0), node)

        ' True when the node sits under any of the three cash-flow schedules. Those nodes take the
        ' same recalculation path as reserves and surplus.
        Dim CheckCashFlowNt As Boolean = CheckIfUnderSchedule(node, "directcashflownote") Or CheckIfUnderSchedule(node, "indirectcashflownote") Or CheckIfUnderSchedule(node, "CashFlowCashAndCashEquivalents")

        ' The root's Cells(5) holds the statement name, compared trimmed and case-insensitively.
        ' Reserves and surplus, cash-flow notes, and schedule nodes whose root has no statement
        ' name all go to UpdateAmnt1. Every other node goes to UpdateAmnt with the node itself.
        If ((GetRootNodeByNode(node).Cells(5).Value.ToString.Trim.ToLower = "ScheduleReservesAndSurplus".ToLower) Or (CheckCashFlowNt = True)) Or ((CheckIfUnderSchedule(node) = True) And (GetRootNodeByNode(node).Cells(5).Value.ToString.ToLower.Trim = "")) Then
            UpdateAmnt1(node.Tag.item(0))
        Else
            UpdateAmnt(node.Tag.item(0), node)

            ' The cash-flow statements also need their ending cash balance rebuilt once the other
            ' totals have been updated.
            If GetRootNodeByNode(node).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or GetRootNodeByNode(node).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then

                Dim RowCount As Integer

                ' Only the first Ending cash row that has a node under this root is processed,
                ' because the loop exits once that node is found and rebuilt.
                Dim drs() As DataRow = ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                While RowCount < drs.Length
                    Dim dr As DataRow = drs(RowCount)
                    Dim nde As AdvancedDataGridView.TreeGridNode = GetNode(Val(dr("Id")), GetRootNodeByNode(node))

                    If Not nde Is Nothing Then
                        Dim RowCount1 As Integer
                        ' Takes the first Beginning cash row that resolves to a node in the same
                        ' tree.
                        Dim drs1() As DataRow = ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                        Dim dr1 As DataRow
                        Dim nde1 As AdvancedDataGridView.TreeGridNode
                        While RowCount1 < drs1.Length
                            dr1 = drs1(RowCount1)
                            nde1 = GetNode(Val(dr1("Id")), GetRootNodeByNode(node))

                            If Not nde1 Is Nothing Then
                                Exit While
                            End If
                            RowCount1 = RowCount1 + 1
                        End While

                        Dim nde2 As AdvancedDataGridView.TreeGridNode = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(node))

                        ' Ending balance = beginning balance + net increase, for each year
                        ' separately. For example, a beginning of 1000 and a net increase of 250
                        ' give 1250. Cells(2) is the current year and Cells(3) the previous year.
                        nde.Cells(2).Value = Val(NullCheckString(nde1.Cells(2).Value).Trim) + Val(NullCheckString(nde2.Cells(2).Value).Trim)
                        nde.Cells(3).Value = Val(NullCheckString(nde1.Cells(3).Value).Trim) + Val(NullCheckString(nde2.Cells(3).Value).Trim)


                        ' The ending node's tables are cleared first, so each recalculation leaves
                        ' exactly one current-year row and one previous-year row.
                        CType(nde.Tag(1), DataTable).Rows.Clear()
                        CType(nde.Tag(4), DataTable).Rows.Clear()
                        With CType(nde.Tag(1), DataTable).Rows
                            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(nde.Cells(2).Value)), "", NullCheckString(nde.Cells(4).Value).Trim, "")
                        End With
                        With CType(nde.Tag(4), DataTable).Rows
                            .Add(0, Val(node.Tag.item(0).ToString), Val(NullCheckString(nde.Cells(3).Value)), "", NullCheckString(nde.Cells(4).Value).Trim, "")
                        End With

                        ' Records the ending node's id in both PrevDtDel and DtDel, each row with
                        ' an empty second column.
                        With PrevDtDel.Rows
                            .Add(CType(nde.Tag(0)(0), Double), "")
                        End With

                        With DtDel.Rows
                            .Add(CType(nde.Tag(0)(0), Double), "")
                        End With

                        ' These rows carry the edited node's id in the first column and 0 in the
                        ' second. The column order differs from the cell-mapped rows added above.
                        With Prevdt.Rows
                            .Add(node.Tag.item(0).ToString, 0, Val(NullCheckString(nde.Cells(3).Value)), "", NullCheckString(nde.Cells(4).Value).Trim, "")
                        End With

                        With dt.Rows
                            .Add(node.Tag.item(0).ToString, 0, Val(NullCheckString(nde.Cells(2).Value)), "", NullCheckString(nde.Cells(4).Value).Trim, "")
                        End With


                        Exit While


                    End If
                    RowCount = RowCount + 1

                End While

            End If
        End If
        ' Resets the node's font and saves the selection once all tables are updated. The summary
        ' shown next reads the recalculated cells.
        SetRegularFont(node)
        saveSelectedNode()
        ' WebCombo1's text picks which summary the label shows.
        If WebCombo1.Text = "Balance Sheet" Then
            Try
                Dim drow, drow1, drow2 As AdvancedDataGridView.TreeGridNode

                drow = GetNodeByName("SourcesAndApplicationOfFunds")
                drow1 = GetNodeByName("SourcesofFunds", drow)
                drow2 = GetNodeByName("ApplicationofFunds", drow)
                ' Difference = Sources minus Application, per year. Sources of 5000 and
                ' Application of 4800 show 200. If any lookup returns no node, the exception
                ' clears the label and a message box appears instead.
                lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(drow1.Cells(2).Value) - Val(drow2.Cells(2).Value)).ToString & " , Previous Year : " & (Val(drow1.Cells(3).Value) - Val(drow2.Cells(3).Value)).ToString


            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try

        ElseIf WebCombo1.Text = "Income Statement" Then
            Try
                Dim drow, drow1 As AdvancedDataGridView.TreeGridNode

                drow = GetNodeByName("IncomeStatementMain")
                drow1 = GetNodeByName("NetProfitLoss", drow)
                ' Shows the NetProfitLoss node's current-year and previous-year values as they
                ' stand after the update.
                lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(drow1.Cells(2).Value).ToString & " , Previous Year : " & Val(drow1.Cells(3).Value).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try

        End If


        ' Uses the tree's current node rather than the parameter. Both click handlers pass that
        ' same node, so the two agree when called from the menu.
        If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
            CheckIfAmountMatched(trv_Cal.CurrentNode.Tag.item(0))
        End If

    End Sub


    ''' <summary>
    ''' Replaces the node's amounts through ReplaceNode. It then performs the same font reset,
    ''' selection save, summary refresh and schedule check as AddAmountToNode, without its cash-flow
    ''' ending-balance rebuild.
    ''' </summary>
    Private Sub ReplaceAmountFromNode(ByVal node As AdvancedDataGridView.TreeGridNode)


        ' The summary below reads tree cells, so it must run only after ReplaceNode has updated
        ' them.
        ReplaceNode()
        SetRegularFont(node)
        saveSelectedNode()

        If WebCombo1.Text = "Balance Sheet" Then
            Try
                Dim drow, drow1, drow2 As AdvancedDataGridView.TreeGridNode

                drow = GetNodeByName("SourcesAndApplicationOfFunds")
                drow1 = GetNodeByName("SourcesofFunds", drow)
                drow2 = GetNodeByName("ApplicationofFunds", drow)
                lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(drow1.Cells(2).Value) - Val(drow2.Cells(2).Value)).ToString & " , Previous Year : " & (Val(drow1.Cells(3).Value) - Val(drow2.Cells(3).Value)).ToString


            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try

        ElseIf WebCombo1.Text = "Income Statement" Then
            Try
                Dim drow, drow1 As AdvancedDataGridView.TreeGridNode

                drow = GetNodeByName("IncomeStatementMain")
                drow1 = GetNodeByName("NetProfitLoss", drow)
                lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(drow1.Cells(2).Value).ToString & " , Previous Year : " & Val(drow1.Cells(3).Value).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try

        End If


        ' Runs the same schedule check as the add path, so both operations leave the schedule
        ' amounts compared.
        If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
            CheckIfAmountMatched(trv_Cal.CurrentNode.Tag.item(0))
        End If


    End Sub


    ''' <summary>
    ''' Both menu handlers act on whichever tree node is current when the menu is clicked.
    ''' </summary>
    Private Sub AddToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click

        AddAmountToNode(trv_Cal.CurrentNode)

    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click

        ReplaceAmountFromNode(trv_Cal.CurrentNode)

    End Sub

End Class
