' Stand-in for the DotNetControlExtender library: CFormExtender lets the user drag a (borderless)
' form with the mouse; the background-image setting is only kept (the form draws its image itself).
Imports System.ComponentModel

Namespace Global.DotNetControlExtender

    Public Class CFormExtender
        Inherits Component

        Private _down As Point
        Private ReadOnly _dragged As New List(Of Form)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetProcessMouse(ByVal form As Form, ByVal value As Boolean)
            If value = _dragged.Contains(form) Then Return
            If value Then
                _dragged.Add(form)
                AddHandler form.MouseDown, AddressOf Form_MouseDown
                AddHandler form.MouseMove, AddressOf Form_MouseMove
            Else
                _dragged.Remove(form)
                RemoveHandler form.MouseDown, AddressOf Form_MouseDown
                RemoveHandler form.MouseMove, AddressOf Form_MouseMove
            End If
        End Sub

        Private ReadOnly _useBgImage As New Dictionary(Of Form, Boolean)

        Public Sub SetUseBgImage(ByVal form As Form, ByVal value As Boolean)
            _useBgImage(form) = value
        End Sub

        Private Sub Form_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then _down = e.Location
        End Sub

        Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim f As Form = CType(sender, Form)
                f.Location = New Point(f.Left + e.X - _down.X, f.Top + e.Y - _down.Y)
            End If
        End Sub
    End Class

End Namespace
