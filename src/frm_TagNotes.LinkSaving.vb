Imports AdvancedDataGridView

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the current node's two tag tables from the in-memory copies: Tag(0) holds the
    ''' node's link id, Tag(1) the current-year rows and Tag(4) the previous-year rows. Both tables
    ''' are cleared first, so after this they mirror ds exactly for that link id.
    ''' </summary>
    Private Sub RefreshTagTable()
        If trv_Cal.CurrentNode IsNot Nothing Then
            CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(1), DataTable).Rows.Clear()
            CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(4), DataTable).Rows.Clear()
            Dim DrCheck() As DataRow
            ' The link id is joined into the filter text unquoted, so it must be numeric for
            ' Select to parse it.
            DrCheck = ds.Tables("LinkedAmount").Select("LinkId = " & CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0))

            For Each dr As DataRow In DrCheck
                ' Values are added by position, so the order must match the column order of the
                ' Tag(1) table.
                CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(1), DataTable).Rows.Add(Val(dr("Id")), Val(dr("LinkId")), Val(dr("Amount1")), dr("Relation1"), dr("LabelName"), dr("LabelRelation"), dr("FlagN1"))
            Next
            Dim DrPrevCheck() As DataRow
            DrPrevCheck = ds.Tables("PreviousLinkedAmount").Select("LinkId = " & CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0))

            For Each dr As DataRow In DrPrevCheck
                CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(4), DataTable).Rows.Add(Val(dr("Id")), Val(dr("LinkId")), Val(dr("Amount1")), dr("Relation1"), dr("LabelName"), dr("LabelRelation"), dr("FlagN1"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes all pending edits to the company database in one pass, in this order: deletions for
    ''' both years, then inserts for both years, then a reload of both linked-amount tables into ds.
    ''' Afterwards it empties the four pending tables and refreshes the current node's tag tables
    ''' from the reloaded data.
    ''' </summary>
    Public Sub saveSelectedNode()
        Dim Conn As OleDb.OleDbConnection = Nothing
        Dim trans As OleDb.OleDbTransaction = Nothing
        Try
            Dim Bal As Double = 0
            ' The database file name is the company name with the .mdb extension appended to the
            ' connection string prefix.
            Conn = New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            Dim cm As New OleDb.OleDbCommand("", Conn)
            Conn.Open()
            trans = Conn.BeginTransaction()
            cm.Transaction = trans
            ' Each pending deletion picks its filter from its own fields. An Id of "0" deletes by
            ' cell position (Relation1). A blank Relation deletes every amount of that link id.
            ' Otherwise only the amounts with that label relation under that link id are removed.
            For Each dr As DataRow In DtDel.Rows
                cm.Parameters.Clear()
                If dr("Id").ToString.Trim = "0" Then
                    cm.CommandText = "Delete From LinkedAmount where Relation1 = ?"
                    cm.Parameters.AddWithValue("@Relation1", dr("Relation").ToString())
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                ElseIf dr("Relation").ToString.Trim = "" Then
                    cm.CommandText = "Delete From LinkedAmount where LinkID = ?"
                    cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                Else
                    cm.CommandText = "Delete From LinkedAmount where LabelRelation = ? and LinkID = ?"
                    cm.Parameters.AddWithValue("@LabelRelation", dr("Relation").ToString())
                    cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                End If
                ' This runs for every deletion row whatever branch was taken above. For an Id of
                ' "0" it targets link id 0.
                cm.Parameters.Clear()
                cm.CommandText = "Delete From NotesToAccount where LinkID = ?"
                cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                cm.CommandTimeout = 120
                cm.CommandType = CommandType.Text
                cm.ExecuteNonQuery()
            Next

            ' Same three-way rule as the loop above, applied to the previous-year table.
            For Each dr As DataRow In PrevDtDel.Rows
                cm.Parameters.Clear()
                If dr("Id").ToString.Trim = "0" Then
                    cm.CommandText = "Delete From PreviousLinkedAmount where Relation1 = ?"
                    cm.Parameters.AddWithValue("@Relation1", dr("Relation").ToString())
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                ElseIf dr("Relation").ToString.Trim = "" Then
                    cm.CommandText = "Delete From PreviousLinkedAmount where LinkID = ?"
                    cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                Else
                    cm.CommandText = "Delete From PreviousLinkedAmount where LabelRelation = ? and LinkID = ?"
                    cm.Parameters.AddWithValue("@LabelRelation", dr("Relation").ToString())
                    cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                    cm.CommandTimeout = 120
                    cm.CommandType = CommandType.Text
                    cm.ExecuteNonQuery()
                End If
                cm.Parameters.Clear()
                cm.CommandText = "Delete From NotesToAccount where LinkID = ?"
                cm.Parameters.AddWithValue("@LinkID", Val(dr("Id").ToString()))
                cm.CommandTimeout = 120
                cm.CommandType = CommandType.Text
                cm.ExecuteNonQuery()
            Next
            cm.Parameters.Clear()

            For Each dr As DataRow In dt.Rows
                cm.Parameters.Clear()
                cm.CommandText = "insert into LinkedAmount(Amount1,LinkId,Relation1,LabelName,LabelRelation,FlagN1) values(?,?,?,?,?,?)"
                ' Only elements whose data type is "monetary", compared case-insensitively, go
                ' through GetRoundOff. Other types are stored as Val gives them.
                If GetDataTypeFromId(Val(dr("LinkId"))).ToLower = "monetary" Then
                    ' Val reads only the leading number of the text, so an amount with separators
                    ' is cut at the first one it cannot parse, and text that does not start with a
                    ' number is stored as 0.
                    cm.Parameters.AddWithValue("@Amount1", GetRoundOff(Val(dr("Amount"))))
                Else
                    cm.Parameters.AddWithValue("@Amount1", Val(dr("Amount")))

                End If
                cm.Parameters.AddWithValue("@LinkId", Val(dr("LinkId").ToString()))
                cm.Parameters.AddWithValue("@Relation1", dr("Relation").ToString())
                cm.Parameters.AddWithValue("@LabelName", dr("LabelName").ToString())
                cm.Parameters.AddWithValue("@LabelRelation", dr("LabelRelation").ToString())
                cm.Parameters.AddWithValue("@FlagN1", dr("FootNote").ToString())

                cm.CommandTimeout = 120
                cm.CommandType = CommandType.Text
                cm.ExecuteNonQuery()
            Next
            For Each dr As DataRow In Prevdt.Rows
                cm.Parameters.Clear()
                cm.CommandText = "insert into PreviousLinkedAmount(Amount1,LinkId,Relation1,LabelName,LabelRelation,FlagN1) values(?,?,?,?,?,?)"
                If GetDataTypeFromId(Val(dr("LinkId"))).ToLower = "monetary" Then
                    cm.Parameters.AddWithValue("@Amount1", GetRoundOff(Val(dr("Amount"))))
                Else
                    cm.Parameters.AddWithValue("@Amount1", Val(dr("Amount")))

                End If
                cm.Parameters.AddWithValue("@LinkId", Val(dr("LinkId").ToString()))
                cm.Parameters.AddWithValue("@Relation1", dr("Relation").ToString())
                cm.Parameters.AddWithValue("@LabelName", dr("LabelName").ToString())
                cm.Parameters.AddWithValue("@LabelRelation", dr("LabelRelation").ToString())
                cm.Parameters.AddWithValue("@FlagN1", dr("FootNote").ToString())

                cm.CommandTimeout = 120
                cm.CommandType = CommandType.Text
                cm.ExecuteNonQuery()
            Next
            cm.Parameters.Clear()
            trans.Commit()

            cm.CommandText = "select * from MasterTreeCalNew"
            cm.CommandTimeout = 120
            cm.CommandType = CommandType.Text
            Dim da As New OleDb.OleDbDataAdapter(cm.CommandText, Conn)

            ' Fill adds rows to whatever the table already holds, so both tables are emptied first
            ' to leave only what the database now contains.
            ds.Tables("LinkedAmount").Rows.Clear()
            ds.Tables("PreviousLinkedAmount").Rows.Clear()
            ' The adapter is reused for both tables by swapping its select text before each Fill.
            da.SelectCommand.CommandText = "Select * from LinkedAmount"
            da.Fill(ds, "LinkedAmount")
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")
            Conn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Conn IsNot Nothing Then
                Conn.Dispose()
            End If
        End Try
        DtDel.Rows.Clear()
        dt.Rows.Clear()
        Prevdt.Rows.Clear()
        PrevDtDel.Rows.Clear()
        RefreshTagTable()
    End Sub

    ''' <summary>
    ''' A relation has the form "row,col^sheet". For "12,3^2" the text between the first comma and
    ''' the last caret is "3", so the result is 3. If that text cannot be cut out, the exception is
    ''' swallowed and 0 is returned.
    ''' </summary>
    Private Function GetColumnNo(ByVal relation As String) As Integer
        Dim ColNo As Integer
        Try
            ColNo = Val(relation.Substring(relation.IndexOf(",") + 1, relation.LastIndexOf("^") - (relation.IndexOf(",") + 1)))
        Catch ex As Exception

        End Try
        Return ColNo
    End Function
    Private Function GetSheetNo(ByVal relation As String) As Integer
        Dim SheetNo As Integer
        Try
            ' Everything after the last caret is parsed, giving 2 for "12,3^2". With no caret the
            ' whole string is parsed, and Val stops at the comma, so the row number comes back.
            SheetNo = Val(relation.Substring(relation.LastIndexOf("^") + 1))
        Catch ex As Exception

        End Try
        Return SheetNo
    End Function
    Private Function GetRowNo(ByVal relation As String) As Integer
        Dim RowNo As Integer
        Try
            ' Without a comma, IndexOf gives -1 and Substring throws, so the result is 0.
            RowNo = Val(relation.Substring(0, relation.IndexOf(",")))
        Catch ex As Exception

        End Try
        Return RowNo
    End Function
    ''' <summary>
    ''' Checks that a node's current-year and previous-year cells line up. The last cell of one
    ''' year, shifted back AfRw rows and AfCl columns on the same sheet, must appear among the other
    ''' year's cells. Both years must hold the same number of rows, and two empty years also count
    ''' as valid.
    ''' </summary>
    Private Function CheckIfValidRelation(ByVal id As Integer) As Boolean
        Dim FirstValue As String
        Dim LastValue As String
        Dim FirstRelation As String
        Dim LastRelation As String
        ' GetNode may return Nothing for the id, in which case the currently selected tree node is
        ' checked instead.
        Dim cleanNode As TreeGridNode = GetNode(id, Nothing)
        If cleanNode Is Nothing Then
            cleanNode = trv_Cal.CurrentNode
        End If
        ' With the first year entry selected, the last previous-year cell is the anchor. For any
        ' other entry, the last current-year cell is.
        If Cmb_SelectYear.SelectedIndex = 0 Then
            If CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count > 0 And CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count = CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count Then
                LastRelation = CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows(CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count - 1)("Relation").ToString
                ' Example: with a last relation of "20,5^1", AfRw 0 and AfCl 1, the cell looked
                ' for is "20,4^1".
                FirstValue = (GetRowNo(LastRelation) - AfRw) & "," & (GetColumnNo(LastRelation) - AfCl) & "^" & GetSheetNo(LastRelation)
                If CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Select("Relation = '" & FirstValue & "'").Length > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                ' Different row counts, or an empty previous year, end here: only both tables
                ' being empty counts as valid.
                If CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count = 0 And CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count = 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Else

            If CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count > 0 And CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count = CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count Then
                LastRelation = CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows(CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count - 1)("Relation").ToString
                FirstValue = (GetRowNo(LastRelation) - AfRw) & "," & (GetColumnNo(LastRelation) - AfCl) & "^" & GetSheetNo(LastRelation)
                If CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Select("Relation = '" & FirstValue & "'").Length > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If CType(CType(cleanNode, DataGridViewBand).Tag(4), DataTable).Rows.Count = 0 And CType(CType(cleanNode, DataGridViewBand).Tag(1), DataTable).Rows.Count = 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function


    ''' <summary>
    ''' Needs at least one row in dtAuto and one in dtCompData. Row 0 of each supplies the offsets,
    ''' the label column and the level of rounding.
    ''' </summary>
    Private Sub LoadSettings()
        Dim drSetting As DataRow = dtAuto.Rows(0)
        AfCl = Val(drSetting("AfterCol"))
        AfRw = Val(drSetting("AfterRow"))
        LabelCol = Val(drSetting("LabelCol"))
        LvlOfRounding = Val(NullCheckString(dtCompData.Rows(0)("levelofrounding").ToString))
        ' Auto-fill is switched on directly only when the AutoFillFlag setting is 1 and a nonzero
        ' level of rounding is set. Otherwise the detail form is shown modally.
        If Val(drSetting("AutoFillFlag")) = 1 And LvlOfRounding <> 0 Then
            AutoFill = True
        Else
            AutoFill = False
            AutoFillEnabled = True
            Dim FrmObj As New Frm_AutoFilDetaill
            FrmObj.ShowDialog()
            ' AutoFill was just set to False, so this is true only if it was changed while the
            ' dialog was open.
            If AutoFill Then
                ActDeactAutoFill(1)
            End If
        End If
        If LabelCol = 0 Then
            ' ClickCount is reset before the user is asked to click the label column.
            ClickCount = 0
            MessageBox.Show("Please Click the default Label Name Column")
        End If
    End Sub
    ''' <summary>
    ''' Returns the link id that the current-year label cell is mapped to, or 0 if it is not mapped.
    ''' It tries ds.Tables(1) first and falls back to ds.Tables(2) with the previous-year cell.
    ''' </summary>
    Private Function CheckIfLabelMapped(ByVal CurrYrLbl As String, ByVal PrvYrLbl As String) As Integer
        Dim iID As Integer = 0
        Try
            ' When nothing matches, indexing (0) on the empty result throws, and the Catch turns
            ' that into 0. A label containing a quote breaks the filter and also yields 0.
            iID = Val(ds.Tables(1).Select("relation1 = '" & CurrYrLbl & "'")(0)("LinkId").ToString)
        Catch ex As Exception
            iID = 0
        End Try
        If iID = 0 Then
            Try
                iID = Val(ds.Tables(2).Select("relation1 = '" & PrvYrLbl & "'")(0)("LinkId").ToString)
            Catch ex As Exception
                iID = 0
            End Try
        End If
        Return iID
    End Function



    ''' <summary>
    ''' True when the element's Path contains the Path of any row named NetBlockAbstract, which is a
    ''' plain substring test. The id must exist in ds.Tables(0), because a missing id makes the
    ''' indexing throw here without a Catch.
    ''' </summary>
    Private Function CheckIfUnderNetBlock(ByVal id As Integer) As Boolean
        Dim path As String = ds.Tables(0).Select("Id = " & id)(0)("Path")
        For Each dr As DataRow In ds.Tables(0).Select("Name = '" & "NetBlockAbstract" & "'")
            If path.Contains(dr("Path").ToString) Then
                Return True
            End If
        Next
        Return False
    End Function
End Class
