' Builds a maximized Windows form that puts an embedded spreadsheet between a header of pickers
' and a footer of export, save and close buttons, and declares the data-access objects, datasets,
' lookup tables and flags that its code works with. The constructor must run InitializeComponent
' before any control field is touched. That method suspends layout on each container, sets
' properties and parent-child links, then resumes layout so each panel arranges its children once.
' Dispose frees the components container, which owns the tooltip.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports System.Drawing
Imports System
Imports System.Runtime.InteropServices
Imports System.Globalization.CultureInfo
Imports System.Resources
Imports System.ComponentModel
Imports AxOWC11

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the state of the tuple-filling form and builds its layout. The layout is a three-row
    ''' table: a 60-pixel header, a middle row that takes the remaining height, and a 50-pixel
    ''' footer. The header holds the fill button, the year picker and a subsidiary picker that
    ''' starts hidden. The middle row holds the embedded spreadsheet. The footer holds export, save
    ''' and close.
    ''' </summary>
    Dim TotalCols As Integer
    ''' <summary>
    ''' These are declared without New, so the connection, adapter and command stay Nothing until
    ''' assigned, and calling a member on one before that raises a NullReferenceException.
    ''' </summary>
    Dim conn1 As OleDbConnection
    Dim adp As OleDbDataAdapter
    Dim cmd As OleDbCommand
    Dim colChar As Integer
    Dim colIndex As Integer
    Dim hs As Hashtable
    Dim SubTupleID As String
    Dim ParentNodeIsTuple As Boolean
    Dim AL_OldTupleIds As Hashtable         'Added on 27 Dec 2010
    Dim AL_NewTupleIds As Hashtable         'Added on 27 Dec 2010
    Dim DS_country As DataSet
    Dim IsMouseClick As Boolean = True

#Region "Declaration"

    ''' <summary>
    ''' Starts empty, so nothing counts as the current cell until code assigns a range.
    ''' </summary>
    Dim CurrentCellRange As String = ""

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it does.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Dim mdlds As DataSet

    Dim mdlColIndx As Integer

    Dim SetExcelFor120 As Boolean = False       'Added on 01 Dec 2010
    Dim SetExcelForDirector As Boolean = False  'Added on 16 Dec 2010
    Dim SetExcelForDebenture As Boolean = False  'Added On 17-jan-2012

    Dim DS_Tuple As DataSet
    Dim NoofRecords As Integer = 0
    Dim myVar As Boolean = False
    ''' <summary>
    ''' Field initializers run when the form is constructed, so this copies Gbl_CurrentYear as it
    ''' stands at that moment and does not follow later changes to it.
    ''' </summary>
    Dim yyyy As Double = Gbl_CurrentYear
    Dim dt_tuple As DataTable

    Dim Arr_MadTuple As ArrayList

    Dim Arr_NoPYTuples As ArrayList

    Dim LvlOfRounding As Integer = 0        'EntityInfo Rounding Level
    Dim IDOfParent As Double = 0

    ''' <summary>
    ''' Typed Object, so member calls made through it bind late at run time rather than being
    ''' checked at compile time.
    ''' </summary>
    Dim ITM As Object = Nothing

    Dim mdl_TuppleName As String = ""
    Dim mdl_Id As Double = 0
    Dim mdl_rec As Double = 0
    Dim fromKey As Boolean = False

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; components is Nothing if
        ' InitializeComponent never ran.
        If disposing AndAlso components IsNot Nothing Then
            ' TT_Sheet was created with this container, so disposing the container also disposes
            ' the tooltip.
            components.Dispose()
        End If
        ' Always reached, so the base form frees its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FillTouple))
        Me.TT_Sheet = New System.Windows.Forms.ToolTip(Me.components)
        Me.GradientPanel1 = New UIComponents.GradientPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ExcelObj = New AxOWC11.AxSpreadsheet
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Chk_monet = New System.Windows.Forms.CheckBox
        Me.Btn_FillDir = New System.Windows.Forms.Button
        Me.grp_year = New System.Windows.Forms.GroupBox
        Me.cmb_year = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmb = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lbl_Monetory = New System.Windows.Forms.Label
        Me.Bt_Export = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.lbl_ID = New System.Windows.Forms.Label
        Me.GradientPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ExcelObj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grp_year.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TT_Sheet
        '
        Me.TT_Sheet.AutoPopDelay = 1500
        Me.TT_Sheet.InitialDelay = 500
        Me.TT_Sheet.IsBalloon = True
        Me.TT_Sheet.ReshowDelay = 10000000
        '
        'GradientPanel1
        '
        Me.GradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.GradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GradientPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GradientPanel1.Controls.Add(Me.lbl_ID)
        Me.GradientPanel1.CornerType = UIComponents.CornerType.Square
        Me.GradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanel1.Gradient.End = System.Drawing.Color.Silver
        Me.GradientPanel1.Gradient.Start = System.Drawing.Color.WhiteSmoke
        Me.GradientPanel1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradientPanel1.Name = "GradientPanel1"
        Me.GradientPanel1.Size = New System.Drawing.Size(1016, 653)
        Me.GradientPanel1.TabIndex = 19
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 653)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ExcelObj)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1010, 537)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        '
        'ExcelObj
        '
        Me.ExcelObj.DataSource = Nothing
        Me.ExcelObj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelObj.Enabled = True
        Me.ExcelObj.Location = New System.Drawing.Point(3, 16)
        Me.ExcelObj.Name = "ExcelObj"
        Me.ExcelObj.OcxState = CType(resources.GetObject("ExcelObj.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ExcelObj.Size = New System.Drawing.Size(1004, 518)
        Me.ExcelObj.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(33, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(53, 25)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Label2"
        Me.Label2.UseCompatibleTextRendering = True
        Me.Label2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.Chk_monet)
        Me.GroupBox2.Controls.Add(Me.Btn_FillDir)
        Me.GroupBox2.Controls.Add(Me.grp_year)
        Me.GroupBox2.Controls.Add(Me.lbl_Name)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1010, 54)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Chk_monet
        '
        Me.Chk_monet.AutoSize = True
        Me.Chk_monet.Location = New System.Drawing.Point(9, 31)
        Me.Chk_monet.Name = "Chk_monet"
        Me.Chk_monet.Size = New System.Drawing.Size(204, 17)
        Me.Chk_monet.TabIndex = 14
        Me.Chk_monet.Text = "Check If all Monetary items are in INR"
        Me.Chk_monet.UseVisualStyleBackColor = True
        Me.Chk_monet.Visible = False
        '
        'Btn_FillDir
        '
        Me.Btn_FillDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_FillDir.Location = New System.Drawing.Point(204, 15)
        Me.Btn_FillDir.Name = "Btn_FillDir"
        Me.Btn_FillDir.Size = New System.Drawing.Size(75, 23)
        Me.Btn_FillDir.TabIndex = 13
        Me.Btn_FillDir.Text = "Fill Detail"
        Me.Btn_FillDir.UseVisualStyleBackColor = True
        '
        'grp_year
        '
        Me.grp_year.Controls.Add(Me.cmb_year)
        Me.grp_year.Controls.Add(Me.Label3)
        Me.grp_year.Location = New System.Drawing.Point(806, 9)
        Me.grp_year.Name = "grp_year"
        Me.grp_year.Size = New System.Drawing.Size(198, 39)
        Me.grp_year.TabIndex = 12
        Me.grp_year.TabStop = False
        '
        'cmb_year
        '
        Me.cmb_year.FormattingEnabled = True
        Me.cmb_year.Location = New System.Drawing.Point(85, 12)
        Me.cmb_year.Name = "cmb_year"
        Me.cmb_year.Size = New System.Drawing.Size(105, 21)
        Me.cmb_year.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Select Year"
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Name.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Name.Location = New System.Drawing.Point(6, 13)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(367, 35)
        Me.lbl_Name.TabIndex = 11
        Me.lbl_Name.Text = "l"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmb)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(379, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(421, 39)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'cmb
        '
        Me.cmb.Location = New System.Drawing.Point(167, 12)
        Me.cmb.Name = "cmb"
        Me.cmb.Size = New System.Drawing.Size(248, 21)
        Me.cmb.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Subsidairy Name"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_Monetory)
        Me.GroupBox3.Controls.Add(Me.Bt_Export)
        Me.GroupBox3.Controls.Add(Me.btn_Save)
        Me.GroupBox3.Controls.Add(Me.btn_Close)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 606)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1010, 44)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'lbl_Monetory
        '
        Me.lbl_Monetory.AutoSize = True
        Me.lbl_Monetory.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Monetory.Font = New System.Drawing.Font("Verdana", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Monetory.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Monetory.Location = New System.Drawing.Point(6, 8)
        Me.lbl_Monetory.Name = "lbl_Monetory"
        Me.lbl_Monetory.Size = New System.Drawing.Size(12, 17)
        Me.lbl_Monetory.TabIndex = 13
        Me.lbl_Monetory.Text = "l"
        '
        'Bt_Export
        '
        Me.Bt_Export.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Export.Image = My.Resources.Resources.export
        Me.Bt_Export.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bt_Export.Location = New System.Drawing.Point(560, 9)
        Me.Bt_Export.Name = "Bt_Export"
        Me.Bt_Export.Size = New System.Drawing.Size(130, 30)
        Me.Bt_Export.TabIndex = 12
        Me.Bt_Export.Text = "Export to Excel"
        Me.Bt_Export.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_Export.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.Image = My.Resources.Resources.save
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(716, 9)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(130, 30)
        Me.btn_Save.TabIndex = 6
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Close.Image = My.Resources.Resources.close_2
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(873, 9)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(130, 30)
        Me.btn_Close.TabIndex = 9
        Me.btn_Close.Text = "Close"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'lbl_ID
        '
        Me.lbl_ID.AutoSize = True
        Me.lbl_ID.Location = New System.Drawing.Point(32, 650)
        Me.lbl_ID.Name = "lbl_ID"
        Me.lbl_ID.Size = New System.Drawing.Size(15, 13)
        Me.lbl_ID.TabIndex = 7
        Me.lbl_ID.Text = "id"
        Me.lbl_ID.Visible = False
        '
        'frm_FillTouple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 653)
        Me.Controls.Add(Me.GradientPanel1)
        Me.KeyPreview = True
        Me.Name = "frm_FillTouple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = " QUATANO - Tuples"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GradientPanel1.ResumeLayout(False)
        Me.GradientPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ExcelObj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grp_year.ResumeLayout(False)
        Me.grp_year.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning a different control to
    ''' one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents lbl_ID As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Sits inside GroupBox1, which starts hidden, so this picker cannot be seen until GroupBox1 is
    ''' shown.
    ''' </summary>
    Friend WithEvents cmb As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Spans x 6 to 373 and y 13 to 48 in the header, so it overlaps the fill button at x 204 and
    ''' the hidden check box at y 31; GroupBox1 begins at x 379, just past it.
    ''' </summary>
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    ''' <summary>
    ''' The footer buttons sit at x 560, 716 and 873, each 130 wide, so the last ends at 1003 inside
    ''' the 1010-wide footer; with default top-left anchoring they keep these offsets when the
    ''' maximized window is wider.
    ''' </summary>
    Friend WithEvents Bt_Export As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows balloon tips after 500 ms and hides them after 1500 ms.
    ''' </summary>
    Friend WithEvents TT_Sheet As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' If shown, it shares GroupBox4 with the docked spreadsheet but was added after it, so the
    ''' spreadsheet sits above it in z-order unless it is brought to the front.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GradientPanel1 As UIComponents.GradientPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grp_year As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' No items are added here, so the year list starts empty.
    ''' </summary>
    Friend WithEvents cmb_year As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its initial ActiveX state is loaded from the form's resources, not set in code.
    ''' </summary>
    Friend WithEvents ExcelObj As AxOWC11.AxSpreadsheet
    Friend WithEvents lbl_Monetory As System.Windows.Forms.Label
    Friend WithEvents Btn_FillDir As System.Windows.Forms.Button
    ''' <summary>
    ''' Starts hidden.
    ''' </summary>
    Friend WithEvents Chk_monet As System.Windows.Forms.CheckBox
End Class
