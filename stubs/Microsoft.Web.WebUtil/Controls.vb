' Stand-in for the controls of Microsoft.Web.WebUtil that Frm_ConfirmPWD uses: WebTextBox (the
' WebControl text box with its own balloon and string-case settings), CBalloonToolTip and WebString.
Namespace Global.Microsoft.Web.WebUtil

    Public Class WebString
        Public Enum StringCase
            General = 0
        End Enum
    End Class

    Public Class CBalloonToolTip
        Inherits System.ComponentModel.Component

        Public Enum ttIconType
            ttIconNone = 0
        End Enum

        Public Enum ttStyleEnum
            ttBalloon = 1
        End Enum

        Public Property BackColor As Long
        Public Property ForeColor As Long
        Public Property Centered As Boolean
        Public Property DelayTime As Integer
        Public Property VisibleTime As Integer
        Public Property Icon As ttIconType
        Public Property Style As ttStyleEnum
        Public Property PopupOnDemand As Boolean
        Public Property TipFont As Font
        Public Property TipText As String
        Public Property Title As String
    End Class

    Public Class WebTextBox
        Inherits Global.WebControl.WebTextBox

        Public Property BaloonToolTip As CBalloonToolTip
        Public Property Centered As Boolean
        Public Property DecimalPlace As Short
        Public Property StringFormat As WebString.StringCase
        Public Property ToolTipBackColor As Color
        Public Property ToolTipForeColor As Color
        Public Property ToolTipDelayTime As Integer
        Public Property ToolTipVisibleTime As Integer
        Public Property ToolTipFont As Font
        Public Property ToolTipIconType As CBalloonToolTip.ttIconType
        Public Property ToolTipStyle As CBalloonToolTip.ttStyleEnum
    End Class

End Namespace
