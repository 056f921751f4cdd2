<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_TagMapNodes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public resources As System.ComponentModel.ComponentResourceManager
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_TagMapNodes))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim CBalloonToolTip2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Me.GoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveLinkageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddFootNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviousYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveLinkedScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeSignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_Print = New System.Windows.Forms.Button
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.btn_Close = New System.Windows.Forms.Button
        Me.btn_Export = New System.Windows.Forms.Button
        Me.TreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveLinkedScheduleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_AddSch = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PropertiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToScheduleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GoToParentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_RemoveSch = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_CreateFiles = New System.Windows.Forms.Button
        Me.WebTextBox1 = New WebControl.WebTextBox
        Me.WebCombo2 = New WebControl.WebCombo
        Me.WebTextBox2 = New WebControl.WebTextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.trv_Cal = New AdvancedDataGridView.TreeGridView
        Me.Column1 = New AdvancedDataGridView.TreeGridColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clm_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trv_Calculation = New AdvancedDataGridView.TreeGridView
        Me.Column6 = New AdvancedDataGridView.TreeGridColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btn_Search = New System.Windows.Forms.Button
        Me.Cmb_SelectYear = New WebControl.WebCombo
        Me.btn_Act = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.AxSpreadsheet2 = New AxOWC11.AxSpreadsheet
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_Load = New System.Windows.Forms.Button
        Me.trv = New AdvancedDataGridView.TreeGridColumn
        Me.clm_PreAmnt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clm_CurrAmnt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clm_Schedule = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.AxSpreadsheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GoToolStripMenuItem
        '
        Me.GoToolStripMenuItem.Name = "GoToolStripMenuItem"
        Me.GoToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.GoToolStripMenuItem.Text = "Go To Parent"
        '
        'GoToScheduleToolStripMenuItem
        '
        Me.GoToScheduleToolStripMenuItem.Name = "GoToScheduleToolStripMenuItem"
        Me.GoToScheduleToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToScheduleToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.GoToScheduleToolStripMenuItem.Text = "Go To Schedule"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.ShortcutKeyDisplayString = "F6"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'RemoveLinkageToolStripMenuItem
        '
        Me.RemoveLinkageToolStripMenuItem.Name = "RemoveLinkageToolStripMenuItem"
        Me.RemoveLinkageToolStripMenuItem.ShortcutKeyDisplayString = "Del"
        Me.RemoveLinkageToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RemoveLinkageToolStripMenuItem.Text = "Remove Linkage"
        '
        'AddFootNoteToolStripMenuItem
        '
        Me.AddFootNoteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentYearToolStripMenuItem, Me.PreviousYearToolStripMenuItem})
        Me.AddFootNoteToolStripMenuItem.Name = "AddFootNoteToolStripMenuItem"
        Me.AddFootNoteToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AddFootNoteToolStripMenuItem.Text = "Add Foot Note "
        '
        'CurrentYearToolStripMenuItem
        '
        Me.CurrentYearToolStripMenuItem.Name = "CurrentYearToolStripMenuItem"
        Me.CurrentYearToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CurrentYearToolStripMenuItem.Text = "Current Year"
        '
        'PreviousYearToolStripMenuItem
        '
        Me.PreviousYearToolStripMenuItem.Name = "PreviousYearToolStripMenuItem"
        Me.PreviousYearToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PreviousYearToolStripMenuItem.Text = "Previous Year"
        '
        'RemoveLinkedScheduleToolStripMenuItem
        '
        Me.RemoveLinkedScheduleToolStripMenuItem.Name = "RemoveLinkedScheduleToolStripMenuItem"
        Me.RemoveLinkedScheduleToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RemoveLinkedScheduleToolStripMenuItem.Text = "Remove Linked Schedule"
        '
        'ChangeSignToolStripMenuItem
        '
        Me.ChangeSignToolStripMenuItem.Name = "ChangeSignToolStripMenuItem"
        Me.ChangeSignToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl -"
        Me.ChangeSignToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeSignToolStripMenuItem.Text = "Change Sign"
        '
        'btn_Print
        '
        Me.btn_Print.Location = New System.Drawing.Point(429, 3)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(72, 34)
        Me.btn_Print.TabIndex = 2
        Me.btn_Print.Text = "Print"
        Me.btn_Print.UseVisualStyleBackColor = True
        Me.btn_Print.Visible = False
        '
        'lbl_Message
        '
        Me.lbl_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Message.Location = New System.Drawing.Point(-240, 0)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(663, 23)
        Me.lbl_Message.TabIndex = 1
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(821, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(63, 34)
        Me.btn_Close.TabIndex = 10
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_Export
        '
        Me.btn_Export.Location = New System.Drawing.Point(752, 3)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(63, 34)
        Me.btn_Export.TabIndex = 10
        Me.btn_Export.Text = "Export To Excel"
        Me.btn_Export.UseVisualStyleBackColor = True
        Me.btn_Export.Visible = False
        '
        'TreeToolStripMenuItem
        '
        Me.TreeToolStripMenuItem.Name = "TreeToolStripMenuItem"
        Me.TreeToolStripMenuItem.ShortcutKeyDisplayString = "F5"
        Me.TreeToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TreeToolStripMenuItem.Text = "Go to Linked Cell"
        '
        'AddScheduleToolStripMenuItem
        '
        Me.AddScheduleToolStripMenuItem.Name = "AddScheduleToolStripMenuItem"
        Me.AddScheduleToolStripMenuItem.ShortcutKeyDisplayString = "F4"
        Me.AddScheduleToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AddScheduleToolStripMenuItem.Text = "Add Schedule"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddScheduleToolStripMenuItem, Me.TreeToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.GoToScheduleToolStripMenuItem, Me.GoToolStripMenuItem, Me.RemoveLinkageToolStripMenuItem, Me.ChangeSignToolStripMenuItem, Me.RemoveLinkedScheduleToolStripMenuItem, Me.AddFootNoteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(204, 202)
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ExpandAllToolStripMenuItem.Text = "Expand All"
        '
        'RemoveLinkedScheduleToolStripMenuItem1
        '
        Me.RemoveLinkedScheduleToolStripMenuItem1.Name = "RemoveLinkedScheduleToolStripMenuItem1"
        Me.RemoveLinkedScheduleToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.RemoveLinkedScheduleToolStripMenuItem1.Text = "Remove Linked Schedule"
        '
        'cms4_AddSch
        '
        Me.cms4_AddSch.Name = "cms4_AddSch"
        Me.cms4_AddSch.ShortcutKeyDisplayString = "F4"
        Me.cms4_AddSch.Size = New System.Drawing.Size(203, 22)
        Me.cms4_AddSch.Text = "Add Schedule"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cms4_AddSch, Me.PropertiesToolStripMenuItem1, Me.GoToScheduleToolStripMenuItem1, Me.GoToParentToolStripMenuItem, Me.cms4_RemoveSch, Me.RemoveLinkedScheduleToolStripMenuItem1, Me.ExpandAllToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(204, 158)
        '
        'PropertiesToolStripMenuItem1
        '
        Me.PropertiesToolStripMenuItem1.Name = "PropertiesToolStripMenuItem1"
        Me.PropertiesToolStripMenuItem1.ShortcutKeyDisplayString = "F6"
        Me.PropertiesToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.PropertiesToolStripMenuItem1.Text = "Properties"
        '
        'GoToScheduleToolStripMenuItem1
        '
        Me.GoToScheduleToolStripMenuItem1.Name = "GoToScheduleToolStripMenuItem1"
        Me.GoToScheduleToolStripMenuItem1.ShortcutKeyDisplayString = "F7"
        Me.GoToScheduleToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.GoToScheduleToolStripMenuItem1.Text = "Go to Schedule"
        '
        'GoToParentToolStripMenuItem
        '
        Me.GoToParentToolStripMenuItem.Name = "GoToParentToolStripMenuItem"
        Me.GoToParentToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToParentToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.GoToParentToolStripMenuItem.Text = "Go To Parent"
        '
        'cms4_RemoveSch
        '
        Me.cms4_RemoveSch.Name = "cms4_RemoveSch"
        Me.cms4_RemoveSch.Size = New System.Drawing.Size(203, 22)
        Me.cms4_RemoveSch.Text = "Remove Schedule"
        '
        'btn_CreateFiles
        '
        Me.btn_CreateFiles.Location = New System.Drawing.Point(507, 3)
        Me.btn_CreateFiles.Name = "btn_CreateFiles"
        Me.btn_CreateFiles.Size = New System.Drawing.Size(17, 34)
        Me.btn_CreateFiles.TabIndex = 2
        Me.btn_CreateFiles.Text = "Create Files"
        Me.btn_CreateFiles.UseVisualStyleBackColor = True
        Me.btn_CreateFiles.Visible = False
        '
        'WebTextBox1
        '
        Me.WebTextBox1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AUTOFORMAT_NON
        Me.WebTextBox1.BackColor = System.Drawing.Color.White
        Me.WebTextBox1.Backcolor1 = System.Drawing.Color.White
        Me.WebTextBox1.ConnectToListView = False
        Me.WebTextBox1.CustomInputTypeString = Nothing
        Me.WebTextBox1.EnterColor = System.Drawing.Color.White
        Me.WebTextBox1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.WebTextBox1.EnterForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.HelpString = ""
        Me.WebTextBox1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.INPUTTYPE_ALPHANUMERIC
        Me.WebTextBox1.IsValidated = True
        Me.WebTextBox1.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ListView = Nothing
        Me.WebTextBox1.Location = New System.Drawing.Point(297, 7)
        Me.WebTextBox1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox1.MandatoryField = False
        Me.WebTextBox1.Max = 999999999999.0R
        Me.WebTextBox1.Min = -999999999999.0R
        Me.WebTextBox1.Name = "WebTextBox1"
        Me.WebTextBox1.OnEnterBackMoveFocus = True
        Me.WebTextBox1.OnLeftRightMoveFocus = True
        Me.WebTextBox1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.PRECISION_NONE
        Me.WebTextBox1.RegularExpression = Nothing
        Me.WebTextBox1.RegularExpressionErrorMessage = Nothing
        Me.WebTextBox1.SearchColumnIndex = 0
        Me.WebTextBox1.ShowHelp = False
        Me.WebTextBox1.ShowMessage = False
        Me.WebTextBox1.Size = New System.Drawing.Size(153, 20)
        Me.WebTextBox1.TabIndex = 2
        Me.WebTextBox1.Text = "Search Element"
        '
        'WebCombo2
        '
        Me.WebCombo2.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = CType(0, Long)
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = CType(0, Long)
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.TTI_NONE
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum.TTS_BALLOON
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.WebCombo2.BaloonToolTip = CBalloonToolTip1
        Me.WebCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WebCombo2.Enabled = False
        Me.WebCombo2.EnterColor = System.Drawing.Color.Lavender
        Me.WebCombo2.EnterForeColor = System.Drawing.Color.Black
        Me.WebCombo2.ForeColor = System.Drawing.Color.Black
        Me.WebCombo2.FormattingEnabled = True
        Me.WebCombo2.Items.AddRange(New Object() {"Balance Sheet", "Income Statement", "Cash Flow"})
        Me.WebCombo2.LeaveColor = System.Drawing.Color.White
        Me.WebCombo2.LeaveForeColor = System.Drawing.Color.Black
        Me.WebCombo2.Location = New System.Drawing.Point(21, 6)
        Me.WebCombo2.Name = "WebCombo2"
        Me.WebCombo2.Size = New System.Drawing.Size(203, 21)
        Me.WebCombo2.TabIndex = 0
        '
        'WebTextBox2
        '
        Me.WebTextBox2.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AUTOFORMAT_NON
        Me.WebTextBox2.BackColor = System.Drawing.Color.White
        Me.WebTextBox2.Backcolor1 = System.Drawing.Color.White
        Me.WebTextBox2.ConnectToListView = False
        Me.WebTextBox2.CustomInputTypeString = Nothing
        Me.WebTextBox2.EnterColor = System.Drawing.Color.White
        Me.WebTextBox2.EnterFocusColor = System.Drawing.Color.Lavender
        Me.WebTextBox2.EnterForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.ForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.HelpString = ""
        Me.WebTextBox2.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.INPUTTYPE_ALPHANUMERIC
        Me.WebTextBox2.IsValidated = True
        Me.WebTextBox2.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox2.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox2.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.ListView = Nothing
        Me.WebTextBox2.Location = New System.Drawing.Point(297, 7)
        Me.WebTextBox2.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox2.MandatoryField = False
        Me.WebTextBox2.Max = 999999999999.0R
        Me.WebTextBox2.Min = -999999999999.0R
        Me.WebTextBox2.Name = "WebTextBox2"
        Me.WebTextBox2.OnEnterBackMoveFocus = True
        Me.WebTextBox2.OnLeftRightMoveFocus = True
        Me.WebTextBox2.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.PRECISION_NONE
        Me.WebTextBox2.RegularExpression = Nothing
        Me.WebTextBox2.RegularExpressionErrorMessage = Nothing
        Me.WebTextBox2.SearchColumnIndex = 0
        Me.WebTextBox2.ShowHelp = False
        Me.WebTextBox2.ShowMessage = False
        Me.WebTextBox2.Size = New System.Drawing.Size(153, 20)
        Me.WebTextBox2.TabIndex = 2
        Me.WebTextBox2.Text = "Search Element"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(487, 477)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.trv_Cal)
        Me.TabPage1.Controls.Add(Me.trv_Calculation)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(479, 451)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Presentation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'trv_Cal
        '
        Me.trv_Cal.AllowUserToAddRows = False
        Me.trv_Cal.AllowUserToDeleteRows = False
        Me.trv_Cal.ChangeEscape = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Cal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.trv_Cal.ColumnHeadersHeight = 40
        Me.trv_Cal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.clm_Name})
        Me.trv_Cal.DataColumns = Nothing
        Me.trv_Cal.DataColumnsTable = Nothing
        Me.trv_Cal.DataConnection = Nothing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Cal.DefaultCellStyle = DataGridViewCellStyle2
        Me.trv_Cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trv_Cal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Cal.ImageList = Me.ImageList1
        Me.trv_Cal.Location = New System.Drawing.Point(3, 3)
        Me.trv_Cal.MultiSelect = False
        Me.trv_Cal.Name = "trv_Cal"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Cal.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.trv_Cal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.trv_Cal.Size = New System.Drawing.Size(473, 445)
        Me.trv_Cal.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.DefaultNodeImage = Nothing
        Me.Column1.HeaderText = "Tag"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 250
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "Schedule"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 58
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "Current Year"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column4.HeaderText = "Previous Year"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "Preferred Label"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clm_Name
        '
        Me.clm_Name.HeaderText = "OriginalName"
        Me.clm_Name.Name = "clm_Name"
        Me.clm_Name.ReadOnly = True
        Me.clm_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clm_Name.Visible = False
        Me.clm_Name.Width = 5
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "blank.png")
        Me.ImageList1.Images.SetKeyName(1, "G_A1.png")
        Me.ImageList1.Images.SetKeyName(2, "Green_E1.png")
        Me.ImageList1.Images.SetKeyName(3, "Y_T1.png")
        '
        'trv_Calculation
        '
        Me.trv_Calculation.AllowUserToAddRows = False
        Me.trv_Calculation.AllowUserToDeleteRows = False
        Me.trv_Calculation.ChangeEscape = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.trv_Calculation.ColumnHeadersHeight = 40
        Me.trv_Calculation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.trv_Calculation.DataColumns = Nothing
        Me.trv_Calculation.DataColumnsTable = Nothing
        Me.trv_Calculation.DataConnection = Nothing
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Calculation.DefaultCellStyle = DataGridViewCellStyle8
        Me.trv_Calculation.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Calculation.ImageList = Me.ImageList1
        Me.trv_Calculation.Location = New System.Drawing.Point(178, 66)
        Me.trv_Calculation.MultiSelect = False
        Me.trv_Calculation.Name = "trv_Calculation"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.trv_Calculation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.trv_Calculation.Size = New System.Drawing.Size(133, 29)
        Me.trv_Calculation.TabIndex = 1
        '
        'Column6
        '
        Me.Column6.DefaultNodeImage = Nothing
        Me.Column6.HeaderText = "Tag"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.HeaderText = "Schedule"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column8
        '
        Me.Column8.HeaderText = "Current Year"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column9
        '
        Me.Column9.HeaderText = "Previous Year"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column10
        '
        Me.Column10.HeaderText = "Preferred Label"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column11
        '
        Me.Column11.HeaderText = "Original Name"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(456, 7)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(90, 20)
        Me.btn_Search.TabIndex = 3
        Me.btn_Search.Text = "Search"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'Cmb_SelectYear
        '
        Me.Cmb_SelectYear.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Cmb_SelectYear.BackColor = System.Drawing.Color.White
        CBalloonToolTip2.BackColor = CType(0, Long)
        CBalloonToolTip2.Centered = False
        CBalloonToolTip2.DelayTime = 500
        CBalloonToolTip2.ForeColor = CType(0, Long)
        CBalloonToolTip2.Icon = WebControl.CBalloonToolTip.ttIconType.TTI_NONE
        CBalloonToolTip2.PopupOnDemand = False
        CBalloonToolTip2.Style = WebControl.CBalloonToolTip.ttStyleEnum.TTS_BALLOON
        CBalloonToolTip2.TipFont = Nothing
        CBalloonToolTip2.TipText = Nothing
        CBalloonToolTip2.Title = Nothing
        CBalloonToolTip2.VisibleTime = 5000
        Me.Cmb_SelectYear.BaloonToolTip = CBalloonToolTip2
        Me.Cmb_SelectYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_SelectYear.EnterColor = System.Drawing.Color.Lavender
        Me.Cmb_SelectYear.EnterForeColor = System.Drawing.Color.Black
        Me.Cmb_SelectYear.ForeColor = System.Drawing.Color.Black
        Me.Cmb_SelectYear.FormattingEnabled = True
        Me.Cmb_SelectYear.Items.AddRange(New Object() {"Current Year", "Previous Year"})
        Me.Cmb_SelectYear.LeaveColor = System.Drawing.Color.White
        Me.Cmb_SelectYear.LeaveForeColor = System.Drawing.Color.Black
        Me.Cmb_SelectYear.Location = New System.Drawing.Point(3, 10)
        Me.Cmb_SelectYear.Name = "Cmb_SelectYear"
        Me.Cmb_SelectYear.Size = New System.Drawing.Size(1, 21)
        Me.Cmb_SelectYear.TabIndex = 9
        Me.Cmb_SelectYear.Visible = False
        '
        'btn_Act
        '
        Me.btn_Act.Location = New System.Drawing.Point(530, 3)
        Me.btn_Act.Name = "btn_Act"
        Me.btn_Act.Size = New System.Drawing.Size(10, 34)
        Me.btn_Act.TabIndex = 2
        Me.btn_Act.Text = "Activate AutoFill"
        Me.btn_Act.UseVisualStyleBackColor = True
        Me.btn_Act.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(892, 567)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.AxSpreadsheet2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(886, 513)
        Me.SplitContainer1.SplitterDistance = 395
        Me.SplitContainer1.TabIndex = 1
        '
        'AxSpreadsheet2
        '
        Me.AxSpreadsheet2.DataSource = Nothing
        Me.AxSpreadsheet2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxSpreadsheet2.Enabled = True
        Me.AxSpreadsheet2.Location = New System.Drawing.Point(0, 0)
        Me.AxSpreadsheet2.Name = "AxSpreadsheet2"
        Me.AxSpreadsheet2.OcxState = CType(resources.GetObject("AxSpreadsheet2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpreadsheet2.Size = New System.Drawing.Size(395, 513)
        Me.AxSpreadsheet2.TabIndex = 12
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_Search)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebTextBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebCombo2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebTextBox2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(487, 513)
        Me.SplitContainer2.SplitterDistance = 32
        Me.SplitContainer2.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 11
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.62523!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.37477!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 669.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Cmb_SelectYear, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_CreateFiles, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Print, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_Message, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Close, 10, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Export, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Act, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Load, 8, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 522)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(886, 42)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'btn_Load
        '
        Me.btn_Load.Location = New System.Drawing.Point(546, 3)
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.Size = New System.Drawing.Size(200, 34)
        Me.btn_Load.TabIndex = 2
        Me.btn_Load.Text = "Load excel file"
        Me.btn_Load.UseVisualStyleBackColor = True
        '
        'trv
        '
        Me.trv.DefaultNodeImage = Nothing
        Me.trv.HeaderText = "Tag"
        Me.trv.Name = "trv"
        Me.trv.ReadOnly = True
        Me.trv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.trv.Width = 250
        '
        'clm_PreAmnt
        '
        Me.clm_PreAmnt.HeaderText = "Previous Year"
        Me.clm_PreAmnt.Name = "clm_PreAmnt"
        Me.clm_PreAmnt.ReadOnly = True
        Me.clm_PreAmnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clm_CurrAmnt
        '
        Me.clm_CurrAmnt.HeaderText = "Current Year"
        Me.clm_CurrAmnt.Name = "clm_CurrAmnt"
        Me.clm_CurrAmnt.ReadOnly = True
        Me.clm_CurrAmnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clm_Schedule
        '
        Me.clm_Schedule.HeaderText = "Schedule"
        Me.clm_Schedule.Name = "clm_Schedule"
        Me.clm_Schedule.ReadOnly = True
        Me.clm_Schedule.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clm_Schedule.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_TagMapNodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 567)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "Frm_TagMapNodes"
        Me.Text = "Frm_TagMapNodes"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.AxSpreadsheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFootNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkedScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeSignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_Export As System.Windows.Forms.Button
    Friend WithEvents TreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkedScheduleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trv As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents clm_PreAmnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_CurrAmnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_Schedule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cms4_AddSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PropertiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToScheduleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToParentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_RemoveSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_CreateFiles As System.Windows.Forms.Button
    Public WithEvents WebTextBox1 As WebControl.WebTextBox
    Public WithEvents WebCombo2 As WebControl.WebCombo
    Public WithEvents WebTextBox2 As WebControl.WebTextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents trv_Cal As AdvancedDataGridView.TreeGridView
    Friend WithEvents Column1 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trv_Calculation As AdvancedDataGridView.TreeGridView
    Friend WithEvents Column6 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents Cmb_SelectYear As WebControl.WebCombo
    Friend WithEvents btn_Act As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Public WithEvents AxSpreadsheet2 As AxOWC11.AxSpreadsheet
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Load As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
End Class
