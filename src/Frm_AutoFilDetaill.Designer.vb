<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AutoFilDetaill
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
        Dim obj_ToolTip1 As WebControl.CBalloonToolTip = New WebControl.CBalloonToolTip()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_AutoFilDetaill))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Col = New WebControl.WebTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_LblCol = New WebControl.WebTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Row = New WebControl.WebTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WebCombo1 = New WebControl.WebCombo()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(253, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "( It is  the difference in column of figures of current && previous year. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If figures are in c" & _
            "onsecutive columns, difference would be 1. )"
        '
        'txt_Col
        '
        Me.txt_Col.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Col.BackColor = System.Drawing.Color.White
        Me.txt_Col.Backcolor1 = System.Drawing.Color.White
        Me.txt_Col.ConnectToListView = False
        Me.txt_Col.CustomInputTypeString = Nothing
        Me.txt_Col.EnterColor = System.Drawing.Color.White
        Me.txt_Col.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Col.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Col.ForeColor = System.Drawing.Color.Black
        Me.txt_Col.HelpString = ""
        Me.txt_Col.InputType = CType(6, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Col.IsValidated = True
        Me.txt_Col.LeaveColor = System.Drawing.Color.White
        Me.txt_Col.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Col.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Col.ListView = Nothing
        Me.txt_Col.Location = New System.Drawing.Point(256, 91)
        Me.txt_Col.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Col.MandatoryField = False
        Me.txt_Col.Max = 999999999999.0R
        Me.txt_Col.Min = -999999999999.0R
        Me.txt_Col.Name = "txt_Col"
        Me.txt_Col.OnEnterBackMoveFocus = True
        Me.txt_Col.OnLeftRightMoveFocus = True
        Me.txt_Col.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Col.RegularExpression = Nothing
        Me.txt_Col.RegularExpressionErrorMessage = Nothing
        Me.txt_Col.SearchColumnIndex = 0
        Me.txt_Col.ShowHelp = False
        Me.txt_Col.ShowMessage = False
        Me.txt_Col.Size = New System.Drawing.Size(110, 20)
        Me.txt_Col.TabIndex = 3
        Me.txt_Col.Text = "1"
        Me.txt_Col.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = Global.QUATANO.My.Resources.Resources.save
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(403, 251)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_LblCol
        '
        Me.txt_LblCol.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_LblCol.BackColor = System.Drawing.Color.White
        Me.txt_LblCol.Backcolor1 = System.Drawing.Color.White
        Me.txt_LblCol.ConnectToListView = False
        Me.txt_LblCol.CustomInputTypeString = Nothing
        Me.txt_LblCol.EnterColor = System.Drawing.Color.White
        Me.txt_LblCol.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_LblCol.EnterForeColor = System.Drawing.Color.Black
        Me.txt_LblCol.ForeColor = System.Drawing.Color.Black
        Me.txt_LblCol.HelpString = ""
        Me.txt_LblCol.InputType = CType(6, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_LblCol.IsValidated = True
        Me.txt_LblCol.LeaveColor = System.Drawing.Color.White
        Me.txt_LblCol.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_LblCol.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_LblCol.ListView = Nothing
        Me.txt_LblCol.Location = New System.Drawing.Point(256, 16)
        Me.txt_LblCol.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_LblCol.MandatoryField = False
        Me.txt_LblCol.Max = 999999999999.0R
        Me.txt_LblCol.Min = -999999999999.0R
        Me.txt_LblCol.Name = "txt_LblCol"
        Me.txt_LblCol.OnEnterBackMoveFocus = True
        Me.txt_LblCol.OnLeftRightMoveFocus = True
        Me.txt_LblCol.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_LblCol.RegularExpression = Nothing
        Me.txt_LblCol.RegularExpressionErrorMessage = Nothing
        Me.txt_LblCol.SearchColumnIndex = 0
        Me.txt_LblCol.ShowHelp = False
        Me.txt_LblCol.ShowMessage = False
        Me.txt_LblCol.Size = New System.Drawing.Size(110, 20)
        Me.txt_LblCol.TabIndex = 8
        Me.txt_LblCol.Text = "1"
        Me.txt_LblCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(253, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(322, 39)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "( Enter no. of column on which names of  various Assets, Liabilities," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Expenses & Income appear " & _
            "in excel sheet. If  they  appear on first" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "column, it should be 1. )"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Row Difference between the Years"
        Me.Label1.Visible = False
        '
        'txt_Row
        '
        Me.txt_Row.AutoFormat = CType(0, WebControl.WebTextBox.AUTOFORMAT_SETTINGS)
        Me.txt_Row.BackColor = System.Drawing.Color.White
        Me.txt_Row.Backcolor1 = System.Drawing.Color.White
        Me.txt_Row.ConnectToListView = False
        Me.txt_Row.CustomInputTypeString = Nothing
        Me.txt_Row.EnterColor = System.Drawing.Color.White
        Me.txt_Row.EnterFocusColor = System.Drawing.Color.Lavender
        Me.txt_Row.EnterForeColor = System.Drawing.Color.Black
        Me.txt_Row.ForeColor = System.Drawing.Color.Black
        Me.txt_Row.HelpString = ""
        Me.txt_Row.InputType = CType(6, WebControl.WebTextBox.INPUTTYPES_SETTINGS)
        Me.txt_Row.IsValidated = True
        Me.txt_Row.LeaveColor = System.Drawing.Color.White
        Me.txt_Row.LeaveFocusColor = System.Drawing.Color.White
        Me.txt_Row.LeaveForeColor = System.Drawing.Color.Black
        Me.txt_Row.ListView = Nothing
        Me.txt_Row.Location = New System.Drawing.Point(256, 221)
        Me.txt_Row.MandatoryColor = System.Drawing.Color.LightGoldenrodYellow
        Me.txt_Row.MandatoryField = False
        Me.txt_Row.Max = 999999999999.0R
        Me.txt_Row.Min = -999999999999.0R
        Me.txt_Row.Name = "txt_Row"
        Me.txt_Row.OnEnterBackMoveFocus = True
        Me.txt_Row.OnLeftRightMoveFocus = True
        Me.txt_Row.Precision = CType(0, WebControl.WebTextBox.PRECISION_SETTINGS)
        Me.txt_Row.RegularExpression = Nothing
        Me.txt_Row.RegularExpressionErrorMessage = Nothing
        Me.txt_Row.SearchColumnIndex = 0
        Me.txt_Row.ShowHelp = False
        Me.txt_Row.ShowMessage = False
        Me.txt_Row.Size = New System.Drawing.Size(110, 20)
        Me.txt_Row.TabIndex = 6
        Me.txt_Row.Text = "0"
        Me.txt_Row.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Row.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(253, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(338, 26)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "( Figures may be in Actuals, Thousands, Lacs, Crores, Millions, Billions " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "etc.Select the correct opt" & _
            "ion. )"
        '
        'WebCombo1
        '
        Me.WebCombo1.BackColor = System.Drawing.Color.White
        obj_ToolTip1.BackColor = CType(0, Long)
        obj_ToolTip1.Centered = False
        obj_ToolTip1.DelayTime = 500
        obj_ToolTip1.ForeColor = CType(0, Long)
        obj_ToolTip1.Icon = CType(0, WebControl.CBalloonToolTip.ttIconType)
        obj_ToolTip1.PopupOnDemand = False
        obj_ToolTip1.Style = CType(0, WebControl.CBalloonToolTip.ttStyleEnum)
        obj_ToolTip1.TipFont = Nothing
        obj_ToolTip1.TipText = Nothing
        obj_ToolTip1.Title = Nothing
        obj_ToolTip1.VisibleTime = 5000
        Me.WebCombo1.BaloonToolTip = obj_ToolTip1
        Me.WebCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WebCombo1.EnterColor = System.Drawing.Color.Lavender
        Me.WebCombo1.EnterForeColor = System.Drawing.Color.Black
        Me.WebCombo1.ForeColor = System.Drawing.Color.Black
        Me.WebCombo1.FormattingEnabled = True
        Me.WebCombo1.Items.AddRange(New Object() {"Actual", "Thousands", "Lakhs", "Millions", "Crores", "Billions"})
        Me.WebCombo1.LeaveColor = System.Drawing.Color.White
        Me.WebCombo1.LeaveForeColor = System.Drawing.Color.Black
        Me.WebCombo1.Location = New System.Drawing.Point(256, 158)
        Me.WebCombo1.Name = "WebCombo1"
        Me.WebCombo1.Size = New System.Drawing.Size(110, 21)
        Me.WebCombo1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Label's Column No."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(219, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Column Difference between the years"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Level Of Rounding"
        '
        'btn_Close
        '
        Me.btn_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Close.Image = Global.QUATANO.My.Resources.Resources.close_2
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(504, 251)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(87, 23)
        Me.btn_Close.TabIndex = 14
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'Frm_AutoFilDetaill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 277)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.WebCombo1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_LblCol)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_Row)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Col)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_AutoFilDetaill"
        Me.Text = "QUATANO - Reset Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Col As WebControl.WebTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_LblCol As WebControl.WebTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Row As WebControl.WebTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WebCombo1 As WebControl.WebCombo
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
