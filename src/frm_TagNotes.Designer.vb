Partial Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TagNotes))
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim CBalloonToolTip2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLinkageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeSignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLinkedScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFootNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrentYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFootNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cms4_AddSch = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToScheduleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToParentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cms4_RemoveSch = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLinkedScheduleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bkw_FillTree = New System.ComponentModel.BackgroundWorker()
        Me.GradientPanel1 = New UIComponents.GradientPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Cmb_SelectYear = New WebControl.WebCombo()
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Load = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_help = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.btn_Reconcile = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.AxSpreadsheet1 = New AxOWC11.AxSpreadsheet()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.WebTextBox1 = New WebControl.WebTextBox()
        Me.WebCombo1 = New WebControl.WebCombo()
        Me.WebTextBox2 = New WebControl.WebTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.trv_Cal = New AdvancedDataGridView.TreeGridView()
        Me.Column1 = New AdvancedDataGridView.TreeGridColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clm_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trv_Calculation = New AdvancedDataGridView.TreeGridView()
        Me.Column6 = New AdvancedDataGridView.TreeGridColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Act = New System.Windows.Forms.Button()
        Me.trv = New AdvancedDataGridView.TreeGridColumn()
        Me.clm_Schedule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clm_CurrAmnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clm_PreAmnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.GradientPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.AxSpreadsheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.ReplaceToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(113, 48)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddScheduleToolStripMenuItem, Me.TreeToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.GoToScheduleToolStripMenuItem, Me.GoToolStripMenuItem, Me.RemoveLinkageToolStripMenuItem, Me.ChangeSignToolStripMenuItem, Me.ViewDetailsToolStripMenuItem, Me.RemoveLinkedScheduleToolStripMenuItem, Me.ToolStripMenuItem1, Me.AddFootNoteToolStripMenuItem, Me.RemoveFootNoteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 268)
        '
        'AddScheduleToolStripMenuItem
        '
        Me.AddScheduleToolStripMenuItem.Name = "AddScheduleToolStripMenuItem"
        Me.AddScheduleToolStripMenuItem.ShortcutKeyDisplayString = "F4"
        Me.AddScheduleToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AddScheduleToolStripMenuItem.Text = "Add Schedule"
        '
        'TreeToolStripMenuItem
        '
        Me.TreeToolStripMenuItem.Name = "TreeToolStripMenuItem"
        Me.TreeToolStripMenuItem.ShortcutKeyDisplayString = "F5"
        Me.TreeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.TreeToolStripMenuItem.Text = "Go to Linked Cell"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.ShortcutKeyDisplayString = "F6"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'GoToScheduleToolStripMenuItem
        '
        Me.GoToScheduleToolStripMenuItem.Name = "GoToScheduleToolStripMenuItem"
        Me.GoToScheduleToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToScheduleToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.GoToScheduleToolStripMenuItem.Text = "Go To Schedule"
        '
        'GoToolStripMenuItem
        '
        Me.GoToolStripMenuItem.Name = "GoToolStripMenuItem"
        Me.GoToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.GoToolStripMenuItem.Text = "Go To Parent"
        '
        'RemoveLinkageToolStripMenuItem
        '
        Me.RemoveLinkageToolStripMenuItem.Name = "RemoveLinkageToolStripMenuItem"
        Me.RemoveLinkageToolStripMenuItem.ShortcutKeyDisplayString = "Del"
        Me.RemoveLinkageToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RemoveLinkageToolStripMenuItem.Text = "Remove Linkage"
        '
        'ChangeSignToolStripMenuItem
        '
        Me.ChangeSignToolStripMenuItem.Name = "ChangeSignToolStripMenuItem"
        Me.ChangeSignToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl -"
        Me.ChangeSignToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ChangeSignToolStripMenuItem.Text = "Change Sign"
        '
        'ViewDetailsToolStripMenuItem
        '
        Me.ViewDetailsToolStripMenuItem.Name = "ViewDetailsToolStripMenuItem"
        Me.ViewDetailsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ViewDetailsToolStripMenuItem.Text = "View Details"
        '
        'RemoveLinkedScheduleToolStripMenuItem
        '
        Me.RemoveLinkedScheduleToolStripMenuItem.Name = "RemoveLinkedScheduleToolStripMenuItem"
        Me.RemoveLinkedScheduleToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RemoveLinkedScheduleToolStripMenuItem.Text = "Remove Linked Schedule"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.ToolStripMenuItem1.Text = "Edit Foot Note "
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "Current Year"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "Previous Year"
        '
        'AddFootNoteToolStripMenuItem
        '
        Me.AddFootNoteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentYearToolStripMenuItem, Me.PreviousYearToolStripMenuItem})
        Me.AddFootNoteToolStripMenuItem.Name = "AddFootNoteToolStripMenuItem"
        Me.AddFootNoteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AddFootNoteToolStripMenuItem.Text = "Add Foot Note "
        '
        'CurrentYearToolStripMenuItem
        '
        Me.CurrentYearToolStripMenuItem.Name = "CurrentYearToolStripMenuItem"
        Me.CurrentYearToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.CurrentYearToolStripMenuItem.Text = "Current Year"
        '
        'PreviousYearToolStripMenuItem
        '
        Me.PreviousYearToolStripMenuItem.Name = "PreviousYearToolStripMenuItem"
        Me.PreviousYearToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.PreviousYearToolStripMenuItem.Text = "Previous Year"
        '
        'RemoveFootNoteToolStripMenuItem
        '
        Me.RemoveFootNoteToolStripMenuItem.Name = "RemoveFootNoteToolStripMenuItem"
        Me.RemoveFootNoteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RemoveFootNoteToolStripMenuItem.Text = "Remove Foot Note"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cms4_AddSch, Me.PropertiesToolStripMenuItem1, Me.GoToScheduleToolStripMenuItem1, Me.GoToParentToolStripMenuItem, Me.cms4_RemoveSch, Me.RemoveLinkedScheduleToolStripMenuItem1, Me.ExpandAllToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(193, 158)
        '
        'cms4_AddSch
        '
        Me.cms4_AddSch.Name = "cms4_AddSch"
        Me.cms4_AddSch.ShortcutKeyDisplayString = "F4"
        Me.cms4_AddSch.Size = New System.Drawing.Size(192, 22)
        Me.cms4_AddSch.Text = "Add Schedule"
        '
        'PropertiesToolStripMenuItem1
        '
        Me.PropertiesToolStripMenuItem1.Name = "PropertiesToolStripMenuItem1"
        Me.PropertiesToolStripMenuItem1.ShortcutKeyDisplayString = "F6"
        Me.PropertiesToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.PropertiesToolStripMenuItem1.Text = "Properties"
        '
        'GoToScheduleToolStripMenuItem1
        '
        Me.GoToScheduleToolStripMenuItem1.Name = "GoToScheduleToolStripMenuItem1"
        Me.GoToScheduleToolStripMenuItem1.ShortcutKeyDisplayString = "F7"
        Me.GoToScheduleToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.GoToScheduleToolStripMenuItem1.Text = "Go to Schedule"
        '
        'GoToParentToolStripMenuItem
        '
        Me.GoToParentToolStripMenuItem.Name = "GoToParentToolStripMenuItem"
        Me.GoToParentToolStripMenuItem.ShortcutKeyDisplayString = "F7"
        Me.GoToParentToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.GoToParentToolStripMenuItem.Text = "Go To Parent"
        '
        'cms4_RemoveSch
        '
        Me.cms4_RemoveSch.Name = "cms4_RemoveSch"
        Me.cms4_RemoveSch.Size = New System.Drawing.Size(192, 22)
        Me.cms4_RemoveSch.Text = "Remove Schedule"
        '
        'RemoveLinkedScheduleToolStripMenuItem1
        '
        Me.RemoveLinkedScheduleToolStripMenuItem1.Name = "RemoveLinkedScheduleToolStripMenuItem1"
        Me.RemoveLinkedScheduleToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.RemoveLinkedScheduleToolStripMenuItem1.Text = "Remove Linked Schedule"
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ExpandAllToolStripMenuItem.Text = "Expand All"
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Rectangular
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1014, 673)
        Me.GradientPanel1.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1014, 673)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 11
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.62523!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.37477!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 456.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Cmb_SelectYear, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Export, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Print, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Load, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Close, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_help, 10, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Reconcile, 5, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 628)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1008, 42)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.QUATANO.My.Resources.Resources.Printer
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(-8, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(1, 34)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "View/Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Cmb_SelectYear
        '
        Me.Cmb_SelectYear.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Cmb_SelectYear.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = CType(0, Long)
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = CType(0, Long)
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.ttNoIcon
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttStandard
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.Cmb_SelectYear.BaloonToolTip = CBalloonToolTip1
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
        'btn_Export
        '
        Me.btn_Export.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Export.Image = Global.QUATANO.My.Resources.Resources.export
        Me.btn_Export.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Export.Location = New System.Drawing.Point(751, 3)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(80, 34)
        Me.btn_Export.TabIndex = 10
        Me.btn_Export.Text = "Export"
        Me.btn_Export.UseVisualStyleBackColor = True
        '
        'btn_Print
        '
        Me.btn_Print.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Print.Image = Global.QUATANO.My.Resources.Resources.Printer
        Me.btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Print.Location = New System.Drawing.Point(515, 3)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(106, 34)
        Me.btn_Print.TabIndex = 4
        Me.btn_Print.Text = "View/Print"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'btn_Load
        '
        Me.btn_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Load.Image = Global.QUATANO.My.Resources.Resources.[Import]
        Me.btn_Load.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Load.Location = New System.Drawing.Point(632, 3)
        Me.btn_Load.Name = "btn_Load"
        Me.btn_Load.Size = New System.Drawing.Size(113, 34)
        Me.btn_Load.TabIndex = 2
        Me.btn_Load.Text = "Select File"
        Me.btn_Load.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Close.Image = Global.QUATANO.My.Resources.Resources.close_2
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(837, 3)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(83, 34)
        Me.btn_Close.TabIndex = 10
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_help
        '
        Me.btn_help.Image = Global.QUATANO.My.Resources.Resources.help_contents
        Me.btn_help.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help.Location = New System.Drawing.Point(926, 3)
        Me.btn_help.Name = "btn_help"
        Me.btn_help.Size = New System.Drawing.Size(80, 34)
        Me.btn_help.TabIndex = 11
        Me.btn_help.Text = "Help"
        Me.btn_help.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_help.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl_Message)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(-43, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 36)
        Me.Panel1.TabIndex = 12
        '
        'lbl_Message
        '
        Me.lbl_Message.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbl_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Message.Location = New System.Drawing.Point(17, 0)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(433, 36)
        Me.lbl_Message.TabIndex = 2
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Reconcile
        '
        Me.btn_Reconcile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Reconcile.Image = Global.QUATANO.My.Resources.Resources.Printer
        Me.btn_Reconcile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Reconcile.Location = New System.Drawing.Point(413, 3)
        Me.btn_Reconcile.Name = "btn_Reconcile"
        Me.btn_Reconcile.Size = New System.Drawing.Size(96, 34)
        Me.btn_Reconcile.TabIndex = 4
        Me.btn_Reconcile.Text = "Reconcile"
        Me.btn_Reconcile.UseVisualStyleBackColor = True
        Me.btn_Reconcile.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.AxSpreadsheet1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1008, 619)
        Me.SplitContainer1.SplitterDistance = 514
        Me.SplitContainer1.TabIndex = 1
        '
        'AxSpreadsheet1
        '
        Me.AxSpreadsheet1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.AxSpreadsheet1.DataSource = Nothing
        Me.AxSpreadsheet1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxSpreadsheet1.Enabled = True
        Me.AxSpreadsheet1.Location = New System.Drawing.Point(0, 0)
        Me.AxSpreadsheet1.Name = "AxSpreadsheet1"
        Me.AxSpreadsheet1.OcxState = CType(resources.GetObject("AxSpreadsheet1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSpreadsheet1.Size = New System.Drawing.Size(510, 615)
        Me.AxSpreadsheet1.TabIndex = 12
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebCombo1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebTextBox2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer2.Size = New System.Drawing.Size(490, 619)
        Me.SplitContainer2.SplitterDistance = 37
        Me.SplitContainer2.TabIndex = 0
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(428, 5)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(52, 20)
        Me.btn_Search.TabIndex = 3
        Me.btn_Search.Text = "Search"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'WebTextBox1
        '
        Me.WebTextBox1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ToCurrencyNumeric
        Me.WebTextBox1.BackColor = System.Drawing.Color.White
        Me.WebTextBox1.Backcolor1 = System.Drawing.Color.White
        Me.WebTextBox1.ConnectToListView = False
        Me.WebTextBox1.CustomInputTypeString = Nothing
        Me.WebTextBox1.EnterColor = System.Drawing.Color.White
        Me.WebTextBox1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.WebTextBox1.EnterForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.HelpString = ""
        Me.WebTextBox1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Text
        Me.WebTextBox1.IsValidated = True
        Me.WebTextBox1.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ListView = Nothing
        Me.WebTextBox1.Location = New System.Drawing.Point(269, 5)
        Me.WebTextBox1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox1.MandatoryField = False
        Me.WebTextBox1.Max = 999999999999.0R
        Me.WebTextBox1.Min = -999999999999.0R
        Me.WebTextBox1.Name = "WebTextBox1"
        Me.WebTextBox1.OnEnterBackMoveFocus = True
        Me.WebTextBox1.OnLeftRightMoveFocus = True
        Me.WebTextBox1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoDecimal
        Me.WebTextBox1.RegularExpression = Nothing
        Me.WebTextBox1.RegularExpressionErrorMessage = Nothing
        Me.WebTextBox1.SearchColumnIndex = 0
        Me.WebTextBox1.ShowHelp = False
        Me.WebTextBox1.ShowMessage = False
        Me.WebTextBox1.Size = New System.Drawing.Size(153, 20)
        Me.WebTextBox1.TabIndex = 2
        Me.WebTextBox1.Text = "Search Element"
        '
        'WebCombo1
        '
        Me.WebCombo1.BackColor = System.Drawing.Color.White
        CBalloonToolTip2.BackColor = CType(0, Long)
        CBalloonToolTip2.Centered = False
        CBalloonToolTip2.DelayTime = 500
        CBalloonToolTip2.ForeColor = CType(0, Long)
        CBalloonToolTip2.Icon = WebControl.CBalloonToolTip.ttIconType.ttNoIcon
        CBalloonToolTip2.PopupOnDemand = False
        CBalloonToolTip2.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttStandard
        CBalloonToolTip2.TipFont = Nothing
        CBalloonToolTip2.TipText = Nothing
        CBalloonToolTip2.Title = Nothing
        CBalloonToolTip2.VisibleTime = 5000
        Me.WebCombo1.BaloonToolTip = CBalloonToolTip2
        Me.WebCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WebCombo1.Enabled = False
        Me.WebCombo1.EnterColor = System.Drawing.Color.Lavender
        Me.WebCombo1.EnterForeColor = System.Drawing.Color.Black
        Me.WebCombo1.ForeColor = System.Drawing.Color.Black
        Me.WebCombo1.FormattingEnabled = True
        Me.WebCombo1.Items.AddRange(New Object() {"Balance Sheet", "Income Statement", "Cash Flow"})
        Me.WebCombo1.LeaveColor = System.Drawing.Color.White
        Me.WebCombo1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebCombo1.Location = New System.Drawing.Point(21, 4)
        Me.WebCombo1.Name = "WebCombo1"
        Me.WebCombo1.Size = New System.Drawing.Size(203, 21)
        Me.WebCombo1.TabIndex = 0
        '
        'WebTextBox2
        '
        Me.WebTextBox2.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ToCurrencyNumeric
        Me.WebTextBox2.BackColor = System.Drawing.Color.White
        Me.WebTextBox2.Backcolor1 = System.Drawing.Color.White
        Me.WebTextBox2.ConnectToListView = False
        Me.WebTextBox2.CustomInputTypeString = Nothing
        Me.WebTextBox2.EnterColor = System.Drawing.Color.White
        Me.WebTextBox2.EnterFocusColor = System.Drawing.Color.Lavender
        Me.WebTextBox2.EnterForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.ForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.HelpString = ""
        Me.WebTextBox2.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Text
        Me.WebTextBox2.IsValidated = True
        Me.WebTextBox2.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox2.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox2.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox2.ListView = Nothing
        Me.WebTextBox2.Location = New System.Drawing.Point(269, 5)
        Me.WebTextBox2.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox2.MandatoryField = False
        Me.WebTextBox2.Max = 999999999999.0R
        Me.WebTextBox2.Min = -999999999999.0R
        Me.WebTextBox2.Name = "WebTextBox2"
        Me.WebTextBox2.OnEnterBackMoveFocus = True
        Me.WebTextBox2.OnLeftRightMoveFocus = True
        Me.WebTextBox2.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoDecimal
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
        Me.TabControl1.Size = New System.Drawing.Size(486, 574)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.trv_Cal)
        Me.TabPage1.Controls.Add(Me.trv_Calculation)
        Me.TabPage1.Controls.Add(Me.btn_Act)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(478, 548)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Presentation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'trv_Cal
        '
        Me.trv_Cal.AllowUserToAddRows = False
        Me.trv_Cal.AllowUserToDeleteRows = False
        Me.trv_Cal.ChangeEscape = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Cal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.trv_Cal.ColumnHeadersHeight = 40
        Me.trv_Cal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.clm_Name})
        Me.trv_Cal.DataColumns = Nothing
        Me.trv_Cal.DataColumnsTable = Nothing
        Me.trv_Cal.DataConnection = Nothing
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Cal.DefaultCellStyle = DataGridViewCellStyle7
        Me.trv_Cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trv_Cal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Cal.ImageList = Me.ImageList1
        Me.trv_Cal.Location = New System.Drawing.Point(3, 3)
        Me.trv_Cal.MultiSelect = False
        Me.trv_Cal.Name = "trv_Cal"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Cal.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.trv_Cal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.trv_Cal.Size = New System.Drawing.Size(472, 542)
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "Schedule"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 58
        '
        'Column3
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column3.HeaderText = "Current Year"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle15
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
        'trv_Calculation
        '
        Me.trv_Calculation.AllowUserToAddRows = False
        Me.trv_Calculation.AllowUserToDeleteRows = False
        Me.trv_Calculation.ChangeEscape = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.trv_Calculation.ColumnHeadersHeight = 40
        Me.trv_Calculation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.trv_Calculation.DataColumns = Nothing
        Me.trv_Calculation.DataColumnsTable = Nothing
        Me.trv_Calculation.DataConnection = Nothing
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Calculation.DefaultCellStyle = DataGridViewCellStyle10
        Me.trv_Calculation.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Calculation.ImageList = Me.ImageList1
        Me.trv_Calculation.Location = New System.Drawing.Point(108, 106)
        Me.trv_Calculation.MultiSelect = False
        Me.trv_Calculation.Name = "trv_Calculation"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.trv_Calculation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.trv_Calculation.Size = New System.Drawing.Size(46, 69)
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
        'btn_Act
        '
        Me.btn_Act.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Act.Image = Global.QUATANO.My.Resources.Resources.Login_new
        Me.btn_Act.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Act.Location = New System.Drawing.Point(313, 141)
        Me.btn_Act.Name = "btn_Act"
        Me.btn_Act.Size = New System.Drawing.Size(67, 34)
        Me.btn_Act.TabIndex = 2
        Me.btn_Act.Text = "Reset Settings"
        Me.btn_Act.UseVisualStyleBackColor = True
        Me.btn_Act.Visible = False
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
        'clm_Schedule
        '
        Me.clm_Schedule.HeaderText = "Schedule"
        Me.clm_Schedule.Name = "clm_Schedule"
        Me.clm_Schedule.ReadOnly = True
        Me.clm_Schedule.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clm_Schedule.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clm_CurrAmnt
        '
        Me.clm_CurrAmnt.HeaderText = "Current Year"
        Me.clm_CurrAmnt.Name = "clm_CurrAmnt"
        Me.clm_CurrAmnt.ReadOnly = True
        Me.clm_CurrAmnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clm_PreAmnt
        '
        Me.clm_PreAmnt.HeaderText = "Previous Year"
        Me.clm_PreAmnt.Name = "clm_PreAmnt"
        Me.clm_PreAmnt.ReadOnly = True
        Me.clm_PreAmnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem9, Me.ToolStripMenuItem12})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(165, 92)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem6.Text = "Edit Foot Note "
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem7.Text = "Current Year"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem8.Text = "Previous Year"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem9.Text = "Add Foot Note "
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem10.Text = "Current Year"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem11.Text = "Previous Year"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem12.Text = "Remove Foot Note"
        '
        'frm_TagNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 673)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_TagNotes"
        Me.Text = "QUATANO - Tag Notes"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.GradientPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.AxSpreadsheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
