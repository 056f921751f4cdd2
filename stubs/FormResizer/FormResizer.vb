' Stand-in for the FormResizer library: FormResizer sizes a form to the client size it was laid out
' for; SetTheem colours a form's background after a theme (the default/system themes leave it as it is).
Namespace Global.FormResizer

    Public Enum ThemeType
        [Default]
        WindowsDefault
        SystemStyle
        Aero
        Blue
        ExpressionBlue
        Office2007Silver
        OliveGreen
    End Enum

    Public Class FormResizer
        ' Gives the form the client size height x width (within the screen) and centres it.
        Public Sub ResizeForm(ByVal form As Form, ByVal height As Integer, ByVal width As Integer)
            Dim area As Rectangle = Screen.FromControl(form).WorkingArea
            form.ClientSize = New Size(Math.Min(width, area.Width), Math.Min(height, area.Height))
            form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
        End Sub
    End Class

    Public Class SetTheem
        Public Sub ApplyTheme(ByVal form As Form, Optional ByVal theme As ThemeType = ThemeType.Default)
            Select Case theme
                Case ThemeType.Aero : form.BackColor = Color.FromArgb(219, 229, 241)
                Case ThemeType.Blue : form.BackColor = Color.FromArgb(191, 219, 255)
                Case ThemeType.ExpressionBlue : form.BackColor = Color.FromArgb(205, 220, 235)
                Case ThemeType.Office2007Silver : form.BackColor = Color.FromArgb(229, 232, 237)
                Case ThemeType.OliveGreen : form.BackColor = Color.FromArgb(226, 231, 210)
            End Select
        End Sub
    End Class

End Namespace
