Partial Class Frm_DirectorMas
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Dim CBalloonToolTip2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Dim CBalloonToolTip3 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnPreeFill = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LstDetail = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_Pan = New WebControl.WebTextBox
        Me.txt_Passport = New WebControl.WebTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmb_state = New WebControl.WebCombo
        Me.cmb_country = New WebControl.WebCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_Email = New WebControl.WebTextBox
        Me.txt_Phone = New WebControl.WebTextBox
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
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_Din = New WebControl.WebTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmb_designation = New WebControl.WebCombo
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Dtp_Dob = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmb_Gender = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_LName = New WebControl.WebTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_MName = New WebControl.WebTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_Name = New WebControl.WebTextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GradientPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(1010, 45)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Director Master"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPreeFill
        '
        Me.btnPreeFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreeFill.Location = New System.Drawing.Point(424, 6)
        Me.btnPreeFill.Name = "btnPreeFill"
        Me.btnPreeFill.Size = New System.Drawing.Size(88, 23)
        Me.btnPreeFill.TabIndex = 3
        Me.btnPreeFill.Text = "Pre-Fill"
        Me.btnPreeFill.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.save1
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(767, 503)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = My.Resources.Resources.close_2
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(878, 503)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(992, 582)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.btnClose)
        Me.TabPage1.Controls.Add(Me.btnSave)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txt_Din)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.btnPreeFill)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(984, 556)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Director"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(245, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 13)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "*"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(852, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(111, 13)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "* Fileds are mandetory"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(30, 513)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(360, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Tag = "NoTheme"
        Me.Label20.Text = "For Delete please select record in list and press Alt+D"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LstDetail)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(33, 305)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(933, 182)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "List Of Directors"
        '
        'LstDetail
        '
        Me.LstDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader5, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader15, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader16, Me.ColumnHeader17})
        Me.LstDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstDetail.FullRowSelect = True
        Me.LstDetail.Location = New System.Drawing.Point(3, 18)
        Me.LstDetail.Name = "LstDetail"
        Me.LstDetail.Size = New System.Drawing.Size(927, 161)
        Me.LstDetail.TabIndex = 0
        Me.LstDetail.UseCompatibleStateImageBehavior = False
        Me.LstDetail.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "S.No."
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "ID"
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 195
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "PAN"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DOB"
        Me.ColumnHeader3.Width = 101
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Gender"
        Me.ColumnHeader4.Width = 103
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Designation"
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Address"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "City"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "State"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "District"
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Country"
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "PinCode"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Email"
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Phone"
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Passport"
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "DIN"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txt_Pan)
        Me.GroupBox1.Controls.Add(Me.txt_Passport)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(33, 248)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(933, 51)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Details"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "PAN"
        '
        'txt_Pan
        '
        Me.txt_Pan.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Pan.BackColor = System.Drawing.Color.White
        Me.txt_Pan.Backcolor1 = System.Drawing.Color.White
        Me.txt_Pan.ConnectToListView = False
        Me.txt_Pan.CustomInputTypeString = Nothing
        Me.txt_Pan.EnterColor = System.Drawing.Color.White
        Me.txt_Pan.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Pan.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Pan.ForeColor = System.Drawing.Color.Black
        Me.txt_Pan.HelpString = ""
        Me.txt_Pan.InputType = CType(10, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Pan.IsValidated = True
        Me.txt_Pan.LeaveColor = System.Drawing.Color.White
        Me.txt_Pan.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Pan.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Pan.ListView = Nothing
        Me.txt_Pan.Location = New System.Drawing.Point(94, 18)
        Me.txt_Pan.MandatoryColor = System.Drawing.Color.LightGray
        Me.txt_Pan.MandatoryField = False
        Me.txt_Pan.Max = 999999999999
        Me.txt_Pan.Min = -999999999999
        Me.txt_Pan.Name = "txt_Pan"
        Me.txt_Pan.OnEnterBackMoveFocus = True
        Me.txt_Pan.OnLeftRightMoveFocus = True
        Me.txt_Pan.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Pan.RegularExpression = Nothing
        Me.txt_Pan.RegularExpressionErrorMessage = Nothing
        Me.txt_Pan.SearchColumnIndex = 0
        Me.txt_Pan.ShowHelp = False
        Me.txt_Pan.ShowMessage = False
        Me.txt_Pan.Size = New System.Drawing.Size(239, 22)
        Me.txt_Pan.TabIndex = 1
        '
        'txt_Passport
        '
        Me.txt_Passport.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Passport.BackColor = System.Drawing.Color.White
        Me.txt_Passport.Backcolor1 = System.Drawing.Color.White
        Me.txt_Passport.ConnectToListView = False
        Me.txt_Passport.CustomInputTypeString = Nothing
        Me.txt_Passport.EnterColor = System.Drawing.Color.White
        Me.txt_Passport.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Passport.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Passport.ForeColor = System.Drawing.Color.Black
        Me.txt_Passport.HelpString = ""
        Me.txt_Passport.InputType = CType(0, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Passport.IsValidated = True
        Me.txt_Passport.LeaveColor = System.Drawing.Color.White
        Me.txt_Passport.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Passport.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Passport.ListView = Nothing
        Me.txt_Passport.Location = New System.Drawing.Point(773, 18)
        Me.txt_Passport.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Passport.MandatoryField = False
        Me.txt_Passport.Max = 999999999999
        Me.txt_Passport.Min = -999999999999
        Me.txt_Passport.Name = "txt_Passport"
        Me.txt_Passport.OnEnterBackMoveFocus = True
        Me.txt_Passport.OnLeftRightMoveFocus = True
        Me.txt_Passport.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Passport.RegularExpression = Nothing
        Me.txt_Passport.RegularExpressionErrorMessage = Nothing
        Me.txt_Passport.SearchColumnIndex = 0
        Me.txt_Passport.ShowHelp = False
        Me.txt_Passport.ShowMessage = False
        Me.txt_Passport.Size = New System.Drawing.Size(148, 22)
        Me.txt_Passport.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(687, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Passport No."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmb_state)
        Me.GroupBox2.Controls.Add(Me.cmb_country)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txt_Email)
        Me.GroupBox2.Controls.Add(Me.txt_Phone)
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
        Me.GroupBox2.Location = New System.Drawing.Point(33, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(933, 130)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Address"
        '
        'cmb_state
        '
        Me.cmb_state.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = 0
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = 0
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.None
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.cmb_state.BaloonToolTip = CBalloonToolTip1
        Me.cmb_state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_state.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_state.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_state.ForeColor = System.Drawing.Color.Black
        Me.cmb_state.FormattingEnabled = True
        Me.cmb_state.LeaveColor = System.Drawing.Color.White
        Me.cmb_state.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_state.Location = New System.Drawing.Point(93, 68)
        Me.cmb_state.Name = "cmb_state"
        Me.cmb_state.OnLeftRightMoveFocus = False
        Me.cmb_state.Size = New System.Drawing.Size(240, 24)
        Me.cmb_state.TabIndex = 6
        '
        'cmb_country
        '
        Me.cmb_country.BackColor = System.Drawing.Color.White
        CBalloonToolTip2.BackColor = 0
        CBalloonToolTip2.Centered = False
        CBalloonToolTip2.DelayTime = 500
        CBalloonToolTip2.ForeColor = 0
        CBalloonToolTip2.Icon = WebControl.CBalloonToolTip.ttIconType.None
        CBalloonToolTip2.PopupOnDemand = False
        CBalloonToolTip2.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip2.TipFont = Nothing
        CBalloonToolTip2.TipText = Nothing
        CBalloonToolTip2.Title = Nothing
        CBalloonToolTip2.VisibleTime = 5000
        Me.cmb_country.BaloonToolTip = CBalloonToolTip2
        Me.cmb_country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_country.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_country.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_country.ForeColor = System.Drawing.Color.Black
        Me.cmb_country.FormattingEnabled = True
        Me.cmb_country.LeaveColor = System.Drawing.Color.White
        Me.cmb_country.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_country.Location = New System.Drawing.Point(451, 66)
        Me.cmb_country.Name = "cmb_country"
        Me.cmb_country.OnLeftRightMoveFocus = False
        Me.cmb_country.Size = New System.Drawing.Size(178, 24)
        Me.cmb_country.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(386, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Phone"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "E-Mail"
        '
        'txt_Email
        '
        Me.txt_Email.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Email.BackColor = System.Drawing.Color.White
        Me.txt_Email.Backcolor1 = System.Drawing.Color.White
        Me.txt_Email.ConnectToListView = False
        Me.txt_Email.CustomInputTypeString = Nothing
        Me.txt_Email.EnterColor = System.Drawing.Color.White
        Me.txt_Email.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Email.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Email.ForeColor = System.Drawing.Color.Black
        Me.txt_Email.HelpString = ""
        Me.txt_Email.InputType = CType(5, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Email.IsValidated = True
        Me.txt_Email.LeaveColor = System.Drawing.Color.White
        Me.txt_Email.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Email.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Email.ListView = Nothing
        Me.txt_Email.Location = New System.Drawing.Point(93, 98)
        Me.txt_Email.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Email.MandatoryField = False
        Me.txt_Email.Max = 999999999999
        Me.txt_Email.Min = -999999999999
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.OnEnterBackMoveFocus = True
        Me.txt_Email.OnLeftRightMoveFocus = True
        Me.txt_Email.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Email.RegularExpression = Nothing
        Me.txt_Email.RegularExpressionErrorMessage = Nothing
        Me.txt_Email.SearchColumnIndex = 0
        Me.txt_Email.ShowHelp = False
        Me.txt_Email.ShowMessage = False
        Me.txt_Email.Size = New System.Drawing.Size(240, 22)
        Me.txt_Email.TabIndex = 8
        '
        'txt_Phone
        '
        Me.txt_Phone.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Phone.BackColor = System.Drawing.Color.White
        Me.txt_Phone.Backcolor1 = System.Drawing.Color.White
        Me.txt_Phone.ConnectToListView = False
        Me.txt_Phone.CustomInputTypeString = Nothing
        Me.txt_Phone.EnterColor = System.Drawing.Color.White
        Me.txt_Phone.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Phone.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Phone.ForeColor = System.Drawing.Color.Black
        Me.txt_Phone.HelpString = ""
        Me.txt_Phone.InputType = CType(8, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Phone.IsValidated = True
        Me.txt_Phone.LeaveColor = System.Drawing.Color.White
        Me.txt_Phone.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Phone.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Phone.ListView = Nothing
        Me.txt_Phone.Location = New System.Drawing.Point(451, 98)
        Me.txt_Phone.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Phone.MandatoryField = False
        Me.txt_Phone.Max = 999999999999
        Me.txt_Phone.MaxLength = 10
        Me.txt_Phone.Min = -999999999999
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.OnEnterBackMoveFocus = True
        Me.txt_Phone.OnLeftRightMoveFocus = True
        Me.txt_Phone.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Phone.RegularExpression = Nothing
        Me.txt_Phone.RegularExpressionErrorMessage = Nothing
        Me.txt_Phone.SearchColumnIndex = 0
        Me.txt_Phone.ShowHelp = False
        Me.txt_Phone.ShowMessage = False
        Me.txt_Phone.Size = New System.Drawing.Size(178, 22)
        Me.txt_Phone.TabIndex = 9
        Me.txt_Phone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Line1"
        '
        'txt_AddLine1
        '
        Me.txt_AddLine1.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_AddLine1.BackColor = System.Drawing.Color.White
        Me.txt_AddLine1.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine1.ConnectToListView = False
        Me.txt_AddLine1.CustomInputTypeString = Nothing
        Me.txt_AddLine1.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine1.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.HelpString = ""
        Me.txt_AddLine1.InputType = CType(7, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_AddLine1.IsValidated = True
        Me.txt_AddLine1.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ListView = Nothing
        Me.txt_AddLine1.Location = New System.Drawing.Point(94, 13)
        Me.txt_AddLine1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine1.MandatoryField = False
        Me.txt_AddLine1.Max = 999999999999
        Me.txt_AddLine1.Min = -999999999999
        Me.txt_AddLine1.Name = "txt_AddLine1"
        Me.txt_AddLine1.OnEnterBackMoveFocus = True
        Me.txt_AddLine1.OnLeftRightMoveFocus = True
        Me.txt_AddLine1.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_AddLine1.RegularExpression = Nothing
        Me.txt_AddLine1.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine1.SearchColumnIndex = 0
        Me.txt_AddLine1.ShowHelp = False
        Me.txt_AddLine1.ShowMessage = False
        Me.txt_AddLine1.Size = New System.Drawing.Size(391, 22)
        Me.txt_AddLine1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(687, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Pin Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(386, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Country"
        '
        'txt_AddLine2
        '
        Me.txt_AddLine2.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_AddLine2.BackColor = System.Drawing.Color.White
        Me.txt_AddLine2.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine2.ConnectToListView = False
        Me.txt_AddLine2.CustomInputTypeString = Nothing
        Me.txt_AddLine2.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine2.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine2.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.HelpString = ""
        Me.txt_AddLine2.InputType = CType(7, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_AddLine2.IsValidated = True
        Me.txt_AddLine2.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ListView = Nothing
        Me.txt_AddLine2.Location = New System.Drawing.Point(601, 10)
        Me.txt_AddLine2.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine2.MandatoryField = False
        Me.txt_AddLine2.Max = 999999999999
        Me.txt_AddLine2.Min = -999999999999
        Me.txt_AddLine2.Name = "txt_AddLine2"
        Me.txt_AddLine2.OnEnterBackMoveFocus = True
        Me.txt_AddLine2.OnLeftRightMoveFocus = True
        Me.txt_AddLine2.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_AddLine2.RegularExpression = Nothing
        Me.txt_AddLine2.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine2.SearchColumnIndex = 0
        Me.txt_AddLine2.ShowHelp = False
        Me.txt_AddLine2.ShowMessage = False
        Me.txt_AddLine2.Size = New System.Drawing.Size(320, 22)
        Me.txt_AddLine2.TabIndex = 2
        '
        'txt_PinCode
        '
        Me.txt_PinCode.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_PinCode.BackColor = System.Drawing.Color.White
        Me.txt_PinCode.Backcolor1 = System.Drawing.Color.White
        Me.txt_PinCode.ConnectToListView = False
        Me.txt_PinCode.CustomInputTypeString = Nothing
        Me.txt_PinCode.EnterColor = System.Drawing.Color.White
        Me.txt_PinCode.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PinCode.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.HelpString = ""
        Me.txt_PinCode.InputType = CType(6, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_PinCode.IsValidated = True
        Me.txt_PinCode.LeaveColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ListView = Nothing
        Me.txt_PinCode.Location = New System.Drawing.Point(773, 38)
        Me.txt_PinCode.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PinCode.MandatoryField = False
        Me.txt_PinCode.Max = 999999999999
        Me.txt_PinCode.MaxLength = 6
        Me.txt_PinCode.Min = -999999999999
        Me.txt_PinCode.Name = "txt_PinCode"
        Me.txt_PinCode.OnEnterBackMoveFocus = True
        Me.txt_PinCode.OnLeftRightMoveFocus = True
        Me.txt_PinCode.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_PinCode.RegularExpression = Nothing
        Me.txt_PinCode.RegularExpressionErrorMessage = Nothing
        Me.txt_PinCode.SearchColumnIndex = 0
        Me.txt_PinCode.ShowHelp = False
        Me.txt_PinCode.ShowMessage = False
        Me.txt_PinCode.Size = New System.Drawing.Size(148, 22)
        Me.txt_PinCode.TabIndex = 5
        Me.txt_PinCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "City"
        '
        'txt_City
        '
        Me.txt_City.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_City.BackColor = System.Drawing.Color.White
        Me.txt_City.Backcolor1 = System.Drawing.Color.White
        Me.txt_City.ConnectToListView = False
        Me.txt_City.CustomInputTypeString = Nothing
        Me.txt_City.EnterColor = System.Drawing.Color.White
        Me.txt_City.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_City.EnterForeColor = System.Drawing.Color.Black
        Me.txt_City.ForeColor = System.Drawing.Color.Black
        Me.txt_City.HelpString = ""
        Me.txt_City.InputType = CType(1, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_City.IsValidated = True
        Me.txt_City.LeaveColor = System.Drawing.Color.White
        Me.txt_City.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_City.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_City.ListView = Nothing
        Me.txt_City.Location = New System.Drawing.Point(94, 40)
        Me.txt_City.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_City.MandatoryField = False
        Me.txt_City.Max = 999999999999
        Me.txt_City.Min = -999999999999
        Me.txt_City.Name = "txt_City"
        Me.txt_City.OnEnterBackMoveFocus = True
        Me.txt_City.OnLeftRightMoveFocus = True
        Me.txt_City.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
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
        Me.Label6.Location = New System.Drawing.Point(14, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "State"
        '
        'txt_District
        '
        Me.txt_District.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_District.BackColor = System.Drawing.Color.White
        Me.txt_District.Backcolor1 = System.Drawing.Color.White
        Me.txt_District.ConnectToListView = False
        Me.txt_District.CustomInputTypeString = Nothing
        Me.txt_District.EnterColor = System.Drawing.Color.White
        Me.txt_District.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_District.EnterForeColor = System.Drawing.Color.Black
        Me.txt_District.ForeColor = System.Drawing.Color.Black
        Me.txt_District.HelpString = ""
        Me.txt_District.InputType = CType(1, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_District.IsValidated = True
        Me.txt_District.LeaveColor = System.Drawing.Color.White
        Me.txt_District.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_District.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_District.ListView = Nothing
        Me.txt_District.Location = New System.Drawing.Point(451, 38)
        Me.txt_District.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_District.MandatoryField = False
        Me.txt_District.Max = 999999999999
        Me.txt_District.Min = -999999999999
        Me.txt_District.Name = "txt_District"
        Me.txt_District.OnEnterBackMoveFocus = True
        Me.txt_District.OnLeftRightMoveFocus = True
        Me.txt_District.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_District.RegularExpression = Nothing
        Me.txt_District.RegularExpressionErrorMessage = Nothing
        Me.txt_District.SearchColumnIndex = 0
        Me.txt_District.ShowHelp = False
        Me.txt_District.ShowMessage = False
        Me.txt_District.Size = New System.Drawing.Size(178, 22)
        Me.txt_District.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(525, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Line2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(386, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "District"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(33, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(217, 16)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Director Identification Number (DIN)"
        '
        'txt_Din
        '
        Me.txt_Din.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Din.BackColor = System.Drawing.Color.White
        Me.txt_Din.Backcolor1 = System.Drawing.Color.White
        Me.txt_Din.ConnectToListView = False
        Me.txt_Din.CustomInputTypeString = Nothing
        Me.txt_Din.EnterColor = System.Drawing.Color.White
        Me.txt_Din.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Din.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Din.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Din.ForeColor = System.Drawing.Color.Black
        Me.txt_Din.HelpString = ""
        Me.txt_Din.InputType = CType(6, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Din.IsValidated = True
        Me.txt_Din.LeaveColor = System.Drawing.Color.White
        Me.txt_Din.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Din.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Din.ListView = Nothing
        Me.txt_Din.Location = New System.Drawing.Point(256, 5)
        Me.txt_Din.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Din.MandatoryField = False
        Me.txt_Din.Max = 999999999999
        Me.txt_Din.Min = -999999999999
        Me.txt_Din.Name = "txt_Din"
        Me.txt_Din.OnEnterBackMoveFocus = True
        Me.txt_Din.OnLeftRightMoveFocus = True
        Me.txt_Din.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Din.RegularExpression = Nothing
        Me.txt_Din.RegularExpressionErrorMessage = Nothing
        Me.txt_Din.SearchColumnIndex = 0
        Me.txt_Din.ShowHelp = False
        Me.txt_Din.ShowMessage = False
        Me.txt_Din.Size = New System.Drawing.Size(162, 22)
        Me.txt_Din.TabIndex = 2
        Me.txt_Din.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmb_designation)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Dtp_Dob)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cmb_Gender)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txt_LName)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txt_MName)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_Name)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(33, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(933, 86)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Personal Details"
        '
        'cmb_designation
        '
        Me.cmb_designation.BackColor = System.Drawing.Color.White
        CBalloonToolTip3.BackColor = 0
        CBalloonToolTip3.Centered = False
        CBalloonToolTip3.DelayTime = 500
        CBalloonToolTip3.ForeColor = 0
        CBalloonToolTip3.Icon = WebControl.CBalloonToolTip.ttIconType.None
        CBalloonToolTip3.PopupOnDemand = False
        CBalloonToolTip3.Style = WebControl.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip3.TipFont = Nothing
        CBalloonToolTip3.TipText = Nothing
        CBalloonToolTip3.Title = Nothing
        CBalloonToolTip3.VisibleTime = 5000
        Me.cmb_designation.BaloonToolTip = CBalloonToolTip3
        Me.cmb_designation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_designation.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_designation.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_designation.ForeColor = System.Drawing.Color.Black
        Me.cmb_designation.FormattingEnabled = True
        Me.cmb_designation.LeaveColor = System.Drawing.Color.White
        Me.cmb_designation.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_designation.Location = New System.Drawing.Point(773, 49)
        Me.cmb_designation.Name = "cmb_designation"
        Me.cmb_designation.OnLeftRightMoveFocus = False
        Me.cmb_designation.Size = New System.Drawing.Size(154, 24)
        Me.cmb_designation.TabIndex = 35
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(762, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "*"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(434, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 13)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "*"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(45, 62)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 13)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(81, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 13)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "*"
        '
        'Dtp_Dob
        '
        Me.Dtp_Dob.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtp_Dob.Location = New System.Drawing.Point(93, 54)
        Me.Dtp_Dob.Name = "Dtp_Dob"
        Me.Dtp_Dob.Size = New System.Drawing.Size(176, 22)
        Me.Dtp_Dob.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(687, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Designation"
        '
        'cmb_Gender
        '
        Me.cmb_Gender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Gender.FormattingEnabled = True
        Me.cmb_Gender.Items.AddRange(New Object() {"--Select--", "Male", "Female"})
        Me.cmb_Gender.Location = New System.Drawing.Point(479, 57)
        Me.cmb_Gender.Name = "cmb_Gender"
        Me.cmb_Gender.Size = New System.Drawing.Size(155, 24)
        Me.cmb_Gender.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(385, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Gender"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 16)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "DOB"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(687, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Last Name"
        '
        'txt_LName
        '
        Me.txt_LName.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_LName.BackColor = System.Drawing.Color.White
        Me.txt_LName.Backcolor1 = System.Drawing.Color.White
        Me.txt_LName.ConnectToListView = False
        Me.txt_LName.CustomInputTypeString = Nothing
        Me.txt_LName.EnterColor = System.Drawing.Color.White
        Me.txt_LName.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_LName.EnterForeColor = System.Drawing.Color.Black
        Me.txt_LName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LName.ForeColor = System.Drawing.Color.Black
        Me.txt_LName.HelpString = ""
        Me.txt_LName.InputType = CType(1, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_LName.IsValidated = True
        Me.txt_LName.LeaveColor = System.Drawing.Color.White
        Me.txt_LName.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_LName.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_LName.ListView = Nothing
        Me.txt_LName.Location = New System.Drawing.Point(773, 18)
        Me.txt_LName.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_LName.MandatoryField = False
        Me.txt_LName.Max = 999999999999
        Me.txt_LName.Min = -999999999999
        Me.txt_LName.Name = "txt_LName"
        Me.txt_LName.OnEnterBackMoveFocus = True
        Me.txt_LName.OnLeftRightMoveFocus = True
        Me.txt_LName.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_LName.RegularExpression = Nothing
        Me.txt_LName.RegularExpressionErrorMessage = Nothing
        Me.txt_LName.SearchColumnIndex = 0
        Me.txt_LName.ShowHelp = False
        Me.txt_LName.ShowMessage = False
        Me.txt_LName.Size = New System.Drawing.Size(148, 22)
        Me.txt_LName.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(385, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Middle Name"
        '
        'txt_MName
        '
        Me.txt_MName.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_MName.BackColor = System.Drawing.Color.White
        Me.txt_MName.Backcolor1 = System.Drawing.Color.White
        Me.txt_MName.ConnectToListView = False
        Me.txt_MName.CustomInputTypeString = Nothing
        Me.txt_MName.EnterColor = System.Drawing.Color.White
        Me.txt_MName.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_MName.EnterForeColor = System.Drawing.Color.Black
        Me.txt_MName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_MName.ForeColor = System.Drawing.Color.Black
        Me.txt_MName.HelpString = ""
        Me.txt_MName.InputType = CType(1, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_MName.IsValidated = True
        Me.txt_MName.LeaveColor = System.Drawing.Color.White
        Me.txt_MName.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_MName.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_MName.ListView = Nothing
        Me.txt_MName.Location = New System.Drawing.Point(479, 19)
        Me.txt_MName.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_MName.MandatoryField = False
        Me.txt_MName.Max = 999999999999
        Me.txt_MName.Min = -999999999999
        Me.txt_MName.Name = "txt_MName"
        Me.txt_MName.OnEnterBackMoveFocus = True
        Me.txt_MName.OnLeftRightMoveFocus = True
        Me.txt_MName.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_MName.RegularExpression = Nothing
        Me.txt_MName.RegularExpressionErrorMessage = Nothing
        Me.txt_MName.SearchColumnIndex = 0
        Me.txt_MName.ShowHelp = False
        Me.txt_MName.ShowMessage = False
        Me.txt_MName.Size = New System.Drawing.Size(155, 22)
        Me.txt_MName.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "First Name"
        '
        'txt_Name
        '
        Me.txt_Name.AutoFormat = CType(3, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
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
        Me.txt_Name.InputType = CType(7, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Name.IsValidated = True
        Me.txt_Name.LeaveColor = System.Drawing.Color.White
        Me.txt_Name.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Name.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Name.ListView = Nothing
        Me.txt_Name.Location = New System.Drawing.Point(94, 22)
        Me.txt_Name.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Name.MandatoryField = False
        Me.txt_Name.Max = 999999999999
        Me.txt_Name.Min = -999999999999
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.OnEnterBackMoveFocus = True
        Me.txt_Name.OnLeftRightMoveFocus = True
        Me.txt_Name.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Name.RegularExpression = Nothing
        Me.txt_Name.RegularExpressionErrorMessage = Nothing
        Me.txt_Name.SearchColumnIndex = 0
        Me.txt_Name.ShowHelp = False
        Me.txt_Name.ShowMessage = False
        Me.txt_Name.Size = New System.Drawing.Size(175, 22)
        Me.txt_Name.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(984, 556)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Rectangle
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(-1, 3)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1016, 645)
        Me.GradientPanel1.TabIndex = 23
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.00637!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.99363!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 645)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'Frm_DirectorMas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 616)
        Me.Controls.Add(Me.GradientPanel1)
        Me.KeyPreview = True
        Me.Name = "Frm_DirectorMas"
        Me.Text = "Frm_DirectorMas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GradientPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
