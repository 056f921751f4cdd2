<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Database_Setup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Btn_Close As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Database_Setup))
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_TestConnection = New System.Windows.Forms.Button()
        Me.Cmb_ServerName = New System.Windows.Forms.ComboBox()
        Me.BtnGetComputer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn_Close
        '
        Me.Btn_Close.BackColor = System.Drawing.Color.White
        Me.Btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Close.ForeColor = System.Drawing.Color.Black
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Close.Location = New System.Drawing.Point(313, 121)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(138, 32)
        Me.Btn_Close.TabIndex = 12
        Me.Btn_Close.Text = "&Close"
        Me.Btn_Close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Close.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(21, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Server Machine Name"
        '
        'Btn_TestConnection
        '
        Me.Btn_TestConnection.BackColor = System.Drawing.Color.White
        Me.Btn_TestConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TestConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TestConnection.ForeColor = System.Drawing.Color.Black
        Me.Btn_TestConnection.Image = CType(resources.GetObject("Btn_TestConnection.Image"), System.Drawing.Image)
        Me.Btn_TestConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_TestConnection.Location = New System.Drawing.Point(170, 121)
        Me.Btn_TestConnection.Name = "Btn_TestConnection"
        Me.Btn_TestConnection.Size = New System.Drawing.Size(126, 32)
        Me.Btn_TestConnection.TabIndex = 13
        Me.Btn_TestConnection.Text = "&Apply Settings"
        Me.Btn_TestConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_TestConnection.UseVisualStyleBackColor = False
        '
        'Cmb_ServerName
        '
        Me.Cmb_ServerName.FormattingEnabled = True
        Me.Cmb_ServerName.Location = New System.Drawing.Point(170, 53)
        Me.Cmb_ServerName.Name = "Cmb_ServerName"
        Me.Cmb_ServerName.Size = New System.Drawing.Size(126, 21)
        Me.Cmb_ServerName.TabIndex = 24
        '
        'BtnGetComputer
        '
        Me.BtnGetComputer.BackColor = System.Drawing.Color.White
        Me.BtnGetComputer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGetComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGetComputer.ForeColor = System.Drawing.Color.Black
        Me.BtnGetComputer.Image = CType(resources.GetObject("BtnGetComputer.Image"), System.Drawing.Image)
        Me.BtnGetComputer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGetComputer.Location = New System.Drawing.Point(313, 53)
        Me.BtnGetComputer.Name = "BtnGetComputer"
        Me.BtnGetComputer.Size = New System.Drawing.Size(138, 32)
        Me.BtnGetComputer.TabIndex = 25
        Me.BtnGetComputer.Text = "&Get All Computer"
        Me.BtnGetComputer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGetComputer.UseVisualStyleBackColor = False
        '
        'frm_Database_Setup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(469, 204)
        Me.Controls.Add(Me.BtnGetComputer)
        Me.Controls.Add(Me.Cmb_ServerName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Btn_TestConnection)
        Me.Controls.Add(Me.Btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Database_Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XBRL: Client Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_TestConnection As System.Windows.Forms.Button
    Friend WithEvents Cmb_ServerName As System.Windows.Forms.ComboBox
    Friend WithEvents BtnGetComputer As System.Windows.Forms.Button
End Class
