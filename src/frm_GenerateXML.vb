Imports System.Data.OleDb
Imports AdvancedDataGridView
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Collections
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These designer fields are declared WithEvents, so any handler with a Handles clause attaches
    ''' when InitializeComponent assigns the control; until the constructor has run, every one of
    ''' them is Nothing.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Column1 is a TreeGridColumn, which lets rows nest as parent and child nodes, while Column2
    ''' to Column5 are plain text columns shown beside each node.
    ''' </summary>
    Friend WithEvents Trv_cal As AdvancedDataGridView.TreeGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Work run by a BackgroundWorker runs off the UI thread, so it must reach controls such as
    ''' Trv_cal only through the worker's progress and completion events, which are raised back on
    ''' the UI thread.
    ''' </summary>
    Friend WithEvents bgw_FillTree As System.ComponentModel.BackgroundWorker
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Srn1 As WebControl.WebTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Column1 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txt_period As WebControl.WebTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' The OLE DB objects are form-level fields, so every method of this class shares one
    ''' connection, command, adapter and DataSet; each starts as Nothing.
    ''' </summary>
    Dim conn As OleDbConnection
    Dim cmd As OleDbCommand
    Dim da As OleDbDataAdapter
    Dim ds As DataSet
    ''' <summary>
    ''' One Dim declares three DataTable fields at once, and all three start as Nothing.
    ''' </summary>
    Dim dtAuto, dt, Prevdt As DataTable
    Dim Success As Integer = 0
    Dim constr1 As String = ""
    Dim LoadTree As Boolean = False
    ''' <summary>
    ''' DtDel and PrevDtDel are Public, so other forms can read or replace them; they stay Nothing
    ''' until something assigns them.
    ''' </summary>
    Public DtDel As DataTable
    Public PrevDtDel As DataTable

    ''' <summary>
    ''' The identity fields start as empty strings rather than Nothing, so concatenation and length
    ''' checks on them work before any value is filled in.
    ''' </summary>
    Public NameOfCompany As String = ""
    Public CorporateIdentityNumber As String = ""
    Public PermanentAccountNumberOfEntity As String = ""
    Public AddressOfRegisteredOfficeOfCompany As String = ""

    'As per 09 Jan 2011 New changes --------------------------------
    Public NatureOfReportStandaloneConsolidated As String = ""
    Public ContentOfReport As String = ""
    Public DescriptionOfPresentationCurrency As String = ""
    ''' <summary>
    ''' The rounding level is a number rather than text and starts at 0.
    ''' </summary>
    Public LevelOfRoundingUsedInFinancialStatements As Integer = 0

    ''' <summary>
    ''' The four statement-type fields start with fixed text, so a report built without changing
    ''' them uses these defaults.
    ''' </summary>
    Public TypeOfIndustry As String = "Commercial and Industrial"
    Public TypeOfBalanceSheet As String = "Sources and Application of Funds [Vertical Format]"
    Public TypeOfCashFlowStatement As String = "Indirect Method"
    Public TypeOfIncomeStatement As String = "Main"

    ''' <summary>
    ''' CheckDt is Public and HT is private; both Hashtables remain Nothing until they are created.
    ''' </summary>
    Public CheckDt As Hashtable
    Dim HT As Hashtable
    Dim FocusedNode As TreeGridNode
    Public dtRec As DataTable
    ''' <summary>
    ''' The ArrayList is untyped, so items read from it come back as Object and must be cast.
    ''' </summary>
    Dim arrrlst As ArrayList

    ''' <summary>
    ''' InitializeComponent must run first, because it creates every designer control that the rest
    ''' of the form uses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer creates components only when the form has components that need disposing,
        ' so the Nothing check is required; when disposing is False the call comes from
        ' finalization, and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own handle and child controls are released
        ' whichever branch was taken above.
        MyBase.Dispose(disposing)
    End Sub

End Class
