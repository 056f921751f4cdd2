''' <summary>
''' Keeps the product's edition, licensing and limit settings as Shared properties, so the whole
''' process shares one copy; nothing here checks or links the values.
''' </summary>
Public Class XBRL
    Public Enum XBRLType
        None = 0
        SingleUser = 1
        MultiUser = 2
    End Enum

    ''' <summary>
    ''' Has no initializer, so it reads XBRLType.None (zero) until something sets it.
    ''' </summary>
    Public Shared Property Type() As XBRLType
    Public Shared Property IsCombo() As Boolean = False
    Public Shared Property Version() As String = ""
    Public Shared Property CDKey() As String = ""
    Public Shared Property RegistrationID() As String = ""
    Public Shared Property ActivationKey() As String = ""
    ' One demo flag: RemoteClass.XBRL's, which Frm_Splash sets.
    Public Shared Property IsDemo() As Boolean
        Get
            Return RemoteClass.XBRL.IsDemo
        End Get
        Set(ByVal value As Boolean)
            RemoteClass.XBRL.IsDemo = value
        End Set
    End Property
    Public Shared Property ServerName() As String = ""
    ''' <summary>
    ''' The three Int16 limits all start at -1, not zero.
    ''' </summary>
    Public Shared Property MaxCompaniesAllowed() As Int16 = -1
    Public Shared Property MaxYearAllowed() As Int16 = -1
    Public Shared Property YearEnding() As Int16 = -1
End Class
