' Stand-in for the WebControl library's CBalloonToolTip: holds the balloon settings the designer
' files give it (no caller sets a tip text, so it shows nothing).
Namespace Global.WebControl

    Public Class CBalloonToolTip
        Inherits System.ComponentModel.Component

        Public Enum ttIconType
            None = 0
            NoIcon = 0
            Icon_None = 0
            TTI_NONE = 0
            ttNone = 0
            ttNoIcon = 0
            Info = 1
        End Enum

        Public Enum ttStyleEnum
            _Default = 0
            ttStandard = 0
            Balloon = 1
            ttBalloon = 1
            TTS_BALLOON = 1
            ttStyleBaloon = 1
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

End Namespace
