Imports AdvancedDataGridView

Public Class Frm_NewSelectNode

    Private DsTrv As DataSet
    ''' <summary>
    ''' This is the node whose descendants FillTable flattens into dt. FillTable also uses it as its
    ''' walking cursor, so it ends on the last node visited and must be set again before each
    ''' refill.
    ''' </summary>
    Private mdlRootNode As TreeGridNode
    ''' <summary>
    ''' Holds flat Name, Path and Id rows for every descendant of the chosen group. The search
    ''' filters run against this table, and it is rebuilt whenever the group changes.
    ''' </summary>
    Private dt As DataTable
    Private mdltrv As TreeGridView
    ''' <summary>
    ''' SendOption sets exactly one of these three flags to name the calling screen that receives
    ''' the chosen Id. If FormType matches none of them, all stay False and picking a result only
    ''' closes the dialog.
    ''' </summary>
    Private NewTagging As Boolean
    Private TagNotes As Boolean
    Private GenerateXML As Boolean
    ''' <summary>
    ''' Set to 1 around the first combo selection so that WebCombo1_TextChanged skips that one
    ''' event. Without it the handler would rebuild dt before createdt has made it. The handler sets
    ''' it back to 0 when it skips.
    ''' </summary>
    Dim ChkFlg = 0
    ''' <summary>
    ''' Must run before the form is shown, because Load reads the flags set here. A root named
    ''' "Main" means the whole tree, which is shown as "Searching in All".
    ''' </summary>
    Public Sub SendOption(ByVal ds As DataSet, ByVal RootNode As TreeGridNode, ByVal FormType As String, ByVal trv As TreeGridView)
        Dim frmTheem As New FormResizer.SetTheem
        frmTheem.ApplyTheme(Me)
        mdltrv = trv
        If FormType = "TagNotes" Then
            TagNotes = True
            NewTagging = False
            GenerateXML = False
        ElseIf FormType = "NewTagging" Then
            TagNotes = False
            GenerateXML = False
            NewTagging = True
        ElseIf FormType = "GenerateXML" Then
            TagNotes = False
            NewTagging = False
            GenerateXML = True
        End If

        If RootNode.Cells(0).Value = "Main" Then
            FormCaption1.CaptionLabel.Text = "Searching in All"
        Else
            FormCaption1.CaptionLabel.Text = "Searching in " & RootNode.Cells(0).Value
        End If

        DsTrv = ds
        mdlRootNode = RootNode
        ' The combo is filled and its item picked before dt exists, which is why ChkFlg guards the
        ' combo's change event. createdt then fills dt from RootNode.
        FillCombo()
        ChkFlg = 1
        SetSelectItem()
        createdt()
        ChkFlg = 0
    End Sub

    Private Sub FillCombo()

        WebCombo1.Items.Clear()
        WebCombo1.Items.Add("--All--")
        WebCombo1.ItemData.Add(0)

        ' Only the top-level groups, the children of the tree's first node, are offered. ItemData
        ' stays index-aligned with Items: 0 for "--All--", then the Val of each group's Tag(0),
        ' which is 0 when that is not numeric.
        For Each Nod As TreeGridNode In mdltrv.Nodes(0).Nodes
            Me.WebCombo1.Items.Add(Nod.Cells(0).Value)
            WebCombo1.ItemData.Add(Val(Nod.Tag(0)))
        Next
    End Sub

    Private Sub SetSelectItem()
        Dim str As String = mdlRootNode.Cells(0).Value.ToString
        If str = "Main" Then
            str = "--All--"
        End If
        For Each val As Object In Me.WebCombo1.Items
            If val.ToString = str Then
                Me.WebCombo1.SelectedItem = val
                Exit Sub
            End If
        Next
        ' No item matches the root's name, so the selection falls back to "--All--".
        Me.WebCombo1.SelectedIndex = 0
    End Sub

    Private Sub createdt()
        dt = New DataTable
        dt.Columns.Add("Name", Type.GetType("System.String"))
        dt.Columns.Add("Path", Type.GetType("System.String"))
        ' Double because Val returns a Double.
        dt.Columns.Add("Id", Type.GetType("System.Double"))
        FillTable()
    End Sub

    ''' <summary>
    ''' Depth-first walk: each node adds its row, then the method recurses with mdlRootNode pointing
    ''' at that node. For Each reads mdlRootNode.Nodes once at the start of the loop, so reassigning
    ''' the field does not change the collection being walked. Example: group A with child B and
    ''' grandchild C gives rows B and C, with Path holding the direct parent's name (A, then B), not
    ''' a full path.
    ''' </summary>
    Private Sub FillTable()
        Dim RowId As Int32 = 1
        For Each RootNode As TreeGridNode In mdlRootNode.Nodes
            dt.Rows.Add(RootNode.Cells(0).Value, RootNode.Parent.Cells(0).Value, Val(RootNode.Tag(0).ToString))
            mdlRootNode = RootNode
            FillTable()
        Next
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataTable.Select LIKE pattern. Quotes are doubled so they
    ''' cannot end the string, and wildcards and brackets are wrapped in brackets. Example: 50%'s
    ''' becomes 50[%]''s.
    ''' </summary>
    Private Function EscapeFilterText(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In text
            Select Case ch
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Makes two passes over dt: names starting with the text come first, then names containing it
    ''' elsewhere. So for "cas", Cash is listed before Petty cash. LIKE ignores case under the
    ''' table's default settings, and rows whose name holds "[abstract]" in any case are never
    ''' listed.
    ''' </summary>
    Private Sub FillSearchResults()
        Try
            Dim dr As DataRow
            Dim SearchText As String = EscapeFilterText(Me.txt_Search.Text)
            For Each dr In Me.dt.Select("Name like '" & SearchText & "%'")
                If Not dr.Item("Name").ToString.ToLower.Contains("[abstract]") Then
                    Dim li As ListViewItem = New ListViewItem(dr.Item("Name").ToString)
                    li.SubItems.Add(dr.Item("Path").ToString)
                    li.SubItems.Add(dr.Item("Id").ToString)
                    ' The key lets the second pass find names the prefix pass already listed.
                    li.Name = dr.Item("Name").ToString
                    Me.ListView1.Items.Add(li)
                End If
            Next

            For Each dr In Me.dt.Select("Name like '%" & SearchText & "%'")
                ' Items.Item(key) looks an item up by its Name, so names added in the first pass
                ' are skipped here.
                If Not Me.ListView1.Items.Item(dr.Item("Name").ToString) Is Nothing Then Continue For
                If Not dr.Item("Name").ToString.ToLower.Contains("[abstract]") Then
                    Dim li As ListViewItem = New ListViewItem(dr.Item("Name").ToString)
                    li.SubItems.Add(dr("Path"))
                    li.SubItems.Add(dr.Item("Id").ToString)
                    Me.ListView1.Items.Add(li)
                End If
            Next

            ' Preselects the top hit so Enter in the search box picks it without touching the
            ' list.
            If Me.ListView1.Items.Count > 0 Then
                Me.ListView1.Items(0).Selected = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WebTextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.Enter
        ' Sends a Right arrow so that text selected on entering the box is deselected and the
        ' caret moves on. The next key typed then extends the search instead of replacing it.
        SendKeys.Send("{RIGHT}")
    End Sub

    ''' <summary>
    ''' Enter picks the selected hit: its Id sits in the hidden third column, SubItems(2), and is
    ''' read back with Val. Up and Down move the list selection while focus stays in the search box.
    ''' MultiSelect is False, so selecting one item clears the other, and both keys stop at the ends
    ''' of the list.
    ''' </summary>
    Private Sub WebTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown
        If (e.KeyCode = Keys.Enter) And ListView1.SelectedItems.Count > 0 Then
            If NewTagging = True Then
                obj_frm_NewTagging1.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf TagNotes = True Then
                obj_frm_TagNotes.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf GenerateXML = True Then
                Obj_frm_GenerateXML.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            End If
            Me.Close()
        ElseIf (e.KeyCode = Keys.Down) Then
            If Me.ListView1.Items.Count > 0 Then
                If Me.ListView1.SelectedItems.Count = 0 Then
                    Me.ListView1.Items(0).Selected = True
                Else
                    If Me.ListView1.Items.Count > Me.ListView1.SelectedItems(0).Index + 1 Then Me.ListView1.Items(Me.ListView1.SelectedItems(0).Index + 1).Selected = True
                End If
            End If
        ElseIf (e.KeyCode = Keys.Up) Then
            If Me.ListView1.Items.Count > 0 Then
                If Me.ListView1.SelectedItems.Count = 0 Then
                    Me.ListView1.Items(0).Selected = True
                Else
                    If Me.ListView1.SelectedItems(0).Index <> 0 Then Me.ListView1.Items(Me.ListView1.SelectedItems(0).Index - 1).Selected = True
                End If
            End If
        End If
    End Sub

    Private Sub WebTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        ' Under three characters no search runs and the list is just emptied.
        If Me.txt_Search.Text.Length >= 3 Then
            ListView1.Items.Clear()
            FillSearchResults()
        Else
            ListView1.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Enter in the search box: hands the Id to the calling screen's FocusNode and
    ''' closes.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            If TagNotes = True Then
                obj_frm_TagNotes.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf NewTagging = True Then
                obj_frm_NewTagging1.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf GenerateXML = True Then
                Obj_frm_GenerateXML.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Enter in the search box, for when focus is in the list itself.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If (e.KeyCode = Keys.Enter) And ListView1.SelectedItems.Count > 0 Then
            If TagNotes = True Then
                obj_frm_TagNotes.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf NewTagging = True Then
                obj_frm_NewTagging1.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            ElseIf GenerateXML = True Then
                Obj_frm_GenerateXML.FocusNode(Val(ListView1.SelectedItems(0).SubItems(2).Text))
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closing disposes the form, so each search needs a new instance and a new SendOption call.
    ''' </summary>
    Private Sub Frm_Search_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' KeyPreview is True, so this sees every key before the focused control. Escape closes from
    ''' anywhere. Any other key clears the search box's selection, so the typed character is added
    ''' instead of overwriting selected text.
    ''' </summary>
    Private Sub Frm_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        Else
            txt_Search.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Puts a grey "Select Element" prompt into the calling tagging screen's box; the GenerateXML
    ''' caller is left as is. DoEvents lets that change paint before the dialog takes over.
    ''' </summary>
    Private Sub Frm_Search_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TagNotes = True Then
            obj_frm_TagNotes.WebTextBox1.Text = "Select Element"
            obj_frm_TagNotes.WebTextBox1.ForeColor = Color.DarkGray
        ElseIf NewTagging = True Then
            obj_frm_NewTagging1.WebTextBox1.Text = "Select Element"
            obj_frm_NewTagging1.WebTextBox1.ForeColor = Color.DarkGray
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs when the user picks a group: it rebuilds dt from that group and reruns the current
    ''' search. "--All--" walks from the tree's first node, and other names are matched against the
    ''' top-level groups. mdlRootNode is set before each FillTable because that walk moves it.
    ''' </summary>
    Private Sub WebCombo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebCombo1.TextChanged
        If ChkFlg = 1 Then
            ChkFlg = 0
            Exit Sub
        End If
        If Me.WebCombo1.Text = "--All--" Then
            mdlRootNode = mdltrv.Nodes(0)
            dt.Rows.Clear()
            FillTable()
            FormCaption1.CaptionLabel.Text = "Searching in All"
        Else
            dt.Rows.Clear()

            For Each nod As TreeGridNode In mdltrv.Nodes(0).Nodes
                If Me.WebCombo1.Text = nod.Cells(0).Value Then
                    mdlRootNode = nod
                    FillTable()
                    FormCaption1.CaptionLabel.Text = "Searching in " & nod.Cells(0).Value
                End If
            Next
        End If

        If Me.txt_Search.Text.Length >= 3 Then
            ListView1.Items.Clear()
            FillSearchResults()
        Else
            ListView1.Items.Clear()
        End If
    End Sub

End Class
