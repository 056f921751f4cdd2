Public Class Frm_NewSearch
    ''' <summary>
    ''' Two tables are read: Tables(3) holds the searchable rows with Name, Path and Id columns, and
    ''' Tables(0) maps each Id to its PatentID parent, which GetNode uses.
    ''' </summary>
    Private DsTrv As DataSet
    Private mdlRootNode As AdvancedDataGridView.TreeGridNode
    Private dt As DataTable
    Private mdltrv As TreeView
    Private mdl_Id As Integer

    ''' <summary>
    ''' Must be called before the form is used, because every search reads DsTrv and dt. createdt
    ''' runs before mdl_Id is assigned, so FillTable receives the value from before this call, which
    ''' is zero on the first call.
    ''' </summary>
    Public Sub SendOption(ByVal ds As DataSet, ByVal RootNode As AdvancedDataGridView.TreeGridNode, ByVal id As Integer)
        Me.Text = RootNode.Cells(0).Value
        DsTrv = ds
        mdlRootNode = RootNode
        createdt()
        mdl_Id = id
    End Sub
    ''' <summary>
    ''' dt is the second source that FillSearchResults searches, using the same Name, Path and Id
    ''' columns it reads from Tables(3).
    ''' </summary>
    Private Sub createdt()
        dt = New DataTable
        dt.Columns.Add("Name", Type.GetType("System.String"))
        dt.Columns.Add("Path", Type.GetType("System.String"))
        dt.Columns.Add("Id", Type.GetType("System.Double"))
        FillTable(mdl_Id)

    End Sub

    Private Sub FillTable(ByVal id As Integer)
        Dim dr As DataRow
        For Each dr In DsTrv.Tables(3).Select("Id = " & id)

        Next
    End Sub

    ''' <summary>
    ''' Makes typed text match literally inside a DataTable.Select LIKE pattern. Wildcard and
    ''' bracket characters are wrapped in brackets and a single quote is doubled, so "50%'s" becomes
    ''' "50[%]''s".
    ''' </summary>
    Private Function EscapeFilterValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function


    ''' <summary>
    ''' Runs two passes. The first adds Tables(3) rows whose Name starts with the text. The second
    ''' adds dt rows containing the text anywhere, skipping names already keyed in the list. The
    ''' first item is selected so that Enter works without using the arrows.
    ''' </summary>
    Private Sub FillSearchResults()
        Dim Row As DataRow
        Dim lst As ListViewItem
        Dim dr As DataRow
        Dim lvwNewItem As ListViewItem
        Dim searchText As String = EscapeFilterValue(txt_Search.Text)

        For Each Row In DsTrv.Tables(3).Select("Name like '" & searchText & "%'")
            lst = New ListViewItem(Row.Item("Name").ToString)
            lst.SubItems.Add(Row.Item("Path").ToString)
            lst.SubItems.Add(Row.Item("Id").ToString)
            lst.Name = Row.Item("Name").ToString
            ListView1.Items.Add(lst)
        Next
        For Each dr In dt.Select("Name like '%" & searchText & "%'")
            ' Items(key) returns Nothing when no item carries that Name key. Only first-pass items
            ' set a key.
            If ListView1.Items(dr.Item("Name").ToString) Is Nothing Then
                lvwNewItem = New ListViewItem(dr.Item("Name").ToString)
                lvwNewItem.SubItems.Add(dr.Item("Path"))
                lvwNewItem.SubItems.Add(dr.Item("Id").ToString)
                ListView1.Items.Add(lvwNewItem)
            End If
        Next

        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
        End If

    End Sub


    ''' <summary>
    ''' Sending Right moves the caret to the end instead of leaving the entered text selected.
    ''' </summary>
    Private Sub WebTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.Enter
        SendKeys.Send("{RIGHT}")
    End Sub

    ''' <summary>
    ''' The Id is read from the third subitem, which is the zero-width ID column. Val gives 0 for
    ''' non-numeric text. Up and Down move the single selection while focus stays in the text box,
    ''' and they stop at either end.
    ''' </summary>
    Private Sub WebTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown
        If e.KeyCode = Keys.Enter And ListView1.SelectedItems.Count > 0 Then
            obj_frm_TagNotes.FocusNode(CInt(Val(ListView1.SelectedItems(0).SubItems(2).Text)))
            Me.Close()
        ElseIf e.KeyCode = Keys.Down Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count = 0 Then
                    ListView1.Items(0).Selected = True
                ElseIf ListView1.Items.Count > ListView1.SelectedItems(0).Index + 1 Then
                    ListView1.Items(ListView1.SelectedItems(0).Index + 1).Selected = True
                End If
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count = 0 Then
                    ListView1.Items(0).Selected = True
                ElseIf ListView1.SelectedItems(0).Index <> 0 Then
                    ListView1.Items(ListView1.SelectedItems(0).Index - 1).Selected = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the key path from the root by repeatedly taking PatentID from Tables(0) and
    ''' prepending it, stopping at "1". For example, Id 40 whose parent is 12, whose parent is 1,
    ''' gives [12, 40], and the walk goes Nodes(0).Nodes("12").Nodes("40"). This needs tree keys
    ''' equal to Id strings, and Select(...)(0) throws if an Id has no row.
    ''' </summary>
    Private Sub GetNode(ByVal Id As Integer)
        Dim n As TreeNode
        n = mdltrv.Nodes.Item(0)
        Dim scr As New ArrayList
        Dim i As Integer
        Dim str As String
        str = Id.ToString
        scr.Add(str.ToString)
        Do
            str = DsTrv.Tables(0).Select("Id = " & str)(0).Item("PatentID").ToString
            If str = "1" Then Exit Do
            scr.Insert(0, str)
        Loop
        For i = 0 To scr.Count - 1
            n = n.Nodes(scr(i).ToString)
        Next
        mdltrv.SelectedNode = n
        mdltrv.SelectedNode = n
    End Sub

    Private Sub WebTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        ' Searches start at three characters. Shorter text only empties the list.
        If txt_Search.Text.Length >= 3 Then
            ListView1.Items.Clear()
            FillSearchResults()
        Else
            ListView1.Items.Clear()
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            GetNode(CInt(Val(ListView1.SelectedItems(0).SubItems(2).Text)))
            mdltrv.Focus()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enter here has the same effect as a double-click: select the tree node, focus the tree, and
    ''' close.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter And ListView1.SelectedItems.Count > 0 Then
            GetNode(CInt(Val(ListView1.SelectedItems(0).SubItems(2).Text)))
            mdltrv.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub Frm_Search_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see every key first. Escape closes the form, and any other key
    ''' clears the selection in the search box.
    ''' </summary>
    Private Sub Frm_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        Else
            txt_Search.SelectionLength = 0
        End If
    End Sub

    Private Sub Frm_Search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
