<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculator1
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
        Me.lbl_Value = New System.Windows.Forms.Label()
        Me.txt_Operand = New System.Windows.Forms.TextBox()
        Me.btn_Equal = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Value
        '
        Me.lbl_Value.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Value.Name = "lbl_Value"
        Me.lbl_Value.Size = New System.Drawing.Size(220, 20)
        Me.lbl_Value.TabIndex = 0
        Me.lbl_Value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Operand
        '
        Me.txt_Operand.Location = New System.Drawing.Point(12, 38)
        Me.txt_Operand.Name = "txt_Operand"
        Me.txt_Operand.Size = New System.Drawing.Size(220, 20)
        Me.txt_Operand.TabIndex = 1
        Me.txt_Operand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_Equal
        '
        Me.btn_Equal.Location = New System.Drawing.Point(88, 68)
        Me.btn_Equal.Name = "btn_Equal"
        Me.btn_Equal.Size = New System.Drawing.Size(69, 23)
        Me.btn_Equal.TabIndex = 2
        Me.btn_Equal.Text = "="
        Me.btn_Equal.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(163, 68)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(69, 23)
        Me.btn_Cancel.TabIndex = 3
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'frmCalculator1
        '
        Me.AcceptButton = Me.btn_Equal
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(244, 103)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Equal)
        Me.Controls.Add(Me.txt_Operand)
        Me.Controls.Add(Me.lbl_Value)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalculator1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculator"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Value As System.Windows.Forms.Label
    Friend WithEvents txt_Operand As System.Windows.Forms.TextBox
    Friend WithEvents btn_Equal As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
