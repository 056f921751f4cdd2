<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.CustomMenuUtilities = New System.Windows.Forms.CustomMenuStrip()
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignationMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsOfEveryClassOfShareCapitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsOfEveryClassOfDebentureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsOfDirectorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsRegardingAuditorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsPrincipalProductsAndServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectorMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixedAssetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tuples = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileValidationUtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupAndRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportNewExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRestoreCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProxySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembershipNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepairDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuVideo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bkw_main = New System.ComponentModel.BackgroundWorker()
        Me.tmr_main = New System.Windows.Forms.Timer(Me.components)
        Me.tmr_update = New System.Windows.Forms.Timer(Me.components)
        Me.bkw_update = New System.ComponentModel.BackgroundWorker()
        Me.bkw_RunUpdate = New System.ComponentModel.BackgroundWorker()
        Me.bkw_FillTree = New System.ComponentModel.BackgroundWorker()
        Me.trv_Calculation = New AdvancedDataGridView.TreeGridView()
        Me.Column1 = New AdvancedDataGridView.TreeGridColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CustomMenuUtilities.SuspendLayout()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomMenuUtilities
        '
        Me.CustomMenuUtilities.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.ImageMarginGradientBegin = System.Drawing.Color.Azure
        Me.CustomMenuUtilities.ImageMarginGradientEnd = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.ImageMarginGradientMiddle = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterToolStripMenuItem, Me.TagToolStripMenuItem, Me.TagNotesToolStripMenuItem, Me.FixedAssetsToolStripMenuItem, Me.GenerateToolStripMenuItem, Me.Tuples, Me.FileValidationUtilityToolStripMenuItem, Me.ToolStripMenuItemUtilities, Me.ToolStripMenuVideo, Me.ToolStripMenuItemHelp, Me.AboutUsToolStripMenuItem})
        Me.CustomMenuUtilities.Location = New System.Drawing.Point(0, 0)
        Me.CustomMenuUtilities.MenuBorder = System.Drawing.Color.Silver
        Me.CustomMenuUtilities.MenuItemBorder = System.Drawing.Color.Silver
        Me.CustomMenuUtilities.MenuItemPressedGradientBegin = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.MenuItemPressedGradientEnd = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.MenuItemPressedGradientMiddle = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.MenuItemSelected = System.Drawing.Color.Silver
        Me.CustomMenuUtilities.MenuItemSelectedGradientBegin = System.Drawing.Color.LightGray
        Me.CustomMenuUtilities.MenuItemSelectedGradientEnd = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.MenuStripForeColor = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.MenuStripGradientBegin = System.Drawing.Color.Silver
        Me.CustomMenuUtilities.MenuStripGradientEnd = System.Drawing.Color.WhiteSmoke
        Me.CustomMenuUtilities.Name = "CustomMenuUtilities"
        Me.CustomMenuUtilities.Size = New System.Drawing.Size(814, 24)
        Me.CustomMenuUtilities.TabIndex = 0
        Me.CustomMenuUtilities.Text = "CustomMenuStrip1"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyMasterToolStripMenuItem, Me.DesignationMasterToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.OtherMasterToolStripMenuItem, Me.LogOffToolStripMenuItem, Me.DirectorMasterToolStripMenuItem})
        Me.MasterToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MasterToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.MasterToolStripMenuItem.Text = "Master"
        '
        'CompanyMasterToolStripMenuItem
        '
        Me.CompanyMasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCompanyToolStripMenuItem, Me.ModifyCompanyToolStripMenuItem})
        Me.CompanyMasterToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyMasterToolStripMenuItem.Name = "CompanyMasterToolStripMenuItem"
        Me.CompanyMasterToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CompanyMasterToolStripMenuItem.Text = "Company Master"
        '
        'AddCompanyToolStripMenuItem
        '
        Me.AddCompanyToolStripMenuItem.Name = "AddCompanyToolStripMenuItem"
        Me.AddCompanyToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.AddCompanyToolStripMenuItem.Text = "Add Company"
        '
        'ModifyCompanyToolStripMenuItem
        '
        Me.ModifyCompanyToolStripMenuItem.Name = "ModifyCompanyToolStripMenuItem"
        Me.ModifyCompanyToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ModifyCompanyToolStripMenuItem.Text = "Modify Company"
        '
        'DesignationMasterToolStripMenuItem
        '
        Me.DesignationMasterToolStripMenuItem.Name = "DesignationMasterToolStripMenuItem"
        Me.DesignationMasterToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.DesignationMasterToolStripMenuItem.Text = "Designation Master"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(195, 22)
        Me.ToolStripMenuItem2.Text = "Director Master"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.ToolStripMenuItem1.Text = "Auditor Master"
        Me.ToolStripMenuItem1.Visible = False
        '
        'OtherMasterToolStripMenuItem
        '
        Me.OtherMasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsOfEveryClassOfShareCapitalToolStripMenuItem, Me.DetailsOfEveryClassOfDebentureToolStripMenuItem, Me.DetailsOfDirectorsToolStripMenuItem, Me.DetailsRegardingAuditorsToolStripMenuItem, Me.DetailsPrincipalProductsAndServicesToolStripMenuItem})
        Me.OtherMasterToolStripMenuItem.Name = "OtherMasterToolStripMenuItem"
        Me.OtherMasterToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OtherMasterToolStripMenuItem.Text = "Other Master"
        '
        'DetailsOfEveryClassOfShareCapitalToolStripMenuItem
        '
        Me.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.Name = "DetailsOfEveryClassOfShareCapitalToolStripMenuItem"
        Me.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.Text = "Details of every class of share capital"
        '
        'DetailsOfEveryClassOfDebentureToolStripMenuItem
        '
        Me.DetailsOfEveryClassOfDebentureToolStripMenuItem.Name = "DetailsOfEveryClassOfDebentureToolStripMenuItem"
        Me.DetailsOfEveryClassOfDebentureToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DetailsOfEveryClassOfDebentureToolStripMenuItem.Text = "Details of every class of debenture"
        '
        'DetailsOfDirectorsToolStripMenuItem
        '
        Me.DetailsOfDirectorsToolStripMenuItem.Name = "DetailsOfDirectorsToolStripMenuItem"
        Me.DetailsOfDirectorsToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DetailsOfDirectorsToolStripMenuItem.Text = "Details of directors"
        '
        'DetailsRegardingAuditorsToolStripMenuItem
        '
        Me.DetailsRegardingAuditorsToolStripMenuItem.Name = "DetailsRegardingAuditorsToolStripMenuItem"
        Me.DetailsRegardingAuditorsToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DetailsRegardingAuditorsToolStripMenuItem.Text = "Details regarding auditors"
        '
        'DetailsPrincipalProductsAndServicesToolStripMenuItem
        '
        Me.DetailsPrincipalProductsAndServicesToolStripMenuItem.Name = "DetailsPrincipalProductsAndServicesToolStripMenuItem"
        Me.DetailsPrincipalProductsAndServicesToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DetailsPrincipalProductsAndServicesToolStripMenuItem.Text = "Details principal products and services"
        '
        'LogOffToolStripMenuItem
        '
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.LogOffToolStripMenuItem.Text = "Log Off"
        '
        'DirectorMasterToolStripMenuItem
        '
        Me.DirectorMasterToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirectorMasterToolStripMenuItem.Name = "DirectorMasterToolStripMenuItem"
        Me.DirectorMasterToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.DirectorMasterToolStripMenuItem.Text = "Exit"
        '
        'TagToolStripMenuItem
        '
        Me.TagToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.TagToolStripMenuItem.Name = "TagToolStripMenuItem"
        Me.TagToolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.TagToolStripMenuItem.Text = "Financial Tagging"
        '
        'TagNotesToolStripMenuItem
        '
        Me.TagNotesToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagNotesToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.TagNotesToolStripMenuItem.Name = "TagNotesToolStripMenuItem"
        Me.TagNotesToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.TagNotesToolStripMenuItem.Text = "Notes Tagging"
        '
        'FixedAssetsToolStripMenuItem
        '
        Me.FixedAssetsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FixedAssetsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.FixedAssetsToolStripMenuItem.Name = "FixedAssetsToolStripMenuItem"
        Me.FixedAssetsToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.FixedAssetsToolStripMenuItem.Text = "Fixed Assets"
        '
        'GenerateToolStripMenuItem
        '
        Me.GenerateToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GenerateToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.GenerateToolStripMenuItem.Name = "GenerateToolStripMenuItem"
        Me.GenerateToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.GenerateToolStripMenuItem.Text = "Generate"
        '
        'Tuples
        '
        Me.Tuples.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tuples.ForeColor = System.Drawing.Color.Black
        Me.Tuples.Name = "Tuples"
        Me.Tuples.Size = New System.Drawing.Size(56, 20)
        Me.Tuples.Text = "Tuples"
        '
        'FileValidationUtilityToolStripMenuItem
        '
        Me.FileValidationUtilityToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileValidationUtilityToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.FileValidationUtilityToolStripMenuItem.Name = "FileValidationUtilityToolStripMenuItem"
        Me.FileValidationUtilityToolStripMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.FileValidationUtilityToolStripMenuItem.Text = "Validation Tool"
        '
        'ToolStripMenuItemUtilities
        '
        Me.ToolStripMenuItemUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupAndRestoreToolStripMenuItem, Me.ImportNewExcelToolStripMenuItem, Me.DeleteRestoreCompanyToolStripMenuItem, Me.ResetToolStripMenuItem, Me.LiveUpdateToolStripMenuItem, Me.ViewerToolStripMenuItem, Me.ProxySettingsToolStripMenuItem, Me.MembershipNumberToolStripMenuItem, Me.OtherSettingsToolStripMenuItem, Me.TestToolStripMenuItem, Me.RepairDatabaseToolStripMenuItem})
        Me.ToolStripMenuItemUtilities.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItemUtilities.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemUtilities.Name = "ToolStripMenuItemUtilities"
        Me.ToolStripMenuItemUtilities.Size = New System.Drawing.Size(62, 20)
        Me.ToolStripMenuItemUtilities.Text = "&Utilities"
        '
        'BackupAndRestoreToolStripMenuItem
        '
        Me.BackupAndRestoreToolStripMenuItem.Name = "BackupAndRestoreToolStripMenuItem"
        Me.BackupAndRestoreToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BackupAndRestoreToolStripMenuItem.Text = "Backup and Restore"
        '
        'ImportNewExcelToolStripMenuItem
        '
        Me.ImportNewExcelToolStripMenuItem.Name = "ImportNewExcelToolStripMenuItem"
        Me.ImportNewExcelToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ImportNewExcelToolStripMenuItem.Text = "Import New Excel"
        '
        'DeleteRestoreCompanyToolStripMenuItem
        '
        Me.DeleteRestoreCompanyToolStripMenuItem.Name = "DeleteRestoreCompanyToolStripMenuItem"
        Me.DeleteRestoreCompanyToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteRestoreCompanyToolStripMenuItem.Text = "Manage Company"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ResetToolStripMenuItem.Text = "Reset Settings"
        '
        'LiveUpdateToolStripMenuItem
        '
        Me.LiveUpdateToolStripMenuItem.Name = "LiveUpdateToolStripMenuItem"
        Me.LiveUpdateToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.LiveUpdateToolStripMenuItem.Text = "Live Update"
        '
        'ViewerToolStripMenuItem
        '
        Me.ViewerToolStripMenuItem.Name = "ViewerToolStripMenuItem"
        Me.ViewerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ViewerToolStripMenuItem.Text = "Viewer"
        '
        'ProxySettingsToolStripMenuItem
        '
        Me.ProxySettingsToolStripMenuItem.Name = "ProxySettingsToolStripMenuItem"
        Me.ProxySettingsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ProxySettingsToolStripMenuItem.Text = "Proxy Settings"
        '
        'MembershipNumberToolStripMenuItem
        '
        Me.MembershipNumberToolStripMenuItem.Name = "MembershipNumberToolStripMenuItem"
        Me.MembershipNumberToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MembershipNumberToolStripMenuItem.Text = "Membership Number"
        '
        'OtherSettingsToolStripMenuItem
        '
        Me.OtherSettingsToolStripMenuItem.Name = "OtherSettingsToolStripMenuItem"
        Me.OtherSettingsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.OtherSettingsToolStripMenuItem.Text = "Other Settings"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'RepairDatabaseToolStripMenuItem
        '
        Me.RepairDatabaseToolStripMenuItem.Name = "RepairDatabaseToolStripMenuItem"
        Me.RepairDatabaseToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RepairDatabaseToolStripMenuItem.Text = "Repair Database"
        '
        'ToolStripMenuVideo
        '
        Me.ToolStripMenuVideo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuVideo.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuVideo.Name = "ToolStripMenuVideo"
        Me.ToolStripMenuVideo.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripMenuVideo.Text = "Video"
        '
        'ToolStripMenuItemHelp
        '
        Me.ToolStripMenuItemHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItemHelp.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemHelp.Name = "ToolStripMenuItemHelp"
        Me.ToolStripMenuItemHelp.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItemHelp.Text = "Help"
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.AboutUsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.AboutUsToolStripMenuItem.Text = "About us"
        '
        'bkw_main
        '
        '
        'tmr_main
        '
        '
        'tmr_update
        '
        Me.tmr_update.Interval = 4000
        '
        'bkw_update
        '
        '
        'bkw_RunUpdate
        '
        '
        'bkw_FillTree
        '
        '
        'trv_Calculation
        '
        Me.trv_Calculation.AllowUserToAddRows = False
        Me.trv_Calculation.AllowUserToDeleteRows = False
        Me.trv_Calculation.ChangeEscape = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.trv_Calculation.ColumnHeadersHeight = 40
        Me.trv_Calculation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.trv_Calculation.DataColumns = Nothing
        Me.trv_Calculation.DataColumnsTable = Nothing
        Me.trv_Calculation.DataConnection = Nothing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.trv_Calculation.DefaultCellStyle = DataGridViewCellStyle2
        Me.trv_Calculation.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.trv_Calculation.ImageList = Nothing
        Me.trv_Calculation.Location = New System.Drawing.Point(384, 141)
        Me.trv_Calculation.MultiSelect = False
        Me.trv_Calculation.Name = "trv_Calculation"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.trv_Calculation.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.trv_Calculation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.trv_Calculation.Size = New System.Drawing.Size(346, 245)
        Me.trv_Calculation.TabIndex = 2
        Me.trv_Calculation.Visible = False
        '
        'Column1
        '
        Me.Column1.DefaultNodeImage = Nothing
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.new_process_flow
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(814, 498)
        Me.Controls.Add(Me.trv_Calculation)
        Me.Controls.Add(Me.CustomMenuUtilities)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.CustomMenuUtilities
        Me.Name = "frm_Main"
        Me.Text = "`"
        Me.CustomMenuUtilities.ResumeLayout(False)
        Me.CustomMenuUtilities.PerformLayout()
        CType(Me.trv_Calculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CustomMenuUtilities As System.Windows.Forms.CustomMenuStrip
    Friend WithEvents MasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectorMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bkw_main As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmr_main As System.Windows.Forms.Timer
    Friend WithEvents TagNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FixedAssetsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tuples As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmr_update As System.Windows.Forms.Timer
    Friend WithEvents bkw_update As System.ComponentModel.BackgroundWorker
    Friend WithEvents LogOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileValidationUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemUtilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupAndRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportNewExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRestoreCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsOfEveryClassOfShareCapitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsOfEveryClassOfDebentureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsOfDirectorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsRegardingAuditorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsPrincipalProductsAndServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuVideo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bkw_RunUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents bkw_FillTree As System.ComponentModel.BackgroundWorker
    Public WithEvents trv_Calculation As AdvancedDataGridView.TreeGridView
    Friend WithEvents Column1 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DesignationMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProxySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MembershipNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepairDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
