Imports System.Data.OleDb
Imports AdvancedDataGridView

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves a cell edit in the trv_Cal tree grid to the company's Access file and then updates the
    ''' totals that depend on it. Column 1 writes Extra2. Column 4 renames the label in both amount
    ''' tables. Column 2 holds either the note text or the current-year amount, and column 3 holds
    ''' the previous-year amount. Each branch runs only when the trimmed new value differs from the
    ''' matching Cell1 to Cell4 field. After an amount is saved, the code rolls totals up through
    ''' UpdateAmnt or UpdateAmnt1, recomputes the cash-flow closing balance where needed, and calls
    ''' CheckIfAmountMatched and saveSelectedNode. Exceptions from all of this are reported in a message box. The
    ''' status label is then always refreshed from WebCombo1.Text, even when nothing was written or
    ''' a write failed.
    ''' </summary>
    Private Sub trv_Cal_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.CellEndEdit
        Try
            ' The guard compares the trimmed, null-checked text with Cell1, so re-entering the
            ' same value writes nothing. Because VB `And` does not short-circuit, the cell text is
            ' read and compared even when another column was edited.
            If e.ColumnIndex = 1 And NullCheckString(trv_Cal(e.ColumnIndex, e.RowIndex).Value).ToString().Trim() <> Cell1 Then

                ' The file path is ConnSTR followed by Global_Comp and ".mdb", so every write in
                ' this handler goes to the file chosen by Global_Comp. Each branch opens its own
                ' short-lived connection.
                Using ConnBs As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Dim CmdBs As New OleDbCommand("", ConnBs)
                ConnBs.Open()
                ' The row key is item 0 of the node's Tag ArrayList, which is appended to the SQL
                ' as text. The edited value is bound to the positional `?`; OleDb binds by
                ' position, so the parameter name has no effect.
                CmdBs.CommandText = "Update MasterTreeCalNew Set Extra2 = ? where Id = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                ' The stored value is the untrimmed cell text, although the change test used the
                ' trimmed form. A cell whose Value is Nothing throws here, and the outer Catch
                ' reports the error.
                CmdBs.Parameters.AddWithValue("@Extra2", trv_Cal(e.ColumnIndex, e.RowIndex).Value.ToString())
                CmdBs.CommandTimeout = 120
                CmdBs.CommandType = CommandType.Text
                CmdBs.ExecuteNonQuery()
                ConnBs.Close()
                End Using


            ElseIf e.ColumnIndex = 2 And NullCheckString(trv_Cal(e.ColumnIndex, e.RowIndex).Value).ToString().Trim() <> Cell2 Then

                ' Column 5 holds a type name that is lowercased and passed to GetDataType. A
                ' "string" result means column 2 holds note text for NotesToAccount rather than an
                ' amount.
                If GetDataType(NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).ToLower()) = "string" Then

                    Using ConnAdt As New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                    Dim CmdAdt As New OleDb.OleDbCommand("", ConnAdt)
                    ConnAdt.Open()
                    ' Deleting every note for this LinkId before the insert leaves exactly one
                    ' NotesToAccount row for the node afterwards, whatever was there before.
                    CmdAdt.CommandText = "Delete from NotesToAccount where LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                    CmdAdt.CommandTimeout = 120
                    CmdAdt.CommandType = CommandType.Text
                    CmdAdt.ExecuteNonQuery()

                    ' Flag1 is filled from Gbl_CurrentYear as literal SQL text. The note itself is
                    ' read again from Cells(2) of the current node and bound to the single `?`.
                    CmdAdt.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString() & " , ? , " & Gbl_CurrentYear & ")"
                    CmdAdt.Parameters.AddWithValue("@Data", NullCheckString(trv_Cal.CurrentNode.Cells(2).Value))
                    CmdAdt.CommandTimeout = 120
                    CmdAdt.CommandType = CommandType.Text
                    CmdAdt.ExecuteNonQuery()

                    ConnAdt.Close()
                    End Using

                Else

                    ' When chk is 0, RemoveColor is called with the Relation value of every row in
                    ' the node's Tag(1) table. Any other value skips that pass once and resets chk
                    ' to 0, so only the next edit is affected.
                    If chk = 0 Then

                        ' The loop runs over a Copy of the table, so changes RemoveColor makes to
                        ' the node's own table cannot break the enumeration.
                        Dim DistinctTable As DataTable = CType(CType(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag, ArrayList)(1), DataTable).Copy()
                        Dim Dr As DataRow
                        Dim x As String
                        For Each Dr In DistinctTable.Rows()
                            ' Errors are caught per row, so a row with a missing or bad Relation
                            ' value does not stop RemoveColor from running on the remaining rows.
                            Try
                                x = NullCheckString(Dr("Relation"))
                                RemoveColor(x)
                            Catch ex As Exception
                            End Try
                        Next

                    Else
                        chk = 0
                    End If


                    ' The cell keeps the parsed amount, so the totals below add what is stored.
                    trv_Cal(e.ColumnIndex, e.RowIndex).Value = Val(ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value))
                    Using ConnAdt As New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                    Dim CmdAdt As New OleDb.OleDbCommand("", ConnAdt)
                    ConnAdt.Open()

                    ' Whether a LinkedAmount row already exists is decided from ds.Tables(1), not
                    ' from the database. If a row exists, it is deleted and re-inserted with the
                    ' new amount. If not, a zero PreviousLinkedAmount row is created first when
                    ' ds.Tables(2) also has nothing for this LinkId. For example, a first edit on
                    ' LinkId 57 to 800 writes PreviousLinkedAmount (0, 57, label) and then
                    ' LinkedAmount (800, 57, label).
                    If ds.Tables(1).Select("LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()).Length > 0 Then
                        CmdAdt.CommandText = "Delete from LinkedAmount where LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                        CmdAdt.CommandTimeout = 120
                        CmdAdt.CommandType = CommandType.Text
                        CmdAdt.ExecuteNonQuery()
                        ' ParseAmount reads the cell with the current culture's separators, so
                        ' "1,250" gives 1250 where the comma groups thousands; other text falls
                        ' back to Val, and an empty cell gives 0. The amount goes into the SQL as
                        ' invariant text, and the label goes into the `?` parameter.
                        CmdAdt.CommandText = "insert into LinkedAmount(Amount1,LinkId,LabelName) values(" & ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                        CmdAdt.Parameters.AddWithValue("@LabelName", NullCheckString(trv_Cal.CurrentNode.Cells(4).Value).Trim)
                    Else
                        ' The label parameter is added before the optional PreviousLinkedAmount
                        ' insert and is never cleared. Both inserts in this path therefore bind
                        ' the same label to their single `?`.
                        CmdAdt.Parameters.AddWithValue("@LabelName", NullCheckString(trv_Cal.CurrentNode.Cells(4).Value).Trim)
                        If ds.Tables(2).Select("LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()).Length = 0 Then
                            CmdAdt.CommandText = "insert into PreviousLinkedAmount(Amount1,LinkId,LabelName) values(" & CType(0, String) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                            CmdAdt.CommandTimeout = 120
                            CmdAdt.CommandType = CommandType.Text
                            CmdAdt.ExecuteNonQuery()
                        End If
                        CmdAdt.CommandText = "insert into LinkedAmount(Amount1,LinkId,LabelName) values(" & ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                    End If
                    ' This executes whichever LinkedAmount insert the branch above prepared, on
                    ' the connection that is still open.
                    CmdAdt.CommandTimeout = 120
                    CmdAdt.CommandType = CommandType.Text
                    CmdAdt.ExecuteNonQuery()
                    ConnAdt.Close()
                    End Using

                    ' saveSelectedNode is called before the recalculation and again after
                    ' CheckIfAmountMatched, which brackets the UpdateAmnt work.
                    saveSelectedNode()

                    ' The rollup target is chosen here. It is the parent's id through UpdateAmnt1
                    ' when the root's column 5 is ScheduleReservesAndSurplus, or when
                    ' CheckIfUnderSchedule is true and the root's column 5 is blank, or when the
                    ' parent's column 5 is one of the listed consumption or inventory-change
                    ' names. Otherwise the node's own id goes through UpdateAmnt. Both sides are
                    ' trimmed and lowercased, so the case of the name does not matter. Because
                    ' `Or` evaluates every operand, the root and parent column-5 values must all
                    ' be non-Nothing.
                    If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "ScheduleReservesAndSurplus".ToLower Or _
                   (CheckIfUnderSchedule(trv_Cal.CurrentNode) And GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().ToLower.Trim() = "") Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionRawMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionPackingMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionStoresSparesAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionOtherMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "CostTradedGoodsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseFinishedGoodsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionRawMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseWorkinProgressAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                        ' Only the parent's Tag(0) id is passed, so the recalculation starts from
                        ' the parent row rather than from the edited cell.
                        UpdateAmnt1(Val(CType(trv_Cal.CurrentNode.Parent, Windows.Forms.DataGridViewBand).Tag(0)))
                    Else
                        ' UpdateAmnt gets both the numeric id and the node itself.
                        UpdateAmnt(Val(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0)), trv_Cal.CurrentNode)
                        ' For either cash-flow root, the closing cash line is rebuilt after
                        ' UpdateAmnt, because it is derived from other lines instead of being
                        ' typed in.
                        If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "statementofcashflowsdirectmethod".ToLower Or _
                                   GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "statementofcashflowsindirectmethod".ToLower Then
                            Dim EndingNode As TreeGridNode
                            Dim BeginningNode As TreeGridNode
                            Dim NetNode As TreeGridNode

                            ' Candidate closing-balance rows are CashCashEquivalents rows in
                            ' ds.Tables(0) whose ActualName contains "Ending". A row counts only
                            ' if GetNode finds it under the current root, and only the first such
                            ' row is updated.
                            For Each Dr In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                                EndingNode = GetNode(Val(Dr("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))

                                If EndingNode IsNot Nothing Then
                                    ' The first "Beginning" row that has a node under the same
                                    ' root is used. If none has a node, BeginningNode stays
                                    ' Nothing and the addition below throws into the outer Catch.
                                    For Each DrNew In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                        BeginningNode = GetNode(Val(DrNew("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                        If BeginningNode IsNot Nothing Then
                                            Exit For
                                        End If
                                    Next
                                    NetNode = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode), False)

                                    ' Closing = opening + net change, computed separately for the
                                    ' current column (2) and the previous column (3). Blank cells
                                    ' count as 0. For example, an opening of 5000 and a net change
                                    ' of -1200 give 3800.
                                    EndingNode.Cells(2).Value = Val(NullCheckString(BeginningNode.Cells(2).Value).Trim()) + Val(NullCheckString(NetNode.Cells(2).Value).Trim())
                                    EndingNode.Cells(3).Value = Val(NullCheckString(BeginningNode.Cells(3).Value).Trim()) + Val(NullCheckString(NetNode.Cells(3).Value).Trim())

                                    ' Both amount tables on the ending node are emptied and then
                                    ' given one row each. The row layout is {0, id, amount, "",
                                    ' label, ""}, with Tag(1) taking the current figure and Tag(4)
                                    ' the previous one.
                                    CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(1).Rows.Clear()
                                    CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(4).Rows.Clear()

                                    CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(1).Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(2).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})
                                    CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(4).Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(3).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})

                                    ' The ending node's id is also appended to PrevDtDel and
                                    ' DtDel, and rows with the same layout go to Prevdt (previous
                                    ' amount) and dt (current amount).
                                    PrevDtDel.Rows.Add(New Object() {Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(0)), ""})
                                    DtDel.Rows.Add(New Object() {Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(0)), ""})
                                    Prevdt.Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(3).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})
                                    dt.Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(2).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})

                                    ' Stopping here means that when several matching rows exist,
                                    ' only the first one with a node under this root is
                                    ' recalculated.
                                    Exit For

                                End If
                            Next

                        End If

                    End If
                    ' CheckIfAmountMatched runs on the edited node's id after either rollup path,
                    ' including when the cash-flow block was skipped.
                    CheckIfAmountMatched(Val(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0)))
                    saveSelectedNode()


                End If

            ElseIf e.ColumnIndex = 3 And NullCheckString(trv_Cal(e.ColumnIndex, e.RowIndex).Value).ToString().Trim() <> Cell3 Then
                ' Column 3 repeats the column 2 amount flow for the previous year. The roles swap:
                ' Tag(4) replaces Tag(1), PreviousLinkedAmount and ds.Tables(2) are the primary
                ' store, and LinkedAmount gets the zero companion row.
                If chk = 0 Then

                    ' RemoveColor here is driven by the Relation values in the previous-year table
                    ' Tag(4).
                    Dim DistinctTable As DataTable = CType(CType(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag, ArrayList)(4), DataTable).Copy()
                    Dim Dr As DataRow
                    Dim x As String
                    For Each Dr In DistinctTable.Rows()
                        Try
                            x = NullCheckString(Dr("Relation"))
                            RemoveColor(x)
                        Catch ex As Exception
                        End Try
                    Next

                Else
                    chk = 0
                End If

                ' The cell keeps the parsed amount, so the totals below add what is stored.
                trv_Cal(e.ColumnIndex, e.RowIndex).Value = Val(ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value))
                Using ConnAdt As New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Dim CmdAdt As New OleDb.OleDbCommand("", ConnAdt)
                ConnAdt.Open()

                ' The existence test uses ds.Tables(2). A missing current-year row is detected
                ' through ds.Tables(1) and filled with 0, so both tables keep a row for the
                ' LinkId.
                If ds.Tables(2).Select("LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()).Length > 0 Then
                    CmdAdt.CommandText = "Delete from PreviousLinkedAmount where LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                    CmdAdt.CommandTimeout = 120
                    CmdAdt.CommandType = CommandType.Text
                    CmdAdt.ExecuteNonQuery()
                    CmdAdt.CommandText = "insert into PreviousLinkedAmount(Amount1,LinkId,LabelName) values(" & ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                    CmdAdt.Parameters.AddWithValue("@LabelName", NullCheckString(trv_Cal.CurrentNode.Cells(4).Value).Trim)
                Else
                    ' As in column 2, this single parameter serves both the optional LinkedAmount
                    ' insert and the final PreviousLinkedAmount insert.
                    CmdAdt.Parameters.AddWithValue("@LabelName", NullCheckString(trv_Cal.CurrentNode.Cells(4).Value).Trim)
                    If ds.Tables(1).Select("LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()).Length = 0 Then
                        CmdAdt.CommandText = "insert into LinkedAmount(Amount1,LinkId,LabelName) values(" & CType(0, String) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                        CmdAdt.CommandTimeout = 120
                        CmdAdt.CommandType = CommandType.Text
                        CmdAdt.ExecuteNonQuery()
                    End If
                    ' The previous-year figure is parsed with ParseAmount, so the same rules
                    ' apply: "2,000" is stored as 2000 where the comma groups thousands.
                    CmdAdt.CommandText = "insert into PreviousLinkedAmount(Amount1,LinkId,LabelName) values(" & ParseAmount(trv_Cal(e.ColumnIndex, e.RowIndex).Value) & "," & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString & ",?)"
                End If
                CmdAdt.CommandTimeout = 120
                CmdAdt.CommandType = CommandType.Text
                CmdAdt.ExecuteNonQuery()
                ConnAdt.Close()
                End Using

                ' This is the first of the two saveSelectedNode calls around the previous-year
                ' recalculation.
                saveSelectedNode()

                ' The rollup rule is identical to the column 2 branch, so a previous-year edit
                ' reaches the same parent or node as a current-year edit on the same row.
                If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "ScheduleReservesAndSurplus".ToLower Or _
                   (CheckIfUnderSchedule(trv_Cal.CurrentNode) And GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().ToLower.Trim() = "") Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionRawMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionPackingMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionStoresSparesAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionOtherMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "CostTradedGoodsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseFinishedGoodsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "ConsumptionRawMaterialsAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseWorkinProgressAbstract".ToLower Or _
                   trv_Cal.CurrentNode.Parent.Cells(5).Value.ToString().ToLower.Trim() = "IncreaseDecreaseOtherInventoriesAbstract".ToLower Then
                    ' The parent's id is used, as in the current-year path.
                    UpdateAmnt1(Val(CType(trv_Cal.CurrentNode.Parent, Windows.Forms.DataGridViewBand).Tag(0)))
                Else
                    ' The node rollup is followed by the cash-flow rebuild below.
                    UpdateAmnt(Val(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0)), trv_Cal.CurrentNode)
                    ' The closing balance is rebuilt for both columns even though only column 3
                    ' changed.
                    If GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "statementofcashflowsdirectmethod".ToLower Or _
                               GetRootNodeByNode(trv_Cal.CurrentNode).Cells(5).Value.ToString().Trim.ToLower() = "statementofcashflowsindirectmethod".ToLower Then
                        Dim EndingNode As TreeGridNode
                        Dim BeginningNode As TreeGridNode
                        Dim NetNode As TreeGridNode

                        ' The same first-match rule selects the ending row.
                        For Each Dr In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Ending%'")
                            EndingNode = GetNode(Val(Dr("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))

                            If EndingNode IsNot Nothing Then
                                For Each DrNew In ds.Tables(0).Select("Name = 'CashCashEquivalents' and ActualName like '%Beginning%'")
                                    ' A missing opening row leaves BeginningNode as Nothing, and
                                    ' the addition below then throws into the outer Catch.
                                    BeginningNode = GetNode(Val(DrNew("Id")), GetRootNodeByNode(trv_Cal.CurrentNode))
                                    If BeginningNode IsNot Nothing Then
                                        Exit For
                                    End If
                                Next
                                ' GetNodeByName is called with False and the current root, so the
                                ' net change is looked up within the same statement.
                                NetNode = GetNodeByName("NetIncreaseDecreaseCashCashEquivalents", GetRootNodeByNode(trv_Cal.CurrentNode), False)

                                ' This is the same Beginning + Net sum: an opening of 0 and a net
                                ' change of 450 give 450.
                                EndingNode.Cells(2).Value = Val(NullCheckString(BeginningNode.Cells(2).Value).Trim()) + Val(NullCheckString(NetNode.Cells(2).Value).Trim())
                                EndingNode.Cells(3).Value = Val(NullCheckString(BeginningNode.Cells(3).Value).Trim()) + Val(NullCheckString(NetNode.Cells(3).Value).Trim())

                                ' Tag(1) and Tag(4) end with one row each, holding the rebuilt
                                ' figures.
                                CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(1).Rows.Clear()
                                CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(4).Rows.Clear()

                                CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(1).Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(2).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})
                                CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(4).Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(3).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})

                                ' The same four tables get the ending node's entries as in the
                                ' column 2 branch.
                                PrevDtDel.Rows.Add(New Object() {Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(0)), ""})
                                DtDel.Rows.Add(New Object() {Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag(0)), ""})
                                Prevdt.Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(3).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})
                                dt.Rows.Add(New Object() {0, Val(CType(EndingNode, Windows.Forms.DataGridViewBand).Tag.item(0).ToString()), Val(NullCheckString(EndingNode.Cells(2).Value)), "", NullCheckString(EndingNode.Cells(4).Value).Trim(), ""})

                                ' Only one ending node is processed.
                                Exit For

                            End If
                        Next

                    End If

                End If
                ' The previous-year edit ends with the same matching check and second save.
                CheckIfAmountMatched(Val(CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0)))
                saveSelectedNode()
            ElseIf e.ColumnIndex = 4 And NullCheckString(trv_Cal(e.ColumnIndex, e.RowIndex).Value).ToString().Trim() <> Cell4 Then

                ' A label edit changes LabelName in both PreviousLinkedAmount and LinkedAmount and
                ' sets LabelRelation to a single space. Both are UPDATEs, so a LinkId with no row
                ' in a table gets nothing written there.
                Using ConnRel As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Dim CmdRel As New OleDbCommand("", ConnRel)
                ConnRel.Open()
                ' The new label is the untrimmed cell text. A Nothing value makes ToString throw,
                ' so neither update runs.
                CmdRel.CommandText = "Update PreviousLinkedAmount Set LabelRelation = ' ' , LabelName = ? where LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                CmdRel.Parameters.AddWithValue("@LabelName", trv_Cal(e.ColumnIndex, e.RowIndex).Value.ToString())
                CmdRel.CommandTimeout = 120
                CmdRel.CommandType = CommandType.Text
                CmdRel.ExecuteNonQuery()
                ' The command text is swapped but the parameter list is kept, so the label bound
                ' for the first update also fills this `?`.
                CmdRel.CommandText = "Update LinkedAmount Set LabelRelation = ' ' , LabelName = ? where LinkId = " & CType(trv_Cal.CurrentNode, Windows.Forms.DataGridViewBand).Tag(0).ToString()
                CmdRel.CommandTimeout = 120
                CmdRel.CommandType = CommandType.Text
                CmdRel.ExecuteNonQuery()
                ConnRel.Close()
                End Using

            End If
        Catch ex As Exception
            MessageBox.Show("Problem in saving the change: " & ex.Message)
        End Try

        ' This block is outside the Try above and runs after every edit, including unchanged or
        ' failed ones. The figures come from the grid cells as they stand, not from the database.
        If WebCombo1.Text = "Balance Sheet" Then
            Try
                Dim Sof, Aof, Soaof As TreeGridNode
                ' The two funds nodes are looked up under SourcesAndApplicationOfFunds, which is
                ' itself searched for with Nothing as the starting node.
                Soaof = GetNodeByName("SourcesAndApplicationOfFunds", Nothing, False)

                Sof = GetNodeByName("SourcesofFunds", Soaof, False)
                Aof = GetNodeByName("ApplicationofFunds", Soaof, False)

                ' Difference = Sources − Application for each year. For example, 10000 against
                ' 9750 shows 250; 0 means the sheet balances. Val makes blank cells count as 0.
                lbl_Message.Text = "Difference in Balance Sheet Current Year : " & (Val(Sof.Cells(2).Value) - Val(Aof.Cells(2).Value)).ToString() & " , Previous Year : " & (Val(Sof.Cells(3).Value) - Val(Aof.Cells(3).Value)).ToString()
            Catch ex As Exception
                ' Any lookup that returns Nothing makes the .Cells access throw. The label is then
                ' cleared and a message box is shown, and the edit is not rolled back.
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try
        ElseIf WebCombo1.Text = "Income Statement" Then
            Try
                Dim PL As TreeGridNode
                Dim [IS] As TreeGridNode
                ' The net profit node is searched only under IncomeStatementMain.
                [IS] = GetNodeByName("IncomeStatementMain", Nothing, False)

                PL = GetNodeByName("NetProfitLoss", [IS], False)
                ' The current and previous net profit values are shown as they are, each passed
                ' through Val.
                lbl_Message.Text = "Net Profit Loss for Current Year : " & (Val(PL.Cells(2).Value)).ToString() & " , Previous Year : " & (Val(PL.Cells(3).Value)).ToString()
            Catch ex As Exception
                ' A missing node clears the label and shows a message box, mirroring the
                ' balance-sheet case.
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try
        End If

    End Sub

    Private Function ParseAmount(ByVal value As Object) As String
        Dim amount As Double
        If Not Double.TryParse(NullCheckString(value).Trim(), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, amount) Then
            amount = Val(value)
        End If
        Return amount.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
