Imports System.Data.OleDb
Imports QUATANO.WebControl
Imports ConstructionControl.CtrlAdressBar
Imports BRLProcessing.Xml_processing
Imports AdvancedDataGridView
Imports ClsCompany
Imports EDocument
Imports Microsoft.ConsultingServices.HtmlEditor
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' All controls are declared WithEvents, so handlers bound with Handles clauses follow the
    ''' field: assigning a new instance unhooks the old one's events and hooks the new one's.
    ''' </summary>
    Friend WithEvents cms1_OpenBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cms4_RemoveSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_AddNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_RemoveNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_OpenBal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_AddSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Tree grid whose rows are TreeGridNode objects; Column1, a TreeGridColumn, is the column that
    ''' draws the expand and collapse glyphs.
    ''' </summary>
    Friend WithEvents trv_Cal As AdvancedDataGridView.TreeGridView
    Friend WithEvents WebCombo1 As WebControl.WebCombo
    Friend WithEvents txt_Html As Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents HtmlEditorControl1 As Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
    ''' <summary>
    ''' DoWork of a BackgroundWorker runs on a pool thread, so it must not touch trv_Cal or other
    ''' controls directly; ProgressChanged and RunWorkerCompleted come back on the UI thread when
    ''' the worker is started from it.
    ''' </summary>
    Friend WithEvents bkw_FillTree As System.ComponentModel.BackgroundWorker
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_CreateFiles As System.Windows.Forms.Button
    Friend WithEvents btn_LoadData As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents Btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Act As System.Windows.Forms.Button
    Friend WithEvents ExpandNodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Connection, command and adapter are form-level, so one instance can be reused by any member
    ''' of this partial class; each starts as Nothing.
    ''' </summary>
    Dim conn As OleDbConnection
    Dim cmd As OleDbCommand
    Dim da As OleDbDataAdapter
    ''' <summary>
    ''' Only ViewedCell is created here; the DataSet and DataTable fields below start as Nothing, so
    ''' readers must check them before use.
    ''' </summary>
    Dim ViewedCell As New ArrayList
    Public ds As DataSet
    ''' <summary>
    ''' One As clause types all three names as DataTable.
    ''' </summary>
    Dim dtAuto, dt, Prevdt As DataTable
    Dim Success As Integer = 0
    Public AfRw As Integer = 0
    Public AfCl As Integer = 0
    Public LabelCol As Integer = 0
    Dim ClickCount As Integer = 1
    Public AutoFill As Boolean = False
    Dim constr1 As String = ""
    Private AutoFillEnabled As Boolean = True

    Public DtDel As DataTable
    Public PrevDtDel As DataTable
    ''' <summary>
    ''' Hashtable lookups return Object and give Nothing for a missing key, so values need a cast
    ''' and a Nothing check.
    ''' </summary>
    Dim HT As Hashtable

    Dim FocusedNode As TreeGridNode

    Public SchNo As String = ""
    Dim Cell1 As String = ""
    Dim Cell2 As String = ""
    Dim Cell3 As String = ""
    Dim Cell4 As String = ""
    Dim LoadTree As Boolean = False
    Dim obj_Filltouple As frm_FillTouple
    ''' <summary>
    ''' Shared, so both strings are one copy for every instance of this form and keep their values
    ''' after a form is closed.
    ''' </summary>
    Public Shared Value_frmCtrl, Value_frmCtrlPrv As String
    Public MoveFocusToNode As Integer = False
    ''' <summary>
    ''' Starts at -1, an index no grid row has, so it can stand for no selection.
    ''' </summary>
    Private SelectedRowIndex As Integer = -1
    Private OldValue As String
    Private menuX As Integer = 0
    Private menuY As Integer = 0

    ''' <summary>
    ''' Left as Nothing until code creates it with New; appending before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim StrHtml As StringBuilder

    ''' <summary>
    ''' InitializeComponent builds and lays out every control above, so nothing may touch them
    ''' before it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only from an explicit Dispose call; from the finalizer, managed
        ' objects are left alone. components is Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the form's child controls and window handle, so it runs after
        ' components are freed.
        MyBase.Dispose(disposing)
    End Sub
End Class
