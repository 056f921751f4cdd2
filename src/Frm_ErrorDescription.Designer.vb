<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ErrorDescription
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
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.SheetName = New System.Windows.Forms.ColumnHeader
        Me.OldRowNo = New System.Windows.Forms.ColumnHeader
        Me.NewRowNo = New System.Windows.Forms.ColumnHeader
        Me.Column = New System.Windows.Forms.ColumnHeader
        Me.CYAmount = New System.Windows.Forms.ColumnHeader
        Me.CYSAmount = New System.Windows.Forms.ColumnHeader
        Me.PYAmount = New System.Windows.Forms.ColumnHeader
        Me.PYSAmount = New System.Windows.Forms.ColumnHeader
        Me.TblLabel = New System.Windows.Forms.ColumnHeader
        Me.SheetLabel = New System.Windows.Forms.ColumnHeader
        Me.Year = New System.Windows.Forms.ColumnHeader
        Me.TypeChange = New System.Windows.Forms.ColumnHeader
        Me.UID = New System.Windows.Forms.ColumnHeader
        Me.YeadID = New System.Windows.Forms.ColumnHeader
        Me.ErType = New System.Windows.Forms.ColumnHeader
        Me.ARTCY = New System.Windows.Forms.ColumnHeader
        Me.ARSCY = New System.Windows.Forms.ColumnHeader
        Me.ARTPY = New System.Windows.Forms.ColumnHeader
        Me.ARSPY = New System.Windows.Forms.ColumnHeader
        Me.RLT = New System.Windows.Forms.ColumnHeader
        Me.RLS = New System.Windows.Forms.ColumnHeader
        Me.ArrLstIn = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.CBoxTypeChange = New System.Windows.Forms.ComboBox
        Me.Btn_Discard = New System.Windows.Forms.Button
        Me.Btn_Apply = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SheetName, Me.OldRowNo, Me.NewRowNo, Me.Column, Me.CYAmount, Me.CYSAmount, Me.PYAmount, Me.PYSAmount, Me.TblLabel, Me.SheetLabel, Me.Year, Me.TypeChange, Me.UID, Me.YeadID, Me.ErType, Me.ARTCY, Me.ARSCY, Me.ARTPY, Me.ARSPY, Me.RLT, Me.RLS, Me.ArrLstIn})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(768, 486)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'SheetName
        '
        Me.SheetName.Text = "Sheet Name"
        Me.SheetName.Width = 70
        '
        'OldRowNo
        '
        Me.OldRowNo.Text = "O. R. No"
        Me.OldRowNo.Width = 50
        '
        'NewRowNo
        '
        Me.NewRowNo.Text = "N. R. No."
        Me.NewRowNo.Width = 50
        '
        'Column
        '
        Me.Column.Text = "Column"
        Me.Column.Width = 0
        '
        'CYAmount
        '
        Me.CYAmount.Text = "C Y Amount"
        Me.CYAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CYAmount.Width = 70
        '
        'CYSAmount
        '
        Me.CYSAmount.Text = "C Y S Amount"
        Me.CYSAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CYSAmount.Width = 70
        '
        'PYAmount
        '
        Me.PYAmount.Text = "P Y Amount"
        Me.PYAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PYAmount.Width = 69
        '
        'PYSAmount
        '
        Me.PYSAmount.Text = "P Y S Amount"
        Me.PYSAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PYSAmount.Width = 70
        '
        'TblLabel
        '
        Me.TblLabel.Text = "Table Label"
        Me.TblLabel.Width = 120
        '
        'SheetLabel
        '
        Me.SheetLabel.Text = "Sheet Label"
        Me.SheetLabel.Width = 120
        '
        'Year
        '
        Me.Year.Text = "Year"
        Me.Year.Width = 0
        '
        'TypeChange
        '
        Me.TypeChange.Text = "Type of Change"
        Me.TypeChange.Width = 90
        '
        'UID
        '
        Me.UID.Text = "ID"
        Me.UID.Width = 0
        '
        'YeadID
        '
        Me.YeadID.Text = "YeadID"
        Me.YeadID.Width = 0
        '
        'ErType
        '
        Me.ErType.Text = "Error Type"
        Me.ErType.Width = 0
        '
        'ARTCY
        '
        Me.ARTCY.Text = "ARTCY"
        Me.ARTCY.Width = 0
        '
        'ARSCY
        '
        Me.ARSCY.Text = "ARSCY"
        Me.ARSCY.Width = 0
        '
        'ARTPY
        '
        Me.ARTPY.Text = "ARTPY"
        Me.ARTPY.Width = 0
        '
        'ARSPY
        '
        Me.ARSPY.Text = "ARSPY"
        Me.ARSPY.Width = 0
        '
        'RLT
        '
        Me.RLT.Text = "RLT"
        Me.RLT.Width = 0
        '
        'RLS
        '
        Me.RLS.Text = "RLS"
        Me.RLS.Width = 0
        '
        'ArrLstIn
        '
        Me.ArrLstIn.Text = "ALI"
        Me.ArrLstIn.Width = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SkyBlue
        Me.Label2.Location = New System.Drawing.Point(158, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LimeGreen
        Me.Label3.Location = New System.Drawing.Point(301, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Pink
        Me.Label4.Location = New System.Drawing.Point(452, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Amount Changed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(179, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Label Changed"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(322, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Position Changed"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(473, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Suspicious"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(2, 504)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(582, 53)
        Me.Panel1.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.AliceBlue
        Me.Label14.Location = New System.Drawing.Point(197, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(217, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Position and Label Changed"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Orange
        Me.Label12.Location = New System.Drawing.Point(3, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Position and Amount Changed"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(444, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Data Not Found"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(423, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.CBoxTypeChange)
        Me.Panel2.Controls.Add(Me.Btn_Discard)
        Me.Panel2.Controls.Add(Me.Btn_Apply)
        Me.Panel2.Location = New System.Drawing.Point(590, 504)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(201, 72)
        Me.Panel2.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Select Type"
        '
        'CBoxTypeChange
        '
        Me.CBoxTypeChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxTypeChange.FormattingEnabled = True
        Me.CBoxTypeChange.Location = New System.Drawing.Point(85, 4)
        Me.CBoxTypeChange.Name = "CBoxTypeChange"
        Me.CBoxTypeChange.Size = New System.Drawing.Size(115, 21)
        Me.CBoxTypeChange.TabIndex = 2
        '
        'Btn_Discard
        '
        Me.Btn_Discard.Location = New System.Drawing.Point(128, 34)
        Me.Btn_Discard.Name = "Btn_Discard"
        Me.Btn_Discard.Size = New System.Drawing.Size(70, 20)
        Me.Btn_Discard.TabIndex = 1
        Me.Btn_Discard.Text = "&Close"
        Me.Btn_Discard.UseVisualStyleBackColor = True
        '
        'Btn_Apply
        '
        Me.Btn_Apply.Location = New System.Drawing.Point(17, 34)
        Me.Btn_Apply.Name = "Btn_Apply"
        Me.Btn_Apply.Size = New System.Drawing.Size(70, 20)
        Me.Btn_Apply.TabIndex = 0
        Me.Btn_Apply.Text = "&Apply"
        Me.Btn_Apply.UseVisualStyleBackColor = True
        '
        'Frm_ErrorDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "Frm_ErrorDescription"
        Me.Tag = "'       ' "
        Me.Text = "Frm_ErrorDescription"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents SheetName As System.Windows.Forms.ColumnHeader
    Friend WithEvents OldRowNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CYAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents PYAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents TblLabel As System.Windows.Forms.ColumnHeader
    Friend WithEvents SheetLabel As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeChange As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewRowNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btn_Discard As System.Windows.Forms.Button
    Friend WithEvents Btn_Apply As System.Windows.Forms.Button
    Friend WithEvents UID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CBoxTypeChange As System.Windows.Forms.ComboBox
    Friend WithEvents Year As System.Windows.Forms.ColumnHeader
    Friend WithEvents YeadID As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CYSAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents PYSAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ErType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ARTCY As System.Windows.Forms.ColumnHeader
    Friend WithEvents ARSCY As System.Windows.Forms.ColumnHeader
    Friend WithEvents ARTPY As System.Windows.Forms.ColumnHeader
    Friend WithEvents ARSPY As System.Windows.Forms.ColumnHeader
    Friend WithEvents RLT As System.Windows.Forms.ColumnHeader
    Friend WithEvents RLS As System.Windows.Forms.ColumnHeader
    Friend WithEvents ArrLstIn As System.Windows.Forms.ColumnHeader
End Class
