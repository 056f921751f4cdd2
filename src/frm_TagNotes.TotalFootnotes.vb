Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ControlChars
Imports AxOWC11

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the current-period footnote. It copies the spreadsheet selection to the clipboard
    ''' and puts that text in a new footnote form, then shows the opacity form modally. Only if
    ''' footnte is non-blank after trimming does it change anything: it queues the node's link id in
    ''' DtDel with empty text, then writes the footnote into every row of the node's Tag(1) table
    ''' and appends a copy of each row to dt. If footnte is Nothing, Trim throws and the Catch ends
    ''' the handler with nothing changed.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Try
            ' The copy must come before Clipboard.GetText so that the text box gets the current
            ' selection.
            AxSpreadsheet1.Selection.Copy()
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(Clipboard.GetText)
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            ' FormType is set through the type name, not through obj_Frm_Opacity, and it is set
            ' before ShowDialog.
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            If footnte.Trim <> "" Then
                ' Tag(0) is the node's link id. Val turns a non-numeric tag into 0. The delete
                ' entry is queued ahead of the new rows.
                DtDel.Rows.Add(Val(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0)), "")
                For Each dr As DataRow In CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(1), DataTable).Rows
                    dr.Item("FootNote") = footnte
                    ' The new row is a leading 0, then LinkId, Amount, Relation, LabelName,
                    ' LabelRelation and the footnote. An Amount that is empty after
                    ' NullCheckString becomes 0 through Val.
                    dt.Rows.Add(0, Val(dr!LinkId), Val(NullCheckString(dr!Amount)), NullCheckString(dr!Relation), NullCheckString(dr!LabelName), NullCheckString(dr!LabelRelation), footnte)
                Next
                saveSelectedNode()
                'set fontsize to bold --font size to be setby the calling form
                SetModifiedFont(trv_Cal.CurrentNode, 2)
            End If
        Catch ex As Exception
            If footnte IsNot Nothing Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the current-period handler for the previous period: it reads the rows from Tag(4),
    ''' queues into PrevDtDel, appends to Prevdt, and passes font code 3 instead of 2.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Try
            AxSpreadsheet1.Selection.Copy()
            obj_Frm_AddFootNote = New frm_AddFootNote
            obj_Frm_AddFootNote.TextBox1.Text = NullCheckString(Clipboard.GetText)
            obj_Frm_AddFootNote.TopMost = True
            obj_Frm_Opacity = New Frm_Opacity
            Frm_Opacity.FormType = "FootNote"
            obj_Frm_Opacity.ShowDialog()
            If footnte.Trim <> "" Then
                PrevDtDel.Rows.Add(Val(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0)), "")
                For Each dr As DataRow In CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(4), DataTable).Rows
                    dr.Item("FootNote") = footnte
                    Prevdt.Rows.Add(0, Val(dr!LinkId), Val(NullCheckString(dr!Amount)), NullCheckString(dr!Relation), NullCheckString(dr!LabelName), NullCheckString(dr!LabelRelation), footnte)
                Next
                saveSelectedNode()
                'set fontsize to bold --font size to be setby the calling form
                SetModifiedFont(trv_Cal.CurrentNode, 3)
            End If
        Catch ex As Exception
            If footnte IsNot Nothing Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when CheckIfHasFootNote reports a footnote. It clears FlagN1 for the link id in
    ''' both period tables, whichever period held the note, and then reloads both tables into ds.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If CheckIfHasFootNote(trv_Cal.CurrentNode) = True Then
            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            conn.Open()
            Try
            ' The id is concatenated from Val's result, so only a number reaches the SQL text.
            cmd = New OleDb.OleDbCommand("Update LinkedAmount set FlagN1 = '' where LinkId = " & Val(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0)), conn)
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()

            cmd.CommandText = "Update PreviousLinkedAmount set FlagN1 = '' where LinkId = " & Val(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag(0))
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()

            Dim da As New OleDbDataAdapter("Select * from LinkedAmount", conn)
            ' Rows are cleared first so that Fill does not add onto the old rows.
            ds.Tables("LinkedAmount").Rows.Clear()
            ds.Tables("PreviousLinkedAmount").Rows.Clear()
            da.Fill(ds, "LinkedAmount")
            ' The same adapter and connection are reused by swapping the select text.
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")

            Finally
                conn.Close()
            End Try
            Try
                ' Each period has its own Try, so a missing or non-DataTable entry at Tag index 4
                ' does not stop index 1 from being cleared.
                For Each dr As DataRow In CType(CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag, ArrayList)(4), DataTable).Rows
                    dr.Item("FootNote") = ""
                Next
            Catch ex As Exception
            End Try
            Try
                For Each dr As DataRow In CType(CType(CType(trv_Cal.CurrentNode, DataGridViewBand).Tag, ArrayList)(1), DataTable).Rows
                    dr.Item("FootNote") = ""
                Next
            Catch ex As Exception
            End Try

            ' The node goes back to the regular font only after both tables and the node rows are
            ' cleared.
            SetRegularFont(trv_Cal.CurrentNode)
        End If
    End Sub

    Public Delegate Sub DoProcess()
End Class
