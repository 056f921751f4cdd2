Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Windows.Forms.DataFormats
Imports WebControl.WebCombo
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Collections.Generic
Imports Microsoft.mshtml
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Data.SqlClient
Imports Microsoft.Web.WebUtil
Imports Microsoft.Win32
Imports Scripting
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource.ITemplate
Imports StatementFormatter
Imports System.Windows.Forms.ComponentModel
Imports System.Security.Permissions
Imports ICSharpCode.SharpZipLib
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    'Function to remove a relation from a node and to remove cell from datagridview and also to remove it from database as well if it is an added node
    'To normalise the colour of the node
    Private Sub RemoveLinkage(ByVal tn As AdvancedDataGridView.TreeGridNode, Optional ByVal LblRel As String = "")

        If tn Is Nothing Then Exit Sub

        ' Any exception reaching this outer Try is reported in a message, and every later step
        ' (recalculation, cash-flow rebuild, summary message) is skipped.
        Try

            'If Label Relation is blank
            If LblRel = "" Then

                'Loop for every Label Relation of the custom node
                For Each lblrel1 As DataRow In CType(tn.Tag(1), DataTable).Rows


                    ' Each relation is uncoloured in its own Try, so a failure on one row does not
                    ' stop the remaining rows from being processed.
                    Try
                        ' In the remove-all branch the cell colour is looked up by the Relation
                        ' column, while the single-relation branch below uses LabelRelation.
                        Dim taxonomy = NullCheckString(lblrel1.Item("Relation"))
                        'Call Function to remove color from Cell for a particular Relation
                        RemoveColor(taxonomy)

                    Catch ex As Exception

                    End Try

                Next

                'Loop for every Reference Relation of the custom node
                For Each refrel1 As DataRow In CType(tn.Tag(4), DataTable).Rows

                    ' The same uncolouring is repeated for the previous-year table before that
                    ' table is emptied.
                    Try
                        Dim taxonomy = NullCheckString(refrel1.Item("Relation"))

                        'Call Function to remove color from Cell for a particular Relation
                        RemoveColor(taxonomy)

                    Catch ex As Exception

                    End Try

                Next

                'Clear all Reference Relation for the custom node
                CType(tn.Tag(4), DataTable).Rows.Clear()

                'Activity Log

                If PrevDtDel.Select("Id = " & tn.Tag(0).ToString).Length = 0 Then PrevDtDel.Rows.Add(Val(tn.Tag(0).ToString), "")

                'Clear all Label Relation for the custom node
                CType(tn.Tag(1), DataTable).Rows.Clear()

                ' The node is logged only once per id, because Select on "Id = n" finds an
                ' existing entry; Tag(0) must therefore be numeric text. For example, removing all
                ' links of node 57 twice leaves a single (57, "") row.
                If DtDel.Select("Id = " & tn.Tag(0).ToString).Length = 0 Then DtDel.Rows.Add(Val(tn.Tag(0).ToString), "")

            Else

                'Loop for every Label Relation of the custom node
                For Each lblrel1 As DataRow In CType(tn.Tag(1), DataTable).Rows

                    'If relation matched with the prev label relation then
                    If NullCheckString(lblrel1.Item("LabelRelation")).Trim.ToLower = LblRel.ToLower.Trim Then
                        ' The match ignores case and surrounding spaces, so " Revenue " equals
                        ' "revenue".
                        Try
                            Dim taxonomy = NullCheckString(lblrel1.Item("LabelRelation"))
                            'Call Function to remove color from Cell for a particular Relation
                            RemoveColor(taxonomy)

                        Catch ex As Exception

                        End Try

                    End If

                Next

                'Loop for every Reference Relation of the custom node
                For Each refrel1 As DataRow In CType(tn.Tag(4), DataTable).Rows

                    'If relation matched with the prev ref relation then
                    If NullCheckString(refrel1.Item("LabelRelation")).Trim.ToLower = LblRel.ToLower.Trim Then

                        Try
                            Dim taxonomy = NullCheckString(refrel1.Item("LabelRelation"))

                            'Call Function to remove color from Cell for a particular Relation
                            RemoveColor(taxonomy)

                        Catch ex As Exception

                        End Try

                    End If

                Next

                ' Matching rows are gathered first and removed afterwards, because removing rows
                ' from a DataTable while For Each walks its Rows would break the enumeration.
                Dim cp4 As New ArrayList

                'Add the reference relation to the arraylist which is matched with the prev relation
                For Each refrel1 As DataRow In CType(tn.Tag(4), DataTable).Rows

                    If LblRel.ToLower.Trim = NullCheckString(refrel1.Item("LabelRelation")).Trim.ToLower Then
                        cp4.Add(refrel1)
                    End If
                Next

                'Remove the reference relation from the datatable present in the arraylist 
                Try
                    ' If one Remove throws, the rest of the collected rows stay in the table,
                    ' since the Try wraps the whole loop.
                    For i = 0 To cp4.Count - 1
                        CType(tn.Tag(4), DataTable).Rows.Remove(cp4(i))
                    Next
                Catch ex As Exception

                End Try

                'Activity Log

                If PrevDtDel.Select("Id = " & tn.Tag(0).ToString).Length = 0 Then PrevDtDel.Rows.Add(Val(tn.Tag(0).ToString), LblRel)

                ' A fresh list is used for the current-year table so that rows from the
                ' previous-year table are not removed a second time.
                cp4 = New ArrayList

                'Add the label relation to the arraylist which is matched with the prev relation
                For Each refrel1 As DataRow In CType(tn.Tag(1), DataTable).Rows

                    If LblRel.ToLower.Trim = NullCheckString(refrel1.Item("LabelRelation")).Trim.ToLower Then
                        cp4.Add(refrel1)
                    End If
                Next

                'Remove the label relation from the datatable present in the arraylist 
                Try
                    For i = 0 To cp4.Count - 1
                        CType(tn.Tag(1), DataTable).Rows.Remove(cp4(i))
                    Next
                Catch ex As Exception

                End Try

                'Activity Log
                If DtDel.Select("Id = " & tn.Tag(0).ToString).Length = 0 Then DtDel.Rows.Add(Val(tn.Tag(0).ToString), LblRel)
            End If

            ' The node's display text is rebuilt from its id now that its relations have changed.
            Me.SetNodeText(tn.Tag(0), tn)

            ' The selection is saved both before and after recalculation (see also the second call
            ' below).
            saveSelectedNode()

            ' In VB, And binds tighter than Or, so the schedule test reads as "under a schedule
            ' and the root's column 5 is blank". Or does not short-circuit, so tn.Parent is read
            ' for every node that reaches this line.
            If (Me.GetRootNodeByNode(tn).Cells(5).Value.ToString.Trim.ToLower) = "ScheduleReservesAndSurplus".ToLower Or CheckIfUnderSchedule(tn) And Me.GetRootNodeByNode(tn).Cells(5).Value.ToString.ToLower.Trim = "" Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionPackingMaterialsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionStoresSparesAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionOtherMaterialsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "CostTradedGoodsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseFinishedGoodsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "ConsumptionRawMaterialsAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseWorkinProgressAbstract".ToLower Or tn.Parent.Cells(5).Value.ToString.ToLower.Trim = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                ' Nodes in a reserves schedule or under the listed material and inventory
                ' abstracts are totalled by their parent's id through UpdateAmnt1. All other nodes
                ' are recalculated from themselves through UpdateAmnt.
                Me.UpdateAmnt1(Val(tn.Parent.Tag(0)))
            Else
                Me.UpdateAmnt(Val(tn.Tag(0)), tn)

                ''code to update cash cash equivalent beginning,ending in nonconsolidated indirect,direct method while linkage/delink
                If Me.GetRootNodeByNode(tn).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or Me.GetRootNodeByNode(tn).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then
                    Dim dr1 As DataRow
                    ' Only the first Ending row whose node exists under this root is rebuilt,
                    ' because the Exit For further down leaves the loop after it.
                    For Each dr1 In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                        Dim tn1, tn2 As AdvancedDataGridView.TreeGridNode
                        tn1 = Me.GetNode(Val(dr1("Id")), Me.GetRootNodeByNode(tn))
                        If Not tn1 Is Nothing Then
                            Dim dr2 As DataRow
                            ' The first Beginning row whose node is found under the same root
                            ' supplies the opening balance.
                            For Each dr2 In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                tn2 = Me.GetNode(Val(dr2("Id")), Me.GetRootNodeByNode(tn))
                                If Not tn2 Is Nothing Then Exit For
                            Next
                            Dim NetChange As AdvancedDataGridView.TreeGridNode = Me.GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", Me.GetRootNodeByNode(tn), False)
                            ' Closing = opening + net change for each year column. For example, an
                            ' opening of 1000 and a net change of 250 give 1250 in column 2.
                            tn1.Cells(2).Value = Val(NullCheckString(tn2.Cells(2).Value).Trim) + Val(NullCheckString(NetChange.Cells(2).Value).Trim)
                            tn1.Cells(3).Value = Val(NullCheckString(tn2.Cells(3).Value).Trim) + Val(NullCheckString(NetChange.Cells(3).Value).Trim)
                            ' Both relation tables are replaced by a single row holding the
                            ' computed amount, so the closing balance is stored as a fixed figure.
                            CType(tn1.Tag(1), DataTable).Rows.Clear()
                            CType(tn1.Tag(4), DataTable).Rows.Clear()
                            CType(tn1.Tag(1), DataTable).Rows.Add(0, Val(tn1.Tag.item(0).ToString), Val(NullCheckString(tn1.Cells(2).Value)), "", NullCheckString(tn1.Cells(4).Value).Trim, "")
                            CType(tn1.Tag(4), DataTable).Rows.Add(0, Val(tn1.Tag.item(0).ToString), Val(NullCheckString(tn1.Cells(3).Value)), "", NullCheckString(tn1.Cells(4).Value).Trim, "")
                            ' These log rows are added without the duplicate check used above, so
                            ' each rebuild adds another row for the same id.
                            PrevDtDel.Rows.Add(Val(tn1.Tag(0)), "")
                            DtDel.Rows.Add(Val(tn1.Tag(0)), "")
                            ' Prevdt takes the column 3 amount and dt the column 2 amount,
                            ' matching the Tag(4) and Tag(1) rows just written.
                            Prevdt.Rows.Add(0, Val(tn1.Tag.item(0).ToString), Val(NullCheckString(tn1.Cells(3).Value)), "", NullCheckString(tn1.Cells(4).Value).Trim, "")
                            dt.Rows.Add(0, Val(tn1.Tag.item(0).ToString), Val(NullCheckString(tn1.Cells(2).Value)), "", NullCheckString(tn1.Cells(4).Value).Trim, "")
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The selection is saved again once the amounts and the cash balances have changed.
            saveSelectedNode()

            ''code for displaying balance sheet difference and profit loss variation 

            If WebCombo1.Text = "Balance Sheet" Then
                ''code to display balance sheet difference
                Try
                    Dim BsDifCy As AdvancedDataGridView.TreeGridNode
                    Dim BsDifPy As AdvancedDataGridView.TreeGridNode
                    Dim BsDif As AdvancedDataGridView.TreeGridNode
                    ' The search starts from the top level (Nothing) to find the funds root, and
                    ' both year lines are then looked up under it.
                    BsDif = Me.GetNodeByName("SourcesAndApplicationOfFunds", Nothing, False)
                    BsDifCy = Me.GetNodeByName("SourcesofFunds", BsDif, False)
                    BsDifPy = Me.GetNodeByName("ApplicationofFunds", BsDif, False)
                    ' Difference = SourcesofFunds − ApplicationofFunds per year column. For
                    ' example, 5000 − 4800 shows 200 for the current year.
                    lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(BsDifCy.Cells(2).Value) - Val(BsDifPy.Cells(2).Value)).ToString & " , Previous Year : " & (Val(BsDifCy.Cells(3).Value) - Val(BsDifPy.Cells(3).Value)).ToString
                Catch ex As Exception
                    ' A lookup that returns Nothing ends up here, so the label is cleared rather
                    ' than left showing a stale figure.
                    lbl_Message.Text = ""
                    MessageBox.Show("Problem in fetching Balance Sheet Difference")
                End Try

            ElseIf WebCombo1.Text = "Income Statement" Then

                ''code to display profit variation
                Try

                    Dim PftDifCy As AdvancedDataGridView.TreeGridNode
                    Dim PftDifMain As AdvancedDataGridView.TreeGridNode
                    PftDifMain = Me.GetNodeByName("IncomeStatementMain", Nothing, False)
                    PftDifCy = Me.GetNodeByName("NetProfitLoss", PftDifMain, False)
                    ' Net profit is read directly from the NetProfitLoss node, which the
                    ' recalculation above has already updated.
                    lbl_Message.Text = "Net Profit Loss for Current Year : " & (Val(PftDifCy.Cells(2).Value)).ToString & " , Previous Year : " & (Val(PftDifCy.Cells(3).Value)).ToString
                Catch ex As Exception
                    lbl_Message.Text = ""
                    MessageBox.Show("Problem in fetching Net Profit Loss")
                End Try

            End If

            ' Amount matching runs only for nodes that have a schedule or sit under one; Or
            ' evaluates both checks every time.
            If CheckIfHasSchedule(tn) Or CheckIfUnderSchedule(tn) Then
                CheckIfAmountMatched(Val(tn.Tag(0)))
            End If


        Catch ex As Exception
            MessageBox.Show("Problem in removing linkage : " & ex.Message)
        End Try

    End Sub

End Class
