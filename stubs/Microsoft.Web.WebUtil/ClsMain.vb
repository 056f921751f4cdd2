' Stand-in for the licence library Microsoft.Web.WebUtil.ClsMain. It always refuses: the software is
' not activated, is no demo and is not registered, and it gives no key. Registration is not
' available here.
Namespace Global.Microsoft.Web.WebUtil

    Public Class ClsMain

        ' Any value but -1 lets the caller go on to CheckSettings.
        Public Function GetDiskNumber() As Long
            Return 0
        End Function

        Public Function GetActKey() As String
            Return ""
        End Function

        Public Function CheckSettings(ByVal actKey As String) As Boolean
            Return False
        End Function

        Public Function ChkIfDemo() As Boolean
            Return False
        End Function

        Public Function GetIsRegister() As Boolean
            Return False
        End Function

        Public Function IsActivate2011() As Boolean
            Return False
        End Function

        Public Function Get_CDKey() As String
            Return ""
        End Function

        Public Function Get_RegId() As String
            Return ""
        End Function

        Public Sub ShowRegister()
            MessageBox.Show("This copy is not activated, and registration is not available here.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class

End Namespace
