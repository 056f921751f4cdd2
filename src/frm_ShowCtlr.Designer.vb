<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ShowCtlr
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
        Me.components = New System.ComponentModel.Container
        Me.cmb = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_PrvYear = New WebControl.WebTextBox
        Me.txt_CurrYear = New WebControl.WebTextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.GradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb
        '
        Me.cmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb.FormattingEnabled = True
        Me.cmb.Items.AddRange(New Object() {"aaaa", "bbb", "cccc"})
        Me.cmb.Location = New System.Drawing.Point(10, 51)
        Me.cmb.Name = "cmb"
        Me.cmb.Size = New System.Drawing.Size(259, 21)
        Me.cmb.TabIndex = 0
        Me.cmb.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Press Esc to Close"
        '
        'dtp
        '
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(40, 51)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(180, 21)
        Me.dtp.TabIndex = 1
        Me.dtp.Visible = False
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.GroupBox1)
        Me.GradientPanel1.Controls.Add(Me.Panel2)
        Me.GradientPanel1.Controls.Add(Me.Panel1)
        Me.GradientPanel1.Controls.Add(Me.dtp)
        Me.GradientPanel1.Controls.Add(Me.cmb)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Square
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(279, 128)
        Me.GradientPanel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_PrvYear)
        Me.GroupBox1.Controls.Add(Me.txt_CurrYear)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 85)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(150, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Previous Year"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(37, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Current Year"
        '
        'txt_PrvYear
        '
        Me.txt_PrvYear.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.None
        Me.txt_PrvYear.BackColor = System.Drawing.Color.White
        Me.txt_PrvYear.Backcolor1 = System.Drawing.Color.White
        Me.txt_PrvYear.ConnectToListView = False
        Me.txt_PrvYear.CustomInputTypeString = Nothing
        Me.txt_PrvYear.EnterColor = System.Drawing.Color.White
        Me.txt_PrvYear.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_PrvYear.EnterForeColor = System.Drawing.Color.Black
        Me.txt_PrvYear.ForeColor = System.Drawing.Color.Black
        Me.txt_PrvYear.HelpString = ""
        Me.txt_PrvYear.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.MONETARY
        Me.txt_PrvYear.IsValidated = True
        Me.txt_PrvYear.LeaveColor = System.Drawing.Color.White
        Me.txt_PrvYear.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_PrvYear.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_PrvYear.ListView = Nothing
        Me.txt_PrvYear.Location = New System.Drawing.Point(133, 36)
        Me.txt_PrvYear.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_PrvYear.MandatoryField = False
        Me.txt_PrvYear.Max = 999999999999
        Me.txt_PrvYear.Min = -999999999999
        Me.txt_PrvYear.Name = "txt_PrvYear"
        Me.txt_PrvYear.OnEnterBackMoveFocus = True
        Me.txt_PrvYear.OnLeftRightMoveFocus = True
        Me.txt_PrvYear.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.TWO_PLACE
        Me.txt_PrvYear.RegularExpression = Nothing
        Me.txt_PrvYear.RegularExpressionErrorMessage = Nothing
        Me.txt_PrvYear.SearchColumnIndex = 0
        Me.txt_PrvYear.ShowHelp = False
        Me.txt_PrvYear.ShowMessage = False
        Me.txt_PrvYear.Size = New System.Drawing.Size(117, 21)
        Me.txt_PrvYear.TabIndex = 2
        Me.txt_PrvYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_CurrYear
        '
        Me.txt_CurrYear.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.None
        Me.txt_CurrYear.BackColor = System.Drawing.Color.White
        Me.txt_CurrYear.Backcolor1 = System.Drawing.Color.White
        Me.txt_CurrYear.ConnectToListView = False
        Me.txt_CurrYear.CustomInputTypeString = Nothing
        Me.txt_CurrYear.EnterColor = System.Drawing.Color.White
        Me.txt_CurrYear.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_CurrYear.EnterForeColor = System.Drawing.Color.Black
        Me.txt_CurrYear.ForeColor = System.Drawing.Color.Black
        Me.txt_CurrYear.HelpString = ""
        Me.txt_CurrYear.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.MONETARY
        Me.txt_CurrYear.IsValidated = True
        Me.txt_CurrYear.LeaveColor = System.Drawing.Color.White
        Me.txt_CurrYear.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_CurrYear.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_CurrYear.ListView = Nothing
        Me.txt_CurrYear.Location = New System.Drawing.Point(10, 36)
        Me.txt_CurrYear.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_CurrYear.MandatoryField = False
        Me.txt_CurrYear.Max = 999999999999
        Me.txt_CurrYear.Min = -999999999999
        Me.txt_CurrYear.Name = "txt_CurrYear"
        Me.txt_CurrYear.OnEnterBackMoveFocus = True
        Me.txt_CurrYear.OnLeftRightMoveFocus = True
        Me.txt_CurrYear.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.TWO_PLACE
        Me.txt_CurrYear.RegularExpression = Nothing
        Me.txt_CurrYear.RegularExpressionErrorMessage = Nothing
        Me.txt_CurrYear.SearchColumnIndex = 0
        Me.txt_CurrYear.ShowHelp = False
        Me.txt_CurrYear.ShowMessage = False
        Me.txt_CurrYear.Size = New System.Drawing.Size(117, 21)
        Me.txt_CurrYear.TabIndex = 0
        Me.txt_CurrYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 110)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(279, 18)
        Me.Panel2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(5, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Press Enter To Select"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 18)
        Me.Panel1.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.close_1
        Me.PictureBox1.Location = New System.Drawing.Point(246, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 59)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_ShowCtlr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 128)
        Me.ControlBox = False
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(800, 300)
        Me.Name = "frm_ShowCtlr"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_ShowCtlr"
        Me.TopMost = True
        Me.GradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmb As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_PrvYear As WebControl.WebTextBox
    Friend WithEvents txt_CurrYear As WebControl.WebTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
