' Stand-in for the WebControl library's WebCombo: a ComboBox with two lists kept beside its items
' (ItemData, ItemData1: the callers add, clear and read them by item index) and the Enter/Leave colours.
Namespace Global.WebControl

    Public Class WebCombo
        Inherits ComboBox

        Public ReadOnly Property ItemData As New List(Of Object)
        Public ReadOnly Property ItemData1 As New List(Of Object)
        Public Property BaloonToolTip As CBalloonToolTip
        Public Property EnterColor As Color = Color.White
        Public Property EnterForeColor As Color = Color.Black
        Public Property LeaveColor As Color = Color.White
        Public Property LeaveForeColor As Color = Color.Black
        Public Property OnLeftRightMoveFocus As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            BackColor = EnterColor
            ForeColor = EnterForeColor
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = LeaveColor
            ForeColor = LeaveForeColor
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace
