<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OtherSettings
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadBtn_No = New System.Windows.Forms.RadioButton
        Me.RadBtn_Yes = New System.Windows.Forms.RadioButton
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.FormRegionExtenderProvider1 = New UIComponents.FormRegionExtenderProvider(Me.components)
        Me.FormCaption1 = New UIComponents.FormCaption
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadBtn_HNo = New System.Windows.Forms.RadioButton
        Me.RadBtn_HYes = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadBtn_INo = New System.Windows.Forms.RadioButton
        Me.RadBtn_IYes = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Radbtn_FNo = New System.Windows.Forms.RadioButton
        Me.Radbtn_FYes = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GradientPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Is Number of Shares Figure in Decimal Value ?"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadBtn_No)
        Me.GroupBox1.Controls.Add(Me.RadBtn_Yes)
        Me.GroupBox1.Location = New System.Drawing.Point(245, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 38)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'RadBtn_No
        '
        Me.RadBtn_No.AutoSize = True
        Me.RadBtn_No.Checked = True
        Me.RadBtn_No.Location = New System.Drawing.Point(102, 13)
        Me.RadBtn_No.Name = "RadBtn_No"
        Me.RadBtn_No.Size = New System.Drawing.Size(39, 17)
        Me.RadBtn_No.TabIndex = 1
        Me.RadBtn_No.TabStop = True
        Me.RadBtn_No.Text = "No"
        Me.RadBtn_No.UseVisualStyleBackColor = True
        '
        'RadBtn_Yes
        '
        Me.RadBtn_Yes.AutoSize = True
        Me.RadBtn_Yes.Location = New System.Drawing.Point(40, 13)
        Me.RadBtn_Yes.Name = "RadBtn_Yes"
        Me.RadBtn_Yes.Size = New System.Drawing.Size(43, 17)
        Me.RadBtn_Yes.TabIndex = 0
        Me.RadBtn_Yes.Text = "Yes"
        Me.RadBtn_Yes.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(266, 255)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(347, 255)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'FormRegionExtenderProvider1
        '
        Me.FormRegionExtenderProvider1.Form = Me
        Me.FormRegionExtenderProvider1.ShowFormAsRegion = True
        '
        'FormCaption1
        '
        Me.FormCaption1.BackColor = System.Drawing.SystemColors.Control
        Me.FormCaption1.ControlBox = True
        Me.FormCaption1.Location = New System.Drawing.Point(0, 0)
        Me.FormCaption1.MaximizeBox = False
        Me.FormCaption1.MinimizeBox = False
        Me.FormCaption1.Name = "FormCaption1"
        Me.FormCaption1.Size = New System.Drawing.Size(454, 40)
        Me.FormCaption1.TabIndex = 3
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.GroupBox4)
        Me.GradientPanel1.Controls.Add(Me.GroupBox3)
        Me.GradientPanel1.Controls.Add(Me.btn_Close)
        Me.GradientPanel1.Controls.Add(Me.btn_Save)
        Me.GradientPanel1.Controls.Add(Me.Label4)
        Me.GradientPanel1.Controls.Add(Me.Label3)
        Me.GradientPanel1.Controls.Add(Me.GroupBox2)
        Me.GradientPanel1.Controls.Add(Me.Label2)
        Me.GradientPanel1.Controls.Add(Me.GroupBox1)
        Me.GradientPanel1.Controls.Add(Me.Label1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Rectangle
        Me.GradientPanel1.Gradient.End = System.Drawing.SystemColors.Control
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 12)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(456, 294)
        Me.GradientPanel1.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadBtn_HNo)
        Me.GroupBox4.Controls.Add(Me.RadBtn_HYes)
        Me.GroupBox4.Location = New System.Drawing.Point(244, 190)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 38)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'RadBtn_HNo
        '
        Me.RadBtn_HNo.AutoSize = True
        Me.RadBtn_HNo.Checked = True
        Me.RadBtn_HNo.Location = New System.Drawing.Point(102, 13)
        Me.RadBtn_HNo.Name = "RadBtn_HNo"
        Me.RadBtn_HNo.Size = New System.Drawing.Size(39, 17)
        Me.RadBtn_HNo.TabIndex = 1
        Me.RadBtn_HNo.TabStop = True
        Me.RadBtn_HNo.Text = "No"
        Me.RadBtn_HNo.UseVisualStyleBackColor = True
        '
        'RadBtn_HYes
        '
        Me.RadBtn_HYes.AutoSize = True
        Me.RadBtn_HYes.Location = New System.Drawing.Point(40, 13)
        Me.RadBtn_HYes.Name = "RadBtn_HYes"
        Me.RadBtn_HYes.Size = New System.Drawing.Size(43, 17)
        Me.RadBtn_HYes.TabIndex = 0
        Me.RadBtn_HYes.Text = "Yes"
        Me.RadBtn_HYes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadBtn_INo)
        Me.GroupBox3.Controls.Add(Me.RadBtn_IYes)
        Me.GroupBox3.Location = New System.Drawing.Point(244, 131)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 38)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'RadBtn_INo
        '
        Me.RadBtn_INo.AutoSize = True
        Me.RadBtn_INo.Checked = True
        Me.RadBtn_INo.Location = New System.Drawing.Point(102, 13)
        Me.RadBtn_INo.Name = "RadBtn_INo"
        Me.RadBtn_INo.Size = New System.Drawing.Size(39, 17)
        Me.RadBtn_INo.TabIndex = 1
        Me.RadBtn_INo.TabStop = True
        Me.RadBtn_INo.Text = "No"
        Me.RadBtn_INo.UseVisualStyleBackColor = True
        '
        'RadBtn_IYes
        '
        Me.RadBtn_IYes.AutoSize = True
        Me.RadBtn_IYes.Location = New System.Drawing.Point(40, 13)
        Me.RadBtn_IYes.Name = "RadBtn_IYes"
        Me.RadBtn_IYes.Size = New System.Drawing.Size(43, 17)
        Me.RadBtn_IYes.TabIndex = 0
        Me.RadBtn_IYes.Text = "Yes"
        Me.RadBtn_IYes.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 58)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Do you want to generate instance document with formatting (it will allow bold , b" & _
            "order , font etc tags in Text Block , this will lead to warning messages at the " & _
            "time of generation ) ?"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(226, 30)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Do you want instance document to be open after generation ?"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Radbtn_FNo)
        Me.GroupBox2.Controls.Add(Me.Radbtn_FYes)
        Me.GroupBox2.Location = New System.Drawing.Point(245, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 38)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Radbtn_FNo
        '
        Me.Radbtn_FNo.AutoSize = True
        Me.Radbtn_FNo.Checked = True
        Me.Radbtn_FNo.Location = New System.Drawing.Point(102, 13)
        Me.Radbtn_FNo.Name = "Radbtn_FNo"
        Me.Radbtn_FNo.Size = New System.Drawing.Size(39, 17)
        Me.Radbtn_FNo.TabIndex = 1
        Me.Radbtn_FNo.TabStop = True
        Me.Radbtn_FNo.Text = "No"
        Me.Radbtn_FNo.UseVisualStyleBackColor = True
        '
        'Radbtn_FYes
        '
        Me.Radbtn_FYes.AutoSize = True
        Me.Radbtn_FYes.Location = New System.Drawing.Point(40, 13)
        Me.Radbtn_FYes.Name = "Radbtn_FYes"
        Me.Radbtn_FYes.Size = New System.Drawing.Size(43, 17)
        Me.Radbtn_FYes.TabIndex = 0
        Me.Radbtn_FYes.Text = "Yes"
        Me.Radbtn_FYes.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(226, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Do you want to enter previous year's fixed assets details ?"
        '
        'Frm_OtherSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 306)
        Me.Controls.Add(Me.FormCaption1)
        Me.Controls.Add(Me.GradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Frm_OtherSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBtn_No As System.Windows.Forms.RadioButton
    Friend WithEvents RadBtn_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents FormRegionExtenderProvider1 As UIComponents.FormRegionExtenderProvider
    Friend WithEvents FormCaption1 As UIComponents.FormCaption
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radbtn_FNo As System.Windows.Forms.RadioButton
    Friend WithEvents Radbtn_FYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBtn_INo As System.Windows.Forms.RadioButton
    Friend WithEvents RadBtn_IYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBtn_HNo As System.Windows.Forms.RadioButton
    Friend WithEvents RadBtn_HYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
