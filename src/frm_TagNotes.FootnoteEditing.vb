Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

#Region "Delete & Add Foot Note"
    Private Sub RemoveFootNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFootNoteToolStripMenuItem.Click
        Dim IsTagged As Boolean = CheckIfHasFootNote(trv_Cal.CurrentNode)

        If IsTagged = True Then
            Dim cn As OleDb.OleDbConnection
            Dim cm As OleDb.OleDbCommand
            Dim da As OleDb.OleDbDataAdapter
            cn = New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            Try
            cn.Open()
            ' Clears FlagN1 for the selected node's LinkId, which is item 0 of the node's Tag, in
            ' the current-period table and then in the previous-period table.
            cm = New OleDb.OleDbCommand("Update LinkedAmount set FlagN1 = '' where LinkId = ?", cn)
            cm.Parameters.AddWithValue("@LinkId", DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(0))
            cm.CommandType = CommandType.Text
            cm.ExecuteNonQuery()

            ' Reuses the same command and its single positional parameter, so only the text and
            ' the value change for the second table.
            cm.CommandText = "Update PreviousLinkedAmount set FlagN1 = '' where LinkId = ?"
            cm.Parameters(0).Value = DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(0)
            cm.CommandType = CommandType.Text
            cm.ExecuteNonQuery()

            da = New OleDb.OleDbDataAdapter("Select * from LinkedAmount", cn)
            ' Rows are cleared before each Fill so the in-memory tables hold only what the
            ' database now contains, including the FlagN1 values just cleared.
            ds.Tables("LinkedAmount").Rows.Clear()
            ds.Tables("PreviousLinkedAmount").Rows.Clear()
            da.Fill(ds, "LinkedAmount")
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")
            Finally
            cn.Close()
            End Try

            ' Tag item 4 holds the previous-period rows and item 1 the current-period rows. Each
            ' loop has its own Try, so a failure in one still lets the other footnotes be cleared.
            Try
                For Each drTemp As DataRow In DirectCast(DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag, ArrayList)(4), DataTable).Rows
                    drTemp("FootNote") = ""
                Next
            Catch ex As Exception
            End Try
            Try
                For Each drTemp As DataRow In DirectCast(DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag, ArrayList)(1), DataTable).Rows
                    drTemp("FootNote") = ""
                Next
            Catch ex As Exception
            End Try

            SetRegularFont(trv_Cal.CurrentNode)
        End If
    End Sub

    Private Function GetCellValue(ByVal Relat As String) As Double
        Try
            ' Relat is split into sheet, row and column numbers. Any failure in parsing or in
            ' reading the cell returns 0, so a bad reference compares as a zero amount.
            Dim shtno As Integer = GetSheetNo(Relat)
            Dim rowno As Integer = GetRowNo(Relat)
            Dim colno As Integer = GetColumnNo(Relat)
            Dim strValue As String = NullCheckString(AxSpreadsheet1.Sheets(shtno).Cells(rowno, colno).Value).Trim
            Return Val(GetRoundOff(strValue))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Sub btn_Reconcile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reconcile.Click
        Try
            Dim dr As System.Data.DataRow
            ' The trimmed check below also skips values that pass this filter but contain only
            ' spaces.
            For Each dr In ds.Tables("LinkedAmount").Select("Relation1 <> ''")
                If NullCheckString(dr("Relation1")).Trim <> "" Then
                    Dim AmtValue As Double = GetRoundOff(NullCheckString(dr("Amount1")))
                    Dim flag1 As Double = Val(AmtValue.ToString("#0.00") = Val(Me.GetCellValue(NullCheckString(dr("Relation1")).Trim)))
                    Dim flag2 As Long = flag1.ToString("#0.00")
                    AmtValue = GetRoundOff(NullCheckString(dr("Amount1")))
                    Dim flag3 As Double = Val(AmtValue.ToString("#0.00") = Val(-Val(Me.GetCellValue(NullCheckString(dr("Relation1")).Trim))))
                    If flag2 Or flag3.ToString("#0.00") Then
                        SetColor(NullCheckString(dr("Relation1")).Trim)
                    Else
                        SetRedColor(NullCheckString(dr("Relation1")).Trim)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' The previous-period table is checked the same way in its own Try, so an exception in the
        ' current-period loop stops only that loop.
        Try
            Dim dr As System.Data.DataRow
            For Each dr In ds.Tables("PreviousLinkedAmount").Select("Relation1 <> ''")
                If NullCheckString(dr("Relation1")).Trim <> "" Then
                    Dim AmtValue As Double = GetRoundOff(NullCheckString(dr("Amount1")))
                    Dim flag1 As Double = Val(AmtValue.ToString("#0.00") = Val(Me.GetCellValue(NullCheckString(dr("Relation1")).Trim)))
                    Dim flag2 As Long = flag1.ToString("#0.00")
                    AmtValue = GetRoundOff(NullCheckString(dr("Amount1")))
                    Dim flag3 As Double = Val(AmtValue.ToString("#0.00") = Val(-Val(Me.GetCellValue(NullCheckString(dr("Relation1")).Trim))))
                    If flag2 Or flag3.ToString("#0.00") Then
                        SetColor(NullCheckString(dr("Relation1")).Trim)
                    Else
                        SetRedColor(NullCheckString(dr("Relation1")).Trim)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            obj_Frm_AddFootNote = New frm_AddFootNote
            ' Prefills the dialog with the footnote of the first current-period row. If the node
            ' has no rows, Rows(0) throws and the whole handler is skipped by the Catch.
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(1), DataTable).Rows(0)("FootNote"))
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            ' FormType is set on the Frm_Opacity type, not on the instance, before the modal
            ' dialog is shown. Everything after ShowDialog runs only once that dialog has closed.
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            ' Queues a row with the node's LinkId and an empty string, then queues one row in dt
            ' per amount row carrying the new footnote. saveSelectedNode then runs after both are
            ' filled.
            DtDel.Rows.Add(Val(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(0)), "")
            For Each dr As DataRow In DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(1), DataTable).Rows
                dr("FootNote") = footnte
                dt.Rows.Add(0, Val(dr("LinkId")), Val(NullCheckString(dr("Amount"))), NullCheckString(dr("Relation")), _
                            NullCheckString(dr("LabelName")), NullCheckString(dr("LabelRelation")), footnte)
            Next
            saveSelectedNode()
            ' A blank footnote restores the regular font in column 2, the current-period column.
            ' Any other text marks that column with the modified font.
            If footnte.Trim <> "" Then
                SetModifiedFont(trv_Cal.CurrentNode, 2)
            Else
                SetRegularFontSpecific(trv_Cal.CurrentNode, 2)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ToolStripMenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            obj_Frm_AddFootNote = New frm_AddFootNote
            ' Same flow as the current-period handler, but it uses Tag item 4, PrevDtDel and
            ' Prevdt, and column 3.
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(4), DataTable).Rows(0)("FootNote"))
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()

            PrevDtDel.Rows.Add(Val(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(0)), "")
            For Each dr As DataRow In DirectCast(DirectCast(trv_Cal.CurrentNode, AdvancedDataGridView.TreeGridNode).Tag(4), DataTable).Rows
                dr("FootNote") = footnte
                Prevdt.Rows.Add(0, Val(dr("LinkId")), Val(NullCheckString(dr("Amount"))), _
                           NullCheckString(dr("Relation")), NullCheckString(dr("LabelName")), NullCheckString(dr("LabelRelation")), footnte)
            Next
            saveSelectedNode()

            If footnte.Trim <> "" Then
                SetModifiedFont(trv_Cal.CurrentNode, 3)
            Else
                SetRegularFontSpecific(trv_Cal.CurrentNode, 3)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub SetNodeText(ByVal id As Integer, Optional ByVal node As AdvancedDataGridView.TreeGridNode = Nothing)
        Dim dr As DataRow
        ' Columns 2 and 3 show the current-period and previous-period totals, and column 4 shows
        ' the labels. All three are blanked first so a node without rows shows nothing.
        node.Cells.Item(2).Value = ""
        node.Cells.Item(3).Value = ""

        node.Cells.Item(4).Value = ""
        ' Compute runs only when rows exist, and any error during summing leaves the cell blank.
        If DirectCast(DirectCast(node, AdvancedDataGridView.TreeGridNode).Tag(1), DataTable).Rows.Count > 0 Then
            Try
                node.Cells.Item(2).Value = GetRoundOff(Val(NullCheckString(DirectCast(DirectCast(node, AdvancedDataGridView.TreeGridNode).Tag(1), DataTable).Compute("Sum(Amount)", "")))).ToString
            Catch ex As Exception
            End Try
        End If
        If DirectCast(DirectCast(node, AdvancedDataGridView.TreeGridNode).Tag(4), DataTable).Rows.Count > 0 Then
            Try
                node.Cells.Item(3).Value = GetRoundOff(Val(NullCheckString(DirectCast(DirectCast(node, AdvancedDataGridView.TreeGridNode).Tag(4), DataTable).Compute("Sum(Amount)", "")))).ToString
            Catch ex As Exception
            End Try
        End If
        ' Joins the current-period LabelName values with " , ", adding the separator only when
        ' both the text so far and the new label are non-blank. For the labels "Cash", "" and
        ' "Bank" this gives "Cash", then "Cash" again, then "Cash , Bank".
        For Each dr In DirectCast(DirectCast(node, AdvancedDataGridView.TreeGridNode).Tag(1), DataTable).Rows
            node.Cells.Item(4).Value = IIf(NullCheckString(node.Cells.Item(4).Value).Trim <> "" And NullCheckString(dr("LabelName")).Trim <> "", NullCheckString(node.Cells.Item(4).Value).Trim & " , ", NullCheckString(node.Cells.Item(4).Value).Trim) & NullCheckString(dr("LabelName"))
        Next

    End Sub

End Class
