Partial Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents AxSpreadsheet1 As AxOWC11.AxSpreadsheet
    Friend WithEvents trv As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents clm_Schedule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_CurrAmnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm_PreAmnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Load As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cms4_AddSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms4_RemoveSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trv_Cal As AdvancedDataGridView.TreeGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Act As System.Windows.Forms.Button
    Friend WithEvents Cmb_SelectYear As WebControl.WebCombo
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents AddScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents bkw_FillTree As System.ComponentModel.BackgroundWorker
    Friend WithEvents trv_Calculation As AdvancedDataGridView.TreeGridView
    Friend WithEvents Column6 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoToScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToParentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WebTextBox1 As WebControl.WebTextBox
    Friend WithEvents GoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoToScheduleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Public WithEvents WebTextBox2 As WebControl.WebTextBox
    Friend WithEvents ChangeSignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkedScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveLinkedScheduleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As AdvancedDataGridView.TreeGridColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
