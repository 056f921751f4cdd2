' Stand-in for the CustomMenuStrip library: a MenuStrip drawn with the colours its properties set.
Namespace Global.System.Windows.Forms

    Public Class CustomMenuStrip
        Inherits MenuStrip

        Public Sub New()
            Renderer = New ToolStripProfessionalRenderer(New MenuColors(Me))
        End Sub

        Public Property ImageMarginGradientBegin As Color = SystemColors.Control
        Public Property ImageMarginGradientMiddle As Color = SystemColors.Control
        Public Property ImageMarginGradientEnd As Color = SystemColors.Control
        Public Property MenuBorder As Color = SystemColors.ControlDark
        Public Property MenuItemBorder As Color = SystemColors.Highlight
        Public Property MenuItemSelected As Color = SystemColors.Highlight
        Public Property MenuItemSelectedGradientBegin As Color = SystemColors.Highlight
        Public Property MenuItemSelectedGradientEnd As Color = SystemColors.Highlight
        Public Property MenuItemPressedGradientBegin As Color = SystemColors.Control
        Public Property MenuItemPressedGradientMiddle As Color = SystemColors.Control
        Public Property MenuItemPressedGradientEnd As Color = SystemColors.Control
        Public Property MenuStripGradientBegin As Color = SystemColors.Control
        Public Property MenuStripGradientEnd As Color = SystemColors.Control
        Public Property MenuStripForeColor As Color = SystemColors.MenuText

        Private Class MenuColors
            Inherits ProfessionalColorTable

            Private ReadOnly m As CustomMenuStrip

            Public Sub New(ByVal owner As CustomMenuStrip)
                m = owner
            End Sub

            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return m.ImageMarginGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return m.ImageMarginGradientMiddle
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return m.ImageMarginGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return m.MenuBorder
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    Return m.MenuItemBorder
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    Return m.MenuItemSelected
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    Return m.MenuItemSelectedGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return m.MenuItemSelectedGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return m.MenuItemPressedGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
                Get
                    Return m.MenuItemPressedGradientMiddle
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return m.MenuItemPressedGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return m.MenuStripGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return m.MenuStripGradientEnd
                End Get
            End Property
        End Class
    End Class

End Namespace
