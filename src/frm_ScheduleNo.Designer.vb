<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ScheduleNo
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
        Me.GradientPanel1 = New UIComponents.GradientPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.txt_Schedule = New WebControl.WebTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.GroupBox1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Square
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(346, 123)
        Me.GradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_Close)
        Me.GroupBox1.Controls.Add(Me.btn_Save)
        Me.GroupBox1.Controls.Add(Me.txt_Schedule)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 117)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(251, 85)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(170, 85)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'txt_Schedule
        '
        Me.txt_Schedule.AutoFormat = WebControl.WebTextBox.AUTOFORMAT_SETTINGS.AllInUpper
        Me.txt_Schedule.BackColor = System.Drawing.Color.White
        Me.txt_Schedule.Backcolor1 = System.Drawing.Color.White
        Me.txt_Schedule.ConnectToListView = False
        Me.txt_Schedule.CustomInputTypeString = Nothing
        Me.txt_Schedule.EnterColor = System.Drawing.Color.White
        Me.txt_Schedule.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Schedule.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Schedule.ForeColor = System.Drawing.Color.Black
        Me.txt_Schedule.HelpString = ""
        Me.txt_Schedule.InputType = WebControl.WebTextBox.INPUTTYPES_SETTINGS.AlphaNumeric
        Me.txt_Schedule.IsValidated = True
        Me.txt_Schedule.LeaveColor = System.Drawing.Color.White
        Me.txt_Schedule.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Schedule.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Schedule.ListView = Nothing
        Me.txt_Schedule.Location = New System.Drawing.Point(142, 47)
        Me.txt_Schedule.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Schedule.MandatoryField = False
        Me.txt_Schedule.Max = 999999999999.0R
        Me.txt_Schedule.Min = -999999999999.0R
        Me.txt_Schedule.Name = "txt_Schedule"
        Me.txt_Schedule.OnEnterBackMoveFocus = True
        Me.txt_Schedule.OnLeftRightMoveFocus = True
        Me.txt_Schedule.Precision = WebControl.WebTextBox.PRECISION_SETTINGS.Zero
        Me.txt_Schedule.RegularExpression = Nothing
        Me.txt_Schedule.RegularExpressionErrorMessage = Nothing
        Me.txt_Schedule.SearchColumnIndex = 0
        Me.txt_Schedule.ShowHelp = False
        Me.txt_Schedule.ShowMessage = False
        Me.txt_Schedule.Size = New System.Drawing.Size(169, 20)
        Me.txt_Schedule.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Schedule No."
        '
        'frm_ScheduleNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 123)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_ScheduleNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_ScheduleNo"
        Me.GradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents txt_Schedule As WebControl.WebTextBox
End Class
