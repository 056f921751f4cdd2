''' <summary>
''' Lists the keys of the Tag Notes tree; opened by its Help button.
''' </summary>
Public Class frm_help

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
