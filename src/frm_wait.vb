''' <summary>
''' Shows a borderless "please wait" form. On load it applies the shared theme and then clips itself
''' to an ellipse that fills its bounds; Escape closes it through KeyPreview.
''' </summary>
Public Class frm_wait
    Private Sub frm_wait_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frm_wait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clas As New FormResizer.SetTheem
        clas.ApplyTheme(Me, Global_Theme)
        clas = Nothing
        Dim Gp As New System.Drawing.Drawing2D.GraphicsPath
        Gp.AddEllipse(0, 0, Me.Width, Me.Height)
        Me.Region = New Region(Gp)
    End Sub
End Class
