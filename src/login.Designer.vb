<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class login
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CBalloonToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_login = New System.Windows.Forms.TextBox
        Me.btn_create = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_Comp = New WebControl.WebCombo
        Me.btn_close = New System.Windows.Forms.Button
        Me.txt_Password = New WebControl.WebTextBox
        Me.btn_login = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.FormCaption1 = New UIComponents.FormCaption
        Me.FormRegionExtenderProvider1 = New UIComponents.FormRegionExtenderProvider(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.GroupBox2)
        Me.GradientPanel1.Controls.Add(Me.Label5)
        Me.GradientPanel1.Controls.Add(Me.Label6)
        Me.GradientPanel1.CornerType = 0
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.Transparent
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 21)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(500, 235)
        Me.GradientPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_login)
        Me.GroupBox2.Controls.Add(Me.btn_create)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmb_Comp)
        Me.GroupBox2.Controls.Add(Me.btn_close)
        Me.GroupBox2.Controls.Add(Me.txt_Password)
        Me.GroupBox2.Controls.Add(Me.btn_login)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(483, 184)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Login Details"
        '
        'txt_login
        '
        Me.txt_login.Location = New System.Drawing.Point(143, 35)
        Me.txt_login.Name = "txt_login"
        Me.txt_login.Size = New System.Drawing.Size(330, 22)
        Me.txt_login.TabIndex = 1
        '
        'btn_create
        '
        Me.btn_create.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_create.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.btn_create.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_create.Location = New System.Drawing.Point(322, 159)
        Me.btn_create.Name = "btn_create"
        Me.btn_create.Size = New System.Drawing.Size(155, 23)
        Me.btn_create.TabIndex = 6
        Me.btn_create.Text = "Create New Company"
        Me.btn_create.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(24, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Login Id"
        '
        'cmb_Comp
        '
        Me.cmb_Comp.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = 0
        CBalloonToolTip1.Centered = False
        CBalloonToolTip1.DelayTime = 500
        CBalloonToolTip1.ForeColor = 0
        CBalloonToolTip1.Icon = WebControl.CBalloonToolTip.ttIconType.NoIcon
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = WebControl.CBalloonToolTip.ttStyleEnum.Balloon
        CBalloonToolTip1.TipFont = Nothing
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 5000
        Me.cmb_Comp.BaloonToolTip = CBalloonToolTip1
        Me.cmb_Comp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmb_Comp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Comp.EnterColor = System.Drawing.Color.Lavender
        Me.cmb_Comp.EnterForeColor = System.Drawing.Color.Black
        Me.cmb_Comp.ForeColor = System.Drawing.Color.Black
        Me.cmb_Comp.FormattingEnabled = True
        Me.cmb_Comp.LeaveColor = System.Drawing.Color.White
        Me.cmb_Comp.LeaveForeColor = System.Drawing.Color.Black
        Me.cmb_Comp.Location = New System.Drawing.Point(143, 96)
        Me.cmb_Comp.Name = "cmb_Comp"
        Me.cmb_Comp.OnLeftRightMoveFocus = False
        Me.cmb_Comp.Size = New System.Drawing.Size(330, 24)
        Me.cmb_Comp.TabIndex = 3
        '
        'btn_close
        '
        Me.btn_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_close.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.btn_close.Image = My.Resources.Resources.close_2
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(322, 130)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(155, 23)
        Me.btn_close.TabIndex = 5
        Me.btn_close.Text = "Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'txt_Password
        '
        Me.txt_Password.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.NoFormat
        Me.txt_Password.BackColor = System.Drawing.Color.White
        Me.txt_Password.Backcolor1 = System.Drawing.Color.White
        Me.txt_Password.ConnectToListView = False
        Me.txt_Password.CustomInputTypeString = Nothing
        Me.txt_Password.EnterColor = System.Drawing.Color.White
        Me.txt_Password.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Password.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Password.ForeColor = System.Drawing.Color.Black
        Me.txt_Password.HelpString = ""
        Me.txt_Password.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.Mixed
        Me.txt_Password.IsValidated = True
        Me.txt_Password.LeaveColor = System.Drawing.Color.White
        Me.txt_Password.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Password.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Password.ListView = Nothing
        Me.txt_Password.Location = New System.Drawing.Point(143, 67)
        Me.txt_Password.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Password.MandatoryField = False
        Me.txt_Password.Max = 999999999999.0R
        Me.txt_Password.Min = -999999999999.0R
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.OnEnterBackMoveFocus = True
        Me.txt_Password.OnLeftRightMoveFocus = True
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.Precision_0
        Me.txt_Password.RegularExpression = Nothing
        Me.txt_Password.RegularExpressionErrorMessage = Nothing
        Me.txt_Password.SearchColumnIndex = 0
        Me.txt_Password.ShowHelp = False
        Me.txt_Password.ShowMessage = False
        Me.txt_Password.Size = New System.Drawing.Size(330, 22)
        Me.txt_Password.TabIndex = 2
        '
        'btn_login
        '
        Me.btn_login.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_login.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.btn_login.Image = My.Resources.Resources.Login001
        Me.btn_login.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_login.Location = New System.Drawing.Point(175, 130)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(141, 23)
        Me.btn_login.TabIndex = 4
        Me.btn_login.Text = "Login"
        Me.btn_login.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(24, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Password"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(24, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Company Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(280, 521)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(428, 14)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Contact : 555-0100 , 555-0101. Email : contact@support.example"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(285, 502)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(407, 14)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "100 , Sample Tower , Example Place , Sample City , 000000"
        '
        'FormCaption1
        '
        Me.FormCaption1.BackColor = System.Drawing.SystemColors.Control
        Me.FormCaption1.ControlBox = True
        Me.FormCaption1.Location = New System.Drawing.Point(0, -3)
        Me.FormCaption1.MaximizeBox = True
        Me.FormCaption1.MinimizeBox = True
        Me.FormCaption1.Name = "FormCaption1"
        Me.FormCaption1.Size = New System.Drawing.Size(500, 40)
        Me.FormCaption1.TabIndex = 1
        '
        'FormRegionExtenderProvider1
        '
        Me.FormRegionExtenderProvider1.Form = Me
        Me.FormRegionExtenderProvider1.ShowFormAsRegion = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 255)
        Me.Controls.Add(Me.FormCaption1)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "login"
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FormCaption1 As UIComponents.FormCaption
    Friend WithEvents FormRegionExtenderProvider1 As UIComponents.FormRegionExtenderProvider
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_create As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Comp As WebControl.WebCombo
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents txt_Password As WebControl.WebTextBox
    Friend WithEvents btn_login As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_login As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
