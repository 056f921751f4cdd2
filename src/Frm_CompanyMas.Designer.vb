Partial Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ComboBoxItem1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem3 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem4 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem5 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem6 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem7 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem8 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim ComboBoxItem9 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Chk_YrOfOp = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbtn_SCno = New System.Windows.Forms.RadioButton
        Me.rbtn_SCyes = New System.Windows.Forms.RadioButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtn_RPno = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.rbtn_RPyes = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rbtn_holdingno = New System.Windows.Forms.RadioButton
        Me.rbn_holdingyes = New System.Windows.Forms.RadioButton
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.cmb_NatureOfReport = New WebControl.WebCombo
        Me.cmb_TypeOfIncomeStatement = New WebControl.WebCombo
        Me.cmb_TypeOfCashFlow = New WebControl.WebCombo
        Me.cmb_TypeOfBalanceSheet = New WebControl.WebCombo
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.btn_close = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmb_state = New WebControl.WebCombo
        Me.cmb_country = New WebControl.WebCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_AddLine1 = New WebControl.WebTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_AddLine2 = New WebControl.WebTextBox
        Me.txt_PinCode = New WebControl.WebTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_City = New WebControl.WebTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_District = New WebControl.WebTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_displayname = New WebControl.WebTextBox
        Me.cmb_comptype = New WebControl.WebCombo
        Me.che_SubsidiaryAvail = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_CompanyPAN = New WebControl.WebTextBox
        Me.btn_prefill = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_Confirm = New WebControl.WebTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_Password = New WebControl.WebTextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_Login = New WebControl.WebTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_CIN = New WebControl.WebTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Name = New WebControl.WebTextBox
        Me.btn_Save = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmb_listedcom = New WebControl.WebCombo
        Me.txt_EqNo = New WebControl.WebTextBox
        Me.txt_PrefNo = New WebControl.WebTextBox
        Me.txt_EqNominal = New WebControl.WebTextBox
        Me.txt_EqTotal = New WebControl.WebTextBox
        Me.txt_PrefNominal = New WebControl.WebTextBox
        Me.txt_PrefTotal = New WebControl.WebTextBox
        Me.cmb_HCCountry = New WebControl.WebCombo
        Me.txt_HCCIN = New WebControl.WebTextBox
        Me.txt_HCName = New WebControl.WebTextBox
        Me.txt_HCSection = New WebControl.WebTextBox
        Me.GradientPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Type Of Shares"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "(ii) Preference Shares"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "(i) Equity Shares"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(807, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Total"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(201, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "No. Of Shares"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(488, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Nominal Value"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(1, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "CIN of Holding Company"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(1, 62)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(275, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Country of incorporation or residence of holding company"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(1, 34)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(138, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = " Name Of Holding Company"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(209, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Section under which company is subsidiary"
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Rectangular
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(992, 616)
        Me.GradientPanel1.TabIndex = 19
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmb_listedcom, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(992, 616)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(986, 546)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Chk_YrOfOp)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.btn_close)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.btn_Save)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(978, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Company Profile"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Chk_YrOfOp
        '
        Me.Chk_YrOfOp.AutoSize = True
        Me.Chk_YrOfOp.Location = New System.Drawing.Point(470, 459)
        Me.Chk_YrOfOp.Name = "Chk_YrOfOp"
        Me.Chk_YrOfOp.Size = New System.Drawing.Size(244, 20)
        Me.Chk_YrOfOp.TabIndex = 12
        Me.Chk_YrOfOp.Text = "Check if it is the first year of operation"
        Me.Chk_YrOfOp.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbtn_SCno)
        Me.GroupBox4.Controls.Add(Me.rbtn_SCyes)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Location = New System.Drawing.Point(461, 390)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(517, 52)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'rbtn_SCno
        '
        Me.rbtn_SCno.AutoSize = True
        Me.rbtn_SCno.Checked = True
        Me.rbtn_SCno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn_SCno.Location = New System.Drawing.Point(441, 17)
        Me.rbtn_SCno.Name = "rbtn_SCno"
        Me.rbtn_SCno.Size = New System.Drawing.Size(54, 20)
        Me.rbtn_SCno.TabIndex = 2
        Me.rbtn_SCno.TabStop = True
        Me.rbtn_SCno.Text = "  No"
        Me.rbtn_SCno.UseVisualStyleBackColor = True
        '
        'rbtn_SCyes
        '
        Me.rbtn_SCyes.AutoSize = True
        Me.rbtn_SCyes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn_SCyes.Location = New System.Drawing.Point(355, 17)
        Me.rbtn_SCyes.Name = "rbtn_SCyes"
        Me.rbtn_SCyes.Size = New System.Drawing.Size(61, 20)
        Me.rbtn_SCyes.TabIndex = 1
        Me.rbtn_SCyes.Text = "  Yes"
        Me.rbtn_SCyes.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(326, 16)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "Whether Company Has Subsidiary Companies"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtn_RPno)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.rbtn_RPyes)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 442)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(453, 52)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'rbtn_RPno
        '
        Me.rbtn_RPno.AutoSize = True
        Me.rbtn_RPno.Checked = True
        Me.rbtn_RPno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn_RPno.Location = New System.Drawing.Point(377, 17)
        Me.rbtn_RPno.Name = "rbtn_RPno"
        Me.rbtn_RPno.Size = New System.Drawing.Size(54, 20)
        Me.rbtn_RPno.TabIndex = 2
        Me.rbtn_RPno.TabStop = True
        Me.rbtn_RPno.Text = "  No"
        Me.rbtn_RPno.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(269, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Details Of Related Party Transactions"
        '
        'rbtn_RPyes
        '
        Me.rbtn_RPyes.AutoSize = True
        Me.rbtn_RPyes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn_RPyes.Location = New System.Drawing.Point(305, 17)
        Me.rbtn_RPyes.Name = "rbtn_RPyes"
        Me.rbtn_RPyes.Size = New System.Drawing.Size(61, 20)
        Me.rbtn_RPyes.TabIndex = 1
        Me.rbtn_RPyes.Text = "  Yes"
        Me.rbtn_RPyes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbtn_holdingno)
        Me.GroupBox7.Controls.Add(Me.rbn_holdingyes)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Location = New System.Drawing.Point(1, 390)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(453, 52)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'rbtn_holdingno
        '
        Me.rbtn_holdingno.AutoSize = True
        Me.rbtn_holdingno.Checked = True
        Me.rbtn_holdingno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn_holdingno.Location = New System.Drawing.Point(375, 18)
        Me.rbtn_holdingno.Name = "rbtn_holdingno"
        Me.rbtn_holdingno.Size = New System.Drawing.Size(54, 20)
        Me.rbtn_holdingno.TabIndex = 2
        Me.rbtn_holdingno.TabStop = True
        Me.rbtn_holdingno.Text = "  No"
        Me.rbtn_holdingno.UseVisualStyleBackColor = True
        '
        'rbn_holdingyes
        '
        Me.rbn_holdingyes.AutoSize = True
        Me.rbn_holdingyes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbn_holdingyes.Location = New System.Drawing.Point(305, 18)
        Me.rbn_holdingyes.Name = "rbn_holdingyes"
        Me.rbn_holdingyes.Size = New System.Drawing.Size(61, 20)
        Me.rbn_holdingyes.TabIndex = 1
        Me.rbn_holdingyes.Text = "  Yes"
        Me.rbn_holdingyes.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(269, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Is Company Having Holding Company"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cmb_NatureOfReport)
        Me.GroupBox10.Controls.Add(Me.cmb_TypeOfIncomeStatement)
        Me.GroupBox10.Controls.Add(Me.cmb_TypeOfCashFlow)
        Me.GroupBox10.Controls.Add(Me.cmb_TypeOfBalanceSheet)
        Me.GroupBox10.Controls.Add(Me.Label53)
        Me.GroupBox10.Controls.Add(Me.Label54)
        Me.GroupBox10.Controls.Add(Me.Label55)
        Me.GroupBox10.Controls.Add(Me.Label56)
        Me.GroupBox10.Location = New System.Drawing.Point(1, 305)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(976, 82)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        '
        'cmb_NatureOfReport
        '
        Me.cmb_NatureOfReport.BackColor = System.Drawing.Color.White
        ComboBoxItem1.BackColor = 0
        ComboBoxItem1.Centered = False
        ComboBoxItem1.DelayTime = 500
        ComboBoxItem1.ForeColor = 0
        ComboBoxItem1.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem1.PopupOnDemand = False
        ComboBoxItem1.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem1.TipFont = Nothing
        ComboBoxItem1.TipText = Nothing
        ComboBoxItem1.Title = Nothing
        ComboBoxItem1.VisibleTime = 5000
        Me.cmb_NatureOfReport.BaloonToolTip = ComboBoxItem1
        Me.cmb_NatureOfReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NatureOfReport.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_NatureOfReport.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_NatureOfReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmb_NatureOfReport.ForeColor = System.Drawing.Color.Black
        Me.cmb_NatureOfReport.FormattingEnabled = True
        Me.cmb_NatureOfReport.Items.AddRange(New Object() {"Standalone", "Consolidated"})
        Me.cmb_NatureOfReport.LeaveColor = System.Drawing.Color.White
        Me.cmb_NatureOfReport.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_NatureOfReport.Location = New System.Drawing.Point(170, 17)
        Me.cmb_NatureOfReport.Name = "cmb_NatureOfReport"
        Me.cmb_NatureOfReport.OnLeftRightMoveFocus = False
        Me.cmb_NatureOfReport.Size = New System.Drawing.Size(337, 24)
        Me.cmb_NatureOfReport.TabIndex = 1
        '
        'cmb_TypeOfIncomeStatement
        '
        Me.cmb_TypeOfIncomeStatement.BackColor = System.Drawing.Color.White
        ComboBoxItem2.BackColor = 0
        ComboBoxItem2.Centered = False
        ComboBoxItem2.DelayTime = 500
        ComboBoxItem2.ForeColor = 0
        ComboBoxItem2.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem2.PopupOnDemand = False
        ComboBoxItem2.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem2.TipFont = Nothing
        ComboBoxItem2.TipText = Nothing
        ComboBoxItem2.Title = Nothing
        ComboBoxItem2.VisibleTime = 5000
        Me.cmb_TypeOfIncomeStatement.BaloonToolTip = ComboBoxItem2
        Me.cmb_TypeOfIncomeStatement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TypeOfIncomeStatement.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_TypeOfIncomeStatement.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfIncomeStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmb_TypeOfIncomeStatement.ForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfIncomeStatement.FormattingEnabled = True
        Me.cmb_TypeOfIncomeStatement.Items.AddRange(New Object() {"Main", "Alternative"})
        Me.cmb_TypeOfIncomeStatement.LeaveColor = System.Drawing.Color.White
        Me.cmb_TypeOfIncomeStatement.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfIncomeStatement.Location = New System.Drawing.Point(754, 17)
        Me.cmb_TypeOfIncomeStatement.Name = "cmb_TypeOfIncomeStatement"
        Me.cmb_TypeOfIncomeStatement.OnLeftRightMoveFocus = False
        Me.cmb_TypeOfIncomeStatement.Size = New System.Drawing.Size(203, 24)
        Me.cmb_TypeOfIncomeStatement.TabIndex = 2
        '
        'cmb_TypeOfCashFlow
        '
        Me.cmb_TypeOfCashFlow.BackColor = System.Drawing.Color.White
        ComboBoxItem3.BackColor = 0
        ComboBoxItem3.Centered = False
        ComboBoxItem3.DelayTime = 500
        ComboBoxItem3.ForeColor = 0
        ComboBoxItem3.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem3.PopupOnDemand = False
        ComboBoxItem3.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem3.TipFont = Nothing
        ComboBoxItem3.TipText = Nothing
        ComboBoxItem3.Title = Nothing
        ComboBoxItem3.VisibleTime = 5000
        Me.cmb_TypeOfCashFlow.BaloonToolTip = ComboBoxItem3
        Me.cmb_TypeOfCashFlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TypeOfCashFlow.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_TypeOfCashFlow.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfCashFlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmb_TypeOfCashFlow.ForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfCashFlow.FormattingEnabled = True
        Me.cmb_TypeOfCashFlow.LeaveColor = System.Drawing.Color.White
        Me.cmb_TypeOfCashFlow.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfCashFlow.Location = New System.Drawing.Point(754, 49)
        Me.cmb_TypeOfCashFlow.Name = "cmb_TypeOfCashFlow"
        Me.cmb_TypeOfCashFlow.OnLeftRightMoveFocus = False
        Me.cmb_TypeOfCashFlow.Size = New System.Drawing.Size(203, 24)
        Me.cmb_TypeOfCashFlow.TabIndex = 4
        '
        'cmb_TypeOfBalanceSheet
        '
        Me.cmb_TypeOfBalanceSheet.BackColor = System.Drawing.Color.White
        ComboBoxItem4.BackColor = 0
        ComboBoxItem4.Centered = False
        ComboBoxItem4.DelayTime = 500
        ComboBoxItem4.ForeColor = 0
        ComboBoxItem4.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem4.PopupOnDemand = False
        ComboBoxItem4.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem4.TipFont = Nothing
        ComboBoxItem4.TipText = Nothing
        ComboBoxItem4.Title = Nothing
        ComboBoxItem4.VisibleTime = 5000
        Me.cmb_TypeOfBalanceSheet.BaloonToolTip = ComboBoxItem4
        Me.cmb_TypeOfBalanceSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TypeOfBalanceSheet.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_TypeOfBalanceSheet.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfBalanceSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmb_TypeOfBalanceSheet.ForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfBalanceSheet.FormattingEnabled = True
        Me.cmb_TypeOfBalanceSheet.Items.AddRange(New Object() {"Sources and Application of Funds [Vertical Format]", "Total Assets and Liabilities [Horizontal Format]"})
        Me.cmb_TypeOfBalanceSheet.LeaveColor = System.Drawing.Color.White
        Me.cmb_TypeOfBalanceSheet.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_TypeOfBalanceSheet.Location = New System.Drawing.Point(170, 50)
        Me.cmb_TypeOfBalanceSheet.Name = "cmb_TypeOfBalanceSheet"
        Me.cmb_TypeOfBalanceSheet.OnLeftRightMoveFocus = False
        Me.cmb_TypeOfBalanceSheet.Size = New System.Drawing.Size(337, 24)
        Me.cmb_TypeOfBalanceSheet.TabIndex = 3
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(10, 22)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(108, 16)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Nature Of Report"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(567, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(164, 16)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Type of Income Statement"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(567, 54)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(121, 16)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Type Of Cash Flow"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 53)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(144, 16)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Type Of BalanceSheet"
        '
        'btn_close
        '
        Me.btn_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_close.Image = My.Resources.Resources.close_2
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(884, 471)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(88, 23)
        Me.btn_close.TabIndex = 7
        Me.btn_close.Text = "&Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmb_state)
        Me.GroupBox2.Controls.Add(Me.cmb_country)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txt_AddLine1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txt_AddLine2)
        Me.GroupBox2.Controls.Add(Me.txt_PinCode)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txt_City)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_District)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(2, 197)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(976, 107)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Address"
        '
        'cmb_state
        '
        Me.cmb_state.BackColor = System.Drawing.Color.White
        ComboBoxItem5.BackColor = 0
        ComboBoxItem5.Centered = False
        ComboBoxItem5.DelayTime = 500
        ComboBoxItem5.ForeColor = 0
        ComboBoxItem5.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem5.PopupOnDemand = False
        ComboBoxItem5.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem5.TipFont = Nothing
        ComboBoxItem5.TipText = Nothing
        ComboBoxItem5.Title = Nothing
        ComboBoxItem5.VisibleTime = 5000
        Me.cmb_state.BaloonToolTip = ComboBoxItem5
        Me.cmb_state.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_state.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_state.ForeColor = System.Drawing.Color.Black
        Me.cmb_state.FormattingEnabled = True
        Me.cmb_state.LeaveColor = System.Drawing.Color.White
        Me.cmb_state.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_state.Location = New System.Drawing.Point(53, 74)
        Me.cmb_state.Name = "cmb_state"
        Me.cmb_state.OnLeftRightMoveFocus = False
        Me.cmb_state.Size = New System.Drawing.Size(239, 24)
        Me.cmb_state.TabIndex = 6
        '
        'cmb_country
        '
        Me.cmb_country.BackColor = System.Drawing.Color.White
        ComboBoxItem6.BackColor = 0
        ComboBoxItem6.Centered = False
        ComboBoxItem6.DelayTime = 500
        ComboBoxItem6.ForeColor = 0
        ComboBoxItem6.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem6.PopupOnDemand = False
        ComboBoxItem6.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem6.TipFont = Nothing
        ComboBoxItem6.TipText = Nothing
        ComboBoxItem6.Title = Nothing
        ComboBoxItem6.VisibleTime = 5000
        Me.cmb_country.BaloonToolTip = ComboBoxItem6
        Me.cmb_country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_country.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_country.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_country.ForeColor = System.Drawing.Color.Black
        Me.cmb_country.FormattingEnabled = True
        Me.cmb_country.LeaveColor = System.Drawing.Color.White
        Me.cmb_country.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_country.Location = New System.Drawing.Point(446, 76)
        Me.cmb_country.Name = "cmb_country"
        Me.cmb_country.OnLeftRightMoveFocus = False
        Me.cmb_country.Size = New System.Drawing.Size(211, 24)
        Me.cmb_country.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Line1"
        '
        'txt_AddLine1
        '
        Me.txt_AddLine1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_AddLine1.BackColor = System.Drawing.Color.White
        Me.txt_AddLine1.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine1.ConnectToListView = False
        Me.txt_AddLine1.CustomInputTypeString = Nothing
        Me.txt_AddLine1.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine1.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.HelpString = ""
        Me.txt_AddLine1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_AddLine1.IsValidated = True
        Me.txt_AddLine1.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ListView = Nothing
        Me.txt_AddLine1.Location = New System.Drawing.Point(53, 13)
        Me.txt_AddLine1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine1.MandatoryField = False
        Me.txt_AddLine1.Max = 999999999999.0R
        Me.txt_AddLine1.Min = -999999999999.0R
        Me.txt_AddLine1.Name = "txt_AddLine1"
        Me.txt_AddLine1.OnEnterBackMoveFocus = True
        Me.txt_AddLine1.OnLeftRightMoveFocus = True
        Me.txt_AddLine1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_AddLine1.RegularExpression = Nothing
        Me.txt_AddLine1.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine1.SearchColumnIndex = 0
        Me.txt_AddLine1.ShowHelp = False
        Me.txt_AddLine1.ShowMessage = False
        Me.txt_AddLine1.Size = New System.Drawing.Size(421, 22)
        Me.txt_AddLine1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(708, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Pin Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(381, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Country"
        '
        'txt_AddLine2
        '
        Me.txt_AddLine2.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_AddLine2.BackColor = System.Drawing.Color.White
        Me.txt_AddLine2.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine2.ConnectToListView = False
        Me.txt_AddLine2.CustomInputTypeString = Nothing
        Me.txt_AddLine2.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine2.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine2.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.HelpString = ""
        Me.txt_AddLine2.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_AddLine2.IsValidated = True
        Me.txt_AddLine2.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ListView = Nothing
        Me.txt_AddLine2.Location = New System.Drawing.Point(552, 16)
        Me.txt_AddLine2.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine2.MandatoryField = False
        Me.txt_AddLine2.Max = 999999999999.0R
        Me.txt_AddLine2.Min = -999999999999.0R
        Me.txt_AddLine2.Name = "txt_AddLine2"
        Me.txt_AddLine2.OnEnterBackMoveFocus = True
        Me.txt_AddLine2.OnLeftRightMoveFocus = True
        Me.txt_AddLine2.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_AddLine2.RegularExpression = Nothing
        Me.txt_AddLine2.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine2.SearchColumnIndex = 0
        Me.txt_AddLine2.ShowHelp = False
        Me.txt_AddLine2.ShowMessage = False
        Me.txt_AddLine2.Size = New System.Drawing.Size(409, 22)
        Me.txt_AddLine2.TabIndex = 2
        '
        'txt_PinCode
        '
        Me.txt_PinCode.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_PinCode.BackColor = System.Drawing.Color.White
        Me.txt_PinCode.Backcolor1 = System.Drawing.Color.White
        Me.txt_PinCode.ConnectToListView = False
        Me.txt_PinCode.CustomInputTypeString = Nothing
        Me.txt_PinCode.EnterColor = System.Drawing.Color.White
        Me.txt_PinCode.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PinCode.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.HelpString = ""
        Me.txt_PinCode.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_PinCode.IsValidated = True
        Me.txt_PinCode.LeaveColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ListView = Nothing
        Me.txt_PinCode.Location = New System.Drawing.Point(791, 46)
        Me.txt_PinCode.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PinCode.MandatoryField = False
        Me.txt_PinCode.Max = 999999999999.0R
        Me.txt_PinCode.MaxLength = 6
        Me.txt_PinCode.Min = -999999999999.0R
        Me.txt_PinCode.Name = "txt_PinCode"
        Me.txt_PinCode.OnEnterBackMoveFocus = True
        Me.txt_PinCode.OnLeftRightMoveFocus = True
        Me.txt_PinCode.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_PinCode.RegularExpression = Nothing
        Me.txt_PinCode.RegularExpressionErrorMessage = Nothing
        Me.txt_PinCode.SearchColumnIndex = 0
        Me.txt_PinCode.ShowHelp = False
        Me.txt_PinCode.ShowMessage = False
        Me.txt_PinCode.Size = New System.Drawing.Size(170, 22)
        Me.txt_PinCode.TabIndex = 5
        Me.txt_PinCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "City"
        '
        'txt_City
        '
        Me.txt_City.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_City.BackColor = System.Drawing.Color.White
        Me.txt_City.Backcolor1 = System.Drawing.Color.White
        Me.txt_City.ConnectToListView = False
        Me.txt_City.CustomInputTypeString = Nothing
        Me.txt_City.EnterColor = System.Drawing.Color.White
        Me.txt_City.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_City.EnterForeColor = System.Drawing.Color.Black
        Me.txt_City.ForeColor = System.Drawing.Color.Black
        Me.txt_City.HelpString = ""
        Me.txt_City.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.NameAlpha
        Me.txt_City.IsValidated = True
        Me.txt_City.LeaveColor = System.Drawing.Color.White
        Me.txt_City.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_City.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_City.ListView = Nothing
        Me.txt_City.Location = New System.Drawing.Point(53, 43)
        Me.txt_City.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_City.MandatoryField = False
        Me.txt_City.Max = 999999999999.0R
        Me.txt_City.Min = -999999999999.0R
        Me.txt_City.Name = "txt_City"
        Me.txt_City.OnEnterBackMoveFocus = True
        Me.txt_City.OnLeftRightMoveFocus = True
        Me.txt_City.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_City.RegularExpression = Nothing
        Me.txt_City.RegularExpressionErrorMessage = Nothing
        Me.txt_City.SearchColumnIndex = 0
        Me.txt_City.ShowHelp = False
        Me.txt_City.ShowMessage = False
        Me.txt_City.Size = New System.Drawing.Size(239, 22)
        Me.txt_City.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "State"
        '
        'txt_District
        '
        Me.txt_District.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_District.BackColor = System.Drawing.Color.White
        Me.txt_District.Backcolor1 = System.Drawing.Color.White
        Me.txt_District.ConnectToListView = False
        Me.txt_District.CustomInputTypeString = Nothing
        Me.txt_District.EnterColor = System.Drawing.Color.White
        Me.txt_District.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_District.EnterForeColor = System.Drawing.Color.Black
        Me.txt_District.ForeColor = System.Drawing.Color.Black
        Me.txt_District.HelpString = ""
        Me.txt_District.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.NameAlpha
        Me.txt_District.IsValidated = True
        Me.txt_District.LeaveColor = System.Drawing.Color.White
        Me.txt_District.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_District.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_District.ListView = Nothing
        Me.txt_District.Location = New System.Drawing.Point(445, 46)
        Me.txt_District.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_District.MandatoryField = False
        Me.txt_District.Max = 999999999999.0R
        Me.txt_District.Min = -999999999999.0R
        Me.txt_District.Name = "txt_District"
        Me.txt_District.OnEnterBackMoveFocus = True
        Me.txt_District.OnLeftRightMoveFocus = True
        Me.txt_District.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_District.RegularExpression = Nothing
        Me.txt_District.RegularExpressionErrorMessage = Nothing
        Me.txt_District.SearchColumnIndex = 0
        Me.txt_District.ShowHelp = False
        Me.txt_District.ShowMessage = False
        Me.txt_District.Size = New System.Drawing.Size(212, 22)
        Me.txt_District.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(488, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Line2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(381, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "District"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txt_displayname)
        Me.GroupBox3.Controls.Add(Me.cmb_comptype)
        Me.GroupBox3.Controls.Add(Me.che_SubsidiaryAvail)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txt_CompanyPAN)
        Me.GroupBox3.Controls.Add(Me.btn_prefill)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txt_Confirm)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txt_Password)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt_Login)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txt_CIN)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txt_Name)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(2, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(976, 196)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Company"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Maroon
        Me.Label29.Location = New System.Drawing.Point(442, 47)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(191, 15)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "(DisplayName Should be Unique)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(9, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 16)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Display Name"
        '
        'txt_displayname
        '
        Me.txt_displayname.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_displayname.BackColor = System.Drawing.Color.White
        Me.txt_displayname.Backcolor1 = System.Drawing.Color.White
        Me.txt_displayname.ConnectToListView = False
        Me.txt_displayname.CustomInputTypeString = Nothing
        Me.txt_displayname.EnterColor = System.Drawing.Color.White
        Me.txt_displayname.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_displayname.EnterForeColor = System.Drawing.Color.Black
        Me.txt_displayname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_displayname.ForeColor = System.Drawing.Color.Black
        Me.txt_displayname.HelpString = ""
        Me.txt_displayname.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_displayname.IsValidated = True
        Me.txt_displayname.LeaveColor = System.Drawing.Color.White
        Me.txt_displayname.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_displayname.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_displayname.ListView = Nothing
        Me.txt_displayname.Location = New System.Drawing.Point(144, 47)
        Me.txt_displayname.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_displayname.MandatoryField = False
        Me.txt_displayname.Max = 999999999999.0R
        Me.txt_displayname.Min = -999999999999.0R
        Me.txt_displayname.Name = "txt_displayname"
        Me.txt_displayname.OnEnterBackMoveFocus = True
        Me.txt_displayname.OnLeftRightMoveFocus = True
        Me.txt_displayname.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_displayname.RegularExpression = Nothing
        Me.txt_displayname.RegularExpressionErrorMessage = Nothing
        Me.txt_displayname.SearchColumnIndex = 0
        Me.txt_displayname.ShowHelp = False
        Me.txt_displayname.ShowMessage = False
        Me.txt_displayname.Size = New System.Drawing.Size(297, 22)
        Me.txt_displayname.TabIndex = 3
        '
        'cmb_comptype
        '
        Me.cmb_comptype.BackColor = System.Drawing.Color.White
        ComboBoxItem7.BackColor = 0
        ComboBoxItem7.Centered = False
        ComboBoxItem7.DelayTime = 500
        ComboBoxItem7.ForeColor = 0
        ComboBoxItem7.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem7.PopupOnDemand = False
        ComboBoxItem7.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem7.TipFont = Nothing
        ComboBoxItem7.TipText = Nothing
        ComboBoxItem7.Title = Nothing
        ComboBoxItem7.VisibleTime = 5000
        Me.cmb_comptype.BaloonToolTip = ComboBoxItem7
        Me.cmb_comptype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_comptype.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_comptype.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_comptype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmb_comptype.ForeColor = System.Drawing.Color.Black
        Me.cmb_comptype.FormattingEnabled = True
        Me.cmb_comptype.Items.AddRange(New Object() {"Private Limited", "Public"})
        Me.cmb_comptype.LeaveColor = System.Drawing.Color.White
        Me.cmb_comptype.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_comptype.Location = New System.Drawing.Point(753, 61)
        Me.cmb_comptype.Name = "cmb_comptype"
        Me.cmb_comptype.OnLeftRightMoveFocus = False
        Me.cmb_comptype.Size = New System.Drawing.Size(203, 24)
        Me.cmb_comptype.TabIndex = 8
        '
        'che_SubsidiaryAvail
        '
        Me.che_SubsidiaryAvail.AutoSize = True
        Me.che_SubsidiaryAvail.Location = New System.Drawing.Point(825, 99)
        Me.che_SubsidiaryAvail.Name = "che_SubsidiaryAvail"
        Me.che_SubsidiaryAvail.Size = New System.Drawing.Size(15, 14)
        Me.che_SubsidiaryAvail.TabIndex = 6
        Me.che_SubsidiaryAvail.UseVisualStyleBackColor = True
        Me.che_SubsidiaryAvail.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(608, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(182, 16)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Check If Subsidiary Available"
        Me.Label21.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(608, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 16)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Type Of Company"
        '
        'txt_CompanyPAN
        '
        Me.txt_CompanyPAN.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_CompanyPAN.BackColor = System.Drawing.Color.White
        Me.txt_CompanyPAN.Backcolor1 = System.Drawing.Color.White
        Me.txt_CompanyPAN.ConnectToListView = False
        Me.txt_CompanyPAN.CustomInputTypeString = Nothing
        Me.txt_CompanyPAN.EnterColor = System.Drawing.Color.White
        Me.txt_CompanyPAN.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_CompanyPAN.EnterForeColor = System.Drawing.Color.Black
        Me.txt_CompanyPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CompanyPAN.ForeColor = System.Drawing.Color.Black
        Me.txt_CompanyPAN.HelpString = ""
        Me.txt_CompanyPAN.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.[PAN]
        Me.txt_CompanyPAN.IsValidated = True
        Me.txt_CompanyPAN.LeaveColor = System.Drawing.Color.White
        Me.txt_CompanyPAN.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_CompanyPAN.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_CompanyPAN.ListView = Nothing
        Me.txt_CompanyPAN.Location = New System.Drawing.Point(751, 137)
        Me.txt_CompanyPAN.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_CompanyPAN.MandatoryField = False
        Me.txt_CompanyPAN.Max = 999999999999.0R
        Me.txt_CompanyPAN.Min = -999999999999.0R
        Me.txt_CompanyPAN.Name = "txt_CompanyPAN"
        Me.txt_CompanyPAN.OnEnterBackMoveFocus = True
        Me.txt_CompanyPAN.OnLeftRightMoveFocus = True
        Me.txt_CompanyPAN.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_CompanyPAN.RegularExpression = Nothing
        Me.txt_CompanyPAN.RegularExpressionErrorMessage = Nothing
        Me.txt_CompanyPAN.SearchColumnIndex = 0
        Me.txt_CompanyPAN.ShowHelp = False
        Me.txt_CompanyPAN.ShowMessage = False
        Me.txt_CompanyPAN.Size = New System.Drawing.Size(203, 22)
        Me.txt_CompanyPAN.TabIndex = 9
        '
        'btn_prefill
        '
        Me.btn_prefill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_prefill.Location = New System.Drawing.Point(611, 14)
        Me.btn_prefill.Name = "btn_prefill"
        Me.btn_prefill.Size = New System.Drawing.Size(88, 23)
        Me.btn_prefill.TabIndex = 2
        Me.btn_prefill.Text = "Pre-Fill"
        Me.btn_prefill.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 166)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Confirm Password"
        '
        'txt_Confirm
        '
        Me.txt_Confirm.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_Confirm.BackColor = System.Drawing.Color.White
        Me.txt_Confirm.Backcolor1 = System.Drawing.Color.White
        Me.txt_Confirm.ConnectToListView = False
        Me.txt_Confirm.CustomInputTypeString = Nothing
        Me.txt_Confirm.EnterColor = System.Drawing.Color.White
        Me.txt_Confirm.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Confirm.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Confirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Confirm.ForeColor = System.Drawing.Color.Black
        Me.txt_Confirm.HelpString = ""
        Me.txt_Confirm.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_Confirm.IsValidated = True
        Me.txt_Confirm.LeaveColor = System.Drawing.Color.White
        Me.txt_Confirm.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Confirm.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Confirm.ListView = Nothing
        Me.txt_Confirm.Location = New System.Drawing.Point(144, 163)
        Me.txt_Confirm.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Confirm.MandatoryField = False
        Me.txt_Confirm.Max = 999999999999.0R
        Me.txt_Confirm.Min = -999999999999.0R
        Me.txt_Confirm.Name = "txt_Confirm"
        Me.txt_Confirm.OnEnterBackMoveFocus = True
        Me.txt_Confirm.OnLeftRightMoveFocus = True
        Me.txt_Confirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Confirm.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_Confirm.RegularExpression = Nothing
        Me.txt_Confirm.RegularExpressionErrorMessage = Nothing
        Me.txt_Confirm.SearchColumnIndex = 0
        Me.txt_Confirm.ShowHelp = False
        Me.txt_Confirm.ShowMessage = False
        Me.txt_Confirm.Size = New System.Drawing.Size(298, 22)
        Me.txt_Confirm.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Password"
        '
        'txt_Password
        '
        Me.txt_Password.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_Password.BackColor = System.Drawing.Color.White
        Me.txt_Password.Backcolor1 = System.Drawing.Color.White
        Me.txt_Password.ConnectToListView = False
        Me.txt_Password.CustomInputTypeString = Nothing
        Me.txt_Password.EnterColor = System.Drawing.Color.White
        Me.txt_Password.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Password.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Password.ForeColor = System.Drawing.Color.Black
        Me.txt_Password.HelpString = ""
        Me.txt_Password.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_Password.IsValidated = True
        Me.txt_Password.LeaveColor = System.Drawing.Color.White
        Me.txt_Password.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Password.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Password.ListView = Nothing
        Me.txt_Password.Location = New System.Drawing.Point(144, 134)
        Me.txt_Password.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Password.MandatoryField = False
        Me.txt_Password.Max = 999999999999.0R
        Me.txt_Password.Min = -999999999999.0R
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.OnEnterBackMoveFocus = True
        Me.txt_Password.OnLeftRightMoveFocus = True
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_Password.RegularExpression = Nothing
        Me.txt_Password.RegularExpressionErrorMessage = Nothing
        Me.txt_Password.SearchColumnIndex = 0
        Me.txt_Password.ShowHelp = False
        Me.txt_Password.ShowMessage = False
        Me.txt_Password.Size = New System.Drawing.Size(298, 22)
        Me.txt_Password.TabIndex = 6
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(607, 140)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(100, 16)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "Company PAN "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(10, 106)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Login Id"
        '
        'txt_Login
        '
        Me.txt_Login.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_Login.BackColor = System.Drawing.Color.White
        Me.txt_Login.Backcolor1 = System.Drawing.Color.White
        Me.txt_Login.ConnectToListView = False
        Me.txt_Login.CustomInputTypeString = Nothing
        Me.txt_Login.EnterColor = System.Drawing.Color.White
        Me.txt_Login.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Login.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Login.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Login.ForeColor = System.Drawing.Color.Black
        Me.txt_Login.HelpString = ""
        Me.txt_Login.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_Login.IsValidated = True
        Me.txt_Login.LeaveColor = System.Drawing.Color.White
        Me.txt_Login.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Login.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Login.ListView = Nothing
        Me.txt_Login.Location = New System.Drawing.Point(145, 103)
        Me.txt_Login.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Login.MandatoryField = False
        Me.txt_Login.Max = 999999999999.0R
        Me.txt_Login.Min = -999999999999.0R
        Me.txt_Login.Name = "txt_Login"
        Me.txt_Login.OnEnterBackMoveFocus = True
        Me.txt_Login.OnLeftRightMoveFocus = True
        Me.txt_Login.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_Login.RegularExpression = Nothing
        Me.txt_Login.RegularExpressionErrorMessage = Nothing
        Me.txt_Login.SearchColumnIndex = 0
        Me.txt_Login.ShowHelp = False
        Me.txt_Login.ShowMessage = False
        Me.txt_Login.Size = New System.Drawing.Size(297, 22)
        Me.txt_Login.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(227, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Company Identification Number (CIN)"
        '
        'txt_CIN
        '
        Me.txt_CIN.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoWhiteSpace
        Me.txt_CIN.BackColor = System.Drawing.Color.White
        Me.txt_CIN.Backcolor1 = System.Drawing.Color.White
        Me.txt_CIN.ConnectToListView = False
        Me.txt_CIN.CustomInputTypeString = Nothing
        Me.txt_CIN.EnterColor = System.Drawing.Color.White
        Me.txt_CIN.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_CIN.EnterForeColor = System.Drawing.Color.Black
        Me.txt_CIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CIN.ForeColor = System.Drawing.Color.Black
        Me.txt_CIN.HelpString = ""
        Me.txt_CIN.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_CIN.IsValidated = True
        Me.txt_CIN.LeaveColor = System.Drawing.Color.White
        Me.txt_CIN.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_CIN.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_CIN.ListView = Nothing
        Me.txt_CIN.Location = New System.Drawing.Point(270, 14)
        Me.txt_CIN.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_CIN.MandatoryField = False
        Me.txt_CIN.Max = 999999999999.0R
        Me.txt_CIN.Min = -999999999999.0R
        Me.txt_CIN.Name = "txt_CIN"
        Me.txt_CIN.OnEnterBackMoveFocus = True
        Me.txt_CIN.OnLeftRightMoveFocus = True
        Me.txt_CIN.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_CIN.RegularExpression = Nothing
        Me.txt_CIN.RegularExpressionErrorMessage = Nothing
        Me.txt_CIN.SearchColumnIndex = 0
        Me.txt_CIN.ShowHelp = False
        Me.txt_CIN.ShowMessage = False
        Me.txt_CIN.Size = New System.Drawing.Size(335, 22)
        Me.txt_CIN.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company Name"
        '
        'txt_Name
        '
        Me.txt_Name.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_Name.BackColor = System.Drawing.Color.White
        Me.txt_Name.Backcolor1 = System.Drawing.Color.White
        Me.txt_Name.ConnectToListView = False
        Me.txt_Name.CustomInputTypeString = Nothing
        Me.txt_Name.EnterColor = System.Drawing.Color.White
        Me.txt_Name.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Name.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Name.ForeColor = System.Drawing.Color.Black
        Me.txt_Name.HelpString = ""
        Me.txt_Name.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_Name.IsValidated = True
        Me.txt_Name.LeaveColor = System.Drawing.Color.White
        Me.txt_Name.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Name.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Name.ListView = Nothing
        Me.txt_Name.Location = New System.Drawing.Point(145, 75)
        Me.txt_Name.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Name.MandatoryField = False
        Me.txt_Name.Max = 999999999999.0R
        Me.txt_Name.Min = -999999999999.0R
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.OnEnterBackMoveFocus = True
        Me.txt_Name.OnLeftRightMoveFocus = True
        Me.txt_Name.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_Name.RegularExpression = Nothing
        Me.txt_Name.RegularExpressionErrorMessage = Nothing
        Me.txt_Name.SearchColumnIndex = 0
        Me.txt_Name.ShowHelp = False
        Me.txt_Name.ShowMessage = False
        Me.txt_Name.Size = New System.Drawing.Size(297, 22)
        Me.txt_Name.TabIndex = 4
        '
        'btn_Save
        '
        Me.btn_Save.Image = My.Resources.Resources.save1
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(777, 471)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(91, 23)
        Me.btn_Save.TabIndex = 6
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(986, 25)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Company Master"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_listedcom
        '
        Me.cmb_listedcom.BackColor = System.Drawing.Color.White
        ComboBoxItem8.BackColor = 0
        ComboBoxItem8.Centered = False
        ComboBoxItem8.DelayTime = 500
        ComboBoxItem8.ForeColor = 0
        ComboBoxItem8.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem8.PopupOnDemand = False
        ComboBoxItem8.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem8.TipFont = Nothing
        ComboBoxItem8.TipText = Nothing
        ComboBoxItem8.Title = Nothing
        ComboBoxItem8.VisibleTime = 5000
        Me.cmb_listedcom.BaloonToolTip = ComboBoxItem8
        Me.cmb_listedcom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_listedcom.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_listedcom.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_listedcom.ForeColor = System.Drawing.Color.Black
        Me.cmb_listedcom.FormattingEnabled = True
        Me.cmb_listedcom.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmb_listedcom.LeaveColor = System.Drawing.Color.White
        Me.cmb_listedcom.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_listedcom.Location = New System.Drawing.Point(3, 599)
        Me.cmb_listedcom.Name = "cmb_listedcom"
        Me.cmb_listedcom.Size = New System.Drawing.Size(114, 21)
        Me.cmb_listedcom.TabIndex = 17
        Me.cmb_listedcom.Visible = False
        '
        'txt_EqNo
        '
        Me.txt_EqNo.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_EqNo.BackColor = System.Drawing.Color.White
        Me.txt_EqNo.Backcolor1 = System.Drawing.Color.White
        Me.txt_EqNo.ConnectToListView = False
        Me.txt_EqNo.CustomInputTypeString = Nothing
        Me.txt_EqNo.EnterColor = System.Drawing.Color.White
        Me.txt_EqNo.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_EqNo.EnterForeColor = System.Drawing.Color.Black
        Me.txt_EqNo.ForeColor = System.Drawing.Color.Black
        Me.txt_EqNo.HelpString = ""
        Me.txt_EqNo.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_EqNo.IsValidated = True
        Me.txt_EqNo.LeaveColor = System.Drawing.Color.White
        Me.txt_EqNo.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_EqNo.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_EqNo.ListView = Nothing
        Me.txt_EqNo.Location = New System.Drawing.Point(162, 53)
        Me.txt_EqNo.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_EqNo.MandatoryField = False
        Me.txt_EqNo.Max = 999999999999.0R
        Me.txt_EqNo.Min = -999999999999.0R
        Me.txt_EqNo.Name = "txt_EqNo"
        Me.txt_EqNo.OnEnterBackMoveFocus = True
        Me.txt_EqNo.OnLeftRightMoveFocus = True
        Me.txt_EqNo.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_EqNo.RegularExpression = Nothing
        Me.txt_EqNo.RegularExpressionErrorMessage = Nothing
        Me.txt_EqNo.SearchColumnIndex = 0
        Me.txt_EqNo.ShowHelp = False
        Me.txt_EqNo.ShowMessage = False
        Me.txt_EqNo.Size = New System.Drawing.Size(162, 20)
        Me.txt_EqNo.TabIndex = 15
        Me.txt_EqNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_PrefNo
        '
        Me.txt_PrefNo.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_PrefNo.BackColor = System.Drawing.Color.White
        Me.txt_PrefNo.Backcolor1 = System.Drawing.Color.White
        Me.txt_PrefNo.ConnectToListView = False
        Me.txt_PrefNo.CustomInputTypeString = Nothing
        Me.txt_PrefNo.EnterColor = System.Drawing.Color.White
        Me.txt_PrefNo.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PrefNo.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PrefNo.ForeColor = System.Drawing.Color.Black
        Me.txt_PrefNo.HelpString = ""
        Me.txt_PrefNo.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_PrefNo.IsValidated = True
        Me.txt_PrefNo.LeaveColor = System.Drawing.Color.White
        Me.txt_PrefNo.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PrefNo.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PrefNo.ListView = Nothing
        Me.txt_PrefNo.Location = New System.Drawing.Point(162, 93)
        Me.txt_PrefNo.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PrefNo.MandatoryField = False
        Me.txt_PrefNo.Max = 999999999999.0R
        Me.txt_PrefNo.Min = -999999999999.0R
        Me.txt_PrefNo.Name = "txt_PrefNo"
        Me.txt_PrefNo.OnEnterBackMoveFocus = True
        Me.txt_PrefNo.OnLeftRightMoveFocus = True
        Me.txt_PrefNo.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_PrefNo.RegularExpression = Nothing
        Me.txt_PrefNo.RegularExpressionErrorMessage = Nothing
        Me.txt_PrefNo.SearchColumnIndex = 0
        Me.txt_PrefNo.ShowHelp = False
        Me.txt_PrefNo.ShowMessage = False
        Me.txt_PrefNo.Size = New System.Drawing.Size(162, 20)
        Me.txt_PrefNo.TabIndex = 18
        Me.txt_PrefNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_EqNominal
        '
        Me.txt_EqNominal.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_EqNominal.BackColor = System.Drawing.Color.White
        Me.txt_EqNominal.Backcolor1 = System.Drawing.Color.White
        Me.txt_EqNominal.ConnectToListView = False
        Me.txt_EqNominal.CustomInputTypeString = Nothing
        Me.txt_EqNominal.EnterColor = System.Drawing.Color.White
        Me.txt_EqNominal.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_EqNominal.EnterForeColor = System.Drawing.Color.Black
        Me.txt_EqNominal.ForeColor = System.Drawing.Color.Black
        Me.txt_EqNominal.HelpString = ""
        Me.txt_EqNominal.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_EqNominal.IsValidated = True
        Me.txt_EqNominal.LeaveColor = System.Drawing.Color.White
        Me.txt_EqNominal.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_EqNominal.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_EqNominal.ListView = Nothing
        Me.txt_EqNominal.Location = New System.Drawing.Point(445, 53)
        Me.txt_EqNominal.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_EqNominal.MandatoryField = False
        Me.txt_EqNominal.Max = 999999999999.0R
        Me.txt_EqNominal.Min = -999999999999.0R
        Me.txt_EqNominal.Name = "txt_EqNominal"
        Me.txt_EqNominal.OnEnterBackMoveFocus = True
        Me.txt_EqNominal.OnLeftRightMoveFocus = True
        Me.txt_EqNominal.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_EqNominal.RegularExpression = Nothing
        Me.txt_EqNominal.RegularExpressionErrorMessage = Nothing
        Me.txt_EqNominal.SearchColumnIndex = 0
        Me.txt_EqNominal.ShowHelp = False
        Me.txt_EqNominal.ShowMessage = False
        Me.txt_EqNominal.Size = New System.Drawing.Size(162, 20)
        Me.txt_EqNominal.TabIndex = 16
        Me.txt_EqNominal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_EqTotal
        '
        Me.txt_EqTotal.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_EqTotal.BackColor = System.Drawing.Color.White
        Me.txt_EqTotal.Backcolor1 = System.Drawing.Color.White
        Me.txt_EqTotal.ConnectToListView = False
        Me.txt_EqTotal.CustomInputTypeString = Nothing
        Me.txt_EqTotal.EnterColor = System.Drawing.Color.White
        Me.txt_EqTotal.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_EqTotal.EnterForeColor = System.Drawing.Color.Black
        Me.txt_EqTotal.ForeColor = System.Drawing.Color.Black
        Me.txt_EqTotal.HelpString = ""
        Me.txt_EqTotal.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_EqTotal.IsValidated = True
        Me.txt_EqTotal.LeaveColor = System.Drawing.Color.White
        Me.txt_EqTotal.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_EqTotal.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_EqTotal.ListView = Nothing
        Me.txt_EqTotal.Location = New System.Drawing.Point(732, 53)
        Me.txt_EqTotal.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_EqTotal.MandatoryField = False
        Me.txt_EqTotal.Max = 999999999999.0R
        Me.txt_EqTotal.Min = -999999999999.0R
        Me.txt_EqTotal.Name = "txt_EqTotal"
        Me.txt_EqTotal.OnEnterBackMoveFocus = True
        Me.txt_EqTotal.OnLeftRightMoveFocus = True
        Me.txt_EqTotal.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_EqTotal.RegularExpression = Nothing
        Me.txt_EqTotal.RegularExpressionErrorMessage = Nothing
        Me.txt_EqTotal.SearchColumnIndex = 0
        Me.txt_EqTotal.ShowHelp = False
        Me.txt_EqTotal.ShowMessage = False
        Me.txt_EqTotal.Size = New System.Drawing.Size(162, 20)
        Me.txt_EqTotal.TabIndex = 17
        Me.txt_EqTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_PrefNominal
        '
        Me.txt_PrefNominal.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_PrefNominal.BackColor = System.Drawing.Color.White
        Me.txt_PrefNominal.Backcolor1 = System.Drawing.Color.White
        Me.txt_PrefNominal.ConnectToListView = False
        Me.txt_PrefNominal.CustomInputTypeString = Nothing
        Me.txt_PrefNominal.EnterColor = System.Drawing.Color.White
        Me.txt_PrefNominal.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PrefNominal.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PrefNominal.ForeColor = System.Drawing.Color.Black
        Me.txt_PrefNominal.HelpString = ""
        Me.txt_PrefNominal.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_PrefNominal.IsValidated = True
        Me.txt_PrefNominal.LeaveColor = System.Drawing.Color.White
        Me.txt_PrefNominal.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PrefNominal.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PrefNominal.ListView = Nothing
        Me.txt_PrefNominal.Location = New System.Drawing.Point(445, 93)
        Me.txt_PrefNominal.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PrefNominal.MandatoryField = False
        Me.txt_PrefNominal.Max = 999999999999.0R
        Me.txt_PrefNominal.Min = -999999999999.0R
        Me.txt_PrefNominal.Name = "txt_PrefNominal"
        Me.txt_PrefNominal.OnEnterBackMoveFocus = True
        Me.txt_PrefNominal.OnLeftRightMoveFocus = True
        Me.txt_PrefNominal.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_PrefNominal.RegularExpression = Nothing
        Me.txt_PrefNominal.RegularExpressionErrorMessage = Nothing
        Me.txt_PrefNominal.SearchColumnIndex = 0
        Me.txt_PrefNominal.ShowHelp = False
        Me.txt_PrefNominal.ShowMessage = False
        Me.txt_PrefNominal.Size = New System.Drawing.Size(162, 20)
        Me.txt_PrefNominal.TabIndex = 19
        Me.txt_PrefNominal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_PrefTotal
        '
        Me.txt_PrefTotal.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoAutoFormat
        Me.txt_PrefTotal.BackColor = System.Drawing.Color.White
        Me.txt_PrefTotal.Backcolor1 = System.Drawing.Color.White
        Me.txt_PrefTotal.ConnectToListView = False
        Me.txt_PrefTotal.CustomInputTypeString = Nothing
        Me.txt_PrefTotal.EnterColor = System.Drawing.Color.White
        Me.txt_PrefTotal.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PrefTotal.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PrefTotal.ForeColor = System.Drawing.Color.Black
        Me.txt_PrefTotal.HelpString = ""
        Me.txt_PrefTotal.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Integer
        Me.txt_PrefTotal.IsValidated = True
        Me.txt_PrefTotal.LeaveColor = System.Drawing.Color.White
        Me.txt_PrefTotal.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PrefTotal.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PrefTotal.ListView = Nothing
        Me.txt_PrefTotal.Location = New System.Drawing.Point(732, 93)
        Me.txt_PrefTotal.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PrefTotal.MandatoryField = False
        Me.txt_PrefTotal.Max = 999999999999.0R
        Me.txt_PrefTotal.Min = -999999999999.0R
        Me.txt_PrefTotal.Name = "txt_PrefTotal"
        Me.txt_PrefTotal.OnEnterBackMoveFocus = True
        Me.txt_PrefTotal.OnLeftRightMoveFocus = True
        Me.txt_PrefTotal.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_PrefTotal.RegularExpression = Nothing
        Me.txt_PrefTotal.RegularExpressionErrorMessage = Nothing
        Me.txt_PrefTotal.SearchColumnIndex = 0
        Me.txt_PrefTotal.ShowHelp = False
        Me.txt_PrefTotal.ShowMessage = False
        Me.txt_PrefTotal.Size = New System.Drawing.Size(162, 20)
        Me.txt_PrefTotal.TabIndex = 20
        Me.txt_PrefTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb_HCCountry
        '
        Me.cmb_HCCountry.BackColor = System.Drawing.Color.White
        ComboBoxItem9.BackColor = 0
        ComboBoxItem9.Centered = False
        ComboBoxItem9.DelayTime = 500
        ComboBoxItem9.ForeColor = 0
        ComboBoxItem9.Icon = WebControl.CBalloonToolTip.ttIconType.Info
        ComboBoxItem9.PopupOnDemand = False
        ComboBoxItem9.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        ComboBoxItem9.TipFont = Nothing
        ComboBoxItem9.TipText = Nothing
        ComboBoxItem9.Title = Nothing
        ComboBoxItem9.VisibleTime = 5000
        Me.cmb_HCCountry.BaloonToolTip = ComboBoxItem9
        Me.cmb_HCCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_HCCountry.Enabled = False
        Me.cmb_HCCountry.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_HCCountry.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_HCCountry.ForeColor = System.Drawing.Color.Black
        Me.cmb_HCCountry.FormattingEnabled = True
        Me.cmb_HCCountry.LeaveColor = System.Drawing.Color.White
        Me.cmb_HCCountry.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_HCCountry.Location = New System.Drawing.Point(413, 57)
        Me.cmb_HCCountry.Name = "cmb_HCCountry"
        Me.cmb_HCCountry.Size = New System.Drawing.Size(202, 21)
        Me.cmb_HCCountry.TabIndex = 17
        '
        'txt_HCCIN
        '
        Me.txt_HCCIN.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_HCCIN.BackColor = System.Drawing.Color.DarkGray
        Me.txt_HCCIN.Backcolor1 = System.Drawing.Color.DarkGray
        Me.txt_HCCIN.ConnectToListView = False
        Me.txt_HCCIN.CustomInputTypeString = Nothing
        Me.txt_HCCIN.Enabled = False
        Me.txt_HCCIN.EnterColor = System.Drawing.Color.White
        Me.txt_HCCIN.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_HCCIN.EnterForeColor = System.Drawing.Color.Black
        Me.txt_HCCIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HCCIN.ForeColor = System.Drawing.Color.Black
        Me.txt_HCCIN.HelpString = ""
        Me.txt_HCCIN.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_HCCIN.IsValidated = True
        Me.txt_HCCIN.LeaveColor = System.Drawing.Color.White
        Me.txt_HCCIN.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_HCCIN.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_HCCIN.ListView = Nothing
        Me.txt_HCCIN.Location = New System.Drawing.Point(412, 83)
        Me.txt_HCCIN.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_HCCIN.MandatoryField = False
        Me.txt_HCCIN.Max = 999999999999.0R
        Me.txt_HCCIN.Min = -999999999999.0R
        Me.txt_HCCIN.Name = "txt_HCCIN"
        Me.txt_HCCIN.OnEnterBackMoveFocus = True
        Me.txt_HCCIN.OnLeftRightMoveFocus = True
        Me.txt_HCCIN.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_HCCIN.RegularExpression = Nothing
        Me.txt_HCCIN.RegularExpressionErrorMessage = Nothing
        Me.txt_HCCIN.SearchColumnIndex = 0
        Me.txt_HCCIN.ShowHelp = False
        Me.txt_HCCIN.ShowMessage = False
        Me.txt_HCCIN.Size = New System.Drawing.Size(203, 22)
        Me.txt_HCCIN.TabIndex = 9
        '
        'txt_HCName
        '
        Me.txt_HCName.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_HCName.BackColor = System.Drawing.Color.DarkGray
        Me.txt_HCName.Backcolor1 = System.Drawing.Color.DarkGray
        Me.txt_HCName.ConnectToListView = False
        Me.txt_HCName.CustomInputTypeString = Nothing
        Me.txt_HCName.Enabled = False
        Me.txt_HCName.EnterColor = System.Drawing.Color.White
        Me.txt_HCName.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_HCName.EnterForeColor = System.Drawing.Color.Black
        Me.txt_HCName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HCName.ForeColor = System.Drawing.Color.Black
        Me.txt_HCName.HelpString = ""
        Me.txt_HCName.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_HCName.IsValidated = True
        Me.txt_HCName.LeaveColor = System.Drawing.Color.White
        Me.txt_HCName.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_HCName.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_HCName.ListView = Nothing
        Me.txt_HCName.Location = New System.Drawing.Point(412, 32)
        Me.txt_HCName.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_HCName.MandatoryField = False
        Me.txt_HCName.Max = 999999999999.0R
        Me.txt_HCName.Min = -999999999999.0R
        Me.txt_HCName.Name = "txt_HCName"
        Me.txt_HCName.OnEnterBackMoveFocus = True
        Me.txt_HCName.OnLeftRightMoveFocus = True
        Me.txt_HCName.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_HCName.RegularExpression = Nothing
        Me.txt_HCName.RegularExpressionErrorMessage = Nothing
        Me.txt_HCName.SearchColumnIndex = 0
        Me.txt_HCName.ShowHelp = False
        Me.txt_HCName.ShowMessage = False
        Me.txt_HCName.Size = New System.Drawing.Size(203, 22)
        Me.txt_HCName.TabIndex = 5
        '
        'txt_HCSection
        '
        Me.txt_HCSection.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AutoTrim
        Me.txt_HCSection.BackColor = System.Drawing.Color.DarkGray
        Me.txt_HCSection.Backcolor1 = System.Drawing.Color.DarkGray
        Me.txt_HCSection.ConnectToListView = False
        Me.txt_HCSection.CustomInputTypeString = Nothing
        Me.txt_HCSection.Enabled = False
        Me.txt_HCSection.EnterColor = System.Drawing.Color.White
        Me.txt_HCSection.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_HCSection.EnterForeColor = System.Drawing.Color.Black
        Me.txt_HCSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HCSection.ForeColor = System.Drawing.Color.Black
        Me.txt_HCSection.HelpString = ""
        Me.txt_HCSection.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_HCSection.IsValidated = True
        Me.txt_HCSection.LeaveColor = System.Drawing.Color.White
        Me.txt_HCSection.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_HCSection.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_HCSection.ListView = Nothing
        Me.txt_HCSection.Location = New System.Drawing.Point(412, 7)
        Me.txt_HCSection.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_HCSection.MandatoryField = False
        Me.txt_HCSection.Max = 999999999999.0R
        Me.txt_HCSection.Min = -999999999999.0R
        Me.txt_HCSection.Name = "txt_HCSection"
        Me.txt_HCSection.OnEnterBackMoveFocus = True
        Me.txt_HCSection.OnLeftRightMoveFocus = True
        Me.txt_HCSection.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NoPrecision
        Me.txt_HCSection.RegularExpression = Nothing
        Me.txt_HCSection.RegularExpressionErrorMessage = Nothing
        Me.txt_HCSection.SearchColumnIndex = 0
        Me.txt_HCSection.ShowHelp = False
        Me.txt_HCSection.ShowMessage = False
        Me.txt_HCSection.Size = New System.Drawing.Size(203, 22)
        Me.txt_HCSection.TabIndex = 3
        '
        'Frm_CompanyMas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 616)
        Me.Controls.Add(Me.GradientPanel1)
        Me.KeyPreview = True
        Me.Name = "Frm_CompanyMas"
        Me.Text = "Company Master"
        Me.GradientPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
