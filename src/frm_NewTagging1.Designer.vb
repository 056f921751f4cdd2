Partial Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_NewTagging1))
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cms1_OpenBal = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpandNodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_RemoveSch = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_AddNode = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_RemoveNode = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_OpenBal = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cms4_AddSch = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.bkw_FillTree = New System.ComponentModel.BackgroundWorker
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btn_LoadData = New System.Windows.Forms.Button
        Me.Btn_Print = New System.Windows.Forms.Button
        Me.btn_CreateFiles = New System.Windows.Forms.Button
        Me.btn_Act = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.txt_Html = New Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.btn_Search = New System.Windows.Forms.Button
        Me.WebTextBox1 = New WebControl.WebTextBox
        Me.WebCombo1 = New WebControl.WebCombo
        Me.trv_Cal = New AdvancedDataGridView.TreeGridView
        Me.Column1 = New AdvancedDataGridView.TreeGridColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.HtmlEditorControl1 = New Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.GradientPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cms1_OpenBal
        '
        Me.cms1_OpenBal.Name = "cms1_OpenBal"
        Me.cms1_OpenBal.ShortcutKeyDisplayString = "F5"
        Me.cms1_OpenBal.Size = New System.Drawing.Size(187, 22)
        Me.cms1_OpenBal.Text = "Go to linked"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.cms1_OpenBal, Me.DeleteToolStripMenuItem, Me.ExpandNodeToolStripMenuItem, Me.PropertiesToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(188, 114)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeyDisplayString = "Del"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ExpandNodeToolStripMenuItem
        '
        Me.ExpandNodeToolStripMenuItem.Name = "ExpandNodeToolStripMenuItem"
        Me.ExpandNodeToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+E"
        Me.ExpandNodeToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ExpandNodeToolStripMenuItem.Text = "Expand Node"
        '
        'PropertiesToolStripMenuItem1
        '
        Me.PropertiesToolStripMenuItem1.Name = "PropertiesToolStripMenuItem1"
        Me.PropertiesToolStripMenuItem1.ShortcutKeyDisplayString = "F6"
        Me.PropertiesToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.PropertiesToolStripMenuItem1.Text = "Properties"
        '
        'cms4_RemoveSch
        '
        Me.cms4_RemoveSch.Name = "cms4_RemoveSch"
        Me.cms4_RemoveSch.Size = New System.Drawing.Size(187, 22)
        Me.cms4_RemoveSch.Text = "Remove Schedule"
        '
        'cms4_AddNode
        '
        Me.cms4_AddNode.Name = "cms4_AddNode"
        Me.cms4_AddNode.Size = New System.Drawing.Size(187, 22)
        Me.cms4_AddNode.Text = "Add Node"
        '
        'cms4_RemoveNode
        '
        Me.cms4_RemoveNode.Name = "cms4_RemoveNode"
        Me.cms4_RemoveNode.Size = New System.Drawing.Size(187, 22)
        Me.cms4_RemoveNode.Text = "Remove Node"
        '
        'cms4_OpenBal
        '
        Me.cms4_OpenBal.Name = "cms4_OpenBal"
        Me.cms4_OpenBal.Size = New System.Drawing.Size(187, 22)
        Me.cms4_OpenBal.Text = "Add Opening Balance"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'cms4_AddSch
        '
        Me.cms4_AddSch.Name = "cms4_AddSch"
        Me.cms4_AddSch.Size = New System.Drawing.Size(187, 22)
        Me.cms4_AddSch.Text = "Add Schedule"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cms4_AddSch, Me.cms4_RemoveSch, Me.cms4_AddNode, Me.cms4_RemoveNode, Me.cms4_OpenBal, Me.PropertiesToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(188, 136)
        '
        'bkw_FillTree
        '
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
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.TableLayoutPanel5)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.[Default]
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1016, 705)
        Me.GradientPanel1.TabIndex = 18
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1016, 705)
        Me.TableLayoutPanel5.TabIndex = 16
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button1, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_LoadData, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Print, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_CreateFiles, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_Act, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_Save, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 658)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1010, 44)
        Me.TableLayoutPanel6.TabIndex = 17
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = My.Resources.Resources.close_2
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(906, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 30)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_LoadData
        '
        Me.btn_LoadData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadData.ForeColor = System.Drawing.Color.Black
        Me.btn_LoadData.Image = CType(resources.GetObject("btn_LoadData.Image"), System.Drawing.Image)
        Me.btn_LoadData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_LoadData.Location = New System.Drawing.Point(793, 3)
        Me.btn_LoadData.Name = "btn_LoadData"
        Me.btn_LoadData.Size = New System.Drawing.Size(100, 30)
        Me.btn_LoadData.TabIndex = 13
        Me.btn_LoadData.Text = "Select File"
        Me.btn_LoadData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_LoadData.UseVisualStyleBackColor = True
        '
        'Btn_Print
        '
        Me.Btn_Print.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Print.ForeColor = System.Drawing.Color.Black
        Me.Btn_Print.Image = CType(resources.GetObject("Btn_Print.Image"), System.Drawing.Image)
        Me.Btn_Print.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Print.Location = New System.Drawing.Point(680, 3)
        Me.Btn_Print.Name = "Btn_Print"
        Me.Btn_Print.Size = New System.Drawing.Size(102, 30)
        Me.Btn_Print.TabIndex = 18
        Me.Btn_Print.Text = "Print Report"
        Me.Btn_Print.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Print.UseVisualStyleBackColor = True
        '
        'btn_CreateFiles
        '
        Me.btn_CreateFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CreateFiles.ForeColor = System.Drawing.Color.Black
        Me.btn_CreateFiles.Location = New System.Drawing.Point(3, 3)
        Me.btn_CreateFiles.Name = "btn_CreateFiles"
        Me.btn_CreateFiles.Size = New System.Drawing.Size(102, 30)
        Me.btn_CreateFiles.TabIndex = 17
        Me.btn_CreateFiles.Text = "Create Files"
        Me.btn_CreateFiles.UseVisualStyleBackColor = True
        Me.btn_CreateFiles.Visible = False
        '
        'btn_Act
        '
        Me.btn_Act.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Act.ForeColor = System.Drawing.Color.Black
        Me.btn_Act.Image = My.Resources.Resources.Import
        Me.btn_Act.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Act.Location = New System.Drawing.Point(538, 3)
        Me.btn_Act.Name = "btn_Act"
        Me.btn_Act.Size = New System.Drawing.Size(131, 30)
        Me.btn_Act.TabIndex = 15
        Me.btn_Act.Text = "Import New File"
        Me.btn_Act.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Act.UseVisualStyleBackColor = True
        Me.btn_Act.Visible = False
        '
        'btn_Save
        '
        Me.btn_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.ForeColor = System.Drawing.Color.Black
        Me.btn_Save.Image = CType(resources.GetObject("btn_Save.Image"), System.Drawing.Image)
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(438, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(85, 30)
        Me.btn_Save.TabIndex = 15
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        Me.btn_Save.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txt_Html)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(1010, 649)
        Me.SplitContainer1.SplitterDistance = 502
        Me.SplitContainer1.TabIndex = 18
        '
        'txt_Html
        '
        Me.txt_Html.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Html.InnerText = Nothing
        Me.txt_Html.Location = New System.Drawing.Point(0, 0)
        Me.txt_Html.Name = "txt_Html"
        Me.txt_Html.Size = New System.Drawing.Size(502, 649)
        Me.txt_Html.TabIndex = 0
        Me.txt_Html.ToolbarDock = System.Windows.Forms.DockStyle.None
        Me.txt_Html.ToolbarVisible = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.HtmlEditorControl1)
        Me.SplitContainer3.Size = New System.Drawing.Size(504, 649)
        Me.SplitContainer3.SplitterDistance = 353
        Me.SplitContainer3.TabIndex = 0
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_Search)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebTextBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebCombo1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.trv_Cal)
        Me.SplitContainer2.Size = New System.Drawing.Size(504, 353)
        Me.SplitContainer2.SplitterDistance = 33
        Me.SplitContainer2.TabIndex = 0
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(414, 9)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(90, 20)
        Me.btn_Search.TabIndex = 5
        Me.btn_Search.Text = "Search"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'WebTextBox1
        '
        Me.WebTextBox1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.WebTextBox1.BackColor = System.Drawing.Color.White
        Me.WebTextBox1.Backcolor1 = System.Drawing.Color.White
        Me.WebTextBox1.ConnectToListView = False
        Me.WebTextBox1.CustomInputTypeString = Nothing
        Me.WebTextBox1.EnterColor = System.Drawing.Color.White
        Me.WebTextBox1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.WebTextBox1.EnterForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.HelpString = ""
        Me.WebTextBox1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC_WITH_HYPHEN
        Me.WebTextBox1.IsValidated = True
        Me.WebTextBox1.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ListView = Nothing
        Me.WebTextBox1.Location = New System.Drawing.Point(252, 9)
        Me.WebTextBox1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox1.MandatoryField = False
        Me.WebTextBox1.Max = 999999999999.0R
        Me.WebTextBox1.Min = -999999999999.0R
        Me.WebTextBox1.Name = "WebTextBox1"
        Me.WebTextBox1.OnEnterBackMoveFocus = True
        Me.WebTextBox1.OnLeftRightMoveFocus = True
        Me.WebTextBox1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.WithPrecision
        Me.WebTextBox1.RegularExpression = Nothing
        Me.WebTextBox1.RegularExpressionErrorMessage = Nothing
        Me.WebTextBox1.SearchColumnIndex = 0
        Me.WebTextBox1.ShowHelp = False
        Me.WebTextBox1.ShowMessage = False
        Me.WebTextBox1.Size = New System.Drawing.Size(153, 20)
        Me.WebTextBox1.TabIndex = 4
        Me.WebTextBox1.Text = "Search Element"
        '
        'WebCombo1
        '
        Me.WebCombo1.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = CType(0, Long)
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = CType(0, Long)
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.ttNone
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.WebCombo1.BaloonToolTip = CBalloonToolTip1
        Me.WebCombo1.Enabled = False
        Me.WebCombo1.EnterColor = System.Drawing.Color.Lavender
        Me.WebCombo1.EnterForeColor = System.Drawing.Color.Black
        Me.WebCombo1.ForeColor = System.Drawing.Color.Black
        Me.WebCombo1.FormattingEnabled = True
        Me.WebCombo1.Items.AddRange(New Object() {"[400100] Notes To Accounts"})
        Me.WebCombo1.LeaveColor = System.Drawing.Color.White
        Me.WebCombo1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebCombo1.Location = New System.Drawing.Point(0, 9)
        Me.WebCombo1.Name = "WebCombo1"
        Me.WebCombo1.Size = New System.Drawing.Size(180, 21)
        Me.WebCombo1.TabIndex = 1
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
        Me.trv_Cal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column2, Me.Column3, Me.Column5})
        Me.trv_Cal.ContextMenuStrip = Me.ContextMenuStrip1
        Me.trv_Cal.DataColumns = Nothing
        Me.trv_Cal.DataColumnsTable = Nothing
        Me.trv_Cal.DataConnection = Nothing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Cal.DefaultCellStyle = DataGridViewCellStyle2
        Me.trv_Cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trv_Cal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Cal.ImageList = Me.ImageList1
        Me.trv_Cal.Location = New System.Drawing.Point(0, 0)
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
        Me.trv_Cal.Size = New System.Drawing.Size(504, 316)
        Me.trv_Cal.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.DefaultNodeImage = Nothing
        Me.Column1.HeaderText = "Label"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 225
        '
        'Column4
        '
        Me.Column4.HeaderText = "Data Type"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Data"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 350
        '
        'Column3
        '
        Me.Column3.HeaderText = "ElementName"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "HTMLofString"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Press F3 to Edit"
        Me.Label2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(319, -5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 37)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(79, 11)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(86, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Date"
        '
        'HtmlEditorControl1
        '
        Me.HtmlEditorControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HtmlEditorControl1.InnerText = Nothing
        Me.HtmlEditorControl1.Location = New System.Drawing.Point(0, 0)
        Me.HtmlEditorControl1.Name = "HtmlEditorControl1"
        Me.HtmlEditorControl1.Size = New System.Drawing.Size(504, 292)
        Me.HtmlEditorControl1.TabIndex = 1
        Me.HtmlEditorControl1.ToolbarVisible = True
        '
        'frm_NewTagging1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 705)
        Me.Controls.Add(Me.GradientPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_NewTagging1"
        Me.Text = "QUATANO- Notes Tagging"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.GradientPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.trv_Cal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
