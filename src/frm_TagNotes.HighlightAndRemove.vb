Imports System.Data.OleDb
Imports System.Windows.Forms
Imports QUATANO.mdl_GlobalFunctions
Imports QUATANO.mdl_GlobalVar
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

#Region "Link Unlink Function"
    ''' <summary>
    ''' Highlights every cell linked to the current tree node and leaves the last one selected. Each
    ''' pass runs only when the matching ds table has a row for the node's link id, but the rows it
    ''' walks come from the DataTable stored in the node's Tag.
    ''' </summary>
    Private Sub GotoLinkedCell()
        Dim relation As String = ""
        Dim labelrelation As String
        Dim relation1 As String = ""
        labelrelation = ""

        ' A fresh list, so cells recorded on a previous call are dropped rather than carried over.
        ViewedCell = New ArrayList
        If ds.Tables(1).Select("LinkId = " & trv_Cal.CurrentNode.Tag(0).ToString).Length > 0 Then
            For Each row As DataRow In CType(trv_Cal.CurrentNode.Tag(1), DataTable).Rows
                relation = NullCheckString(row.Item("Relation")).Trim
                labelrelation = NullCheckString(row.Item("LabelRelation")).Trim
                ' Blank relations have no cell address, so they are neither recorded nor focused.
                If relation <> "" Then
                    Me.ViewedCell.Add(relation)
                    Me.FocusColor(relation)
                End If
            Next
        End If
        ' The second pass repeats the first, using ds.Tables(2) as the gate and the Tag(4) rows as
        ' the source.
        If ds.Tables(2).Select("LinkId = " & trv_Cal.CurrentNode.Tag(0).ToString).Length > 0 Then
            For Each row1 As DataRow In CType(trv_Cal.CurrentNode.Tag(4), DataTable).Rows
                relation1 = NullCheckString(row1.Item("Relation")).Trim
                labelrelation = NullCheckString(row1.Item("LabelRelation")).Trim
                If relation1 <> "" Then
                    Me.ViewedCell.Add(relation1)
                    Me.FocusColor(relation1)
                End If
            Next
        End If
        ' Focus goes to the spreadsheet so that the cell selected last by FocusColor is the active
        ' one.
        Me.AxSpreadsheet1.Focus()
    End Sub
    ''' <summary>
    ''' Colours one cell by palette index. A zero from any of the three parsers marks the address as
    ''' unusable, and the cell is left unchanged.
    ''' </summary>
    Private Sub SetColor(ByVal Relat As String)
        Dim SheetNo, RowNo, ColumnNo As Integer   '-----22 June 2009

        Try
            SheetNo = GetSheetNo(Relat)
            RowNo = GetRowNo(Relat)
            ColumnNo = GetColumnNo(Relat)

            If SheetNo = 0 Or RowNo = 0 Or ColumnNo = 0 Then

            Else
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = False
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 36 ' ----22 June 2009
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = True
            End If
        Catch ex As Exception
            ' no code
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as SetColor, but it writes an explicit RGB colour through Interior.Color instead
    ''' of a palette index.
    ''' </summary>
    Private Sub SetRedColor(ByVal Relat As String)
        Dim SheetNo, RowNo, ColumnNo As Integer   '-----22 June 2009
        Try
            SheetNo = GetSheetNo(Relat)
            RowNo = GetRowNo(Relat)
            ColumnNo = GetColumnNo(Relat)

            If SheetNo = 0 Or RowNo = 0 Or ColumnNo = 0 Then

            Else
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = False
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Cells(RowNo, ColumnNo).Interior.Color = RGB(247, 25, 19) ' ----22 June 2009
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = True
            End If
        Catch ex As Exception
            ' no code
        End Try
    End Sub
    ''' <summary>
    ''' Brings the cell's sheet to the front, selects the cell and colours it by palette index.
    ''' </summary>
    Private Sub FocusColor(ByVal Relat As String)
        Dim SheetNo, RowNo, ColumnNo As Integer   '-----22 June 2009
        Try
            SheetNo = GetSheetNo(Relat)
            RowNo = GetRowNo(Relat)
            ColumnNo = GetColumnNo(Relat)
            Try
                ' Steps one sheet at a time toward SheetNo. For example, with sheet 1 active and
                ' SheetNo 3, it activates Next twice and then exits. If there is no further sheet,
                ' the call fails, the inner catch ends the loop, and the cell work below still
                ' runs.
                While True
                    If SheetNo > Me.AxSpreadsheet1.ActiveSheet.Index Then
                        Me.AxSpreadsheet1.ActiveSheet.Next.Activate()
                    ElseIf SheetNo < Me.AxSpreadsheet1.ActiveSheet.Index Then
                        Me.AxSpreadsheet1.ActiveSheet.Previous.Activate()
                    Else
                        Exit While
                    End If
                End While
            Catch ex As Exception
                'no code

            End Try
            ' Selecting before recolouring leaves this cell as the spreadsheet's current
            ' selection. Any failure here falls to the outer catch.
            Me.AxSpreadsheet1.Sheets.Item(SheetNo).Cells(RowNo, ColumnNo).select()
            Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = False
            Me.AxSpreadsheet1.Sheets.Item(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 15 ' ----22 June 2009
            Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = True
        Catch ex As Exception
            ' no code
        End Try
    End Sub
    ''' <summary>
    ''' Writes ColorIndex 0 over the cell's interior to undo the highlights above. Unlike SetColor
    ''' it has no zero check, so a bad address relies on the catch.
    ''' </summary>
    Private Sub RemoveColor(ByVal Relat As String)
        Dim SheetNo, RowNo, ColumnNo As Integer   '-----22 June 2009

        Try
            SheetNo = GetSheetNo(Relat)
            RowNo = GetRowNo(Relat)
            ColumnNo = GetColumnNo(Relat)

            Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = False
            Try
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 0 ' ----22 June 2009
            Finally
                Me.AxSpreadsheet1.Sheets.Item(SheetNo).Protection.Enabled = True
            End Try
        Catch ex As Exception
            ' no code
        End Try
    End Sub

    ''' <summary>
    ''' Unlinks a tree entry in the database, then reloads the three tables and recalculates the
    ''' owning schedule total. A leaf deletes its own MasterTreeCalNew row. A node with children
    ''' keeps its rows and instead blanks Type and Extra2 on itself and every descendant.
    ''' </summary>
    Private Sub RemoveNode(ByVal node As AdvancedDataGridView.TreeGridNode)
        Dim objcmd As OleDbCommand
        Dim objcn As OleDbConnection = Nothing
        Dim da As OleDbDataAdapter
        Dim ScheduleRowId, ScheduleRowOf As Integer

        Dim ss As AdvancedDataGridView.TreeGridNode
        If node.HasChildren = False Then
            Try
                ' The database file name is built from ConnSTR and Global_Comp with ".mdb"
                ' appended.
                objcn = New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                da = New OleDbDataAdapter
                objcmd = New OleDb.OleDbCommand("", objcn)
                objcn.Open()
                ' For a schedule entry, the row named in its ScheduleOf column is reset to a
                ' single-space Type and Extra2, and that row's tree node gets back the regular
                ' black font.
                If checkIfSchedule(node) Then
                    ScheduleRowOf = Val(ds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0).Item("ScheduleOf").ToString) '22June2009
                    objcmd.CommandText = "Update MasterTreeCalNew set Type = ' ' , Extra2 = ' ' where Id = " & ScheduleRowOf.ToString
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    ss = GetNode(ScheduleRowOf, Nothing)
                    ss.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                    ss.Cells(0).Style.ForeColor = Color.Black

                End If

                objcmd.CommandText = "Delete from MasterTreeCalNew where Id = " & node.Tag(0).ToString
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()

                ' Amounts are removed under both tables using the node's id as LinkId, so no
                ' linked or previous-period amount refers to the deleted row.
                objcmd.CommandText = "Delete from LinkedAmount where LinkId = " & node.Tag(0).ToString
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()

                objcmd.CommandText = "Delete from PreviousLinkedAmount where LinkId = " & node.Tag(0).ToString
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()

                ' The tables are emptied before refilling because Fill appends rows, and without a
                ' primary key on the table the old rows would stay alongside the reloaded ones.
                ds.Tables("MasterTreeCalNew").Rows.Clear()
                ds.Tables("LinkedAmount").Rows.Clear()
                ds.Tables("PreviousLinkedAmount").Rows.Clear()
                objcmd.CommandText = "select * from MasterTreeCalNew"
                objcmd.CommandTimeout = 120
                objcmd.CommandType = CommandType.Text
                da = New OleDbDataAdapter(objcmd.CommandText, objcn)
                da.Fill(ds, "MasterTreeCalNew")
                da.SelectCommand.CommandText = "Select * from LinkedAmount"
                da.Fill(ds, "LinkedAmount")

                da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
                da.Fill(ds, "PreviousLinkedAmount")
                objcn.Close() '22June2009
                ' Val yields 0 for a non-numeric tag, and 0 still passes the test below. Only
                ' schedule row id 1 skips the recalculation.
                ScheduleRowId = Val(node.Tag(3))
                If ScheduleRowId <> 1 Then
                    UpdateAmnt(ScheduleRowId, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                If objcn IsNot Nothing Then objcn.Dispose()
            End Try

        Else
            Try
                ' str is seeded with the node's own id. GetAllChildIds appends each descendant, so
                ' ids 5 → 7 → 9 produce "(5,7,9)" for the IN clauses below.
                Dim str As String = "(" & node.Tag(0).ToString
                GetAllChildIds(Val(node.Tag(0)), str, node)
                str = str & ")"
                Dim SS1 As AdvancedDataGridView.TreeGridNode
                objcn = New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                da = New OleDbDataAdapter
                objcmd = New OleDb.OleDbCommand("", objcn)
                objcn.Open()
                If checkIfSchedule(node) Then

                    ScheduleRowOf = Val(ds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0).Item("ScheduleOf").ToString) '22June2009
                    objcmd.CommandText = "Update MasterTreeCalNew set Type = ' ' , Extra2 = ' ' where Id = " & ScheduleRowOf.ToString
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()

                    ' The schedule node's display name is restored from GetOriginalActualName and
                    ' written back to ActualName through AssignDatabasepChar. The node and its
                    ' ScheduleOf node both return to the regular black font, and column 1 of the
                    ' ScheduleOf node is blanked.
                    node.Cells(0).Value = GetOriginalActualName(Val(node.Tag(0)))
                    objcmd.CommandText = "Update MasterTreeCalNew set ActualName = '" & AssignDatabasepChar(node.Cells(0).Value) & "' where Id = " & Val(node.Tag(0)).ToString
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    SS1 = GetNode(ScheduleRowOf, Nothing)
                    SS1.Cells(1).Value = ""
                    SS1.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                    SS1.Cells(0).Style.ForeColor = Color.Black
                    node.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                    node.Cells(0).Style.ForeColor = Color.Black

                End If
                ' Type and Extra2 are blanked on the whole subtree through the id list. The amount
                ' deletes then cover every id in the same list.
                objcmd.CommandText = "Update MasterTreeCalNew set Type = ' ' , Extra2 = ' ' where Id in " & str
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()


                objcmd.CommandText = "Delete from LinkedAmount where LinkId in " & str
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()

                objcmd.CommandText = "Delete from PreviousLinkedAmount where LinkId in " & str
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()

                ' Reload as in the leaf branch, so the refilled tables match the database after
                ' the subtree update.
                ds.Tables("MasterTreeCalNew").Rows.Clear()
                ds.Tables("LinkedAmount").Rows.Clear()
                ds.Tables("PreviousLinkedAmount").Rows.Clear()
                objcmd.CommandText = "select * from MasterTreeCalNew"
                objcmd.CommandTimeout = 120
                objcmd.CommandType = CommandType.Text
                da = New OleDbDataAdapter(objcmd.CommandText, objcn)
                da.Fill(ds, "MasterTreeCalNew")
                da.SelectCommand.CommandText = "Select * from LinkedAmount"
                da.Fill(ds, "LinkedAmount")

                da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
                da.Fill(ds, "PreviousLinkedAmount")
                objcn.Close() '22June2009

                Dim ss2 As AdvancedDataGridView.TreeGridNode
                ss2 = GetNode(Val(node.Tag(3)), Nothing)
                ScheduleRowId = Val(node.Tag(3))

                If ScheduleRowId <> 1 Then
                    UpdateAmnt(ScheduleRowId, Nothing)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                If objcn IsNot Nothing Then objcn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Depth-first walk over rows whose PatentId equals pid. Each child's id is appended to str
    ''' with a leading comma, its tree node is found under RootNode, and then it recurses. Only
    ''' descendants are added, so the caller must put the root id into str itself.
    ''' </summary>
    Private Sub GetAllChildIds(ByVal pid As Integer, ByRef str As String, Optional ByVal RootNode As AdvancedDataGridView.TreeGridNode = Nothing)
        Dim ss() As DataRow
        Dim i As Integer
        Dim SS1 As AdvancedDataGridView.TreeGridNode
        Dim rowCal As DataRow

        ss = ds.Tables(0).Select("PatentId = " & pid.ToString)
        For i = 0 To ss.Length - 1
            str = str & "," & ss(i).Item("id")

            SS1 = GetNode(Val(ss(i).Item("id")), RootNode)

            ' Columns 2 to 4 of each descendant node are blanked in the grid.
            SS1.Cells(2).Value = ""
            SS1.Cells(3).Value = ""
            SS1.Cells(4).Value = ""

            For Each rowCal In CType(SS1.Tag(1), DataTable).Rows
                ' Each RemoveColor call is wrapped separately, so a row whose relation can't be
                ' read doesn't stop the rest of the uncolouring.
                Try
                    Dim rlt As String = rowCal("Relation").ToString
                    RemoveColor(rlt)
                Catch ex As Exception
                End Try
            Next
            For Each rowCal In CType(SS1.Tag(4), DataTable).Rows
                Try
                    Dim rlt As String = rowCal("Relation").ToString
                    RemoveColor(rlt)
                Catch ex As Exception
                End Try
            Next
            ' SS1 becomes the search root for the next level, so GetNode looks up grandchildren
            ' under their own parent node.
            GetAllChildIds(Val(ss(i).Item("id")), str, SS1)
        Next
    End Sub

    Private Sub RemoveLinkageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveLinkageToolStripMenuItem.Click
        ' Passes the selected tree node and an empty string to RemoveLinkage.
        RemoveLinkage(trv_Cal.CurrentNode, "")
    End Sub


#End Region

End Class
