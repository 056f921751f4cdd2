<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DirectorTuple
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
        Me.btn_close = New System.Windows.Forms.Button()
        Me.grp_date = New System.Windows.Forms.Panel()
        Me.chk_BRep = New System.Windows.Forms.CheckBox()
        Me.chk_Balsheet = New System.Windows.Forms.CheckBox()
        Me.btn_Ok = New System.Windows.Forms.Button()
        Me.dtp_br = New System.Windows.Forms.DateTimePicker()
        Me.dtp_bs = New System.Windows.Forms.DateTimePicker()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LstDetail = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GradientPanel1.SuspendLayout()
        Me.grp_date.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.btn_close)
        Me.GradientPanel1.Controls.Add(Me.grp_date)
        Me.GradientPanel1.Controls.Add(Me.btn_save)
        Me.GradientPanel1.Controls.Add(Me.lbl_Name)
        Me.GradientPanel1.Controls.Add(Me.GroupBox1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Round
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1028, 673)
        Me.GradientPanel1.TabIndex = 0
        '
        'btn_close
        '
        Me.btn_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_close.Image = My.Resources.Resources.close_2
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(907, 626)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(108, 30)
        Me.btn_close.TabIndex = 17
        Me.btn_close.Text = "&Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'grp_date
        '
        Me.grp_date.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grp_date.Controls.Add(Me.Label1)
        Me.grp_date.Controls.Add(Me.chk_BRep)
        Me.grp_date.Controls.Add(Me.chk_Balsheet)
        Me.grp_date.Controls.Add(Me.btn_Ok)
        Me.grp_date.Controls.Add(Me.dtp_br)
        Me.grp_date.Controls.Add(Me.dtp_bs)
        Me.grp_date.Location = New System.Drawing.Point(18, 574)
        Me.grp_date.Name = "grp_date"
        Me.grp_date.Size = New System.Drawing.Size(325, 87)
        Me.grp_date.TabIndex = 16
        Me.grp_date.Visible = False
        '
        'chk_BRep
        '
        Me.chk_BRep.AutoSize = True
        Me.chk_BRep.Location = New System.Drawing.Point(6, 37)
        Me.chk_BRep.Name = "chk_BRep"
        Me.chk_BRep.Size = New System.Drawing.Size(177, 17)
        Me.chk_BRep.TabIndex = 6
        Me.chk_BRep.Text = "Date of Signing of Board Report"
        Me.chk_BRep.UseVisualStyleBackColor = True
        '
        'chk_Balsheet
        '
        Me.chk_Balsheet.AutoSize = True
        Me.chk_Balsheet.Checked = True
        Me.chk_Balsheet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Balsheet.Location = New System.Drawing.Point(6, 11)
        Me.chk_Balsheet.Name = "chk_Balsheet"
        Me.chk_Balsheet.Size = New System.Drawing.Size(184, 17)
        Me.chk_Balsheet.TabIndex = 5
        Me.chk_Balsheet.Text = "Date of Signing of Balance Sheet"
        Me.chk_Balsheet.UseVisualStyleBackColor = True
        '
        'btn_Ok
        '
        Me.btn_Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Ok.Image = My.Resources.Resources._Select
        Me.btn_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Ok.Location = New System.Drawing.Point(262, 59)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(54, 23)
        Me.btn_Ok.TabIndex = 4
        Me.btn_Ok.Text = "OK"
        Me.btn_Ok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Ok.UseVisualStyleBackColor = True
        '
        'dtp_br
        '
        Me.dtp_br.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_br.Location = New System.Drawing.Point(203, 34)
        Me.dtp_br.Name = "dtp_br"
        Me.dtp_br.Size = New System.Drawing.Size(114, 20)
        Me.dtp_br.TabIndex = 3
        '
        'dtp_bs
        '
        Me.dtp_bs.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_bs.Location = New System.Drawing.Point(203, 8)
        Me.dtp_bs.Name = "dtp_bs"
        Me.dtp_bs.Size = New System.Drawing.Size(114, 20)
        Me.dtp_bs.TabIndex = 2
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Image = My.Resources.Resources.save
        Me.btn_save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save.Location = New System.Drawing.Point(793, 626)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(108, 30)
        Me.btn_save.TabIndex = 13
        Me.btn_save.Text = "&Save"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'lbl_Name
        '
        Me.lbl_Name.AutoSize = True
        Me.lbl_Name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Name.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Name.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(561, 17)
        Me.lbl_Name.TabIndex = 12
        Me.lbl_Name.Text = "Details of Directors/Managers Signing Board Report and Balance Sheet"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LstDetail)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 583)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LstDetail
        '
        Me.LstDetail.CheckBoxes = True
        Me.LstDetail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader5, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader8, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.LstDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstDetail.FullRowSelect = True
        Me.LstDetail.Location = New System.Drawing.Point(3, 16)
        Me.LstDetail.Name = "LstDetail"
        Me.LstDetail.Scrollable = False
        Me.LstDetail.Size = New System.Drawing.Size(994, 564)
        Me.LstDetail.TabIndex = 3
        Me.LstDetail.UseCompatibleStateImageBehavior = False
        Me.LstDetail.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "S.No."
        Me.ColumnHeader6.Width = 45
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "First Name"
        Me.ColumnHeader5.Width = 135
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Middle Name"
        Me.ColumnHeader1.Width = 135
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Last Name"
        Me.ColumnHeader2.Width = 135
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Designation"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "DIN"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "PAN"
        Me.ColumnHeader8.Width = 110
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "DOS Bal. Sheet"
        Me.ColumnHeader7.Width = 108
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "DOS Board Report"
        Me.ColumnHeader9.Width = 108
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Press esc to Cancel"
        '
        'frm_DirectorTuple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1028, 673)
        Me.Controls.Add(Me.GradientPanel1)
        Me.KeyPreview = True
        Me.Name = "frm_DirectorTuple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frm_DirectorTuple"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.grp_date.ResumeLayout(False)
        Me.grp_date.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents LstDetail As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtp_br As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_bs As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
    Friend WithEvents grp_date As System.Windows.Forms.Panel
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents chk_BRep As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Balsheet As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
