''' <summary>
''' Tells the user that the registration was found in use elsewhere; Frm_Splash shows it when the
''' registration check fails and its exit timer then ends the program.
''' </summary>
Public Class frmDuplicacy

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Me.Close()
    End Sub
End Class
