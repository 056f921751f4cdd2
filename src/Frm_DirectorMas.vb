<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_DirectorMas
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods of this class bind to each control's events through Handles
    ''' clauses, and lets other code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnPreeFill As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so any handler for that event must
    ''' not touch the controls declared here directly.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' LstDetail takes its columns from the seventeen ColumnHeader fields below; their declaration
    ''' order, starting 6, 5, 1, does not fix the order in which they appear on screen.
    ''' </summary>
    Friend WithEvents LstDetail As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text inputs use WebControl.WebTextBox rather than the standard TextBox, so their
    ''' behaviour depends on that control library.
    ''' </summary>
    Friend WithEvents txt_Pan As WebControl.WebTextBox
    Friend WithEvents txt_Passport As WebControl.WebTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Email As WebControl.WebTextBox
    Friend WithEvents txt_Phone As WebControl.WebTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_AddLine1 As WebControl.WebTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_AddLine2 As WebControl.WebTextBox
    Friend WithEvents txt_PinCode As WebControl.WebTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_City As WebControl.WebTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_District As WebControl.WebTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_Din As WebControl.WebTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A DateTimePicker always holds a date, so Dtp_Dob never gives an empty date of birth unless
    ''' the picker's checkbox mode is used.
    ''' </summary>
    Friend WithEvents Dtp_Dob As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmb_Gender is a standard ComboBox, while country, state and designation use
    ''' WebControl.WebCombo.
    ''' </summary>
    Friend WithEvents cmb_Gender As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_LName As WebControl.WebTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_MName As WebControl.WebTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As WebControl.WebTextBox
    Friend WithEvents cmb_country As WebControl.WebCombo
    Friend WithEvents cmb_state As WebControl.WebCombo
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmb_designation As WebControl.WebCombo

    ''' <summary>
    ''' DirID is zero until something assigns it.
    ''' </summary>
    Public DirID As Integer
    ''' <summary>
    ''' Status starts False and is public, so code outside the form can read or set it.
    ''' </summary>
    Public Status As Boolean = False
    ''' <summary>
    ''' din_exist starts False; as a public field, its value may be set by code outside this class
    ''' as well as inside it.
    ''' </summary>
    Public din_exist As Boolean = False
    ''' <summary>
    ''' result starts False and is public like Status, so callers can read it after the form closes.
    ''' </summary>
    Public result As Boolean = False
    Dim DBName As String = ""
    ''' <summary>
    ''' statecode is declared without New, so it stays Nothing until assigned, and any lookup before
    ''' then throws NullReferenceException.
    ''' </summary>
    Dim statecode As Hashtable

    ''' <summary>
    ''' Every control field above stays Nothing until InitializeComponent runs, so any setup that
    ''' touches controls must follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not during
        ' finalization, and is skipped when the form never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the window handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
