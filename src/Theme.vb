Imports System.Drawing.Drawing2D
''' <summary>
''' Holds no state of its own: every entry point gets a six-colour palette from BreakTheme and then
''' sets colours or draws. ApplyThemeToForm, ApplyThemeToSingleGroup and PreviewApplyThemeTo walk a
''' control tree and send each child to a type-specific ApplyThemeTo method. DrawList and DrawTab
''' take paint event arguments and draw into e.Graphics. LoadBackground_MDI reads its theme number
''' from mdl_GlobalVar rather than taking it as a parameter.
''' </summary>
Public Class Theme
    ''' <summary>
    ''' These values are the Select Case keys in BreakTheme. DrawTab and LoadBackground_MDI pass an
    ''' Integer in their place, so a number outside 0 to 8 matches no case and leaves every palette
    ''' colour unassigned.
    ''' </summary>
    Public Enum ThemeOptions
        Windows = 0
        Blue = 1
        SeaGreen = 2
        Gold = 3
        Gray = 4
        Red = 5
        Brown = 6
        Custom = 7
        NewCustom = 8
    End Enum
    ''' <summary>
    ''' Paints a one-off gradient bitmap and sets it as the control's BackgroundImage, so the
    ''' gradient is fixed at the size the control has when this runs. Being a Function with no
    ''' Return, it always yields Nothing.
    ''' </summary>
    Public Function ApplyGradient(ByRef ControlName As Control, ByVal Color1 As Color, ByVal Color2 As Color, ByVal Mode As LinearGradientMode)
        ' A zero width or height makes the Bitmap constructor throw ArgumentException, so call
        ' this only after the control has been laid out.
        Dim b As New Bitmap(ControlName.Width, ControlName.Height)
        Dim g As Drawing.Graphics = Graphics.FromImage(b)
        Dim r As New Rectangle(0, 0, ControlName.Width, ControlName.Height)
        Dim lgb As New LinearGradientBrush(r, Color1, Color2, Mode)

        g.FillRectangle(lgb, r)
        lgb.Dispose()
        g.Dispose()
        ControlName.BackgroundImage = b
    End Function
    ''' <summary>
    ''' Themes one container and its direct children from a theme name without touching any form.
    ''' Nested GroupBox, Panel and PictureBox children are handed on to ApplyThemeToGroup. A Nothing
    ''' container returns at once.
    ''' </summary>
    Public Function PreviewApplyThemeTo(ByRef Group As Control, ByVal ThemeName As QUATANO.Theme.ThemeOptions)
        Dim DarkestColor As Color, DarkColor As Color
        Dim MediumColor As Color, LightestColor As Color
        Dim LightColor As Color, HL As Color
        If Group Is Nothing Then Return Nothing
        BreakTheme(ThemeName, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
        Group.BackColor = LightestColor
        For Each x As Control In Group.Controls
            ' Or does not short-circuit, but all three tests are plain type checks. Controls
            ' deriving from Panel, such as FlowLayoutPanel, also take this branch. A NoTheme tag
            ' here only skips the ForeColor; the container's children are still themed.
            If TypeOf (x) Is GroupBox Or TypeOf (x) Is Panel Or TypeOf (x) Is PictureBox Then
                If CStr(x.Tag) <> "NoTheme" Then x.ForeColor = DarkColor
                ApplyThemeToGroup(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebTextBox Then
                ApplyThemeToWebTextBox(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebCombo Then
                ApplyThemeToWebComboBox(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is DateTimePicker Then
                ApplyThemeToDTP(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is ListView Then
                ApplyThemeToListView(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is TabControl Then
                ApplyThemeToTabControl(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            Else
                ApplyThemeToControl(x, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same bitmap-gradient technique as ApplyGradient, typed for Form. It has the same size rule:
    ''' the image is not redrawn when the form is resized.
    ''' </summary>
    Public Sub ApplyGradientToForm(ByRef ControlName As Form, ByVal Color1 As Color, ByVal Color2 As Color, ByVal Mode As LinearGradientMode)
        Dim b As New Bitmap(ControlName.Width, ControlName.Height)
        Dim g As Drawing.Graphics = Graphics.FromImage(b)
        Dim r As New Rectangle(0, 0, ControlName.Width, ControlName.Height)
        Dim lgb As New LinearGradientBrush(r, Color1, Color2, Mode)

        g.FillRectangle(lgb, r)
        lgb.Dispose()
        g.Dispose()
        ControlName.BackgroundImage = b
    End Sub
    ''' <summary>
    ''' Leaf handler for controls that none of the specialised branches caught. A control whose type
    ''' matches no branch here keeps its colours unchanged.
    ''' </summary>
    Public Sub ApplyThemeToControl(ByRef CTL As Control, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        ' Tag is an Object, so this is a late-bound comparison. An untagged control (Tag Nothing)
        ' counts as not equal and is themed. Only the exact string NoTheme opts out.
        If CTL.Tag <> "NoTheme" Then
            If TypeOf (CTL) Is TextBox Then
                CTL.BackColor = LightestColor
            ElseIf TypeOf (CTL) Is TabPage Then
                CTL.BackColor = LightestColor
            ElseIf TypeOf (CTL) Is Label Or TypeOf (CTL) Is RadioButton Or TypeOf (CTL) Is CheckBox Then
                If CTL.Tag <> "NoTheme" Then CTL.ForeColor = DarkestColor
            ElseIf TypeOf (CTL) Is Button Then
                ' Transparent back colour lets the themed parent show through the button, with
                ' text in the darkest colour.
                CTL.BackColor = Color.Transparent
                CTL.ForeColor = DarkestColor
            ElseIf TypeOf (CTL) Is ComboBox Or TypeOf (CTL) Is CheckedListBox Or TypeOf (CTL) Is ListBox Or TypeOf (CTL) Is TreeView Then
                ' List-like controls get a fixed white background, not a palette colour, so item
                ' text in the darkest colour stays readable whatever the theme.
                CTL.BackColor = Color.White
                CTL.ForeColor = DarkestColor
            ElseIf TypeOf (CTL) Is CustomMenuStrip Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called only for a TabControl nested inside a group or preview container. It does not visit
    ''' the TabPages, so those pages keep their colours unless DrawTab or ApplyThemeToForm reaches
    ''' them. The back colour is a fixed Color.Blue rather than a palette entry.
    ''' </summary>
    Public Function ApplyThemeToTabControl(ByRef CTL As TabControl, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        If CStr(CTL.Tag) <> "NoTheme" Then
            CTL.ForeColor = DarkestColor
            CTL.BackColor = Color.Blue
        End If
    End Function
    ''' <summary>
    ''' The Leave pair is fixed at white with black text. The Enter pair follows the palette: HL
    ''' background with darkest text. For Blue, HL is (235,241,252).
    ''' </summary>
    Public Function ApplyThemeToWebTextBox(ByRef CTL As WebControl.WebTextBox, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        If CStr(CTL.Tag) <> "NoTheme" Then
            CTL.LeaveColor = Color.White
            CTL.LeaveForeColor = Color.Black
            CTL.EnterColor = HL
            CTL.EnterForeColor = DarkestColor
        End If
    End Function
    ''' <summary>
    ''' Same Enter/Leave colouring as ApplyThemeToWebTextBox. BackColor is also forced to white so
    ''' the combo starts in its Leave appearance.
    ''' </summary>
    Public Function ApplyThemeToWebComboBox(ByRef CTL As WebControl.WebCombo, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        If CStr(CTL.Tag) <> "NoTheme" Then
            CTL.BackColor = Color.White
            CTL.LeaveColor = Color.White
            CTL.LeaveForeColor = Color.Black
            CTL.EnterColor = HL
            CTL.EnterForeColor = DarkestColor
        End If
    End Function
    ''' <summary>
    ''' Only the drop-down calendar and the text colour are themed; the edit box background is left
    ''' alone.
    ''' </summary>
    Public Function ApplyThemeToDTP(ByRef CTL As DateTimePicker, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        If CStr(CTL.Tag) <> "NoTheme" Then
            CTL.CalendarMonthBackground = HL
            CTL.CalendarForeColor = DarkestColor
            CTL.ForeColor = DarkestColor
            CTL.CalendarTitleBackColor = DarkestColor
            ' Trailing dates are the days from neighbouring months shown in the calendar grid.
            ' They use the lightest colour so they recede against the HL month background.
            CTL.CalendarTrailingForeColor = LightestColor
        End If
    End Function
    ''' <summary>
    ''' Only the body colours are set here. Column headers are drawn separately by DrawList when
    ''' owner-drawing is on.
    ''' </summary>
    Public Function ApplyThemeToListView(ByRef CTL As ListView, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        If CStr(CTL.Tag) <> "NoTheme" Then
            CTL.ForeColor = DarkestColor
            CTL.BackColor = Color.White
        End If
    End Function
    ''' <summary>
    ''' Themes one container, given a theme name, without going through a form.
    ''' </summary>
    Public Function ApplyThemeToSingleGroup(ByRef GroupName As Control, ByVal ThemeName As ThemeOptions)
        Dim DarkestColor As Color, DarkColor As Color
        Dim MediumColor As Color, LightestColor As Color
        Dim LightColor As Color, HL As Color
        BreakTheme(ThemeName, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
        If GroupName.Tag <> "NoTheme" Then
            GroupName.BackColor = LightestColor
        End If
        ' BreakTheme above filled the locals in swapped order (DarkColor takes darkest), and this
        ' call swaps them back. ApplyThemeToGroup therefore receives darkest as its first colour,
        ' matching PreviewApplyThemeTo.
        ApplyThemeToGroup(GroupName, DarkColor, DarkestColor, MediumColor, LightColor, LightestColor, HL)
    End Function
    ''' <summary>
    ''' Recursive walk over Group.Controls. It recurses only into GroupBox, Panel and PictureBox, so
    ''' controls inside other containers, such as a nested TabControl's pages, are not visited. The
    ''' container itself is not recoloured here; callers set its BackColor.
    ''' </summary>
    Public Function ApplyThemeToGroup(ByRef Group As Control, ByVal DarkestColor As Color, ByVal DarkColor As Color, ByVal MediumColor As Color, ByVal LightColor As Color, ByVal LightestColor As Color, ByVal HL As Color)
        For Each x As Control In Group.Controls
            If TypeOf (x) Is GroupBox Or TypeOf (x) Is Panel Or TypeOf (x) Is PictureBox Then
                If CStr(x.Tag) <> "NoTheme" Then x.ForeColor = DarkestColor
                ApplyThemeToGroup(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebTextBox Then
                ApplyThemeToWebTextBox(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebCombo Then
                ApplyThemeToWebComboBox(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is DateTimePicker Then
                ApplyThemeToDTP(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is ListView Then
                ApplyThemeToListView(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is TabControl Then
                ApplyThemeToTabControl(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            Else
                ApplyThemeToControl(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            End If
        Next
    End Function
    ''' <summary>
    ''' Main entry point for a whole form. It resets an optional GradientPanel1 strip, sets the form
    ''' back colour, and dispatches each top-level control by type. Unlike ApplyThemeToGroup, a
    ''' top-level TabControl is treated as a container, so its TabPages reach ApplyThemeToControl
    ''' and get the lightest colour.
    ''' </summary>
    Public Function ApplyThemeToForm(ByRef FormName As Form, ByVal ThemeName As ThemeOptions)
        Dim DarkestColor As Color, DarkColor As Color
        Dim MediumColor As Color, LightestColor As Color
        Dim LightColor As Color, HL As Color
        Try
            CType(FormName.Controls("GradientPanel1"), UIComponents.GradientPanel).Gradient.Start = Color.Silver
            CType(FormName.Controls("GradientPanel1"), UIComponents.GradientPanel).Gradient.End = Color.WhiteSmoke
            CType(FormName.Controls("GradientPanel1"), UIComponents.GradientPanel).GradientMode = Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Catch ex As Exception

        End Try
        If FormName Is Nothing Then Return Nothing
        ' Outputs are in BreakTheme's own order here, unlike the group and preview entry points,
        ' which swap the first two.
        BreakTheme(ThemeName, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
        ' NoTheme on the form only keeps its own back colour; its children are still themed.
        If FormName.Tag <> "NoTheme" Then
            FormName.BackColor = LightestColor
        End If
        For Each x As Control In FormName.Controls
            If TypeOf (x) Is GroupBox Or TypeOf (x) Is Panel Or TypeOf (x) Is PictureBox Or TypeOf (x) Is TabControl Then
                x.BackColor = Color.Transparent
                x.ForeColor = DarkestColor
                ApplyThemeToGroup(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebTextBox Then
                ApplyThemeToWebTextBox(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is WebControl.WebCombo Then
                ApplyThemeToWebComboBox(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is DateTimePicker Then
                ApplyThemeToDTP(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            ElseIf TypeOf (x) Is ListView Then
                ApplyThemeToListView(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            Else
                ApplyThemeToControl(x, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
            End If
        Next
    End Function
    ''' <summary>
    ''' Maps a theme to six colours, returned through the ByRef parameters. If ThemeName matches no
    ''' case, the caller's variables are left as they were; for the callers here, that means
    ''' Color.Empty.
    ''' </summary>
    Public Function BreakTheme(ByVal ThemeName As QUATANO.Theme.ThemeOptions, ByRef DarkestColor As Color, ByRef DarkColor As Color, ByRef MediumColor As Color, ByRef LightColor As Color, ByRef LightestColor As Color, ByRef HighLightColor As Color)
        Select Case ThemeName
            ' In this palette LightColor (233,231,226) is paler than LightestColor (212,208,200).
            Case ThemeOptions.Windows
                DarkestColor = Color.Black
                DarkColor = Color.FromArgb(64, 64, 64)
                MediumColor = Color.FromArgb(128, 128, 128)
                LightColor = Color.FromArgb(233, 231, 226)
                LightestColor = Color.FromArgb(212, 208, 200)
                HighLightColor = Color.FromArgb(230, 230, 230)
            Case ThemeOptions.Blue
                DarkestColor = Color.DarkBlue
                DarkColor = Color.FromArgb(29, 75, 154)
                MediumColor = Color.DodgerBlue
                LightColor = Color.FromArgb(117, 159, 230)
                LightestColor = Color.FromArgb(158, 188, 237)
                HighLightColor = Color.FromArgb(235, 241, 252)
            Case ThemeOptions.SeaGreen
                DarkestColor = Color.DarkSlateGray
                DarkColor = Color.DarkCyan
                MediumColor = Color.CadetBlue
                LightColor = Color.FromArgb(136, 192, 184)
                LightestColor = Color.FromArgb(166, 208, 202)
                HighLightColor = Color.FromArgb(210, 232, 228)
            Case ThemeOptions.Gold
                DarkestColor = Color.FromArgb(92, 72, 27)
                DarkColor = Color.FromArgb(116, 91, 33)
                MediumColor = Color.FromArgb(191, 152, 48)
                LightColor = Color.FromArgb(192, 167, 64)
                LightestColor = Color.FromArgb(223, 200, 144)
                HighLightColor = Color.FromArgb(239, 227, 201)
            ' Gray reverses the order the other palettes follow: Darkest is (240,240,240) and
            ' Lightest is (128,128,128). Text set from Darkest therefore comes out near-white on a
            ' mid-grey back colour.
            Case ThemeOptions.Gray
                DarkestColor = Color.FromArgb(240, 240, 240)
                DarkColor = Color.FromArgb(230, 230, 230)
                MediumColor = Color.FromArgb(150, 150, 150)
                LightColor = Color.FromArgb(192, 192, 192)
                LightestColor = Color.FromArgb(128, 128, 128)
                HighLightColor = Color.FromArgb(150, 150, 150)
            Case ThemeOptions.Red
                DarkestColor = Color.FromArgb(109, 65, 75)
                DarkColor = Color.FromArgb(159, 95, 111)
                MediumColor = Color.LightCoral
                LightColor = Color.FromArgb(207, 175, 176)
                LightestColor = Color.FromArgb(221, 200, 201)
                HighLightColor = Color.FromArgb(240, 230, 230)
            Case ThemeOptions.Brown
                DarkestColor = Color.FromArgb(75, 37, 37)
                DarkColor = Color.SaddleBrown
                MediumColor = Color.Peru
                LightColor = Color.Tan
                LightestColor = Color.FromArgb(227, 198, 157)
                HighLightColor = Color.FromArgb(241, 226, 207)
            ' Custom and NewCustom share every colour except LightColor. Their darkest, dark and
            ' medium entries are one and the same green.
            Case ThemeOptions.Custom
                DarkestColor = Color.FromArgb(61, 93, 26)
                DarkColor = Color.FromArgb(61, 93, 26)
                MediumColor = Color.FromArgb(61, 93, 26)
                LightColor = Color.FromArgb(186, 183, 110)
                LightestColor = Color.FromArgb(235, 234, 214)
                HighLightColor = Color.FromArgb(241, 226, 207)
            Case ThemeOptions.NewCustom
                DarkestColor = Color.FromArgb(61, 93, 26)
                DarkColor = Color.FromArgb(61, 93, 26)
                MediumColor = Color.FromArgb(61, 93, 26)
                LightColor = Color.Silver
                LightestColor = Color.FromArgb(235, 234, 214)
                HighLightColor = Color.FromArgb(241, 226, 207)
        End Select
    End Function

    ''' <summary>
    ''' Draws one column header for a ListView's DrawColumnHeader event with a fixed AliceBlue fill
    ''' and dark blue bold text. The theme does not affect it. OwnerDraw is switched on here if it
    ''' was off, so it applies from the next repaint.
    ''' </summary>
    Public Sub DrawList(ByRef ListViewCTL As ListView, ByVal sender As Object, ByVal e As DrawListViewColumnHeaderEventArgs)
        If Not ListViewCTL.OwnerDraw Then
            ListViewCTL.OwnerDraw = True
        End If
        Dim format As New StringFormat()
        Dim BackgroundColor As Color = Color.AliceBlue
        Dim Background As Brush = Nothing

        Try
            ' Left-aligned headers keep the StringFormat default alignment, Near.
            Select Case e.Header.TextAlign
                Case HorizontalAlignment.Center
                    format.Alignment = StringAlignment.Center
                Case HorizontalAlignment.Right
                    format.Alignment = StringAlignment.Far
            End Select

            ' Draw the standard header background.
            e.DrawBackground()
            ' The fill starts 1 px right of the cell and runs 1 px below it. This leaves the left
            ' edge of the standard background drawn just before as a column separator.
            Dim headerRect As New Drawing.Rectangle(e.Bounds.X + 1, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height + 1)
            Background = New SolidBrush(BackgroundColor)
            e.Graphics.FillRectangle(Background, headerRect)
            ' Draw the header text.
            Using headerFont As New Font("Verdana", 9, FontStyle.Bold)
                ' Text is laid out in the full cell bounds, not in headerRect, so alignment is
                ' measured against the whole header cell.
                e.Graphics.DrawString(e.Header.Text, headerFont, Brushes.DarkBlue, e.Bounds, format)

            End Using
        Finally
            ' Both objects are disposed here even if drawing throws.
            format.Dispose()
            Background.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Owner-draws one tab header for a TabControl's DrawItem event, using the palette for ThemeNo.
    ''' The selected tab and the others use different fill and text colours. The area right of the
    ''' last tab and a 2 px strip along the top are painted in the lightest colour.
    ''' </summary>
    Public Function DrawTab(ByRef TabCTL As TabControl, ByVal sender As Object, ByVal e As DrawItemEventArgs, ByVal ThemeNo As Integer)
        Dim T As New StringFormat
        Dim B As Color
        Dim DKC As Color
        Dim MC As Color
        Dim LC As Color
        Dim LTC As Color
        Dim HLC As Color
        Dim f As Font, hBrush As Brush, tBrush As Brush

        ' BreakTheme's slots land in order: darkest to DKC, dark to LTC, medium to MC, light to
        ' HLC, lightest to B and highlight to LC. So for Blue the selected tab gets fill
        ' (158,188,237) with DarkBlue text, and the others get fill (235,241,252) with (29,75,154)
        ' text.
        BreakTheme(ThemeNo, DKC, LTC, MC, HLC, B, LC)
        Dim br As Brush = New SolidBrush(B)
        Dim p As New Pen(Color.White), p2 As New Pen(Color.FromArgb(212, 208, 200))
        ' Every tab page's BackColor is set to the lightest colour in both branches, so the page
        ' body matches the selected tab's fill.
        If e.Index = TabCTL.SelectedIndex Then
            f = New Font(e.Font, FontStyle.Regular)
            hBrush = New SolidBrush(B)
            tBrush = New SolidBrush(DKC)
            TabCTL.TabPages(e.Index).BackColor = B
            Dim r As RectangleF, itm As Rectangle
            itm = New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
            T.Alignment = StringAlignment.Center
            e.Graphics.FillRectangle(hBrush, itm)
            ' The text box is pushed 2 px down and shortened by 2 px, which centres the label
            ' slightly lower in the tab.
            r = New RectangleF(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height - 2)
            e.Graphics.DrawString(TabCTL.TabPages(e.Index).Text, f, tBrush, r, T)
            ' Only the last tab fills the empty strip from its right edge to the control's width.
            ' For a 400 px control whose last tab ends at x = 250, that strip is 150 px wide.
            If e.Index = TabCTL.TabPages.Count - 1 Then
                e.Graphics.FillRectangle(br, e.Bounds.Width + e.Bounds.X, 0, TabCTL.Width - (e.Bounds.Width + e.Bounds.X), e.Bounds.Height - 2)
            End If
        Else
            f = New Font(e.Font, FontStyle.Regular)
            hBrush = New SolidBrush(LC)
            tBrush = New SolidBrush(LTC)
            TabCTL.TabPages(e.Index).BackColor = B
            Dim r As RectangleF, itm As Rectangle
            ' Unselected tabs are inset 1 px on the left and extend 1 px down. This leaves a 1 px
            ' gap between neighbouring tabs.
            itm = New Rectangle(e.Bounds.X + 1, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height + 1)
            T.Alignment = StringAlignment.Center
            e.Graphics.FillRectangle(hBrush, itm)
            r = New RectangleF(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width + 2, e.Bounds.Height)
            e.Graphics.DrawString(TabCTL.TabPages(e.Index).Text, f, tBrush, r, T)
            If e.Index = TabCTL.TabPages.Count - 1 Then
                ' This strip is taller than the one in the selected branch (Height + 4 versus
                ' Height - 2), so it covers the area under the unselected tab row.
                e.Graphics.FillRectangle(br, e.Bounds.Width + e.Bounds.X, 0, TabCTL.Width - (e.Bounds.Width + e.Bounds.X), e.Bounds.Height + 4)
            End If
        End If
        ' Runs for every tab drawn. The 2 px band across the top is painted in the lightest
        ' colour.
        e.Graphics.FillRectangle(br, 0, 0, TabCTL.Width, 2)
        T.Dispose()
        f.Dispose()
        hBrush.Dispose()
        tBrush.Dispose()
        br.Dispose()
        p.Dispose()
        p2.Dispose()
    End Function

    ''' <summary>
    ''' Outlines one hexagon with a 2 px pen, with its 100 x 100 cell's top-left corner at (X, Y).
    ''' The points span x 7 to 93 (86 wide) and y 2 to 98 (96 tall). The seventh point repeats the
    ''' first, which closes the outline.
    ''' </summary>
    Public Function DrawHexagon(ByRef G As Graphics, ByVal Color1 As Color, ByVal X As Integer, ByVal Y As Integer)
        Dim p As New Pen(Color1, 2)
        Dim p1 As Point = New Point(50 + X, 2 + Y)
        Dim p2 As Point = New Point(93 + X, 25 + Y)
        Dim p3 As Point = New Point(93 + X, 75 + Y)
        Dim p4 As Point = New Point(50 + X, 98 + Y)
        Dim p5 As Point = New Point(7 + X, 75 + Y)
        Dim p6 As Point = New Point(7 + X, 25 + Y)
        Dim p7 As Point = New Point(50 + X, 2 + Y)
        Dim arrPoint() As Point = New Point(6) {p1, p2, p3, p4, p5, p6, p7}
        G.DrawPolygon(p, arrPoint)
        p.Dispose()

    End Function
    ''' <summary>
    ''' Builds the MDI window's background bitmap: a diagonal gradient overlaid with two staggered
    ''' passes of faint hexagon outlines. The bitmap is sized to the form's current size, so it is
    ''' not redrawn when the form is resized.
    ''' </summary>
    Public Sub LoadBackground_MDI(ByRef frm As Form)
        Dim DarkestColor As Color, DarkColor As Color
        Dim MediumColor As Color, LightestColor As Color
        Dim LightColor As Color, HL As Color
        ' The last three outputs are taken in shifted order: the local LightestColor gets the
        ' palette's light colour, and the local LightColor gets its lightest. For Blue the
        ' gradient below therefore runs from (158,188,237) to DarkBlue.
        mdl_GlobalVar.Theme_Automation.BreakTheme(mdl_GlobalVar.Glb_pub_THEME_NAME_int, DarkestColor, DarkColor, MediumColor, LightestColor, LightColor, HL)

        Dim imageGradient As New Bitmap(frm.Width, frm.Height)
        Dim r As New Rectangle(0, 0, frm.Width, frm.Height)
        Dim rControl As New Rectangle(0, 0, frm.Width, frm.Height)
        ' A 45-degree angle runs the gradient diagonally from the top-left corner.
        Dim lgbGradient As New LinearGradientBrush(r, LightColor, DarkestColor, 45)
        Dim g As Drawing.Graphics = Graphics.FromImage(imageGradient)
        g.FillRectangle(lgbGradient, r)
        Dim pOffset As New Point(100, 100)

        Dim br As New SolidBrush(Color.Black)
        Dim lgbText As New LinearGradientBrush(rControl, LightColor, Color.White, 45)

        Dim font As New Font("BookMan Old Style", 60, FontStyle.Bold)

        Dim a1 As Double, a2 As Double
        ' Alpha 30 out of 255 makes the hexagon lines a faint tint of the background's lighter
        ' end.
        Dim p As Color = Color.FromArgb(30, LightColor.R, LightColor.G, LightColor.B)
        ' First pass: columns at a1 * 86 give x = -43, 43, 129 and so on, 13 in all. Rows step
        ' 1.49 * 98 (about 146 px) from y = -49, so there are 5 rows, ending at y = 535. The
        ' negative start lets hexagons bleed off the top and left edges.
        For a1 = -0.5 To 12 Step 1

            For a2 = -0.5 To 6 Step 1.49
                DrawHexagon(g, p, a1 * 86, a2 * 98)
            Next
        Next

        ' Second pass: x = 0, 86, ... and y = 24, 170, 316, 462, 608. This places each hexagon 43
        ' px across and 73 px down from the first pass, filling the gaps between the first pass's
        ' rows.
        For a1 = 0 To 12 Step 1

            For a2 = 0.24 To 7 Step 1.49
                DrawHexagon(g, p, a1 * 86, a2 * 98)
            Next
        Next

        g.Dispose()
        lgbGradient.Dispose()
        br.Dispose()
        lgbText.Dispose()
        font.Dispose()
        frm.BackgroundImage = imageGradient
    End Sub
    ''' <summary>
    ''' Returns a single palette entry: 1 darkest, 2 dark, 3 medium, 4 light, 5 lightest (the
    ''' default), 6 highlight.
    ''' </summary>
    Public Function GetColorFromTheme(ByVal ThemeName As QUATANO.Theme.ThemeOptions, Optional ByVal ColorNo As Integer = 5) As Color
        Dim DarkestColor As Color, DarkColor As Color
        Dim MediumColor As Color, LightestColor As Color
        Dim LightColor As Color, HL As Color

        BreakTheme(ThemeName, DarkestColor, DarkColor, MediumColor, LightColor, LightestColor, HL)
        ' A ColorNo outside 1 to 6 matches no case, and the function falls through to return the
        ' default Color value, Color.Empty.
        Select Case ColorNo
            Case 1
                Return DarkestColor
            Case 2
                Return DarkColor
            Case 3
                Return MediumColor
            Case 4
                Return LightColor
            Case 5
                Return LightestColor
            Case 6
                Return HL
        End Select
    End Function
End Class
