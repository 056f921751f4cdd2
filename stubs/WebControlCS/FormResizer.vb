' Stand-in for WebControlCS.FormResizer: gives a form the client size height x width that it was
' laid out for (within the screen) and centres it.
Namespace Global.WebControlCS

    Public Class FormResizer

        Public Sub ResizeForm(ByVal form As Form, ByVal height As Integer, ByVal width As Integer)
            Dim area As Rectangle = Screen.FromControl(form).WorkingArea
            form.ClientSize = New Size(Math.Min(width, area.Width), Math.Min(height, area.Height))
            form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
        End Sub
    End Class

End Namespace
