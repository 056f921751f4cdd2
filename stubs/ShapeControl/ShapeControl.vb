' Stand-in for the ShapeControl library: a control drawn as a (rounded) rectangle with a border,
' filled with CenterColor (a centre-to-edge gradient to SurroundColor when UseGradient), and its Text.
Imports System.Drawing.Drawing2D

Namespace Global.ShapeControl

    Public Enum ShapeType
        Rectangle
        RoundedRectangle
    End Enum

    Public Class ShapeControl
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property Shape As ShapeType
        Public Property BorderColor As Color = Color.Black
        Public Property BorderStyle As DashStyle = DashStyle.Solid
        Public Property BorderWidth As Integer = 1
        Public Property CenterColor As Color = Color.White
        Public Property SurroundColor As Color = Color.White
        Public Property UseGradient As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim w As Integer = Math.Max(BorderWidth, 1)
            Dim r As New Rectangle(w \ 2, w \ 2, Width - w - 1, Height - w - 1)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Using path As New GraphicsPath()
                If Shape = ShapeType.RoundedRectangle Then
                    Dim d As Integer = Math.Max(2, Math.Min(20, Math.Min(r.Width, r.Height) \ 2))
                    path.AddArc(r.X, r.Y, d, d, 180, 90)
                    path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                    path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                    path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                    path.CloseFigure()
                Else
                    path.AddRectangle(r)
                End If
                Dim fill As Brush
                If UseGradient Then
                    Dim pg As New PathGradientBrush(path)
                    pg.CenterColor = CenterColor
                    pg.SurroundColors = New Color() {SurroundColor}
                    fill = pg
                Else
                    fill = New SolidBrush(CenterColor)
                End If
                e.Graphics.FillPath(fill, path)
                fill.Dispose()
                Using pen As New Pen(BorderColor, w)
                    pen.DashStyle = BorderStyle
                    e.Graphics.DrawPath(pen, path)
                End Using
            End Using
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
