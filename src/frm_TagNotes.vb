Imports System.Data.OleDb
Imports QUATANO.ModGeneral
Imports AdvancedDataGridView
Imports QUATANO.CommonFunction

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFootNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Export As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents btn_help As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents RemoveFootNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_Reconcile As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem

#Region " Variable Declation "
    ''' <summary>
    ''' Nothing in the Dispose override below refers to this connection, and it is not part of the
    ''' components container.
    ''' </summary>
    Dim conn As OleDb.OleDbConnection
    Dim cmd As OleDbCommand
    Dim da As OleDbDataAdapter
    ''' <summary>
    ''' This list is created when the form is constructed, so it is never Nothing at first; as an
    ''' ArrayList it holds untyped Object items that must be cast when read back.
    ''' </summary>
    Dim ViewedCell As New ArrayList
    ''' <summary>
    ''' The public data fields below start as Nothing and stay so until some code assigns them, so
    ''' readers must check for Nothing before using Rows or Tables.
    ''' </summary>
    Public ds As DataSet
    Dim dtAuto As DataTable
    Dim dtCompData As DataTable
    Public dt As DataTable
    Public Prevdt As DataTable
    Public PrevDataTable As DataTable
    Public CurDataTable As DataTable
    Dim Success As Integer = 0
    Public AfRw As Integer = 0
    Public AfCl As Integer = 0
    Public LabelCol As Integer = 0
    ''' <summary>
    ''' This counter starts at 1 while the other integer state fields start at 0.
    ''' </summary>
    Dim ClickCount As Integer = 1
    Public AutoFill As Boolean = False
    Private constr1 As String = ""
    ''' <summary>
    ''' This flag starts as True while the public AutoFill flag starts as False, so the two begin in
    ''' opposite states.
    ''' </summary>
    Private AutoFillEnabled As Boolean = True
    Public DtDel As DataTable
    Public PrevDtDel As DataTable
    ''' <summary>
    ''' Only declared, not created, so the table is Nothing until a New Hashtable is assigned;
    ''' calling Add or reading an item before then throws a NullReferenceException.
    ''' </summary>
    Dim HT As Hashtable
    ''' <summary>
    ''' Holds a reference to a row of a tree grid, so it becomes stale if that grid's nodes are
    ''' cleared and rebuilt.
    ''' </summary>
    Dim FocusedNode As TreeGridNode
    Public SchNo As String = ""
    Dim Cell1 As String = ""
    Dim Cell2 As String = ""
    Dim Cell3 As String = ""
    Dim Cell4 As String = ""
    Public ChkFlag As Boolean = False
    Dim LoadTree As Boolean = False
    ''' <summary>
    ''' Starts at 0 and keeps that value until assigned.
    ''' </summary>
    Public LvlOfRounding As Integer = 0
    Public MoveFocusToNode As Integer = 0
    Public DefaultSheet As String = ""
    ''' <summary>
    ''' Made with the parameterless constructor, so it is not added to the components container and
    ''' the Dispose override below does not release it.
    ''' </summary>
    Private _ToolTip As New System.Windows.Forms.ToolTip()
    Public footnte As String = ""
    Dim chk As Integer = 0
    Dim chkflg As Integer = 0
    Dim menuX As Integer = 0
    Dim menuY As Integer = 0
    Public chkflgforupdate As Boolean = False

#End Region

    ''' <summary>
    ''' Field initializers such as the ArrayList and ToolTip run before this body, and
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization, so managed
        ' components are released only then; the Nothing check skips the call when no container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the form still disposes
        ' its child controls and releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
