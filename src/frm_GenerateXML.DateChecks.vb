Imports System
Imports System.Web
Imports mshtml
Imports SHDocVw
Imports System.Runtime.InteropServices
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Data.SqlClient

Imports WebControl.WebTextBox
Imports WebControlCS

Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Editors
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Classes
Imports AdvancedDataGridView
Imports AdvancedDataGridView.TreeGridView
Imports AdvancedDataGridView.TreeGridColumn
Imports AdvancedDataGridView.TreeGridNode
Imports SgmlReaderDll
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal


Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

#Region "Element and Varibale Declarations"

#End Region
#Region "Elements which can be seen"
#End Region
#Region "FormLevel codes"
    Private Sub WebTextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebTextBox1.Leave
        ' Puts the placeholder text back whenever the search box loses focus, whatever was typed.
        WebTextBox1.Text = "Search Element"
        WebTextBox1.ForeColor = DarkGray
    End Sub
    ''' <summary>
    ''' Selects the row for element Id, expanding collapsed ancestors first so that its row exists.
    ''' Ids whose row index reads 0 are gathered into al, nearest first, until an ancestor with a
    ''' row is found or Id 1 is reached. For example, say 40 has parent 12, 12 has parent 3, and HT
    ''' holds 3 -&gt; 5 only. Then al becomes [40, 12], row 5 is expanded, then 12 is expanded, then
    ''' 40 is selected.
    ''' </summary>
    Public Sub FocusNode(ByVal Id As Integer)
        Dim Pt As Integer = Id
        Dim al As ArrayList = New ArrayList()
        ' Any failure, such as an Id with no row in ds, ends the method quietly and leaves the
        ' selection as it was.
        Try
            Dim PatentNodeIndex As Integer = Val(HT.Item(Val(Pt)))
            Do While PatentNodeIndex = 0 And Pt <> 1
                al.Add(Pt)
                ' Takes the first row whose Id matches; with no match, indexing (0) throws and
                ' control goes to the Catch.
                Pt = Val(ds.Tables(0).Select("Id = " + Pt.ToString)(0).Item("PatentId"))
                PatentNodeIndex = Val(HT.Item(Val(Pt)))
            Loop
            If (al.Count > 0) Then
                ' Expand raises NodeExpanded, which calls Refreshtable. The lookups that follow
                ' read HT afresh, so they depend on HT listing the newly shown rows by then.
                Trv_cal.GetNodeForRow(Trv_cal.Rows(PatentNodeIndex)).Expand()
                ' Goes down to index 1 only, because al(0) is Id itself, which is selected, not
                ' expanded.
                For i = al.Count - 1 To 1 Step -1
                    PatentNodeIndex = Val(HT.Item(Val(al.Item(i))))
                    Trv_cal.GetNodeForRow(Trv_cal.Rows(PatentNodeIndex)).Expand()
                Next
            End If
            PatentNodeIndex = Val(HT.Item(Val(Id)))
            Dim node As TreeGridNode = Trv_cal.GetNodeForRow(Trv_cal.Rows(PatentNodeIndex))
            Trv_cal.CurrentCell = node.Cells(0)
            node.Selected = True
            FocusedNode = node
            ' Scrolls so that the selected row is the first one shown.
            Trv_cal.FirstDisplayedScrollingRowIndex = PatentNodeIndex
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Trv_cal_NodeExpanded(ByVal sender As Object, ByVal e As AdvancedDataGridView.ExpandedEventArgs) Handles Trv_cal.NodeExpanded
        Refreshtable()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks the rules in a fixed order. The first rule that fails shows its message, focuses the
    ''' picker concerned and returns False. Dates are compared as numbers from
    ''' UtilHelper.DateToNumber, and a picker's Value is read even when it is unchecked.
    ''' </summary>
    Private Function CheckIfValid() As Boolean
        If dte_CStart.Checked = False Then
            MessageBox.Show("Please provide Date of Start of Reporting Period")
            dte_CStart.Focus()
            Return False
        ElseIf UtilHelper.DateToNumber(dte_CEnd.Value) >= 20120101 Then
            MessageBox.Show("End Period Date must be smaller than 01-Jan-2012", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dte_CEnd.Focus()
            Return False
        ElseIf dte_CEnd.Checked = False Then
            MessageBox.Show("Please provide Date of End of Reporting Period")
            dte_CEnd.Focus()
            Return False
        ElseIf dte_CMeetng.Checked = False And (NatureOfReportStandaloneConsolidated.ToLower <> "Consolidated".ToLower) Then
            MessageBox.Show("Please provide Date of board meeting when final accounts were approved")
            dte_CMeetng.Focus()
            Return False
        ElseIf dte_CClosureStart.Checked = False And dte_CClosureEnd.Checked = True Then
            MessageBox.Show("Please provide Date from which register of members remained closed")
            dte_CClosureStart.Focus()
            Return False
        ElseIf dte_CClosureEnd.Checked = False And dte_CClosureStart.Checked = True Then
            MessageBox.Show("Please provide Date till which register of members remained closed")
            dte_CClosureEnd.Focus()
            Return False
        ElseIf UtilHelper.DateToNumber(dte_CClosureStart.Value) < UtilHelper.DateToNumber(dte_CMeetng.Value) And (dte_CClosureEnd.Checked = True Or dte_CClosureStart.Checked = True) And dte_CMeetng.Checked = True Then
            MessageBox.Show("Closure Start Date Should Be Greater Then Meeting Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dte_CClosureStart.Focus()
            Return False
        ElseIf UtilHelper.DateToNumber(dte_CClosureEnd.Value) < UtilHelper.DateToNumber(dte_CClosureStart.Value) And (dte_CClosureEnd.Checked = True Or dte_CClosureStart.Checked = True) Then
            MessageBox.Show("End Period Date Should Be Greater Then Start Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dte_CClosureEnd.Focus()
            Return False
        ElseIf UtilHelper.DateToNumber(dte_CMeetng.Value) < UtilHelper.DateToNumber(dte_CEnd.Value) And dte_CMeetng.Checked = True Then
            MessageBox.Show("Meeting Date Should Be Greater Then End Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dte_CMeetng.Focus()
            Return False
        ElseIf UtilHelper.DateToNumber(dte_CEnd.Value) < UtilHelper.DateToNumber(dte_CStart.Value) Then
            MessageBox.Show("End Period Date Should Be Greater Then Start Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            dte_CEnd.Focus()
            Return False
        ElseIf Not Chk_YrOfOp.Checked Then
            If dte_PStart.Checked = False Then
                MessageBox.Show("Please provide Date of Start of Reporting Period")
                dte_PStart.Focus()
                Return False
            ElseIf dte_PEnd.Checked = False Then
                MessageBox.Show("Please provide Date of End of Reporting Period")
                dte_PEnd.Focus()
                Return False
            ElseIf dte_PMeetng.Checked = False And (NatureOfReportStandaloneConsolidated.ToLower <> "Consolidated".ToLower) Then
                MessageBox.Show("Please provide Date of board meeting when final accounts were approved")
                dte_PMeetng.Focus()
                Return False
            ElseIf UtilHelper.DateToNumber(dte_PEnd.Value) < UtilHelper.DateToNumber(dte_PStart.Value) Then
                MessageBox.Show("End Period Date Should Be Greater Then Start Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dte_PEnd.Focus()
                Return False
            ElseIf dte_OStart.Checked = True And UtilHelper.DateToNumber(dte_OEnd.Value) < UtilHelper.DateToNumber(dte_OStart.Value) Then
                MessageBox.Show("End Period Date Should Be Greater Then Start Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dte_OEnd.Focus()
                Return False
            ElseIf UtilHelper.DateToNumber(dte_PMeetng.Value) < UtilHelper.DateToNumber(dte_PEnd.Value) And dte_PMeetng.Checked = True Then
                MessageBox.Show("Meeting Date Should Be Greater Then End Period Date", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dte_PMeetng.Focus()
                Return False
            ElseIf dte_OEnd.Checked = True And UtilHelper.DateToNumber(dte_PStart.Value) <= UtilHelper.DateToNumber(dte_OEnd.Value) Then
                MessageBox.Show("End Period Date of prior to previous year should be smaller than Start Date of Previous Year", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dte_OEnd.Focus()
                Return False
            ElseIf UtilHelper.DateToNumber(dte_CStart.Value) <= UtilHelper.DateToNumber(dte_PEnd.Value) Then
                MessageBox.Show("End Period Date of previous year should be smaller than Start Date of Current Year", "Web-Xbrl", MessageBoxButtons.OK, MessageBoxIcon.Information)
                dte_PEnd.Focus()
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns True if column 2 or 3 of this node or of any descendant holds non-blank text after
    ''' NullCheckString and Trim. The search is depth-first and stops at the first hit. For example,
    ''' if the node and its child are blank but a grandchild has "100" in column 3, the recursion
    ''' into the child returns True.
    ''' </summary>
    Private Function CheckIfValidNode(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        Dim Ret As Boolean = False
        If mdl_GlobalFunctions.NullCheckString(node.Cells(2).Value).Trim <> "" Or mdl_GlobalFunctions.NullCheckString(node.Cells(3).Value).Trim <> "" Then
            Return True
        Else
            If node.HasChildren = False Then Return False
            For Each n As TreeGridNode In node.Nodes
                ' A leaf child needs only its own cells checked; a child with children also
                ' recurses below.
                If n.HasChildren = False Then
                    If mdl_GlobalFunctions.NullCheckString(n.Cells(2).Value).Trim <> "" Or mdl_GlobalFunctions.NullCheckString(n.Cells(3).Value).Trim <> "" Then Return True
                Else
                    If mdl_GlobalFunctions.NullCheckString(n.Cells(2).Value).Trim <> "" Or mdl_GlobalFunctions.NullCheckString(n.Cells(3).Value).Trim <> "" Then Return True
                    Ret = CheckIfValidNode(n)
                    If Ret = True Then Return True
                End If
            Next
        End If
        Return False
    End Function
#End Region
#Region "Private procedures"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txt_Srn1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Srn1.KeyPress
        ' While the box is empty, only letters A to Z (65 to 90) and a to z (97 to 122) are let
        ' through. Once there is text, only digits 0 to 9 (48 to 57) are accepted.
        If txt_Srn1.Text.Length = 0 Then
            If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Else
            If Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58 Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
        ' Backspace (code 8) is always allowed, overriding the filters above.
        If e.KeyChar = ControlChars.Back Then
            e.Handled = False
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txt_Srn1.Enabled = True
        Else
            ' Clears the text before disabling the box, so no number entered earlier stays behind
            ' when the box is switched off.
            txt_Srn1.Text = ""
            txt_Srn1.Enabled = False
        End If
    End Sub

    Private Sub Chk_YrOfOp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_YrOfOp.CheckedChanged
        ' The same checkbox makes CheckIfValid skip the previous-year rules, so both groups are
        ' disabled together with it.
        If Chk_YrOfOp.Checked = True Then
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        Else
            GroupBox3.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

#End Region

    Public Delegate Sub DoProcess()

End Class
