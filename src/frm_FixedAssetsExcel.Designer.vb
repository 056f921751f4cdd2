<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FixedAssetsExcel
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
        Me.grd_FixedAssets = New System.Windows.Forms.DataGridView()
        Me.col_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Element = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Current = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_Previous = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        CType(Me.grd_FixedAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd_FixedAssets
        '
        Me.grd_FixedAssets.AllowUserToAddRows = False
        Me.grd_FixedAssets.AllowUserToDeleteRows = False
        Me.grd_FixedAssets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_FixedAssets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_Id, Me.col_Element, Me.col_Current, Me.col_Previous})
        Me.grd_FixedAssets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_FixedAssets.Location = New System.Drawing.Point(0, 0)
        Me.grd_FixedAssets.Name = "grd_FixedAssets"
        Me.grd_FixedAssets.Size = New System.Drawing.Size(792, 533)
        Me.grd_FixedAssets.TabIndex = 0
        '
        'col_Id
        '
        Me.col_Id.HeaderText = "Id"
        Me.col_Id.Name = "col_Id"
        Me.col_Id.Visible = False
        '
        'col_Element
        '
        Me.col_Element.HeaderText = "Element"
        Me.col_Element.Name = "col_Element"
        Me.col_Element.ReadOnly = True
        Me.col_Element.Width = 400
        '
        'col_Current
        '
        Me.col_Current.HeaderText = "Current Year"
        Me.col_Current.Name = "col_Current"
        Me.col_Current.Width = 150
        '
        'col_Previous
        '
        Me.col_Previous.HeaderText = "Previous Year"
        Me.col_Previous.Name = "col_Previous"
        Me.col_Previous.Width = 150
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Save)
        Me.Panel1.Controls.Add(Me.btn_Close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 533)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 40)
        Me.Panel1.TabIndex = 1
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(12, 8)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 0
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(93, 8)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'frm_FixedAssetsExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.grd_FixedAssets)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frm_FixedAssetsExcel"
        Me.Text = "QUATANO - Fixed Assets"
        CType(Me.grd_FixedAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grd_FixedAssets As System.Windows.Forms.DataGridView
    Friend WithEvents col_Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Element As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Current As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_Previous As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
