Imports System.String
Imports AdvancedDataGridView
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

#Region " FixedAsset Window Command & changes in text box...."

    ''' <summary>
    ''' Runs before a node opens in the tree. Tag(0) on each node holds its element Id, and Val
    ''' turns it into a Double for the filter. A tuple element opens its tuple editor and cancels
    ''' the expansion. Execution still falls through to the row styling below.
    ''' </summary>
    Private Sub trv_Cal_NodeExpanding(ByVal sender As Object, ByVal e As AdvancedDataGridView.ExpandingEventArgs) Handles trv_Cal.NodeExpanding
        Dim idF As Double = Val(CType(e.Node, System.Windows.Forms.DataGridViewBand).Tag(0).ToString())
        If ds.Tables(0).Select("Id=" & idF & "and ItemType='tuple'").Length > 0 Then
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.MdiParent = obj_frm_main
            obj_Filltouple.SetFormFromID(e.Node.Cells(5).Value, idF)
            obj_Filltouple.Show()
            e.Cancel = True
        End If
        ' Any exception in the styling passes, such as a missing row, a lookup with no match or a
        ' null cell value, lands in the empty Catch. Styling then stops for the remaining
        ' children, and no message is shown.
        Try
            ' When InstDur is true for the expanded element, only the first child whose trimmed,
            ' lower-cased label matches a closing-balance phrase is styled. Exit Sub then leaves
            ' the whole handler, so the total-detection pass below never runs for this node.
            If InstDur(Val(CType(e.Node, System.Windows.Forms.DataGridViewBand).Tag(0))) Then
                For Each r1 As TreeGridNode In e.Node.Nodes
                    Dim ss As String = r1.Cells(0).Value.ToString.Trim.ToLower
                    ' An exact match on the equity-warrants label stops the scan with nothing
                    ' styled. It is checked before the substring tests, because that label also
                    ' contains "at end of period".
                    If (ss.ToLower = "Equity share warrants at end of period".ToLower) Then
                        Exit Sub
                    ElseIf ss.Contains("ending balance") Then
                        r1.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(2).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(3).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(4).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)

                        r1.Cells(0).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(2).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(3).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(4).Style.ForeColor = Drawing.Color.DarkGray

                        Exit Sub
                    ElseIf ss.Contains("at end of period") Then
                        r1.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(2).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(3).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(4).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                        r1.Cells(0).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(2).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(3).Style.ForeColor = Drawing.Color.DarkGray
                        r1.Cells(4).Style.ForeColor = Drawing.Color.DarkGray
                        Exit Sub
                    End If
                Next
            End If
            ' Second pass, used when the first pass did not exit. Each leaf child whose DataType
            ' is monetary or decimal is looked up in table 4 by the name in cell 5. If any
            ' matching calculation node has children and sits under the same root as the expanded
            ' node, the child is styled as a total. Root names are compared trimmed and
            ' case-insensitively.
            For Each r As TreeGridNode In e.Node.Nodes
                If Not r.HasChildren Then
                    ' Select(...)(0) expects exactly one element row for the child's Id. With no
                    ' row, indexing throws and the Catch ends the pass.
                    If (NullCheckString(ds.Tables(0).Select("Id = " & r.Tag(0).ToString())(0)("DataType")).ToLower = "monetary" Or NullCheckString(ds.Tables(0).Select("Id = " & r.Tag(0).ToString())(0)("DataType")).ToLower = "decimal") Then
                        Dim o As DataRow() = ds.Tables(4).Select("Name = '" & r.Cells(5).Value.ToString() & "'")

                        For Each drCal As DataRow In o
                            Dim oNode As TreeGridNode = GetCalcNode(CInt(Val(drCal("id"))), Nothing)
                            If Not oNode Is Nothing Then
                                If oNode.HasChildren = True Then
                                    Dim Rt As TreeGridNode = GetRootNodeByNode(oNode)
                                    If GetRootNodeByNode(e.Node).Cells(5).Value.ToString.Trim.ToLower = Rt.Cells(5).Value.ToString.Trim.ToLower Then
                                        r.Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                                        r.Cells(2).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                                        r.Cells(3).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                                        r.Cells(4).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                                        r.Cells(0).Style.ForeColor = Drawing.Color.DarkGray
                                        r.Cells(2).Style.ForeColor = Drawing.Color.DarkGray
                                        r.Cells(3).Style.ForeColor = Drawing.Color.DarkGray
                                        r.Cells(4).Style.ForeColor = Drawing.Color.DarkGray
                                        ' One matching calculation row is enough for this child.
                                        ' Exit For leaves only the inner loop, so the remaining
                                        ' children are still checked.
                                        Exit For
                                    End If
                                End If
                            End If

                        Next
                    End If
                End If
            Next
        Catch def As Exception

        End Try

    End Sub

    Private Sub GoToScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToScheduleToolStripMenuItem.Click
        GoToSchedule()
    End Sub
    ''' <summary>
    ''' Navigation is allowed only when CheckIfHasSchedule accepts the current node; otherwise the
    ''' user is told to add a schedule. The NetBlockAbstract element opens a fixed-asset editor
    ''' instead. mdl_FAType 0 opens frm_FixedAssetsExcel and 1 opens frm_FixedAssetsExcel2. Any
    ''' other value falls through to ordinary schedule navigation.
    ''' </summary>
    Private Sub GoToSchedule()
        If CheckIfHasSchedule(trv_Cal.CurrentNode) Then
            If trv_Cal.CurrentNode.Cells(5).Value.ToString.ToLower.Trim = "NetBlockAbstract".ToLower.Trim Then
                If mdl_GlobalVar.mdl_FAType = 0 Then
                    Obj_frm_FixedAssetsExcel = New frm_FixedAssetsExcel
                    Obj_frm_FixedAssetsExcel.MdiParent = obj_frm_main
                    Obj_frm_FixedAssetsExcel.Show()
                    Exit Sub
                ElseIf mdl_GlobalVar.mdl_FAType = 1 Then
                    Obj_frm_FixedAssetsExcel2 = New frm_FixedAssetsExcel2
                    Obj_frm_FixedAssetsExcel2.MdiParent = obj_frm_main
                    Obj_frm_FixedAssetsExcel2.Show()
                    Exit Sub
                End If
            End If

            ' ScheduleOf of the current element names the node to jump to. It is read and the
            ' current node collapsed before FocusNode runs. The Expand call afterwards acts on
            ' whatever CurrentNode is once FocusNode returns.
            Dim schedulOf As Integer = ds.Tables(0).Select("Id = " & Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)))(0)("ScheduleOf").ToString()
            trv_Cal.CurrentNode.Collapse()
            FocusNode(schedulOf)
            trv_Cal.CurrentNode.Expand()
        Else
            MessageBox.Show("Please Add Schedule First.", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Works for a schedule node or a node beneath one. The current element's ScheduleOf Id is
    ''' taken, with CInt(Val(...)) turning an empty value into 0. The node from GetScheduleNode for
    ''' the current Id is collapsed, then FocusNode moves to the ScheduleOf Id, and the resulting
    ''' current node is expanded.
    ''' </summary>
    Private Sub GotoParent()
        Dim i As Integer
        If checkIfSchedule(trv_Cal.CurrentNode) = True Or CheckIfUnderSchedule(trv_Cal.CurrentNode) = True Then
            i = CInt(Val(ds.Tables(0).Select("Id = " & Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0)).ToString())(0)("ScheduleOf").ToString()))
            GetScheduleNode(Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0))).Collapse()
            FocusNode(i)
            trv_Cal.CurrentNode.Expand()
        End If
    End Sub
    Private Sub GoToParentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GoToParentToolStripMenuItem.Click
        GotoParent()
    End Sub


    ''' <summary>
    ''' The text box acts as a placeholder prompt. Entering clears it and switches to black, and
    ''' Leave puts back the gray prompt text, discarding anything typed.
    ''' </summary>
    Private Sub WebTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebTextBox1.Enter
        WebTextBox1.Text = ""
        WebTextBox1.ForeColor = Drawing.Color.Black
    End Sub

    ''' <summary>
    ''' Any key opens the modal element-search dialog, but only if the tree has at least one root.
    ''' Letter and digit-row key codes seed the dialog with their character, so pressing A
    ''' (KeyCode 65) gives "A"; number-pad keys give their digit, and other keys leave it empty.
    ''' </summary>
    Private Sub WebTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WebTextBox1.KeyDown
        If trv_Cal.Nodes.Count > 0 Then
            Dim frm As New Frm_NewSelectNode
            frm.SendOption(ds, trv_Cal.Nodes(0), "TagNotes", trv_Cal)
            ' The dialog's X is the width of the left split panel and its Y is the text box's top,
            ' placing it beside the tree.
            frm.Location = New Point(SplitContainer1.Panel1.Width, WebTextBox1.Location.Y)
            frm.txt_Search.Text = SearchKeyText(e.KeyCode)
            frm.ShowDialog()
            ' ShowDialog blocks until the search closes. Focusing the tree afterwards moves focus
            ' off the text box, so its Leave handler restores the prompt.
            trv_Cal.Focus()
        End If
    End Sub

    Private Sub WebTextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebTextBox1.Leave
        WebTextBox1.Text = "Search Element"
        WebTextBox1.ForeColor = Drawing.Color.DarkGray
    End Sub

    Private Sub WebTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebTextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' A second menu entry that runs the same parent navigation as GoToParentToolStripMenuItem.
    ''' </summary>
    Private Sub GoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToolStripMenuItem.Click
        GotoParent()
    End Sub

    ''' <summary>
    ''' A second menu entry that runs the same schedule navigation as GoToScheduleToolStripMenuItem.
    ''' </summary>
    Private Sub GoToScheduleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToScheduleToolStripMenuItem1.Click
        GoToSchedule()
    End Sub

#End Region


End Class
