''' <summary>
''' Hands typed footnote text to the notes-tagging form through its shared footnte field on
''' mdl_GlobalObjects.obj_frm_TagNotes. Load and Close clear that field, and Save copies TextBox1
''' into it. Save only acts while that form is visible; otherwise the dialog stays open.
''' </summary>
Public Class frm_AddFootNote
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        If mdl_GlobalObjects.obj_frm_TagNotes.Visible = True Then
            mdl_GlobalObjects.obj_frm_TagNotes.footnte = TextBox1.Text

            Me.Close()
        Else


        End If

    End Sub

    Private Sub frm_AddFootNote_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing as soon as closing starts means each showing needs a new instance.
        Me.Dispose(True)
    End Sub

    Private Sub frm_AddFootNote_Load(sender As Object, e As EventArgs) Handles Me.Load
        If mdl_GlobalObjects.obj_frm_TagNotes.Visible = True Then

            mdl_GlobalObjects.obj_frm_TagNotes.footnte = ""
        Else

        End If



        Dim formtehme As New FormResizer.SetTheem
        formtehme.ApplyTheme(Me, FormResizer.ThemeType.WindowsDefault)

        FormCaption1.CaptionLabel.Text = "FootNote"
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' Close does nothing unless the notes form can take focus.
        If mdl_GlobalObjects.obj_frm_TagNotes.CanFocus = True Then
            mdl_GlobalObjects.obj_frm_TagNotes.footnte = ""
            Me.Close()
        Else

        End If

    End Sub
End Class
