<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfirmPWD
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
        Dim CBalloonToolTip1 As Microsoft.Web.WebUtil.CBalloonToolTip = New Microsoft.Web.WebUtil.CBalloonToolTip
        Dim CBalloonToolTip2 As Microsoft.Web.WebUtil.CBalloonToolTip = New Microsoft.Web.WebUtil.CBalloonToolTip
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_uid = New Microsoft.Web.WebUtil.WebTextBox
        Me.btn_cancel = New System.Windows.Forms.Button
        Me.btn_ok = New System.Windows.Forms.Button
        Me.txt_pwd = New Microsoft.Web.WebUtil.WebTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.Label2)
        Me.GradientPanel1.Controls.Add(Me.txt_uid)
        Me.GradientPanel1.Controls.Add(Me.btn_cancel)
        Me.GradientPanel1.Controls.Add(Me.btn_ok)
        Me.GradientPanel1.Controls.Add(Me.txt_pwd)
        Me.GradientPanel1.Controls.Add(Me.Label1)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Square
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.SystemColors.Control
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(300, 122)
        Me.GradientPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(14, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "User :"
        '
        'txt_uid
        '
        Me.txt_uid.BackColor = System.Drawing.Color.White
        CBalloonToolTip1.BackColor = CType(0, Long)
        CBalloonToolTip1.Centered = True
        CBalloonToolTip1.DelayTime = 4000
        CBalloonToolTip1.ForeColor = CType(0, Long)
        CBalloonToolTip1.Icon = Microsoft.Web.WebUtil.CBalloonToolTip.ttIconType.ttIconNone
        CBalloonToolTip1.PopupOnDemand = False
        CBalloonToolTip1.Style = Microsoft.Web.WebUtil.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip1.TipFont = New System.Drawing.Font("Verdana", 8.0!)
        CBalloonToolTip1.TipText = Nothing
        CBalloonToolTip1.Title = Nothing
        CBalloonToolTip1.VisibleTime = 4000
        Me.txt_uid.BaloonToolTip = CBalloonToolTip1
        Me.txt_uid.Centered = True
        Me.txt_uid.DecimalPlace = CType(2, Short)
        Me.txt_uid.EnterColor = System.Drawing.Color.White
        Me.txt_uid.EnterForeColor = System.Drawing.Color.Black
        Me.txt_uid.ForeColor = System.Drawing.Color.Black
        Me.txt_uid.LeaveColor = System.Drawing.Color.White
        Me.txt_uid.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_uid.ListView = Nothing
        Me.txt_uid.Location = New System.Drawing.Point(87, 10)
        Me.txt_uid.Max = 999999999999.0R
        Me.txt_uid.Min = -999999999999.0R
        Me.txt_uid.Name = "txt_uid"
        Me.txt_uid.SearchColumnIndex = 0
        Me.txt_uid.Size = New System.Drawing.Size(198, 20)
        Me.txt_uid.StringFormat = Microsoft.Web.WebUtil.WebString.StringCase.General
        Me.txt_uid.TabIndex = 1
        Me.txt_uid.ToolTipBackColor = System.Drawing.Color.LightYellow
        Me.txt_uid.ToolTipDelayTime = 4000
        Me.txt_uid.ToolTipFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.txt_uid.ToolTipForeColor = System.Drawing.Color.Black
        Me.txt_uid.ToolTipIconType = Microsoft.Web.WebUtil.CBalloonToolTip.ttIconType.ttIconNone
        Me.txt_uid.ToolTipStyle = Microsoft.Web.WebUtil.CBalloonToolTip.ttStyleEnum.ttBalloon
        Me.txt_uid.ToolTipVisibleTime = 4000
        '
        'btn_cancel
        '
        Me.btn_cancel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btn_cancel.Image = My.Resources.Resources.close_2
        Me.btn_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_cancel.Location = New System.Drawing.Point(196, 82)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(89, 23)
        Me.btn_cancel.TabIndex = 4
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btn_ok.Image = My.Resources.Resources.Login001
        Me.btn_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ok.Location = New System.Drawing.Point(124, 82)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(66, 23)
        Me.btn_ok.TabIndex = 3
        Me.btn_ok.Text = "ok"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'txt_pwd
        '
        Me.txt_pwd.BackColor = System.Drawing.Color.White
        CBalloonToolTip2.BackColor = CType(0, Long)
        CBalloonToolTip2.Centered = True
        CBalloonToolTip2.DelayTime = 4000
        CBalloonToolTip2.ForeColor = CType(0, Long)
        CBalloonToolTip2.Icon = Microsoft.Web.WebUtil.CBalloonToolTip.ttIconType.ttIconNone
        CBalloonToolTip2.PopupOnDemand = False
        CBalloonToolTip2.Style = Microsoft.Web.WebUtil.CBalloonToolTip.ttStyleEnum.ttBalloon
        CBalloonToolTip2.TipFont = New System.Drawing.Font("Verdana", 8.0!)
        CBalloonToolTip2.TipText = Nothing
        CBalloonToolTip2.Title = Nothing
        CBalloonToolTip2.VisibleTime = 4000
        Me.txt_pwd.BaloonToolTip = CBalloonToolTip2
        Me.txt_pwd.Centered = True
        Me.txt_pwd.DecimalPlace = CType(2, Short)
        Me.txt_pwd.EnterColor = System.Drawing.Color.White
        Me.txt_pwd.EnterForeColor = System.Drawing.Color.Black
        Me.txt_pwd.ForeColor = System.Drawing.Color.Black
        Me.txt_pwd.LeaveColor = System.Drawing.Color.White
        Me.txt_pwd.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_pwd.ListView = Nothing
        Me.txt_pwd.Location = New System.Drawing.Point(87, 44)
        Me.txt_pwd.Max = 999999999999.0R
        Me.txt_pwd.Min = -999999999999.0R
        Me.txt_pwd.Name = "txt_pwd"
        Me.txt_pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_pwd.SearchColumnIndex = 0
        Me.txt_pwd.Size = New System.Drawing.Size(198, 20)
        Me.txt_pwd.StringFormat = Microsoft.Web.WebUtil.WebString.StringCase.General
        Me.txt_pwd.TabIndex = 2
        Me.txt_pwd.ToolTipBackColor = System.Drawing.Color.LightYellow
        Me.txt_pwd.ToolTipDelayTime = 4000
        Me.txt_pwd.ToolTipFont = New System.Drawing.Font("Verdana", 8.0!)
        Me.txt_pwd.ToolTipForeColor = System.Drawing.Color.Black
        Me.txt_pwd.ToolTipIconType = Microsoft.Web.WebUtil.CBalloonToolTip.ttIconType.ttIconNone
        Me.txt_pwd.ToolTipStyle = Microsoft.Web.WebUtil.CBalloonToolTip.ttStyleEnum.ttBalloon
        Me.txt_pwd.ToolTipVisibleTime = 4000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(9, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = " Password :"
        '
        'Frm_ConfirmPWD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 122)
        Me.Controls.Add(Me.GradientPanel1)
        Me.KeyPreview = True
        Me.Name = "Frm_ConfirmPWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PassWord Required"
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_uid As Microsoft.Web.WebUtil.WebTextBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents txt_pwd As Microsoft.Web.WebUtil.WebTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
