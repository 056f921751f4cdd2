''' <summary>
''' Tells the user that the registration was found in use elsewhere; Frm_Splash shows it when the
''' registration check fails. OK ends the program, as Frm_Splash's exit timer does when it is left open.
''' </summary>
Public Class frmDuplicacy

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        End
    End Sub
End Class
