Imports System.Data.OleDb
Imports System.Windows.Forms.AxHost

Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    Delegate Sub DoProcess()

    ''' <summary>
    ''' The id map is rebuilt first because expanding inserts rows and shifts every later index. A
    ''' tuple node is collapsed again at once and its content is opened in a frm_FillTouple window
    ''' instead.
    ''' </summary>
    Private Sub trv_Cal_NodeExpanded(ByVal sender As System.Object, ByVal e As AdvancedDataGridView.ExpandedEventArgs) Handles trv_Cal.NodeExpanded
        Refreshtable()
        Dim ID As Double = Val(DirectCast(e.Node, System.Windows.Forms.DataGridViewBand).Tag(0).ToString)
        If ds.Tables("MasterTreeCalNew").Select("Id=" & ID & "and ItemType='tuple'").Length > 0 Then
            e.Node.Collapse()
            obj_Filltouple = New frm_FillTouple()
            obj_Filltouple.SetFormFromID(e.Node.Cells(3).Value, DirectCast(e.Node, System.Windows.Forms.DataGridViewBand).Tag(0))
            obj_Filltouple.MdiParent = MdiParent
            obj_Filltouple.Show()
        End If
    End Sub

    ''' <summary>
    ''' Keys are converted with Val, so FocusNode must look ids up with Val too or the Double keys
    ''' would not match. A duplicate id makes Add throw; the exception is swallowed, so the first
    ''' row with that id wins.
    ''' </summary>
    Private Sub Refreshtable()
        HT = New Hashtable
        For Each dgvrow As DataGridViewRow In trv_Cal.Rows
            Try
                HT.Add(Val(trv_Cal.GetNodeForRow(dgvrow).Tag(0)), dgvrow.Index)
            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Any key pressed in the search box opens the node picker, seeded with that key as its search
    ''' text and placed beside the box, offset by the left panel's width. Letter and digit-row key
    ''' codes are cast straight to a character, so Keys.A (65) gives "A" and Keys.D5 (53) gives "5";
    ''' number-pad keys give their digit, and other keys leave the search text empty.
    ''' </summary>
    Private Sub WebTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WebTextBox1.KeyDown
        Try
            If trv_Cal.Nodes.Count > 0 Then
                Dim obj_Frm_SelectNode As New Frm_NewSelectNode
                obj_Frm_SelectNode.SendOption(ds, trv_Cal.Nodes.Item(0), "NewTagging", trv_Cal)
                obj_Frm_SelectNode.Location = New Point(SplitContainer1.Panel1.Width + WebTextBox1.Location.X, WebTextBox1.Location.Y)
                obj_Frm_SelectNode.txt_Search.Text = SearchKeyText(e.KeyCode)
                obj_Frm_SelectNode.ShowDialog()
                trv_Cal.Focus()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same picker as typing in the search box, but with no seed text and placed 40 pixels lower.
    ''' </summary>
    Private Sub btn_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Search.Click
        Try
            If trv_Cal.Nodes.Count > 0 Then
                Dim obj_Frm_SelectNode As New Frm_NewSelectNode
                obj_Frm_SelectNode.SendOption(ds, trv_Cal.Nodes.Item(0), "NewTagging", trv_Cal)
                obj_Frm_SelectNode.Location = New Point(SplitContainer1.Panel1.Width + WebTextBox1.Location.X, WebTextBox1.Location.Y + 40)
                obj_Frm_SelectNode.ShowDialog()
                trv_Cal.Focus()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Entering the box clears the grey placeholder text so the user starts with an empty box.
    ''' </summary>
    Private Sub WebTextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebTextBox1.Enter
        WebTextBox1.Text = ""
        WebTextBox1.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Leaving always restores the placeholder, discarding whatever was typed.
    ''' </summary>
    Private Sub WebTextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebTextBox1.Leave
        WebTextBox1.Text = "Search Element"
        WebTextBox1.ForeColor = Color.DarkGray
    End Sub

    ''' <summary>
    ''' Collapsing removes rows, so the id-to-row map must be rebuilt here as well.
    ''' </summary>
    Private Sub trv_Cal_NodeCollapsed(ByVal sender As Object, ByVal e As AdvancedDataGridView.CollapsedEventArgs) Handles trv_Cal.NodeCollapsed
        Refreshtable()
    End Sub

    ''' <summary>
    ''' Brings a node into view even when its ancestors are collapsed. It climbs PatentId links from
    ''' the target, collecting ids, until it reaches an id whose row is in HT or the root id 1; then
    ''' it expands downward and selects the target.
    ''' </summary>
    Public Sub FocusNode(ByVal Id As Integer)
        Dim RowIndex As Integer
        Dim TempId As Integer = Id
        Dim AL As New ArrayList
        Try
            RowIndex = Val(HT(Val(TempId)))
            ' A row index of 0 counts as not found, so a node sitting in row 0 is also climbed
            ' past, up to id 1.
            While ((RowIndex = 0) And Not (TempId = 1))
                AL.Add(TempId)
                TempId = Val(ds.Tables(0).Select("Id = " & TempId.ToString)(0)("PatentId"))
                RowIndex = Val(HT(Val(TempId)))
            End While
            ' Each Expand fires NodeExpanded, which rebuilds HT, so every lookup below sees the
            ' new rows. AL(0) is the target itself and is not expanded. For example, target 50
            ' with hidden parent 20 and visible grandparent 5 gives AL = [50, 20]: node 5 is
            ' expanded, then the loop expands 20, and 50 becomes visible.
            If AL.Count > 0 Then
                trv_Cal.GetNodeForRow(trv_Cal.Rows(RowIndex)).Expand()
                For I As Integer = AL.Count - 1 To 1 Step -1
                    RowIndex = Val(HT(Val(AL(I))))
                    trv_Cal.GetNodeForRow(trv_Cal.Rows(RowIndex)).Expand()
                Next
            End If

            ' The target's index is read again only after all expansions, because rows above it
            ' may have moved.
            RowIndex = Val(HT(Val(Id)))
            Dim parentNode As AdvancedDataGridView.TreeGridNode = trv_Cal.GetNodeForRow(trv_Cal.Rows(RowIndex))
            trv_Cal.CurrentCell = parentNode.Cells(0)
            parentNode.Selected = True
            FocusedNode = parentNode
            trv_Cal.FirstDisplayedScrollingRowIndex = RowIndex
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a three-column HTML table: a header from the first CompanyMas row, a column heading
    ''' row, a row for the root node's label, then the body from CreateReport. Any exception, such
    ''' as a missing company row, ends the handler silently without showing a report.
    ''' </summary>
    Private Sub Btn_Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Print.Click
        Try
            StrHtml = New System.Text.StringBuilder()
            StrHtml.Append("<html><body><center><table  width='980px' bgcolor ='#ffffff' cellspacing='0' cellpadding='2'  style='border-bottom: thin outset; border-left: thin outset; border-top: thin outset; border-right: thin outset;vertical-align :top'>")
            StrHtml.Append("<tr><td colspan='3' align='center' style ='font-size :larger'><b>")
            StrHtml.Append("<u>" + ds.Tables("CompanyMas").Rows(0)("CompanyName").ToString + "</u>")
            StrHtml.Append("</b><br/>")
            StrHtml.Append(ds.Tables("CompanyMas").Rows(0)("AddLine1").ToString)
            StrHtml.Append("&nbsp;," + ds.Tables("CompanyMas").Rows(0)("City").ToString)
            StrHtml.Append("&nbsp;," + ds.Tables("CompanyMas").Rows(0)("State").ToString)
            StrHtml.Append("&nbsp;(" + ds.Tables("CompanyMas").Rows(0)("Country").ToString + ")")
            StrHtml.Append("&nbsp;-&nbsp;" + ds.Tables("CompanyMas").Rows(0)("PIN").ToString)
            StrHtml.Append("<br/><br/></td></tr>")

            StrHtml.Append("<tr style ='background-color :#3CA7F0 ; font-size :larger ;  font-weight :bold '>")
            StrHtml.Append("<td width='300px'>&nbsp;Label</td><td>&nbsp;</td><td width='680px'>&nbsp;Data</td></tr>")

            StrHtml.Append("<tr style ='font-size :larger ;  font-weight :bold'><td colspan='3' style='border-bottom: thin solid;'>" + trv_Cal.Nodes.Item(0).Cells(0).Value.ToString + "</td></tr>")
            CreateReport(trv_Cal.Nodes.Item(0))
            StrHtml.Append("</table></center></body></html>")

            Dim objdocument As New frm_ShowReport()
            objdocument.ShowReport(StrHtml.ToString)
            objdocument.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree recursively. For each child that has notes data, it writes that child's
    ''' qualifying children as rows, then recurses into the child, so each node is written while its
    ''' grandparent is being processed. Children of the node with id 1 also get a bold section row.
    ''' </summary>
    Private Function CreateReport(ByVal Node As AdvancedDataGridView.TreeGridNode) As String
        Dim NodeReport As AdvancedDataGridView.TreeGridNode = New AdvancedDataGridView.TreeGridNode
        Dim Count As Integer = 1
        Dim ID As Double
        Dim SubNode As AdvancedDataGridView.TreeGridNode
        Try
            For Each NodeReport In Node.Nodes
                If CheckIfValid(NodeReport) Then
                    If DirectCast(NodeReport.Parent, System.Windows.Forms.DataGridViewBand).Tag(0).ToString = "1" Then
                        StrHtml.Append("<tr style ='font-size :larger ;  font-weight :bold'><td colspan='3' style='border-bottom: thin solid;border-top: thin solid '>&nbsp;&nbsp;" & NodeReport.Cells.Item(0).Value & "</td></tr>")
                    End If
                    For Each SubNode In NodeReport.Nodes
                        If CheckIfValid(SubNode) Then
                            ID = Val(SubNode.Tag(0).ToString)
                            ' Tuples and the direct children of tuples are left out of the report;
                            ' their content lives in the tuple window.
                            If Not ds.Tables("MasterTreeCalNew").Select("Id=" & ID & " and ItemType='tuple'").Length > 0 Then
                                If Not ds.Tables("MasterTreeCalNew").Select("ID=" & SubNode.Parent.Tag(0).ToString & " and ItemType='tuple'").Length > 0 Then
                                    ' A text block gets a full-width bold label row, indented 8
                                    ' pixels per level (level 3 gives padding-left:24). Its value
                                    ' is inserted unescaped as HTML, in its own row, only when it
                                    ' is not blank.
                                    If SubNode.Cells.Item(1).Value.ToString.ToLower.Trim = "nonnum:textblock" Then
                                        StrHtml.Append("<tr><td colspan='3'  style ='vertical-align :top;padding-left:" & 8 * SubNode.Level & "'>")
                                        For Count = 0 To SubNode.Level
                                        Next
                                        StrHtml.Append("<b>" & SubNode.Cells.Item(0).Value & "</b></td></tr>")
                                        If NullCheckString(SubNode.Cells.Item(2).Value).Trim <> "" Then
                                            StrHtml.Append("<tr><td colspan='3' align='left' style='vertical-align :top'><div>" & NullCheckString(SubNode.Cells.Item(2).Value) & "</div></td></tr>")
                                        End If

                                    Else
                                        ' A parent node always gets a bold label row; the colon
                                        ' separator appears only when the node has a value.
                                        If SubNode.HasChildren Then
                                            StrHtml.Append("<tr><td width='300px'  style ='vertical-align :top;padding-left:" & 8 * SubNode.Level & "'>")
                                            For Count = 0 To SubNode.Level
                                            Next
                                            StrHtml.Append("<b>" & SubNode.Cells.Item(0).Value & "</b></td>")
                                            If NullCheckString(SubNode.Cells.Item(2).Value).Trim = "" Then
                                                StrHtml.Append("<td>&nbsp;&nbsp;</td><td>" & IIf(NullCheckString(SubNode.Cells.Item(2).Value).Trim() = "", "&nbsp;", NullCheckString(SubNode.Cells.Item(2).Value)) & "</td></tr>")
                                            Else
                                                StrHtml.Append("<td style='vertical-align :top'>:&nbsp;</td><td style='vertical-align :top'>" & IIf(NullCheckString(SubNode.Cells.Item(2).Value).Trim() = "", "&nbsp;", NullCheckString(SubNode.Cells.Item(2).Value)) & "</td></tr>")
                                            End If

                                        Else
                                            ' A leaf with a blank value is omitted entirely.
                                            If NullCheckString(SubNode.Cells.Item(2).Value).Trim <> "" Then
                                                StrHtml.Append("<tr><td  width='300px' style ='vertical-align :top;padding-left:" & 8 * SubNode.Level & "'>")
                                                For Count = 0 To SubNode.Level
                                                Next
                                                StrHtml.Append(SubNode.Cells.Item(0).Value & "</td><td style='vertical-align :top'>:&nbsp;</td>")
                                                StrHtml.Append("<td style='vertical-align :top'>" & NullCheckString(SubNode.Cells.Item(2).Value) & "</td></tr>")
                                            End If

                                        End If
                                    End If
                                End If

                            End If

                        End If

                    Next
                End If


                CreateReport(NodeReport)
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' True when the node's id appears as a LinkId in NotesToAccount, or, for a parent node, when
    ''' any descendant's id does; the search stops at the first hit. Return Nothing in a Boolean
    ''' function yields False.
    ''' </summary>
    Private Function CheckIfValid(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        Dim flg As Boolean = False
        If Not node.HasChildren Then
            If ds.Tables("NotesToAccount").Select("LinkId = " & node.Tag(0).ToString).Length > 0 Then
                Return True
            Else
                Return Nothing
            End If
        Else
            If ds.Tables("NotesToAccount").Select("LinkId = " & node.Tag(0).ToString).Length > 0 Then
                Return True
            Else
                For Each subnode As AdvancedDataGridView.TreeGridNode In node.Nodes
                    If Not subnode.HasChildren Then
                        If ds.Tables("NotesToAccount").Select("LinkId = " & subnode.Tag(0).ToString).Length > 0 Then
                            Return True
                        End If
                    Else
                        flg = CheckIfValid(subnode)
                        If flg Then
                            Return True
                        End If
                    End If
                Next
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Clears the cached NotesToAccount rows and refills them through the given connection, so the
    ''' report and CheckIfValid see current notes. The table must already exist in ds, or clearing
    ''' it fails and the error is shown in a message box.
    ''' </summary>
    Public Sub Refreshdata(ByVal con As OleDbConnection)
        Try
            cmd = New OleDbCommand("select * from NotesToAccount")
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            da = New OleDbDataAdapter(cmd.CommandText, con)
            ds.Tables("NotesToAccount").Rows.Clear()
            da.Fill(ds, "NotesToAccount")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The wait window is shown topmost and pumped with DoEvents so it paints before the long
    ''' recursive expand; GC.Collect runs after the window closes.
    ''' </summary>
    Private Sub ExpandNodeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandNodeToolStripMenuItem.Click
        obj_frm_wait = New frm_wait
        obj_frm_wait.TopMost = True
        obj_frm_wait.Show()
        Application.DoEvents()
        ExpandAll(trv_Cal.CurrentNode)
        obj_frm_wait.Close()
        Application.DoEvents()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Opens the property window for the current node's id with the "NewTagging1" option, then
    ''' shows Frm_Opacity.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PropertiesToolStripMenuItem1.Click
        obj_Frm_Property = New Frm_Property
        obj_Frm_Property.TopMost = True
        obj_Frm_Property.SendOption(trv_Cal.CurrentNode.Tag(0), "NewTagging1")
        obj_Frm_Opacity = New Frm_Opacity
        obj_Frm_Opacity.Show()
    End Sub

    ''' <summary>
    ''' Expands a whole subtree but does not descend into tuples, because expanding a tuple opens a
    ''' fill window. Every Expand fires NodeExpanded, which rebuilds HT, so the map stays current as
    ''' rows are added. DoEvents runs once per level so the wait window keeps repainting.
    ''' </summary>
    Private Sub ExpandAll(ByVal tn As AdvancedDataGridView.TreeGridNode)
        tn.Expand()
        Try
            For Each node As AdvancedDataGridView.TreeGridNode In tn.Nodes
                If ds.Tables("MasterTreeCalNew").Select("ID=" & node.Tag(0).ToString & " and ItemType='tuple'").Length <= 0 Then
                    node.Expand()
                    ExpandAll(node)
                End If
            Next
        Catch ex As Exception

        End Try
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves only when the trimmed value differs from OldValue and the node has a type in Cells(1).
    ''' A value that fails validation is replaced by OldValue without saving. After a save the cell
    ''' is locked again, so further edits must go through the Edit menu or F2.
    ''' </summary>
    Private Sub trv_Cal_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles trv_Cal.CellEndEdit
        Value_frmCtrl = ""
        If OldValue <> NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim And NullCheckString(trv_Cal.CurrentNode.Cells(1).Value).Trim <> "" Then
            If validation(NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim) = False Then
                trv_Cal.CurrentNode.Cells(2).Value = OldValue
                Exit Sub
            End If
            SaveNodeData(Val(trv_Cal.CurrentNode.Tag(0).ToString), trv_Cal.CurrentNode.Cells(3).Value, NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim, "")
            trv_Cal.CurrentNode.Cells(2).ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' After the user confirms, the company's Backup\&lt;Global_Comp&gt;\Ntat.dll file is deleted
    ''' and ProcessWord runs. Cancel leaves both untouched, and any exception is swallowed.
    ''' </summary>
    Private Sub btn_Act_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Act.Click
        Try
            Dim result As DialogResult = MessageBox.Show("Are You Sure To Import New File?", "QUATANO", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = DialogResult.OK Then
                If (System.IO.File.Exists(Application.StartupPath & "\Backup\" & Global_Comp & "\" & "Ntat.dll") = True) Then
                    System.IO.File.Delete((Application.StartupPath & "\Backup\" & Global_Comp & "\" & "Ntat.dll"))
                End If
                Call ProcessWord()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Values whose type is neither nonnum:textBlock nor string are edited in place in Cells(2),
    ''' which is unlocked and made current. Those two types go to the HTML editor instead: the row
    ''' index is recorded, the Save button is shown and the editor is unlocked. Both sides of each
    ''' comparison are lower-cased, so the check ignores case.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles EditToolStripMenuItem.Click
        trv_Cal.CurrentCell.ReadOnly = True

        If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim <> "nonnum:textBlock".ToLower.Trim And trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim <> "string".ToLower.Trim Then
            trv_Cal.CurrentNode.Cells(2).ReadOnly = False
            trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(2)
        Else
            SelectedRowIndex = trv_Cal.CurrentRow.Index
            btn_Save.Visible = True
            HtmlEditorControl1.ReadOnly = False
            HtmlEditorControl1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' F2 follows the same split as the Edit menu, except that for non-text types it locks the row
    ''' and passes Nothing for both arguments to trv_Cal_MouseClick.
    ''' </summary>
    Private Sub trv_Cal_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles trv_Cal.KeyDown
        If e.KeyCode = Keys.F2 Then
            trv_Cal.CurrentCell.ReadOnly = True
            If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim <> "nonnum:textBlock".ToLower.Trim And trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim <> "string".ToLower.Trim Then
                trv_Cal.CurrentRow.ReadOnly = True
                trv_Cal_MouseClick(Nothing, Nothing)
            Else
                SelectedRowIndex = trv_Cal.CurrentRow.Index
                btn_Save.Visible = True
                HtmlEditorControl1.ReadOnly = False
                HtmlEditorControl1.Focus()
            End If
        End If

    End Sub

    Private Sub txt_Html_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt_Html.KeyDown
        If e.Control = True And e.KeyCode = Keys.V Then
        End If
    End Sub

End Class
