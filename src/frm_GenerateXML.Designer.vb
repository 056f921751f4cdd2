Partial Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GenerateXML))
        Dim BaloonToolTip2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Chk_YrOfOp = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txt_Srn1 = New WebControl.WebTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dte_PMeetng = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dte_PEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dte_PStart = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dte_OEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dte_OStart = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_period = New WebControl.WebTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dte_CClosureEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dte_CClosureStart = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dte_CEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dte_CStart = New System.Windows.Forms.DateTimePicker()
        Me.dte_CMeetng = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Trv_cal = New AdvancedDataGridView.TreeGridView()
        Me.Column1 = New AdvancedDataGridView.TreeGridColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.WebCombo1 = New WebControl.WebCombo()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.WebTextBox1 = New WebControl.WebTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.bgw_FillTree = New System.ComponentModel.BackgroundWorker()
        Me.GradientPanel1 = New UIComponents.GradientPanel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Trv_cal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GradientPanel1, System.Windows.Forms.Control).SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chk_YrOfOp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Splitter1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1014, 571)
        Me.SplitContainer1.SplitterDistance = 472
        Me.SplitContainer1.TabIndex = 0
        '
        'Chk_YrOfOp
        '
        Me.Chk_YrOfOp.AutoSize = True
        Me.Chk_YrOfOp.Location = New System.Drawing.Point(16, 423)
        Me.Chk_YrOfOp.Name = "Chk_YrOfOp"
        Me.Chk_YrOfOp.Size = New System.Drawing.Size(166, 17)
        Me.Chk_YrOfOp.TabIndex = 11
        Me.Chk_YrOfOp.Text = "Check if first year of operation"
        Me.Chk_YrOfOp.UseVisualStyleBackColor = True
        Me.Chk_YrOfOp.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.GroupBox5.Controls.Add(Me.txt_Srn1)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 296)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(451, 112)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SRN "
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(14, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(402, 30)
        Me.CheckBox1.TabIndex = 15
        Me.CheckBox1.Text = "Provided only if, Paid up Capital of the Company is greater than 10 lakh and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Less the" & _
            "n 5 crore and Company is not having a  whole time Company Secretary."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txt_Srn1
        '
        Me.txt_Srn1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.INTEGER
        Me.txt_Srn1.BackColor = System.Drawing.Color.White
        Me.txt_Srn1.Backcolor1 = System.Drawing.Color.White
        Me.txt_Srn1.ConnectToListView = False
        Me.txt_Srn1.CustomInputTypeString = Nothing
        Me.txt_Srn1.Enabled = False
        Me.txt_Srn1.EnterColor = System.Drawing.Color.White
        Me.txt_Srn1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Srn1.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Srn1.ForeColor = System.Drawing.Color.Black
        Me.txt_Srn1.HelpString = ""
        Me.txt_Srn1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.NONE
        Me.txt_Srn1.IsValidated = True
        Me.txt_Srn1.LeaveColor = System.Drawing.Color.White
        Me.txt_Srn1.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Srn1.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Srn1.ListView = Nothing
        Me.txt_Srn1.Location = New System.Drawing.Point(100, 60)
        Me.txt_Srn1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Srn1.MandatoryField = False
        Me.txt_Srn1.Max = 999999999999.0R
        Me.txt_Srn1.MaxLength = 9
        Me.txt_Srn1.Min = -999999999999.0R
        Me.txt_Srn1.Name = "txt_Srn1"
        Me.txt_Srn1.OnEnterBackMoveFocus = True
        Me.txt_Srn1.OnLeftRightMoveFocus = True
        Me.txt_Srn1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.ZERO
        Me.txt_Srn1.RegularExpression = Nothing
        Me.txt_Srn1.RegularExpressionErrorMessage = Nothing
        Me.txt_Srn1.SearchColumnIndex = 0
        Me.txt_Srn1.ShowHelp = False
        Me.txt_Srn1.ShowMessage = False
        Me.txt_Srn1.Size = New System.Drawing.Size(173, 20)
        Me.txt_Srn1.TabIndex = 14
        Me.txt_Srn1.Tag = "4222"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "SRN of Form 66"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.dte_PMeetng)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.dte_PEnd)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.dte_PStart)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 161)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(451, 73)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Previous Year"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Date of board meeting when final accounts were approved"
        '
        'dte_PMeetng
        '
        Me.dte_PMeetng.Checked = False
        Me.dte_PMeetng.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_PMeetng.Location = New System.Drawing.Point(343, 45)
        Me.dte_PMeetng.Name = "dte_PMeetng"
        Me.dte_PMeetng.ShowCheckBox = True
        Me.dte_PMeetng.Size = New System.Drawing.Size(102, 20)
        Me.dte_PMeetng.TabIndex = 5
        Me.dte_PMeetng.Tag = "4218"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(272, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "End Period"
        '
        'dte_PEnd
        '
        Me.dte_PEnd.Checked = False
        Me.dte_PEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_PEnd.Location = New System.Drawing.Point(343, 19)
        Me.dte_PEnd.Name = "dte_PEnd"
        Me.dte_PEnd.ShowCheckBox = True
        Me.dte_PEnd.Size = New System.Drawing.Size(102, 20)
        Me.dte_PEnd.TabIndex = 3
        Me.dte_PEnd.Tag = "4212"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Start Period"
        '
        'dte_PStart
        '
        Me.dte_PStart.Checked = False
        Me.dte_PStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_PStart.Location = New System.Drawing.Point(77, 19)
        Me.dte_PStart.Name = "dte_PStart"
        Me.dte_PStart.ShowCheckBox = True
        Me.dte_PStart.Size = New System.Drawing.Size(102, 20)
        Me.dte_PStart.TabIndex = 0
        Me.dte_PStart.Tag = "4211"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.dte_OEnd)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.dte_OStart)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 240)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(451, 49)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Prior to Previous Year"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(272, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "End Period"
        '
        'dte_OEnd
        '
        Me.dte_OEnd.Checked = False
        Me.dte_OEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_OEnd.Location = New System.Drawing.Point(343, 19)
        Me.dte_OEnd.Name = "dte_OEnd"
        Me.dte_OEnd.ShowCheckBox = True
        Me.dte_OEnd.Size = New System.Drawing.Size(102, 20)
        Me.dte_OEnd.TabIndex = 3
        Me.dte_OEnd.Tag = "4212"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Start Period"
        '
        'dte_OStart
        '
        Me.dte_OStart.Checked = False
        Me.dte_OStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_OStart.Location = New System.Drawing.Point(77, 19)
        Me.dte_OStart.Name = "dte_OStart"
        Me.dte_OStart.ShowCheckBox = True
        Me.dte_OStart.Size = New System.Drawing.Size(102, 20)
        Me.dte_OStart.TabIndex = 0
        Me.dte_OStart.Tag = "4211"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_period)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dte_CClosureEnd)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.dte_CClosureStart)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.dte_CEnd)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dte_CStart)
        Me.GroupBox2.Controls.Add(Me.dte_CMeetng)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(451, 140)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Year"
        '
        'txt_period
        '
        Me.txt_period.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.INTEGER
        Me.txt_period.BackColor = System.Drawing.Color.White
        Me.txt_period.Backcolor1 = System.Drawing.Color.White
        Me.txt_period.ConnectToListView = False
        Me.txt_period.CustomInputTypeString = Nothing
        Me.txt_period.EnterColor = System.Drawing.Color.White
        Me.txt_period.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_period.EnterForeColor = System.Drawing.Color.Black
        Me.txt_period.ForeColor = System.Drawing.Color.Black
        Me.txt_period.HelpString = ""
        Me.txt_period.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.NONE
        Me.txt_period.IsValidated = True
        Me.txt_period.LeaveColor = System.Drawing.Color.White
        Me.txt_period.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_period.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_period.ListView = Nothing
        Me.txt_period.Location = New System.Drawing.Point(201, 70)
        Me.txt_period.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_period.MandatoryField = False
        Me.txt_period.Max = 999999999999.0R
        Me.txt_period.MaxLength = 9
        Me.txt_period.Min = -999999999999.0R
        Me.txt_period.Name = "txt_period"
        Me.txt_period.OnEnterBackMoveFocus = True
        Me.txt_period.OnLeftRightMoveFocus = True
        Me.txt_period.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.ZERO
        Me.txt_period.RegularExpression = Nothing
        Me.txt_period.RegularExpressionErrorMessage = Nothing
        Me.txt_period.SearchColumnIndex = 0
        Me.txt_period.ShowHelp = False
        Me.txt_period.ShowMessage = False
        Me.txt_period.Size = New System.Drawing.Size(244, 20)
        Me.txt_period.TabIndex = 16
        Me.txt_period.Tag = "4210"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(189, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Period covered by financial statements"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(274, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "End Period"
        '
        'dte_CClosureEnd
        '
        Me.dte_CClosureEnd.Checked = False
        Me.dte_CClosureEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_CClosureEnd.Location = New System.Drawing.Point(345, 114)
        Me.dte_CClosureEnd.Name = "dte_CClosureEnd"
        Me.dte_CClosureEnd.ShowCheckBox = True
        Me.dte_CClosureEnd.Size = New System.Drawing.Size(102, 20)
        Me.dte_CClosureEnd.TabIndex = 7
        Me.dte_CClosureEnd.Tag = "4224"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Start Period"
        '
        'dte_CClosureStart
        '
        Me.dte_CClosureStart.Checked = False
        Me.dte_CClosureStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_CClosureStart.Location = New System.Drawing.Point(77, 114)
        Me.dte_CClosureStart.Name = "dte_CClosureStart"
        Me.dte_CClosureStart.ShowCheckBox = True
        Me.dte_CClosureStart.Size = New System.Drawing.Size(102, 20)
        Me.dte_CClosureStart.TabIndex = 5
        Me.dte_CClosureStart.Tag = "4223"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(272, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "End Period"
        '
        'dte_CEnd
        '
        Me.dte_CEnd.Checked = False
        Me.dte_CEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_CEnd.Location = New System.Drawing.Point(343, 19)
        Me.dte_CEnd.Name = "dte_CEnd"
        Me.dte_CEnd.ShowCheckBox = True
        Me.dte_CEnd.Size = New System.Drawing.Size(102, 20)
        Me.dte_CEnd.TabIndex = 3
        Me.dte_CEnd.Tag = "4212"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Period of closure of register of members :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Start Period"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(284, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Date of board meeting when final accounts were approved"
        '
        'dte_CStart
        '
        Me.dte_CStart.Checked = False
        Me.dte_CStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_CStart.Location = New System.Drawing.Point(77, 19)
        Me.dte_CStart.Name = "dte_CStart"
        Me.dte_CStart.ShowCheckBox = True
        Me.dte_CStart.Size = New System.Drawing.Size(102, 20)
        Me.dte_CStart.TabIndex = 0
        Me.dte_CStart.Tag = "4211"
        '
        'dte_CMeetng
        '
        Me.dte_CMeetng.Checked = False
        Me.dte_CMeetng.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dte_CMeetng.Location = New System.Drawing.Point(343, 45)
        Me.dte_CMeetng.Name = "dte_CMeetng"
        Me.dte_CMeetng.ShowCheckBox = True
        Me.dte_CMeetng.Size = New System.Drawing.Size(102, 20)
        Me.dte_CMeetng.TabIndex = 0
        Me.dte_CMeetng.Tag = "4218"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AllowDrop = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Trv_cal, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(531, 567)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Trv_cal
        '
        Me.Trv_cal.AllowUserToAddRows = False
        Me.Trv_cal.AllowUserToDeleteRows = False
        Me.Trv_cal.ChangeEscape = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Trv_cal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Trv_cal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.Trv_cal.DataColumns = Nothing
        Me.Trv_cal.DataColumnsTable = Nothing
        Me.Trv_cal.DataConnection = Nothing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Trv_cal.DefaultCellStyle = DataGridViewCellStyle5
        Me.Trv_cal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Trv_cal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Trv_cal.ImageList = Me.ImageList1
        Me.Trv_cal.Location = New System.Drawing.Point(3, 37)
        Me.Trv_cal.Name = "Trv_cal"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Trv_cal.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.Trv_cal.Size = New System.Drawing.Size(525, 475)
        Me.Trv_cal.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.DefaultNodeImage = Nothing
        Me.Column1.HeaderText = "Label"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 250
        '
        'Column2
        '
        Me.Column2.HeaderText = "DataType"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "Current Year"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 85
        '
        'Column4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "Previous Year"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 85
        '
        'Column5
        '
        Me.Column5.HeaderText = "ElementName"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 20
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
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.WebCombo1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_Search)
        Me.SplitContainer2.Panel2.Controls.Add(Me.WebTextBox1)
        Me.SplitContainer2.Size = New System.Drawing.Size(525, 28)
        Me.SplitContainer2.SplitterDistance = 200
        Me.SplitContainer2.TabIndex = 5
        '
        'WebCombo1
        '
        Me.WebCombo1.BackColor = System.Drawing.Color.White
        BaloonToolTip2.BackColor = CType(0, Long)
        BaloonToolTip2.Centered = False
        BaloonToolTip2.DelayTime = CType(500, Short)
        BaloonToolTip2.ForeColor = CType(0, Long)
        BaloonToolTip2.Icon = WebControl.CBalloonToolTip.ttIconType.ttNoIcon
        BaloonToolTip2.PopupOnDemand = False
        BaloonToolTip2.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttStyleBaloon
        BaloonToolTip2.TipFont = Nothing
        BaloonToolTip2.TipText = Nothing
        BaloonToolTip2.Title = Nothing
        BaloonToolTip2.VisibleTime = 5000
        Me.WebCombo1.BaloonToolTip = BaloonToolTip2
        Me.WebCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WebCombo1.Enabled = False
        Me.WebCombo1.EnterColor = System.Drawing.Color.Lavender
        Me.WebCombo1.EnterForeColor = System.Drawing.Color.Black
        Me.WebCombo1.ForeColor = System.Drawing.Color.Black
        Me.WebCombo1.FormattingEnabled = True
        Me.WebCombo1.Items.AddRange(New Object() {"--Please Select--", "Balance Sheet", "Income Statement"})
        Me.WebCombo1.LeaveColor = System.Drawing.Color.White
        Me.WebCombo1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebCombo1.Location = New System.Drawing.Point(0, 3)
        Me.WebCombo1.Name = "WebCombo1"
        Me.WebCombo1.Size = New System.Drawing.Size(203, 21)
        Me.WebCombo1.TabIndex = 1
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(175, 4)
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
        Me.WebTextBox1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHABETS_WITHSPACE_FULLSTOPS
        Me.WebTextBox1.IsValidated = True
        Me.WebTextBox1.LeaveColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveFocusColor = System.Drawing.Color.White
        Me.WebTextBox1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebTextBox1.ListView = Nothing
        Me.WebTextBox1.Location = New System.Drawing.Point(16, 4)
        Me.WebTextBox1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.WebTextBox1.MandatoryField = False
        Me.WebTextBox1.Max = 999999999999.0R
        Me.WebTextBox1.Min = -999999999999.0R
        Me.WebTextBox1.Name = "WebTextBox1"
        Me.WebTextBox1.OnEnterBackMoveFocus = True
        Me.WebTextBox1.OnLeftRightMoveFocus = True
        Me.WebTextBox1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.ZERO
        Me.WebTextBox1.RegularExpression = Nothing
        Me.WebTextBox1.RegularExpressionErrorMessage = Nothing
        Me.WebTextBox1.SearchColumnIndex = 0
        Me.WebTextBox1.ShowHelp = False
        Me.WebTextBox1.ShowMessage = False
        Me.WebTextBox1.Size = New System.Drawing.Size(153, 20)
        Me.WebTextBox1.TabIndex = 4
        Me.WebTextBox1.Text = "SEARCH ELEMENT"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 518)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(525, 46)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = Global.QUATANO.My.Resources.Resources.close_2
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(381, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(139, 30)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.QUATANO.My.Resources.Resources.NewDoc
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(176, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(199, 30)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Create Instance Document"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 567)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.SplitContainer1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Southwest
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1014, 571)
        Me.GradientPanel1.TabIndex = 1
        '
        'frm_GenerateXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 571)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Name = "frm_GenerateXML"
        Me.Text = "Generate Instance Document"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Trv_cal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GradientPanel1, System.Windows.Forms.Control).ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
