Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.String
Imports Microsoft.Office.Interop
Imports System.DateTime
Imports AdvancedDataGridView
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Negates the selected node's amount for each year that has a stored amount row, writes the
    ''' new value into dt/Prevdt and into the node's own tables, recalculates totals, rebuilds
    ''' ending cash for cash-flow statements, then refreshes the summary label.
    ''' </summary>
    Private Sub ChangeSign(ByVal sender As Object)
        Dim drAmntRow1 As DataRow
        Dim drAmntRow2 As DataRow

        Try
            ' Select returns an empty array when no row matches, so indexing (0) throws and the
            ' catch leaves the row as Nothing; with a tag of "15" the filter is "LinkId = 15".
            drAmntRow1 = ds.Tables(1).Select("LinkId = " & Val(trv_Cal.CurrentNode.Tag.item(0).ToString))(0)
        Catch ex As Exception
            drAmntRow1 = Nothing
        End Try

        Try
            drAmntRow2 = ds.Tables(2).Select("LinkId = " & Val(trv_Cal.CurrentNode.Tag.item(0).ToString))(0)
        Catch ex As Exception
            drAmntRow2 = Nothing
        End Try

        If drAmntRow1 IsNot Nothing Then
            ' A blank amount stays blank instead of turning into "0".
            If NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim <> "" Then
                ' For example "1200" becomes "-1200" and "-50" becomes "50".
                trv_Cal.CurrentNode.Cells(2).Value = (Val(trv_Cal.CurrentNode.Cells(2).Value) * -1).ToString
            End If

            DtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")

            dt.Rows.Add(0, Val(NullCheckString(drAmntRow1.Item("LinkId"))), Val(NullCheckString(trv_Cal.CurrentNode.Cells(2).Value)), NullCheckString(drAmntRow1.Item("Relation1")), NullCheckString(drAmntRow1.Item("LabelName")), NullCheckString(drAmntRow1.Item("LabelRelation")))
            ' The node's own current-year table is cleared so it holds exactly one row carrying
            ' the flipped value.
            CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows.Clear()
            CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows.Add(0, Val(NullCheckString(drAmntRow1.Item("LinkId"))), Val(NullCheckString(trv_Cal.CurrentNode.Cells(2).Value)), NullCheckString(drAmntRow1.Item("Relation1")), NullCheckString(drAmntRow1.Item("LabelName")), NullCheckString(drAmntRow1.Item("LabelRelation")))
        End If

        ' Same steps for the previous year, using Cells(3), Tag(4), Prevdt and PrevDtDel.
        If drAmntRow2 IsNot Nothing Then

            If NullCheckString(trv_Cal.CurrentNode.Cells(3).Value).Trim <> "" Then
                trv_Cal.CurrentNode.Cells(3).Value = (Val(trv_Cal.CurrentNode.Cells(3).Value) * -1).ToString
            End If

            PrevDtDel.Rows.Add(Val(trv_Cal.CurrentNode.Tag(0)), "")

            Prevdt.Rows.Add(0, Val(NullCheckString(drAmntRow2.Item("LinkId"))), Val(NullCheckString(trv_Cal.CurrentNode.Cells(3).Value)), NullCheckString(drAmntRow2.Item("Relation1")), NullCheckString(drAmntRow2.Item("LabelName")), NullCheckString(drAmntRow2.Item("LabelRelation")))
            CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows.Clear()
            CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows.Add(0, Val(NullCheckString(drAmntRow2.Item("LinkId"))), Val(NullCheckString(trv_Cal.CurrentNode.Cells(3).Value)), NullCheckString(drAmntRow2.Item("Relation1")), NullCheckString(drAmntRow2.Item("LabelName")), NullCheckString(drAmntRow2.Item("LabelRelation")))
        End If

        ' The root's element name is compared case-insensitively, and under the
        ' reserves-and-surplus schedule the recalculation is keyed on the parent's link id rather
        ' than the node's own.
        If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "ScheduleReservesAndSurplus".ToLower Then
            UpdateAmnt1(Val(trv_Cal.CurrentNode.Parent.Tag(0)))
        Else
            ' The ending-cash recalculation below reads the net-increase node's cells only after
            ' this call has returned.
            UpdateAmnt(Val(trv_Cal.CurrentNode.Tag(0)), trv_Cal.CurrentNode)


            If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsdirectmethod".ToLower Or GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString.Trim.ToLower = "statementofcashflowsindirectmethod".ToLower Then

                ' LIKE with % matches any ActualName that contains "Ending", and candidates are
                ' tried in order until one has a node under the current root.
                Dim drNewTaxLinks() As DataRow = ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")

                For Each drNewLink As DataRow In drNewTaxLinks

                    Dim CashTreeNode As TreeGridNode
                    Dim NetIncreaseNode As TreeGridNode

                    CashTreeNode = GetNode(Val(drNewLink.Item("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))

                    If CashTreeNode IsNot Nothing Then

                        ' The first "Beginning" cash row whose node exists under the same root
                        ' supplies the opening balance.
                        Dim drBegLinks() As DataRow = ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")


                        Dim TagTreeNode As TreeGridNode


                        Dim drT As DataRow
                        For Each drT In drBegLinks
                            TagTreeNode = GetNode(Val(drT.Item("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))

                            If TagTreeNode Is Nothing = False Then Exit For

                        Next


                        NetIncreaseNode = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode), False)
                        If TagTreeNode Is Nothing OrElse NetIncreaseNode Is Nothing Then Exit For
                        ' Ending cash is opening cash plus the net increase, per year; for example
                        ' 500 + (-120) gives 380, and a blank cell counts as 0 through Val.
                        CashTreeNode.Cells(2).Value = Val(NullCheckString(TagTreeNode.Cells(2).Value).Trim) + Val(NullCheckString(NetIncreaseNode.Cells(2).Value).Trim)
                        CashTreeNode.Cells(3).Value = Val(NullCheckString(TagTreeNode.Cells(3).Value).Trim) + Val(NullCheckString(NetIncreaseNode.Cells(3).Value).Trim)
                        ' Both year tables of the ending node are emptied and refilled with a
                        ' single row each, with Relation1 and LabelRelation blank and the label
                        ' taken from Cells(4).
                        CType(CashTreeNode.Tag(1), DataTable).Rows.Clear()
                        CType(CashTreeNode.Tag(4), DataTable).Rows.Clear()
                        CType(CashTreeNode.Tag(1), DataTable).Rows.Add(0, Val(CashTreeNode.Tag.item(0).ToString), Val(NullCheckString(CashTreeNode.Cells(2).Value)), "", NullCheckString(CashTreeNode.Cells(4).Value).Trim, "")
                        CType(CashTreeNode.Tag(4), DataTable).Rows.Add(0, Val(CashTreeNode.Tag.item(0).ToString), Val(NullCheckString(CashTreeNode.Cells(3).Value)), "", NullCheckString(CashTreeNode.Cells(4).Value).Trim, "")

                        ' The ending-cash change is recorded for both years, delete row first, as
                        ' in the sign flip above.
                        PrevDtDel.Rows.Add(Val(CashTreeNode.Tag(0)), "")
                        DtDel.Rows.Add(Val(CashTreeNode.Tag(0)), "")
                        Prevdt.Rows.Add(0, Val(CashTreeNode.Tag.item(0).ToString), Val(NullCheckString(CashTreeNode.Cells(3).Value)), "", NullCheckString(CashTreeNode.Cells(4).Value).Trim, "")
                        dt.Rows.Add(0, Val(CashTreeNode.Tag.item(0).ToString), Val(NullCheckString(CashTreeNode.Cells(2).Value)), "", NullCheckString(CashTreeNode.Cells(4).Value).Trim, "")

                        ' Only the first ending-cash node found under the root is recalculated.
                        Exit For
                    End If
                Next

            End If

        End If

        ' Runs after every cell and table update above, so it sees the final values.
        saveSelectedNode()

        ' The combo text must match exactly; any other selection leaves lbl_Message unchanged.
        If WebCombo1.Text = "Balance Sheet" Then
            Try
                ' If any of these named nodes is missing, the Nothing node throws on Cells and the
                ' catch clears the label.
                Dim SourcesAndApplicationNode As TreeGridNode = GetNodeByName("SourcesAndApplicationOfFunds", Nothing, False)
                Dim SourcesofFundsNode As TreeGridNode = GetNodeByName("SourcesofFunds", SourcesAndApplicationNode, False)
                Dim ApplicationofFundsNode As TreeGridNode = GetNodeByName("ApplicationofFunds", SourcesAndApplicationNode, False)

                ' For example sources 1000 and application 990 give "Current Year : 10"; a
                ' balanced sheet shows 0.
                lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(SourcesofFundsNode.Cells(2).Value) - Val(ApplicationofFundsNode.Cells(2).Value)).ToString & " , Previous Year : " & (Val(SourcesofFundsNode.Cells(3).Value) - Val(ApplicationofFundsNode.Cells(3).Value)).ToString

            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try

        ElseIf WebCombo1.Text = "Income Statement" Then

            Try
                Dim IncomeStatementNode As TreeGridNode = GetNodeByName("IncomeStatementMain", Nothing, False)

                Dim NetProfitNode As TreeGridNode = GetNodeByName("NetProfitLoss", IncomeStatementNode, False)


                lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(NetProfitNode.Cells(2).Value).ToString + " , Previous Year : " & Val(NetProfitNode.Cells(3).Value).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try

        End If

        ' The id-based match check runs whether the node owns a schedule or sits under one.
        If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
            CheckIfAmountMatched(Val(trv_Cal.CurrentNode.Tag(0)))
        End If

    End Sub

    ''' <summary>
    ''' Each time a row is entered, cells 0 to 4 are set read-only, so amounts and labels can't be
    ''' typed into directly; other columns keep their setting.
    ''' </summary>
    Private Sub trv_Cal_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.RowEnter
        Dim trNode As TreeGridNode

        trNode = trv_Cal.GetNodeForRow(trv_Cal.Rows(e.RowIndex))

        trNode.Cells(0).ReadOnly = True
        trNode.Cells(1).ReadOnly = True
        trNode.Cells(2).ReadOnly = True
        trNode.Cells(3).ReadOnly = True
        trNode.Cells(4).ReadOnly = True
    End Sub

    ''' <summary>
    ''' After a Yes answer, a fixed-asset or net-block abstract node has its schedule link cleared
    ''' in the company database. For any other node, the schedule node named by its ScheduleOf value
    ''' is removed from the tree.
    ''' </summary>
    Private Sub RemoveLinkedScheduleToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveLinkedScheduleToolStripMenuItem1.Click
        Dim intReply As DialogResult
        intReply = MessageBox.Show("If you remove the schedule , all the tagged data of the schedule will be deleted." & vbNewLine & "Do you still want to remove the schedule?", "Web-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If intReply = Windows.Forms.DialogResult.Yes Then

            ' Both sides are lower-cased and trimmed, so the element name match ignores case and
            ' surrounding spaces.
            If trv_Cal.CurrentNode.Cells(5).Value.ToString.Trim.ToLower = "FixedAssetsAbstract".ToLower.Trim Or trv_Cal.CurrentNode.Cells(5).Value.ToString.Trim.ToLower = "NetBlockAbstract".ToLower.Trim Then

                ' Each company has its own Access file, whose path is ConnSTR followed by
                ' Global_Comp and ".mdb".
                Dim Con1 As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Try
                    Dim da As OleDbDataAdapter
                    Dim cmd As OleDbCommand
                    da = New OleDbDataAdapter
                    cmd = New OleDbCommand("", Con1)

                    Dim ScheduleId As Integer
                    Con1.Open()

                    ' The database row is blanked only when the node owns a schedule, but Cells(1)
                    ' is cleared in either case.
                    If CheckIfHasSchedule(trv_Cal.CurrentNode) = True Then
                        ScheduleId = Val(trv_Cal.CurrentNode.Tag(0).ToString)
                        ' ScheduleId is an Integer, so only digits reach the SQL text.
                        cmd.CommandText = "Update MasterTreeCalNew set Type = ' ' , Extra2 = ' ' where Id = " & ScheduleId.ToString
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        ' Clearing before Fill keeps the reloaded rows from being added alongside
                        ' the stale ones.
                        ds.Tables("MasterTreeCalNew").Rows.Clear()
                        da = New OleDbDataAdapter("Select * from MasterTreeCalNew", Con1)
                        da.Fill(ds, "MasterTreeCalNew")
                    End If

                    trv_Cal.CurrentNode.Cells(1).Value = ""
                    Con1.Close()
                Catch ex As Exception
                    ' Errors are swallowed here, and the connection is closed only if it is still
                    ' open.
                    If Con1.State = ConnectionState.Open Then Con1.Close()
                End Try
            Else
                Dim ScheduleId As Integer = 0
                ' The node's Tables(0) row gives the schedule's id through ScheduleOf; for example
                ' "42" leads to GetNode(42, Nothing).
                ScheduleId = ds.Tables(0).Select("Id = " & Val(trv_Cal.CurrentNode.Tag(0)))(0).Item("ScheduleOf").ToString
                Dim ScheduleNode As TreeGridNode = GetNode(ScheduleId, Nothing)

                RemoveNode(ScheduleNode)

            End If

        End If
    End Sub


End Class
