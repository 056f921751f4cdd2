<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CompBackup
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Backup = New System.Windows.Forms.Button()
        Me.btn_Restore = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.chk_all = New System.Windows.Forms.CheckBox()
        Me.Lst_Comp = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.Label1)
        Me.GradientPanel1.Controls.Add(Me.btn_Backup)
        Me.GradientPanel1.Controls.Add(Me.btn_Restore)
        Me.GradientPanel1.Controls.Add(Me.btn_Close)
        Me.GradientPanel1.Controls.Add(Me.chk_all)
        Me.GradientPanel1.Controls.Add(Me.Lst_Comp)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.[Default]
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(492, 403)
        Me.GradientPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(9, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 26)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "->Press Ctrl + B For Backup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "->Press Ctrl + " & _
            "R For Restore"
        '
        'btn_Backup
        '
        Me.btn_Backup.Image = My.Resources.Resources.Database
        Me.btn_Backup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Backup.Location = New System.Drawing.Point(175, 360)
        Me.btn_Backup.Name = "btn_Backup"
        Me.btn_Backup.Size = New System.Drawing.Size(93, 30)
        Me.btn_Backup.TabIndex = 6
        Me.btn_Backup.Text = "&Back Up"
        Me.btn_Backup.UseVisualStyleBackColor = True
        '
        'btn_Restore
        '
        Me.btn_Restore.BackColor = System.Drawing.Color.Transparent
        Me.btn_Restore.Image = My.Resources.Resources.Arrow1
        Me.btn_Restore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Restore.Location = New System.Drawing.Point(283, 360)
        Me.btn_Restore.Name = "btn_Restore"
        Me.btn_Restore.Size = New System.Drawing.Size(95, 31)
        Me.btn_Restore.TabIndex = 5
        Me.btn_Restore.Text = "&Restore"
        Me.btn_Restore.UseVisualStyleBackColor = False
        '
        'btn_Close
        '
        Me.btn_Close.Image = My.Resources.Resources.close_2
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(392, 360)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(85, 30)
        Me.btn_Close.TabIndex = 4
        Me.btn_Close.Text = "&Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'chk_all
        '
        Me.chk_all.AutoSize = True
        Me.chk_all.Location = New System.Drawing.Point(15, 12)
        Me.chk_all.Name = "chk_all"
        Me.chk_all.Size = New System.Drawing.Size(70, 17)
        Me.chk_all.TabIndex = 3
        Me.chk_all.Text = "Select All"
        Me.chk_all.UseVisualStyleBackColor = True
        Me.chk_all.Visible = False
        '
        'Lst_Comp
        '
        Me.Lst_Comp.CheckBoxes = True
        Me.Lst_Comp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.Lst_Comp.Location = New System.Drawing.Point(12, 35)
        Me.Lst_Comp.Name = "Lst_Comp"
        Me.Lst_Comp.Size = New System.Drawing.Size(465, 316)
        Me.Lst_Comp.TabIndex = 2
        Me.Lst_Comp.UseCompatibleStateImageBehavior = False
        Me.Lst_Comp.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "SNo."
        Me.ColumnHeader1.Width = 37
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Company Name"
        Me.ColumnHeader2.Width = 421
        '
        'frm_CompBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 403)
        Me.Controls.Add(Me.GradientPanel1)
        Me.Name = "frm_CompBackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Backup & Restore"
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents Lst_Comp As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_Backup As System.Windows.Forms.Button
    Friend WithEvents btn_Restore As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents chk_all As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
