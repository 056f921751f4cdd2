<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class linkdigram2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.ShapeControl10 = New ShapeControl.ShapeControl
        Me.ShapeControl17 = New ShapeControl.ShapeControl
        Me.ShapeControl16 = New ShapeControl.ShapeControl
        Me.ShapeControl15 = New ShapeControl.ShapeControl
        Me.ShapeControl14 = New ShapeControl.ShapeControl
        Me.ShapeControl13 = New ShapeControl.ShapeControl
        Me.Employee = New ShapeControl.ShapeControl
        Me.ShapeControl12 = New ShapeControl.ShapeControl
        Me.ShapeControl11 = New ShapeControl.ShapeControl
        Me.ShapeControl9 = New ShapeControl.ShapeControl
        Me.ShapeControl8 = New ShapeControl.ShapeControl
        Me.ShapeControl7 = New ShapeControl.ShapeControl
        Me.ShapeControl6 = New ShapeControl.ShapeControl
        Me.ShapeControl5 = New ShapeControl.ShapeControl
        Me.ShapeControl4 = New ShapeControl.ShapeControl
        Me.ShapeControl3 = New ShapeControl.ShapeControl
        Me.ShapeControl2 = New ShapeControl.ShapeControl
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(95, 126)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(12, 27)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(102, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(11, 240)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(108, 13)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(17, 27)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 15
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(108, 89)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(17, 27)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 16
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(108, 162)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(17, 27)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 17
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(108, 230)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(17, 27)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 18
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(231, 47)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(11, 142)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 19
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(221, 90)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(15, 27)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 20
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(237, 38)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 27)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 21
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(237, 104)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(20, 27)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 22
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(237, 163)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 27)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 23
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(353, 104)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(19, 27)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 24
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(477, 39)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(11, 170)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 25
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(469, 104)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(13, 27)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 26
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(483, 30)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 27)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 27
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(483, 104)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(18, 27)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 28
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(483, 182)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(18, 27)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 29
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(596, 26)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(16, 27)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 32
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(596, 104)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(16, 27)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 34
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(596, 184)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(16, 27)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 36
        Me.PictureBox20.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(413, 140)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(11, 82)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 37
        Me.PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(350, 215)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(146, 16)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 38
        Me.PictureBox22.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(344, 224)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(19, 27)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 41
        Me.PictureBox23.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(476, 225)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(19, 26)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 42
        Me.PictureBox24.TabStop = False
        '
        'ShapeControl10
        '
        Me.ShapeControl10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl10.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl10.BorderWidth = 3
        Me.ShapeControl10.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl10.Enabled = False
        Me.ShapeControl10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl10.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl10.Location = New System.Drawing.Point(372, 91)
        Me.ShapeControl10.Name = "ShapeControl10"
        Me.ShapeControl10.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl10.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl10.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl10.TabIndex = 10
        Me.ShapeControl10.Text = "Salary Posting   (F10)"
        Me.ShapeControl10.UseGradient = True
        '
        'ShapeControl17
        '
        Me.ShapeControl17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl17.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl17.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl17.BorderWidth = 3
        Me.ShapeControl17.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl17.Enabled = False
        Me.ShapeControl17.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl17.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl17.Location = New System.Drawing.Point(433, 251)
        Me.ShapeControl17.Name = "ShapeControl17"
        Me.ShapeControl17.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl17.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl17.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl17.TabIndex = 40
        Me.ShapeControl17.Text = "Reports in Excel Format"
        Me.ShapeControl17.UseGradient = True
        '
        'ShapeControl16
        '
        Me.ShapeControl16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl16.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl16.BorderWidth = 3
        Me.ShapeControl16.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl16.Enabled = False
        Me.ShapeControl16.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl16.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl16.Location = New System.Drawing.Point(305, 251)
        Me.ShapeControl16.Name = "ShapeControl16"
        Me.ShapeControl16.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl16.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl16.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl16.TabIndex = 39
        Me.ShapeControl16.Text = "Salary Register"
        Me.ShapeControl16.UseGradient = True
        '
        'ShapeControl15
        '
        Me.ShapeControl15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl15.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl15.BorderWidth = 3
        Me.ShapeControl15.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl15.Enabled = False
        Me.ShapeControl15.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl15.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl15.Location = New System.Drawing.Point(612, 169)
        Me.ShapeControl15.Name = "ShapeControl15"
        Me.ShapeControl15.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl15.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl15.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl15.TabIndex = 35
        Me.ShapeControl15.Text = "Reimbursement Expense-Slip"
        Me.ShapeControl15.UseGradient = True
        '
        'ShapeControl14
        '
        Me.ShapeControl14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl14.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl14.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl14.BorderWidth = 3
        Me.ShapeControl14.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl14.Enabled = False
        Me.ShapeControl14.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl14.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl14.Location = New System.Drawing.Point(612, 89)
        Me.ShapeControl14.Name = "ShapeControl14"
        Me.ShapeControl14.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl14.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl14.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl14.TabIndex = 33
        Me.ShapeControl14.Text = "Pay-Slip"
        Me.ShapeControl14.UseGradient = True
        '
        'ShapeControl13
        '
        Me.ShapeControl13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl13.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl13.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl13.BorderWidth = 3
        Me.ShapeControl13.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl13.Enabled = False
        Me.ShapeControl13.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl13.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl13.Location = New System.Drawing.Point(612, 11)
        Me.ShapeControl13.Name = "ShapeControl13"
        Me.ShapeControl13.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl13.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl13.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl13.TabIndex = 31
        Me.ShapeControl13.Text = "TDS Deposit"
        Me.ShapeControl13.UseGradient = True
        '
        'Employee
        '
        Me.Employee.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Employee.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.Employee.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Employee.BorderWidth = 3
        Me.Employee.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.Employee.Enabled = False
        Me.Employee.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Employee.ForeColor = System.Drawing.Color.Black
        Me.Employee.Location = New System.Drawing.Point(1, 114)
        Me.Employee.Name = "Employee"
        Me.Employee.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.Employee.Size = New System.Drawing.Size(97, 53)
        Me.Employee.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Employee.TabIndex = 1
        Me.Employee.Text = "Employee Master             (F5)"
        Me.Employee.UseGradient = True
        '
        'ShapeControl12
        '
        Me.ShapeControl12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl12.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl12.BorderWidth = 3
        Me.ShapeControl12.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl12.Enabled = False
        Me.ShapeControl12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl12.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl12.Location = New System.Drawing.Point(499, 169)
        Me.ShapeControl12.Name = "ShapeControl12"
        Me.ShapeControl12.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl12.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl12.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl12.TabIndex = 12
        Me.ShapeControl12.Text = "Payment of Reimbursement"
        Me.ShapeControl12.UseGradient = True
        '
        'ShapeControl11
        '
        Me.ShapeControl11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl11.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl11.BorderWidth = 3
        Me.ShapeControl11.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl11.Enabled = False
        Me.ShapeControl11.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl11.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl11.Location = New System.Drawing.Point(499, 90)
        Me.ShapeControl11.Name = "ShapeControl11"
        Me.ShapeControl11.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl11.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl11.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl11.TabIndex = 11
        Me.ShapeControl11.Text = "Payment of Salary   (F11)"
        Me.ShapeControl11.UseGradient = True
        '
        'ShapeControl9
        '
        Me.ShapeControl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl9.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl9.BorderWidth = 3
        Me.ShapeControl9.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl9.Enabled = False
        Me.ShapeControl9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl9.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl9.Location = New System.Drawing.Point(499, 15)
        Me.ShapeControl9.Name = "ShapeControl9"
        Me.ShapeControl9.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl9.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl9.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl9.TabIndex = 9
        Me.ShapeControl9.Text = "TDS Computation   (F12)"
        Me.ShapeControl9.UseGradient = True
        '
        'ShapeControl8
        '
        Me.ShapeControl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl8.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl8.BorderWidth = 3
        Me.ShapeControl8.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl8.Enabled = False
        Me.ShapeControl8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl8.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl8.Location = New System.Drawing.Point(256, 152)
        Me.ShapeControl8.Name = "ShapeControl8"
        Me.ShapeControl8.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl8.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl8.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl8.TabIndex = 8
        Me.ShapeControl8.Text = "Reimbursement Calculation   (F9)"
        Me.ShapeControl8.UseGradient = True
        '
        'ShapeControl7
        '
        Me.ShapeControl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl7.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl7.BorderWidth = 3
        Me.ShapeControl7.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl7.Enabled = False
        Me.ShapeControl7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl7.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl7.Location = New System.Drawing.Point(256, 90)
        Me.ShapeControl7.Name = "ShapeControl7"
        Me.ShapeControl7.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl7.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl7.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl7.TabIndex = 7
        Me.ShapeControl7.Text = "Salary Calculation   (F8)"
        Me.ShapeControl7.UseGradient = True
        '
        'ShapeControl6
        '
        Me.ShapeControl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl6.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl6.BorderWidth = 3
        Me.ShapeControl6.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl6.Enabled = False
        Me.ShapeControl6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl6.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl6.Location = New System.Drawing.Point(256, 23)
        Me.ShapeControl6.Name = "ShapeControl6"
        Me.ShapeControl6.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl6.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl6.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl6.TabIndex = 6
        Me.ShapeControl6.Text = "TDS Calculation   (F7)"
        Me.ShapeControl6.UseGradient = True
        '
        'ShapeControl5
        '
        Me.ShapeControl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl5.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl5.BorderWidth = 3
        Me.ShapeControl5.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl5.Enabled = False
        Me.ShapeControl5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl5.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl5.Location = New System.Drawing.Point(124, 217)
        Me.ShapeControl5.Name = "ShapeControl5"
        Me.ShapeControl5.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl5.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl5.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl5.TabIndex = 5
        Me.ShapeControl5.Text = "Tax           Declaration   (F6)"
        Me.ShapeControl5.UseGradient = True
        '
        'ShapeControl4
        '
        Me.ShapeControl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl4.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl4.BorderWidth = 3
        Me.ShapeControl4.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl4.Enabled = False
        Me.ShapeControl4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl4.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl4.Location = New System.Drawing.Point(124, 151)
        Me.ShapeControl4.Name = "ShapeControl4"
        Me.ShapeControl4.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl4.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl4.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl4.TabIndex = 4
        Me.ShapeControl4.Text = "Reimbursement  Proof  (F4)"
        Me.ShapeControl4.UseGradient = True
        '
        'ShapeControl3
        '
        Me.ShapeControl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl3.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl3.BorderWidth = 3
        Me.ShapeControl3.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl3.Enabled = False
        Me.ShapeControl3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl3.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl3.Location = New System.Drawing.Point(124, 78)
        Me.ShapeControl3.Name = "ShapeControl3"
        Me.ShapeControl3.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl3.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl3.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl3.TabIndex = 3
        Me.ShapeControl3.Text = "Monthly Attendance  (F3)"
        Me.ShapeControl3.UseGradient = True
        '
        'ShapeControl2
        '
        Me.ShapeControl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ShapeControl2.BorderWidth = 3
        Me.ShapeControl2.CenterColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.ShapeControl2.Enabled = False
        Me.ShapeControl2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeControl2.ForeColor = System.Drawing.Color.Black
        Me.ShapeControl2.Location = New System.Drawing.Point(124, 3)
        Me.ShapeControl2.Name = "ShapeControl2"
        Me.ShapeControl2.Shape = ShapeControl.ShapeType.RoundedRectangle
        Me.ShapeControl2.Size = New System.Drawing.Size(97, 53)
        Me.ShapeControl2.SurroundColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShapeControl2.TabIndex = 2
        Me.ShapeControl2.Text = "Daily Attendance (F2)"
        Me.ShapeControl2.UseGradient = True
        '
        'linkdigram2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ShapeControl10)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.ShapeControl17)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.ShapeControl16)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.ShapeControl15)
        Me.Controls.Add(Me.ShapeControl14)
        Me.Controls.Add(Me.ShapeControl13)
        Me.Controls.Add(Me.Employee)
        Me.Controls.Add(Me.ShapeControl12)
        Me.Controls.Add(Me.ShapeControl11)
        Me.Controls.Add(Me.ShapeControl9)
        Me.Controls.Add(Me.ShapeControl8)
        Me.Controls.Add(Me.ShapeControl7)
        Me.Controls.Add(Me.ShapeControl6)
        Me.Controls.Add(Me.ShapeControl5)
        Me.Controls.Add(Me.ShapeControl4)
        Me.Controls.Add(Me.ShapeControl3)
        Me.Controls.Add(Me.ShapeControl2)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox12)
        Me.Name = "linkdigram2"
        Me.Size = New System.Drawing.Size(717, 306)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Public WithEvents Employee As ShapeControl.ShapeControl
    Public WithEvents ShapeControl2 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl3 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl4 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl5 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl6 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl7 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl8 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl9 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl10 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl11 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl12 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl13 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl14 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl15 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl16 As ShapeControl.ShapeControl
    Public WithEvents ShapeControl17 As ShapeControl.ShapeControl

End Class
