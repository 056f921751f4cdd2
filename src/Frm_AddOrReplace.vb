''' <summary>
''' Asks the user to choose Add, Replace or Cancel and records the choice in AddOrReplace as 1, 2 or
''' 0. Each button stores its code before calling Close.
''' </summary>
Public Class Frm_AddOrReplace

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        AddOrReplace = 1
        Me.Close()
    End Sub

    Private Sub btn_Replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Replace.Click
        AddOrReplace = 2
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing from the title bar leaves AddOrReplace unchanged, since only the three buttons
    ''' assign it.
    ''' </summary>
    Private Sub Frm_AddOrReplace_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Dispose))
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        AddOrReplace = 0
        Me.Close()
    End Sub

End Class
