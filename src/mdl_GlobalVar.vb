Imports AdvancedDataGridView
Imports System.Windows.Forms
''' <summary>
''' Holds the tool's shared state as public module fields, with no methods, so any form can read or
''' change them in any order. Fields with initializers get their values when the module is first
''' used, so both connection strings and DbFullPathName take Application.StartupPath at that moment.
''' Reference fields without New start as Nothing until other code assigns them.
''' </summary>
Module mdl_GlobalVar

    Public mdl_trv_Calculation As TreeGridView
    Public obj_frm_wait As frm_wait
    Public al_ParticularsList As ArrayList
    Public dt_Particulars As DataTable
    Public Gbl_TreeGridNode As TreeGridNode

    Public Global_MaxVer As Integer = 1
    Public Global_MinVer As Integer = 0

    Public ht_Country As Hashtable
    Public lOGINflag As Boolean = False

    ''' <summary>
    ''' New and old database versions both start at 1.0, so they compare equal until one is set.
    ''' </summary>
    Public Global_DatabaseVer_new As Double = 1.0
    Public Global_DatabaseVer_old As Double = 1.0

    Public IsActivate_2011 As Boolean = False

    Public Glb_CDKey As String = ""

    ''' <summary>
    ''' Ends at the Database folder with a trailing backslash, so a database file name must be
    ''' appended before opening.
    ''' </summary>
    Public ConnSTR As String = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & Application.StartupPath & "\Database\"
    Public ConnSTRDemo As String = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & Application.StartupPath & "\Database\"

    Public GlobalComp_update As Boolean = False
    Public AddOrReplace As Integer = 0
    Public Global_Theme As FormResizer.ThemeType = FormResizer.ThemeType.Default

    Public Global_Comp As String = ""

    Public Global_CompName As String = ""
    ''' <summary>
    ''' Same folder as the connection strings but without a trailing backslash.
    ''' </summary>
    Public DbFullPathName As String = Application.StartupPath & "\Database"

    Public Global_CompId As Integer = 0

    Public Theme_Automation As New Theme
    Public Glb_pub_THEME_NAME_int As Integer = Theme.ThemeOptions.NewCustom


    Public loginType As Boolean = False
    Public Property IsDemo As Boolean
        Get
            Return XBRL.IsDemo
        End Get
        Set(ByVal value As Boolean)
            XBRL.IsDemo = value
        End Set
    End Property
    Public errorMessage As String = ""
    Public isParticularsFetched As Boolean = False

    Public ParticularCode As String = ""
    Public ParticularDetails As String = ""
    Public IsParticularSelected As Boolean = False

    Public Gbl_TotalRunningTym As String = ""
    Public Gbl_startTime As String = ""


    ''' <summary>
    ''' Years are kept as strings, not numbers.
    ''' </summary>
    Public Gbl_CurrentYear As String = "2011"
    Public Gbl_PreviousYear As String = "2010"

    Public pannel1 As Integer = 0
    Public pannel2 As Integer = 0
    Public pannel3 As Integer = 0

    Public mdl_Decimal As Integer = 0
    Public mdl_Precision As Integer = 0

    ''' <summary>
    ''' Separate from Global_CompId and of a different type, so setting one never updates the other.
    ''' </summary>
    Public glb_compid As Double = 0
    Public glb_delcompid As Double = 0
    Public glb_newcomp As Boolean = False
    Public glb_Version As String = ""

    Public Glb_Updte As Boolean = False

    Public mdl_Lvl_of_rounding As Integer = 0
    ''' <summary>
    ''' These start at -1 while rounding and HTML type start at 0, so the unset value differs
    ''' between them.
    ''' </summary>
    Public mdl_CurrencyType As Integer = -1
    Public mdl_ShareType As Integer = -1
    Public mdl_FAType As Integer = -1
    Public mdl_InstanceType As Integer = -1
    Public mdl_HtmlType As Integer = 0
    Public mdl_NoOfRows As Integer = 0
    Public mdl_natue As String = ""
    Public mdl_TypeOfCashFlow As String = ""
End Module
