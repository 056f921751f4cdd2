' Stand-in for the UIComponents library: a gradient panel with square or rounded corners, a caption
' bar for borderless forms, and a provider that gives a form rounded corners.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Global.UIComponents

    ' The designer files spell the same corner styles several ways.
    Public Enum CornerType
        Square = 0
        Rectangle = 0
        Rectangular = 0
        RightAngle = 0
        SharpEdge = 0
        None = 0
        Round = 1
        [Default] = 1
        Southwest = 2
    End Enum

    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class GradientColors
        Public Property Start As Color = SystemColors.Control
        Public Property [End] As Color = SystemColors.Control
    End Class

    Public Class GradientPanel
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property CornerType As CornerType
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Gradient As New GradientColors()

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using path As GraphicsPath = Outline(r, CornerType), brush As New LinearGradientBrush(ClientRectangle, Gradient.Start, Gradient.End, GradientMode), pen As New Pen(BorderColor)
                If CornerType <> CornerType.Square Then e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                e.Graphics.FillPath(brush, path)
                If BorderStyle = BorderStyle.None Then e.Graphics.DrawPath(pen, path)
            End Using
        End Sub

        Friend Shared Function Outline(ByVal r As Rectangle, ByVal corners As CornerType) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim d As Integer = Math.Max(2, Math.Min(16, Math.Min(r.Width, r.Height)))
            Select Case corners
                Case CornerType.Round
                    path.AddArc(r.X, r.Y, d, d, 180, 90)
                    path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                    path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                    path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                Case CornerType.Southwest
                    path.AddLine(r.X, r.Y, r.Right, r.Y)
                    path.AddLine(r.Right, r.Y, r.Right, r.Bottom)
                    path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                Case Else
                    path.AddRectangle(r)
            End Select
            path.CloseFigure()
            Return path
        End Function
    End Class

    ' Caption bar of a borderless form: shows the form's caption, drags the form, and has
    ' close / minimize / maximize buttons as ControlBox, MinimizeBox and MaximizeBox say.
    Public Class FormCaption
        Inherits UserControl

        Private ReadOnly _close As New Button(), _max As New Button(), _min As New Button()
        Private _down As Point

        Public Sub New()
            CaptionLabel = New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.Transparent,
                                             .Font = New Font(Font, FontStyle.Bold), .Padding = New Padding(6, 0, 0, 0)}
            Controls.Add(CaptionLabel)
            For Each b As Button In {_min, _max, _close}
                b.Dock = DockStyle.Right
                b.Width = 28
                b.FlatStyle = FlatStyle.Flat
                b.FlatAppearance.BorderSize = 0
                b.TabStop = False
                Controls.Add(b)
                AddHandler b.Click, AddressOf Button_Click
            Next
            _close.Text = "X"
            _max.Text = "[ ]"
            _min.Text = "_"
            AddHandler CaptionLabel.MouseDown, AddressOf Caption_MouseDown
            AddHandler CaptionLabel.MouseMove, AddressOf Caption_MouseMove
            AddHandler MouseDown, AddressOf Caption_MouseDown
            AddHandler MouseMove, AddressOf Caption_MouseMove
            ControlBox = True
        End Sub

        Public ReadOnly Property CaptionLabel As Label

        Public Property ControlBox As Boolean
            Get
                Return _close.Visible
            End Get
            Set(ByVal value As Boolean)
                _close.Visible = value
            End Set
        End Property

        Public Property MaximizeBox As Boolean
            Get
                Return _max.Visible
            End Get
            Set(ByVal value As Boolean)
                _max.Visible = value
            End Set
        End Property

        Public Property MinimizeBox As Boolean
            Get
                Return _min.Visible
            End Get
            Set(ByVal value As Boolean)
                _min.Visible = value
            End Set
        End Property

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Dim f As Form = FindForm()
            If f IsNot Nothing AndAlso CaptionLabel.Text = "" Then CaptionLabel.Text = f.Text
            MyBase.OnLoad(e)
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim f As Form = FindForm()
            If f Is Nothing Then Return
            If sender Is _close Then
                f.Close()
            ElseIf sender Is _min Then
                f.WindowState = FormWindowState.Minimized
            ElseIf f.WindowState = FormWindowState.Maximized Then
                f.WindowState = FormWindowState.Normal
            Else
                f.WindowState = FormWindowState.Maximized
            End If
        End Sub

        Private Sub Caption_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then _down = Control.MousePosition
        End Sub

        Private Sub Caption_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim f As Form = FindForm()
            If e.Button <> MouseButtons.Left OrElse f Is Nothing OrElse f.WindowState <> FormWindowState.Normal Then Return
            Dim p As Point = Control.MousePosition
            f.Location = New Point(f.Left + p.X - _down.X, f.Top + p.Y - _down.Y)
            _down = p
        End Sub
    End Class

    ' Gives Form rounded corners (its Region) while ShowFormAsRegion is True.
    Public Class FormRegionExtenderProvider
        Inherits Component

        Private _form As Form
        Private _show As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Form
            Get
                Return _form
            End Get
            Set(ByVal value As Form)
                If _form IsNot Nothing Then RemoveHandler _form.Resize, AddressOf Apply
                _form = value
                If _form IsNot Nothing Then AddHandler _form.Resize, AddressOf Apply
                Apply(Nothing, Nothing)
            End Set
        End Property

        Public Property ShowFormAsRegion As Boolean
            Get
                Return _show
            End Get
            Set(ByVal value As Boolean)
                _show = value
                Apply(Nothing, Nothing)
            End Set
        End Property

        Private Sub Apply(ByVal sender As Object, ByVal e As EventArgs)
            If _form Is Nothing Then Return
            If _show AndAlso _form.WindowState = FormWindowState.Normal AndAlso _form.Width > 0 AndAlso _form.Height > 0 Then
                Using path As GraphicsPath = GradientPanel.Outline(New Rectangle(0, 0, _form.Width, _form.Height), CornerType.Round)
                    _form.Region = New Region(path)
                End Using
            Else
                _form.Region = Nothing
            End If
        End Sub
    End Class

End Namespace
