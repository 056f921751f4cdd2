<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AuditMaster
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Dim CBalloonToolTip2 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lst_details = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmb_state = New WebControl.WebCombo
        Me.cmb_country = New WebControl.WebCombo
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_Email = New WebControl.WebTextBox
        Me.txt_Phone = New WebControl.WebTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_AddLine1 = New WebControl.WebTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_AddLine2 = New WebControl.WebTextBox
        Me.txt_PinCode = New WebControl.WebTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_City = New WebControl.WebTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_account = New WebControl.WebTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_membership = New WebControl.WebTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_report = New WebControl.WebTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Name = New WebControl.WebTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_save = New System.Windows.Forms.Button
        Me.btn_close = New System.Windows.Forms.Button
        Me.GradientPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.Label20)
        Me.GradientPanel1.Controls.Add(Me.GroupBox4)
        Me.GradientPanel1.Controls.Add(Me.GroupBox3)
        Me.GradientPanel1.Controls.Add(Me.GroupBox2)
        Me.GradientPanel1.Controls.Add(Me.GroupBox1)
        Me.GradientPanel1.Controls.Add(Me.Label1)
        Me.GradientPanel1.Controls.Add(Me.btn_save)
        Me.GradientPanel1.Controls.Add(Me.btn_close)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Rectangle
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(992, 666)
        Me.GradientPanel1.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(15, 575)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(393, 13)
        Me.Label20.TabIndex = 31
        Me.Label20.Tag = "NoTheme"
        Me.Label20.Text = "For Delete please select record in list and press Alt+Delete"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lst_details)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(985, 250)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'lst_details
        '
        Me.lst_details.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lst_details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_details.FullRowSelect = True
        Me.lst_details.Location = New System.Drawing.Point(12, 30)
        Me.lst_details.Name = "lst_details"
        Me.lst_details.Size = New System.Drawing.Size(986, 272)
        Me.lst_details.TabIndex = 0
        Me.lst_details.UseCompatibleStateImageBehavior = False
        Me.lst_details.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "SrNo"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ID"
        Me.ColumnHeader2.Width = 2
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Audit Name"
        Me.ColumnHeader3.Width = 142
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Report Name"
        Me.ColumnHeader4.Width = 163
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Address"
        Me.ColumnHeader5.Width = 207
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "State"
        Me.ColumnHeader6.Width = 83
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Country"
        Me.ColumnHeader7.Width = 73
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Membership"
        Me.ColumnHeader8.Width = 90
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Account No."
        Me.ColumnHeader9.Width = 133
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmb_state)
        Me.GroupBox3.Controls.Add(Me.cmb_country)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txt_Email)
        Me.GroupBox3.Controls.Add(Me.txt_Phone)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txt_AddLine1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txt_AddLine2)
        Me.GroupBox3.Controls.Add(Me.txt_PinCode)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txt_City)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(985, 132)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Address"
        '
        'cmb_state
        '
        Me.cmb_state.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = CType(0, Long)
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = CType(0, Long)
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.Icon_None
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum._Default
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.cmb_state.BaloonToolTip = CBalloonToolTip1
        Me.cmb_state.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_state.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_state.ForeColor = System.Drawing.Color.Black
        Me.cmb_state.FormattingEnabled = True
        Me.cmb_state.LeaveColor = System.Drawing.Color.White
        Me.cmb_state.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_state.Location = New System.Drawing.Point(83, 68)
        Me.cmb_state.Name = "cmb_state"
        Me.cmb_state.Size = New System.Drawing.Size(212, 24)
        Me.cmb_state.TabIndex = 5
        '
        'cmb_country
        '
        Me.cmb_country.BackColor = System.Drawing.Color.White
        CBalloonToolTip2.BackColor = CType(0, Long)
        CBalloonToolTip2.Centered = False
        CBalloonToolTip2.DelayTime = 500
        CBalloonToolTip2.ForeColor = CType(0, Long)
        CBalloonToolTip2.Icon = WebControl.CBalloonToolTip.ttIconType.Icon_None
        CBalloonToolTip2.PopupOnDemand = False
        CBalloonToolTip2.Style = WebControl.CBalloonToolTip.ttStyleEnum._Default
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
        Me.cmb_country.Location = New System.Drawing.Point(651, 65)
        Me.cmb_country.Name = "cmb_country"
        Me.cmb_country.Size = New System.Drawing.Size(211, 24)
        Me.cmb_country.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(550, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Phone"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "E-Mail"
        '
        'txt_Email
        '
        Me.txt_Email.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_Email.BackColor = System.Drawing.Color.White
        Me.txt_Email.Backcolor1 = System.Drawing.Color.White
        Me.txt_Email.ConnectToListView = False
        Me.txt_Email.CustomInputTypeString = Nothing
        Me.txt_Email.EnterColor = System.Drawing.Color.White
        Me.txt_Email.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Email.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Email.ForeColor = System.Drawing.Color.Black
        Me.txt_Email.HelpString = ""
        Me.txt_Email.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.EMAIL
        Me.txt_Email.IsValidated = True
        Me.txt_Email.LeaveColor = System.Drawing.Color.White
        Me.txt_Email.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Email.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Email.ListView = Nothing
        Me.txt_Email.Location = New System.Drawing.Point(83, 98)
        Me.txt_Email.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Email.MandatoryField = False
        Me.txt_Email.Max = 999999999999.0R
        Me.txt_Email.Min = -999999999999.0R
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.OnEnterBackMoveFocus = True
        Me.txt_Email.OnLeftRightMoveFocus = True
        Me.txt_Email.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_Email.RegularExpression = Nothing
        Me.txt_Email.RegularExpressionErrorMessage = Nothing
        Me.txt_Email.SearchColumnIndex = 0
        Me.txt_Email.ShowHelp = False
        Me.txt_Email.ShowMessage = False
        Me.txt_Email.Size = New System.Drawing.Size(212, 22)
        Me.txt_Email.TabIndex = 7
        '
        'txt_Phone
        '
        Me.txt_Phone.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_Phone.BackColor = System.Drawing.Color.White
        Me.txt_Phone.Backcolor1 = System.Drawing.Color.White
        Me.txt_Phone.ConnectToListView = False
        Me.txt_Phone.CustomInputTypeString = Nothing
        Me.txt_Phone.EnterColor = System.Drawing.Color.White
        Me.txt_Phone.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Phone.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Phone.ForeColor = System.Drawing.Color.Black
        Me.txt_Phone.HelpString = ""
        Me.txt_Phone.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.MobileNumber
        Me.txt_Phone.IsValidated = True
        Me.txt_Phone.LeaveColor = System.Drawing.Color.White
        Me.txt_Phone.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Phone.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Phone.ListView = Nothing
        Me.txt_Phone.Location = New System.Drawing.Point(651, 98)
        Me.txt_Phone.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Phone.MandatoryField = False
        Me.txt_Phone.Max = 999999999999.0R
        Me.txt_Phone.MaxLength = 10
        Me.txt_Phone.Min = -999999999999.0R
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.OnEnterBackMoveFocus = True
        Me.txt_Phone.OnLeftRightMoveFocus = True
        Me.txt_Phone.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_Phone.RegularExpression = Nothing
        Me.txt_Phone.RegularExpressionErrorMessage = Nothing
        Me.txt_Phone.SearchColumnIndex = 0
        Me.txt_Phone.ShowHelp = False
        Me.txt_Phone.ShowMessage = False
        Me.txt_Phone.Size = New System.Drawing.Size(210, 22)
        Me.txt_Phone.TabIndex = 8
        Me.txt_Phone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Line1"
        '
        'txt_AddLine1
        '
        Me.txt_AddLine1.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ALL
        Me.txt_AddLine1.BackColor = System.Drawing.Color.White
        Me.txt_AddLine1.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine1.ConnectToListView = False
        Me.txt_AddLine1.CustomInputTypeString = Nothing
        Me.txt_AddLine1.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine1.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine1.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.HelpString = ""
        Me.txt_AddLine1.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC
        Me.txt_AddLine1.IsValidated = True
        Me.txt_AddLine1.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine1.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine1.ListView = Nothing
        Me.txt_AddLine1.Location = New System.Drawing.Point(83, 12)
        Me.txt_AddLine1.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine1.MandatoryField = False
        Me.txt_AddLine1.Max = 999999999999.0R
        Me.txt_AddLine1.Min = -999999999999.0R
        Me.txt_AddLine1.Name = "txt_AddLine1"
        Me.txt_AddLine1.OnEnterBackMoveFocus = True
        Me.txt_AddLine1.OnLeftRightMoveFocus = True
        Me.txt_AddLine1.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_AddLine1.RegularExpression = Nothing
        Me.txt_AddLine1.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine1.SearchColumnIndex = 0
        Me.txt_AddLine1.ShowHelp = False
        Me.txt_AddLine1.ShowMessage = False
        Me.txt_AddLine1.Size = New System.Drawing.Size(376, 22)
        Me.txt_AddLine1.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(550, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Pin Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(550, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Country"
        '
        'txt_AddLine2
        '
        Me.txt_AddLine2.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ALL
        Me.txt_AddLine2.BackColor = System.Drawing.Color.White
        Me.txt_AddLine2.Backcolor1 = System.Drawing.Color.White
        Me.txt_AddLine2.ConnectToListView = False
        Me.txt_AddLine2.CustomInputTypeString = Nothing
        Me.txt_AddLine2.EnterColor = System.Drawing.Color.White
        Me.txt_AddLine2.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_AddLine2.EnterForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.HelpString = ""
        Me.txt_AddLine2.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC
        Me.txt_AddLine2.IsValidated = True
        Me.txt_AddLine2.LeaveColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_AddLine2.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_AddLine2.ListView = Nothing
        Me.txt_AddLine2.Location = New System.Drawing.Point(651, 13)
        Me.txt_AddLine2.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_AddLine2.MandatoryField = False
        Me.txt_AddLine2.Max = 999999999999.0R
        Me.txt_AddLine2.Min = -999999999999.0R
        Me.txt_AddLine2.Name = "txt_AddLine2"
        Me.txt_AddLine2.OnEnterBackMoveFocus = True
        Me.txt_AddLine2.OnLeftRightMoveFocus = True
        Me.txt_AddLine2.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_AddLine2.RegularExpression = Nothing
        Me.txt_AddLine2.RegularExpressionErrorMessage = Nothing
        Me.txt_AddLine2.SearchColumnIndex = 0
        Me.txt_AddLine2.ShowHelp = False
        Me.txt_AddLine2.ShowMessage = False
        Me.txt_AddLine2.Size = New System.Drawing.Size(325, 22)
        Me.txt_AddLine2.TabIndex = 2
        '
        'txt_PinCode
        '
        Me.txt_PinCode.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_PinCode.BackColor = System.Drawing.Color.White
        Me.txt_PinCode.Backcolor1 = System.Drawing.Color.White
        Me.txt_PinCode.ConnectToListView = False
        Me.txt_PinCode.CustomInputTypeString = Nothing
        Me.txt_PinCode.EnterColor = System.Drawing.Color.White
        Me.txt_PinCode.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PinCode.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.HelpString = ""
        Me.txt_PinCode.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.PinCode
        Me.txt_PinCode.IsValidated = True
        Me.txt_PinCode.LeaveColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PinCode.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PinCode.ListView = Nothing
        Me.txt_PinCode.Location = New System.Drawing.Point(651, 40)
        Me.txt_PinCode.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PinCode.MandatoryField = False
        Me.txt_PinCode.Max = 999999999999.0R
        Me.txt_PinCode.MaxLength = 6
        Me.txt_PinCode.Min = -999999999999.0R
        Me.txt_PinCode.Name = "txt_PinCode"
        Me.txt_PinCode.OnEnterBackMoveFocus = True
        Me.txt_PinCode.OnLeftRightMoveFocus = True
        Me.txt_PinCode.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_PinCode.RegularExpression = Nothing
        Me.txt_PinCode.RegularExpressionErrorMessage = Nothing
        Me.txt_PinCode.SearchColumnIndex = 0
        Me.txt_PinCode.ShowHelp = False
        Me.txt_PinCode.ShowMessage = False
        Me.txt_PinCode.Size = New System.Drawing.Size(210, 22)
        Me.txt_PinCode.TabIndex = 4
        Me.txt_PinCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "City"
        '
        'txt_City
        '
        Me.txt_City.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_City.BackColor = System.Drawing.Color.White
        Me.txt_City.Backcolor1 = System.Drawing.Color.White
        Me.txt_City.ConnectToListView = False
        Me.txt_City.CustomInputTypeString = Nothing
        Me.txt_City.EnterColor = System.Drawing.Color.White
        Me.txt_City.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_City.EnterForeColor = System.Drawing.Color.Black
        Me.txt_City.ForeColor = System.Drawing.Color.Black
        Me.txt_City.HelpString = ""
        Me.txt_City.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.TEXT
        Me.txt_City.IsValidated = True
        Me.txt_City.LeaveColor = System.Drawing.Color.White
        Me.txt_City.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_City.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_City.ListView = Nothing
        Me.txt_City.Location = New System.Drawing.Point(83, 40)
        Me.txt_City.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_City.MandatoryField = False
        Me.txt_City.Max = 999999999999.0R
        Me.txt_City.Min = -999999999999.0R
        Me.txt_City.Name = "txt_City"
        Me.txt_City.OnEnterBackMoveFocus = True
        Me.txt_City.OnLeftRightMoveFocus = True
        Me.txt_City.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_City.RegularExpression = Nothing
        Me.txt_City.RegularExpressionErrorMessage = Nothing
        Me.txt_City.SearchColumnIndex = 0
        Me.txt_City.ShowHelp = False
        Me.txt_City.ShowMessage = False
        Me.txt_City.Size = New System.Drawing.Size(212, 22)
        Me.txt_City.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "State"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(550, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Line2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_account)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txt_membership)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 239)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(986, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'txt_account
        '
        Me.txt_account.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_account.BackColor = System.Drawing.Color.White
        Me.txt_account.Backcolor1 = System.Drawing.Color.White
        Me.txt_account.ConnectToListView = False
        Me.txt_account.CustomInputTypeString = Nothing
        Me.txt_account.EnterColor = System.Drawing.Color.White
        Me.txt_account.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_account.EnterForeColor = System.Drawing.Color.Black
        Me.txt_account.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_account.ForeColor = System.Drawing.Color.Black
        Me.txt_account.HelpString = ""
        Me.txt_account.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.PanCard
        Me.txt_account.IsValidated = True
        Me.txt_account.LeaveColor = System.Drawing.Color.White
        Me.txt_account.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_account.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_account.ListView = Nothing
        Me.txt_account.Location = New System.Drawing.Point(739, 15)
        Me.txt_account.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_account.MandatoryField = False
        Me.txt_account.Max = 999999999999.0R
        Me.txt_account.Min = -999999999999.0R
        Me.txt_account.Name = "txt_account"
        Me.txt_account.OnEnterBackMoveFocus = True
        Me.txt_account.OnLeftRightMoveFocus = True
        Me.txt_account.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_account.RegularExpression = Nothing
        Me.txt_account.RegularExpressionErrorMessage = Nothing
        Me.txt_account.SearchColumnIndex = 0
        Me.txt_account.ShowHelp = False
        Me.txt_account.ShowMessage = False
        Me.txt_account.Size = New System.Drawing.Size(238, 22)
        Me.txt_account.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(551, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(182, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Auditor Or Auditor's Firm PAN"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(195, 16)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Membership Number Of Auditor"
        '
        'txt_membership
        '
        Me.txt_membership.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NONE
        Me.txt_membership.BackColor = System.Drawing.Color.White
        Me.txt_membership.Backcolor1 = System.Drawing.Color.White
        Me.txt_membership.ConnectToListView = False
        Me.txt_membership.CustomInputTypeString = Nothing
        Me.txt_membership.EnterColor = System.Drawing.Color.White
        Me.txt_membership.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_membership.EnterForeColor = System.Drawing.Color.Black
        Me.txt_membership.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_membership.ForeColor = System.Drawing.Color.Black
        Me.txt_membership.HelpString = ""
        Me.txt_membership.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC
        Me.txt_membership.IsValidated = True
        Me.txt_membership.LeaveColor = System.Drawing.Color.White
        Me.txt_membership.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_membership.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_membership.ListView = Nothing
        Me.txt_membership.Location = New System.Drawing.Point(220, 19)
        Me.txt_membership.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_membership.MandatoryField = False
        Me.txt_membership.Max = 999999999999.0R
        Me.txt_membership.Min = -999999999999.0R
        Me.txt_membership.Name = "txt_membership"
        Me.txt_membership.OnEnterBackMoveFocus = True
        Me.txt_membership.OnLeftRightMoveFocus = True
        Me.txt_membership.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_membership.RegularExpression = Nothing
        Me.txt_membership.RegularExpressionErrorMessage = Nothing
        Me.txt_membership.SearchColumnIndex = 0
        Me.txt_membership.ShowHelp = False
        Me.txt_membership.ShowMessage = False
        Me.txt_membership.Size = New System.Drawing.Size(240, 22)
        Me.txt_membership.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_report)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Name)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(986, 46)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txt_report
        '
        Me.txt_report.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ALL
        Me.txt_report.BackColor = System.Drawing.Color.White
        Me.txt_report.Backcolor1 = System.Drawing.Color.White
        Me.txt_report.ConnectToListView = False
        Me.txt_report.CustomInputTypeString = Nothing
        Me.txt_report.EnterColor = System.Drawing.Color.White
        Me.txt_report.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_report.EnterForeColor = System.Drawing.Color.Black
        Me.txt_report.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_report.ForeColor = System.Drawing.Color.Black
        Me.txt_report.HelpString = ""
        Me.txt_report.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC
        Me.txt_report.IsValidated = True
        Me.txt_report.LeaveColor = System.Drawing.Color.White
        Me.txt_report.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_report.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_report.ListView = Nothing
        Me.txt_report.Location = New System.Drawing.Point(767, 13)
        Me.txt_report.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_report.MandatoryField = False
        Me.txt_report.Max = 999999999999.0R
        Me.txt_report.Min = -999999999999.0R
        Me.txt_report.Name = "txt_report"
        Me.txt_report.OnEnterBackMoveFocus = True
        Me.txt_report.OnLeftRightMoveFocus = True
        Me.txt_report.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_report.RegularExpression = Nothing
        Me.txt_report.RegularExpressionErrorMessage = Nothing
        Me.txt_report.SearchColumnIndex = 0
        Me.txt_report.ShowHelp = False
        Me.txt_report.ShowMessage = False
        Me.txt_report.Size = New System.Drawing.Size(210, 22)
        Me.txt_report.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(550, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Auditor Signing ReportName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Audit FirmName"
        '
        'txt_Name
        '
        Me.txt_Name.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.ALL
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
        Me.txt_Name.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.ALPHANUMERIC
        Me.txt_Name.IsValidated = True
        Me.txt_Name.LeaveColor = System.Drawing.Color.White
        Me.txt_Name.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Name.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Name.ListView = Nothing
        Me.txt_Name.Location = New System.Drawing.Point(121, 13)
        Me.txt_Name.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Name.MandatoryField = False
        Me.txt_Name.Max = 999999999999.0R
        Me.txt_Name.Min = -999999999999.0R
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.OnEnterBackMoveFocus = True
        Me.txt_Name.OnLeftRightMoveFocus = True
        Me.txt_Name.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.NUMERIC_0
        Me.txt_Name.RegularExpression = Nothing
        Me.txt_Name.RegularExpressionErrorMessage = Nothing
        Me.txt_Name.SearchColumnIndex = 0
        Me.txt_Name.ShowHelp = False
        Me.txt_Name.ShowMessage = False
        Me.txt_Name.Size = New System.Drawing.Size(339, 22)
        Me.txt_Name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(465, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 25)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Auditor Master"
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Image = My.Resources.Resources.save1
        Me.btn_save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save.Location = New System.Drawing.Point(730, 565)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(92, 23)
        Me.btn_save.TabIndex = 5
        Me.btn_save.Text = "Save"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'btn_close
        '
        Me.btn_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_close.Image = My.Resources.Resources.close_2
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(844, 565)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(100, 23)
        Me.btn_close.TabIndex = 6
        Me.btn_close.Text = "Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'Frm_AuditMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 666)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "Frm_AuditMaster"
        Me.Text = "Auditor Master"
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lst_details As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_state As WebControl.WebCombo
    Friend WithEvents cmb_country As WebControl.WebCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Email As WebControl.WebTextBox
    Friend WithEvents txt_Phone As WebControl.WebTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_AddLine1 As WebControl.WebTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_AddLine2 As WebControl.WebTextBox
    Friend WithEvents txt_PinCode As WebControl.WebTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_City As WebControl.WebTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_account As WebControl.WebTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_membership As WebControl.WebTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_report As WebControl.WebTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As WebControl.WebTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
