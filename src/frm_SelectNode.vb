''' <summary>
''' Lets the user find a node in a caller's TreeView by typing part of its tooltip text, then
''' selects that node in the tree. SendOption must be called first: it stores the DataSet, root and
''' tree, and flattens every node under the root into a table of name, path and ID. From three
''' characters on, each text change rebuilds the list from that table. Enter or a double-click
''' passes the hidden ID to GetNode, focuses the tree and closes the form.
''' </summary>
Public Class Frm_SelectNode
    Dim DsTrv As DataSet
    ''' <summary>
    ''' FillTable reuses this field as its recursion cursor, so createdt must put the real root back
    ''' for FillSearchResults's path trimming.
    ''' </summary>
    Dim mdlRootNode As TreeNode
    Dim dt As DataTable
    Dim mdltrv As TreeView
    Sub SendOption(ByVal ds As DataSet, ByVal RootNode As TreeNode, ByVal trv As TreeView)
        Me.Text = RootNode.Text
        DsTrv = ds
        mdlRootNode = RootNode
        mdltrv = trv
        createdt()
    End Sub
    Private Sub createdt()

        dt = New DataTable

        dt.Columns.Add("Name", Type.GetType("System.String"))
        dt.Columns.Add("Path", Type.GetType("System.String"))
        dt.Columns.Add("Id", Type.GetType("System.Double"))
        ' FillTable leaves the field on the last node it visited.
        Dim root As TreeNode = mdlRootNode
        FillTable()
        mdlRootNode = root

    End Sub
    ''' <summary>
    ''' Visits nodes depth-first, parent before children. ToolTipText becomes Name and the first
    ''' element of Tag becomes Id through Val, so a tag that does not start with a number gives 0.
    ''' </summary>
    Private Sub FillTable()
        For Each t As TreeNode In mdlRootNode.Nodes
            dt.Rows.Add(t.ToolTipText, t.FullPath, Val(t.Tag(0).ToString))
            mdlRootNode = t
            FillTable()
        Next
    End Sub
    ''' <summary>
    ''' Turns the search text into a literal inside a DataTable LIKE pattern: wildcard and bracket
    ''' characters are wrapped in brackets and quotes are doubled, so 50% becomes 50[%].
    ''' </summary>
    Private Function EscapeLike(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In text
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function
    Private Sub FillSearchResults()
        Dim Dr() As DataRow = dt.Select("Name like '" & EscapeLike(txt_Search.Text) & "%'")
        For i = 0 To Dr.Length - 1
            Dim l As New ListViewItem(Dr(i).Item("Name").ToString)
            ' Keeps the path after the root's own full path; with root Reports and
            ' path Reports\Sales\Monthly this gives \Sales\Monthly.
            l.SubItems.Add(Dr(i).Item("Path").ToString.Substring(mdlRootNode.FullPath.Length))
            l.SubItems.Add(Dr(i).Item("Id").ToString)
            l.Name = Dr(i).Item("Name").ToString
            ListView1.Items.Add(l)
        Next
        ' A second pass adds names that contain the text later on, skipping keys the prefix pass
        ' already added, so prefix matches stay on top.
        Dim Dr2() As DataRow = dt.Select("Name like '%" & EscapeLike(txt_Search.Text) & "%'")
        For i = 0 To Dr2.Length - 1
            If ListView1.Items(Dr2(i).Item("Name").ToString) Is Nothing Then
                Dim l As New ListViewItem(Dr2(i).Item("Name").ToString)
                l.SubItems.Add(Dr2(i).Item("Path").ToString.Substring(mdlRootNode.FullPath.Length))
                l.SubItems.Add(Dr2(i).Item("Id").ToString)
                ListView1.Items.Add(l)
            End If
        Next
        If ListView1.Items.Count > 0 Then ListView1.Items.Item(0).Selected = True
    End Sub
    Private Sub FillListView()
        For Each t As TreeNode In mdlRootNode.Nodes
            If t.ToolTipText.Contains(txt_Search.Text) Then
                Dim lvi As New ListViewItem(t.ToolTipText)
                lvi.SubItems.Add(t.FullPath)
                lvi.SubItems.Add(t.Tag(0).ToString)
                ListView1.Items.Add(lvi)
                mdlRootNode = t
            End If
            FillListView()
        Next
    End Sub
    Private Sub WebTextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.Enter
        ' Pressing Right on entry collapses a whole-text selection, so the next key is appended.
        SendKeys.Send("{RIGHT}")
    End Sub
    Private Sub WebTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown

        ' The ID column has zero width but carries the key that GetNode needs.
        If e.KeyCode = Keys.Enter And ListView1.SelectedItems.Count > 0 Then
            GetNode(CInt(Val(ListView1.SelectedItems.Item(0).SubItems(2).Text)))
            mdltrv.Focus()
            Me.Close()
        ElseIf e.KeyCode = Keys.Down Then
            ' With MultiSelect off, selecting the next or previous item deselects the current one,
            ' so the arrows move one row while focus stays in the box.
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count = 0 Then
                    ListView1.Items.Item(0).Selected = True
                Else
                    If ListView1.Items.Count > ListView1.SelectedItems.Item(0).Index + 1 Then
                        ListView1.Items.Item(ListView1.SelectedItems.Item(0).Index + 1).Selected = True
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count = 0 Then
                    ListView1.Items.Item(0).Selected = True
                Else
                    If ListView1.SelectedItems.Item(0).Index <> 0 Then
                        ListView1.Items.Item(ListView1.SelectedItems.Item(0).Index - 1).Selected = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Climbs from Id through PatentID until the parent is 1, then descends from the tree's first
    ''' node by node key. For Id 42 under 17 under 1, the node is Nodes(0).Nodes("17").Nodes("42"),
    ''' so node names must equal their IDs.
    ''' </summary>
    Private Sub GetNode(ByVal Id As Integer)
        Dim t As TreeNode
        t = CType(mdltrv.Nodes.Item(0), TreeNode)

        Dim subNodeIndex As Integer
        Dim PId As String
        Dim ClickPath As New ArrayList
        Dim newId As String
        newId = Id.ToString
        ClickPath.Add(newId.ToString)
        Do
            PId = (DsTrv.Tables(0).Select("Id = " & newId)(0).Item("PatentID").ToString)
            If PId = "1" Then Exit Do
            ClickPath.Insert(0, PId)
            newId = PId
        Loop
        For subNodeIndex = 0 To ClickPath.Count - 1
            t = t.Nodes.Item(ClickPath.Item(subNodeIndex).ToString)
        Next
        mdltrv.SelectedNode = t
        mdltrv.SelectedNode = t
    End Sub
    Private Sub WebTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        ' Every change clears the list, and only three or more characters search.
        If txt_Search.Text.Length >= 3 Then
            ListView1.Items.Clear()
            FillSearchResults()
        Else
            ListView1.Items.Clear()
        End If
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            GetNode(CInt(Val(ListView1.SelectedItems.Item(0).SubItems(2).Text)))
            mdltrv.Focus()
            Me.Close()
        End If
    End Sub
    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter And ListView1.SelectedItems.Count > 0 Then
            GetNode(CInt(Val(ListView1.SelectedItems.Item(0).SubItems(2).Text)))
            mdltrv.Focus()
            Me.Close()
        End If
    End Sub
    Private Sub Frm_Search_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Because the form is disposed on closing, an instance cannot be shown again.
        Me.Dispose(True)
    End Sub
    Private Sub Frm_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview sends keys here first: Escape closes the form from any control, and any other
        ' key clears the text selection.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        Else
            txt_Search.SelectionLength = 0
        End If
    End Sub

    Private Sub Frm_Search_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
