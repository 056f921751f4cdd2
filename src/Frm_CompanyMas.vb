Imports WebControl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts False on every new instance; being Public, code that opens the form can read it
    ''' afterwards, and nothing in this class changes it.
    ''' </summary>
    Public result As Boolean = False
    ''' <summary>
    ''' Starts as Nothing and no member of this class assigns it, so any code that reads it must
    ''' allow for Nothing.
    ''' </summary>
    Private DS_Comp As DataSet
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so comparing or joining it needs no null
    ''' check.
    ''' </summary>
    Private DBName As String = ""

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtn_SCno As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn_SCyes As System.Windows.Forms.RadioButton
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmb_comptype As WebControl.WebCombo
    ''' <summary>
    ''' Check boxes such as this one and che_SubsidiaryAvail are independent on/off values, unlike
    ''' the radio pairs.
    ''' </summary>
    Friend WithEvents Chk_YrOfOp As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_displayname As WebControl.WebTextBox

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent creates it, so any setup added
    ''' to this constructor must follow that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when called through Dispose rather than from the finalizer, the
        ' only time managed objects may be released; components is Nothing when the form owns no
        ' such components, hence the guard.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, whatever the branch above did, so the base Form still releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
