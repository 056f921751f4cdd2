''' <summary>
''' Holds one shared reference per window so any module can reach it; each starts as Nothing until
''' some code assigns it, and the print module reads rounding through obj_frm_TagNotes and replaces
''' obj_frm_Report.
''' </summary>
Module mdl_GlobalObjects
    Public obj_Frm_AddOrReplace As Frm_AddOrReplace
    Public obj_Frm_Splash As Frm_Splash
    Public obj_frm_main As frm_Main
    Public Obj_Frm_CompanyMaster As Frm_CompanyMas
    Public Obj_Frm_AuditMas As Frm_AuditMaster
    Public Obj_Frm_DirectorMas As Frm_DirectorMas
    ''' <summary>
    ''' Must refer to a live window before a financial statement is printed, since the rounding
    ''' level is read through it.
    ''' </summary>
    Public obj_frm_TagNotes As frm_TagNotes
    Public obj_Frm_Property As Frm_Property
    Public obj_Frm_Opacity As Frm_Opacity
    Public obj_frm_NewTagging1 As frm_NewTagging1
    Public Obj_frm_ScheduleNo As frm_ScheduleNo
    Public Obj_frm_FixedAssetsExcel As frm_FixedAssetsExcel
    Public Obj_frm_FixedAssetsExcel2 As frm_FixedAssetsExcel2
    ''' <summary>
    ''' Points at the most recently opened report window; earlier ones are no longer referenced
    ''' here.
    ''' </summary>
    Public obj_frm_Report As frm_Report
    Public obj_Filltouple As frm_FillTouple
    Public obj_frm_DirectorTuple As frm_DirectorTuple
    Public Obj_frm_GenerateXML As frm_GenerateXML
    Public frmCal As frmCalculator1
    Public obj_frm_delcomp As Frm_DelCompany
    Public obj_frm_confirmpwd As Frm_ConfirmPWD
    Public obj_Frm_TagMapNodes As Frm_TagMapNodes
    Public obj_frm_Note As Frm_TagMapNodes
    Public obj_frm_ShowCt As frm_ShowCtlr
    Public obj_Login As login
    Public obj_CompBackup As frm_CompBackup
    Public obj_Frm_AddFootNote As frm_AddFootNote
    Public obj_Frm_Designationmas As Frm_Designationmas
    Public obj_Frm_ProxySettings As Frm_ProxySettings
    Public obj_frm_auditor As frm_auditor
    Public obj_Frm_OtherSettings As Frm_OtherSettings
    Public Obj_frm_ImportXML As frm_ImportXML
End Module
