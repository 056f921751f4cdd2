Public Class frm_ScheduleNo

    Public Sub Sendoption(ByVal SchNo As String)
        txt_Schedule.Text = SchNo
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' Trims the entry and doubles single quotes so it stays inside the Select filter's quoted
        ' literal; any row in table 0 whose Extra2 matches means the number is taken.
        If obj_frm_TagNotes.ds.Tables(0).Select("Extra2 = '" & txt_Schedule.Text.Trim.Replace("'", "''") & "'").Length > 0 Then
            MessageBox.Show("Schedule No. Already Assigned , Please enter a Different Schedule No. ", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' ChkFlag set to True tells the tagging form that a number was chosen, and SchNo
            ' carries it back.
            obj_frm_TagNotes.ChkFlag = True
            obj_frm_TagNotes.SchNo = txt_Schedule.Text.Trim
            Me.Close()
        End If
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        ' False signals that no number was chosen.
        obj_frm_TagNotes.ChkFlag = False
        Me.Close()
    End Sub

    Private Sub frm_ScheduleNo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposes the form as it closes, so each use needs a new instance.
        Me.Dispose(True)
    End Sub
End Class
