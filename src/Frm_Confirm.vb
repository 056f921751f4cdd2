Public Class Frm_Confirm

    ''' <summary>
    ''' Call this before showing the dialog, since it sets both the caption and the message label.
    ''' </summary>
    Sub SendOption(ByVal msg As String, ByVal Title As String)
        Me.Text = Title
        Me.Label1.Text = msg
    End Sub

    Private Sub btn_Yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Yes.Click
        ' The answer is stored in the shared flag before closing, so the caller can read it
        ' afterwards; closing by the title bar leaves the flag as it was.
        Glb_Updte = True
        Me.Close()
    End Sub

    Private Sub btn_No_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_No.Click
        Glb_Updte = False
        Me.Close()
    End Sub

    Private Sub Frm_Confirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' This runs on every activation, so the dialog is raised above other windows each time it
    ''' regains focus.
    ''' </summary>
    Private Sub Frm_Confirm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.TopLevel = True
        Me.TopMost = True
        Me.BringToFront()
    End Sub
End Class
