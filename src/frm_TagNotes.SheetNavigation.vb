Imports System.Threading
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.drawing.imaging
Imports System.drawing
Imports System.Windows.Forms

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    Public Sub PopulateTree(ByVal dr As DataRow, ByVal pNode As AdvancedDataGridView.TreeGridNode, ByVal datatabTree As DataTable, Optional ByVal Typ As String = "SubItem")
        ' Selects the children of dr whose Extra3 starts with Typ, ordered by TagOrder. Every
        ' recursive call passes "SubItem".
        For Each dr1 As DataRow In datatabTree.Select("(Extra3 like '" & Typ & "%')  And PatentId = " & dr("Id").ToString(), "TagOrder Asc")
            ' Unless the nature is Standalone, the two named elements are skipped. Their whole
            ' subtrees are dropped too, because the recursion is never reached for them.
            If mdl_GlobalVar.mdl_natue.Trim.ToLower = "Standalone".ToLower Then
            Else
                If dr1("Name").ToString.Trim.ToLower = "BreakupOfEquityCapitalAbstract".ToLower Or dr1("Name").ToString.Trim.ToLower = "NotesDirectorsRemunerationAndOtherInformation".ToLower Then
                    Continue For
                End If
            End If
            Try

                ' The node is added empty and then taken by index as the last child, so ChildNode
                ' is always the one just created.
                pNode.Nodes.Add("")
                Dim ChildNode As AdvancedDataGridView.TreeGridNode = pNode.Nodes(pNode.Nodes.Count - 1)
                Dim ChildNode1 As New TreeNode
                Dim ActualNme As String = GetActualName1(dr1("ActualName").ToString).Trim
                ' Tag layout that later code reads by position: 0 Id, 1 current mapping rows, 2
                ' TagWeitht or "", 3 PatentID, 4 prior mapping rows, 5 TagType.
                ChildNode.Tag = New ArrayList
                ChildNode.Tag.Add(dr1("Id").ToString)
                Dim ModifiedValuesdt As New DataTable
                ' Clone copies only the schema. The Rows.Add calls below depend on dt and Prevdt
                ' having the column order Id, LinkId, Amount1, Relation1, LabelName,
                ' LabelRelation, FlagN1.
                ModifiedValuesdt = dt.Clone
                Dim ModifiedValuesdt1 As New DataTable
                ModifiedValuesdt1 = Prevdt.Clone
                If datatabTree.TableName = "MasterTreeCalNew" Then
                    ' Text elements show the Data of only the first NotesToAccount row linked to
                    ' them. Numeric elements add up every mapped row instead.
                    If GetDataType(dr1("Name").ToString).ToLower = "string" Then
                        If ds.Tables("NotesToAccount").Select("LinkId = " & dr1("Id").ToString).Length > 0 Then
                            ChildNode.Cells(2).Value = NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " & dr1("Id").ToString)(0)("Data"))
                        End If
                    Else
                        ' Mapped current amounts are summed. For example, rows with Amount1 100
                        ' and 250 give 350, since Val turns the empty starting cell into 0. Labels
                        ' are joined with " , ", so "A" then "B" gives "A , B", and empty labels
                        ' add no separator.
                        For Each drc As DataRow In ds.Tables(1).Select("LinkId = " & dr1("Id").ToString)
                            ChildNode.Cells(2).Value = Val(NullCheckString(ChildNode.Cells(2).Value)) + Val(drc("Amount1"))
                            ChildNode.Cells(4).Value = IIf(NullCheckString(ChildNode.Cells(4).Value).Trim <> "" And NullCheckString(drc("LabelName")).Trim <> "", NullCheckString(ChildNode.Cells(4).Value).Trim & " , ", NullCheckString(ChildNode.Cells(4).Value).Trim) & NullCheckString(drc("LabelName"))
                            ' A non-empty FlagN1 on any mapped row marks the current-amount cell
                            ' with the modified font.
                            If NullCheckString(drc("FlagN1")).Trim <> "" Then
                                SetModifiedFont(ChildNode, 2)
                            End If
                            ModifiedValuesdt.Rows.Add(Val(drc("Id")), Val(drc("LinkId")), Val(drc("Amount1")), drc("Relation1"), drc("LabelName"), drc("LabelRelation"), drc("FlagN1"))
                        Next
                        ' Prior amounts are summed into column 3 the same way, but their labels
                        ' are not collected.
                        For Each drc As DataRow In ds.Tables(2).Select("LinkId = " & dr1("Id").ToString)
                            ChildNode.Cells(3).Value = Val(NullCheckString(ChildNode.Cells(3).Value)) + Val(drc("Amount1"))
                            If NullCheckString(drc("FlagN1")).Trim <> "" Then
                                SetModifiedFont(ChildNode, 3)
                            End If
                            ModifiedValuesdt1.Rows.Add(Val(drc("Id")), Val(drc("LinkId")), Val(drc("Amount1")), drc("Relation1"), drc("LabelName"), drc("LabelRelation"), drc("FlagN1"))
                        Next
                    End If

                End If

                CType(ChildNode.Tag, ArrayList).Add(ModifiedValuesdt)

                If NullCheckString(dr1("TagWeitht")).Trim = "" Then
                    ChildNode.Tag.Add("")
                Else
                    ChildNode.Tag.Add(dr1("TagWeitht").ToString)
                End If
                ChildNode.Tag.Add(dr1("PatentID").ToString)
                CType(ChildNode.Tag, ArrayList).Add(ModifiedValuesdt1)
                CType(ChildNode.Tag, ArrayList).Add(NullCheckString(dr1("TagType").ToString))

                Try
                    ' Column 5 holds the lowercased Name. The abstract check below and the F2
                    ' data-type lookup both read it.
                    ChildNode.Cells(0).Value = ActualNme
                    ChildNode.Cells(5).Value = dr1("Name").ToString.Trim.ToLower
                    ChildNode.Cells(1).Value = dr1("Extra2").ToString.Trim

                Catch ex As Exception

                End Try
                If datatabTree.TableName = "MasterTreeCalNew" Then
                    ' Elements whose name contains "abstract" are headings. Their amount cells are
                    ' made read-only and the whole row is shaded green.
                    If ChildNode.Cells(5).Value.ToString.Contains("abstract") Then
                        ChildNode.ImageIndex = 1
                        ChildNode.Cells(2).ReadOnly = True
                        ChildNode.Cells(3).ReadOnly = True

                        ChildNode.Cells(0).Style.BackColor = Color.FromArgb(207, 252, 213)
                        ChildNode.Cells(1).Style.BackColor = Color.FromArgb(207, 252, 213)
                        ChildNode.Cells(2).Style.BackColor = Color.FromArgb(207, 252, 213)
                        ChildNode.Cells(3).Style.BackColor = Color.FromArgb(207, 252, 213)
                        ChildNode.Cells(4).Style.BackColor = Color.FromArgb(207, 252, 213)
                    Else
                        If NullCheckString(dr1("ItemType")).ToLower = "tuple" Then
                            ChildNode.ImageIndex = 3

                        Else
                            ' Tag(3) is the PatentID, so non-tuple elements whose PatentID is 1
                            ' get image 1 and all others get image 2.
                            If Val(ChildNode.Tag(3)) = 1 Then
                                ChildNode.ImageIndex = 1
                            Else
                                ChildNode.ImageIndex = 2
                            End If
                        End If
                    End If
                End If
                ' Builds the tree depth-first. An exception while filling a child leaves that
                ' partly filled node in place, skips its descendants, and lets the loop continue
                ' with its siblings.
                PopulateTree(dr1, ChildNode, datatabTree, "SubItem")

            Catch ex As Exception

            End Try
        Next

    End Sub
    ''' <summary>
    ''' A node counts as a total only when its first cell has an explicit font and a DarkGray fore
    ''' colour. Any exception also yields False.
    ''' </summary>
    Private Function ChechkIfTotalNode(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        Try
            If node.Cells(0).Style.Font IsNot Nothing Then
                If node.Cells(0).Style.ForeColor = Color.DarkGray Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function GetActualName1(ByVal nme As String) As String
        If nme.Contains("http://") Then
            Return nme.Substring(nme.LastIndexOf("/") + 1)
        Else
            Return nme
        End If
    End Function
    Private Sub frm_TagNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The backup is written only when the tree holds nodes. Dispose runs afterwards whether or
        ' not the backup succeeded.
        If trv_Cal.Nodes.Count <> 0 Then
            Try
                If Not Directory.Exists(Application.StartupPath & "\Backup\" & Global_Comp) Then
                    Directory.CreateDirectory(Application.StartupPath & "\Backup\" & Global_Comp)
                End If
                ' An existing backup is deleted first so that Export writes a fresh file.
                If File.Exists(Application.StartupPath & "\Backup\" & Global_Comp & "\FT.dll") Then
                    File.Delete(Application.StartupPath & "\Backup\" & Global_Comp & "\FT.dll")
                End If
                AxSpreadsheet1.Export(Application.StartupPath & "\Backup\" & Global_Comp & "\FT.dll", 0, 1)
                ' Stores the combo's selected index in DefItemSel.dll in the startup folder.
                Dim sr As StreamWriter = New StreamWriter(Application.StartupPath & "\DefItemSel.dll")
                sr.Write(WebCombo1.SelectedIndex)
                sr.Close()
            Catch ex As Exception
                MessageBox.Show("Error in Creating Backup File")
            End Try

        End If
        Call Dispose(True)
    End Sub

    Private Sub frm_TagNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' A plain keystroke while the spreadsheet has focus opens the element search. It requires
        ' a current tree node, so nothing happens before one is chosen.
        If e.Shift = False And e.Control = False And e.Alt = False And AxSpreadsheet1.Focused = True And Not trv_Cal.CurrentNode Is Nothing Then
            Thread.Sleep(100)
            SendKeys.Send("{Enter}")
            ' If the current node's Id is 1, the root is taken from the Id of the first node's
            ' first child instead.
            If Val(trv_Cal.CurrentNode.Tag(0)) <> 1 Then

                Dim RootNode As AdvancedDataGridView.TreeGridNode = GetRootNode(Val(trv_Cal.CurrentNode.Tag(0)))
                Dim frm As New Frm_NewSelectNode
                frm.SendOption(ds, RootNode, "TagNotes", trv_Cal)
                frm.Location = AxSpreadsheet1.Location
                ' The key code becomes the first search character. For example, Keys.A (65) gives
                ' "A", Keys.D5 (53) and Keys.NumPad5 give "5", and other keys leave it empty.
                frm.txt_Search.Text = SearchKeyText(e.KeyCode)
                frm.ShowDialog()
                If trv_Cal.Focused = False Then
                    trv_Cal.Focus()
                End If
                If Not FocusedNode Is Nothing Then
                    If FocusedNode.Selected = False Then
                        FocusedNode.Selected = True
                    End If
                End If
            Else

                Dim RootNode As AdvancedDataGridView.TreeGridNode = GetRootNode(Val(trv_Cal.Nodes(0).Nodes(0).Tag(0)))
                Dim frm1 As New Frm_NewSelectNode
                frm1.SendOption(ds, RootNode, "TagNotes", trv_Cal)
                frm1.Location = AxSpreadsheet1.Location
                frm1.txt_Search.Text = SearchKeyText(e.KeyCode)
                frm1.ShowDialog()
                If trv_Cal.Focused = False Then
                    trv_Cal.Focus()
                End If
                If Not FocusedNode Is Nothing Then
                    If FocusedNode.Selected = False Then
                        FocusedNode.Selected = True
                    End If
                End If
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.F Then
            GotoNodeFromSheet()
        ElseIf e.KeyCode = Keys.F2 And Not trv_Cal.CurrentNode Is Nothing Then
            ' F2 unlocks only leaf nodes. Totals open just the label column, text elements open
            ' the value and label columns, and numeric elements also open the prior amount.
            If trv_Cal.CurrentNode.HasChildren = False Then
                If ChechkIfTotalNode(trv_Cal.CurrentNode) = True Then
                    trv_Cal.CurrentNode.Cells(4).ReadOnly = False
                    trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(4)
                Else
                    If GetDataType(NullCheckString(trv_Cal.CurrentNode.Cells(5).Value).ToString.ToLower).ToLower = "string" Then
                        trv_Cal.CurrentNode.Cells(2).ReadOnly = False
                        trv_Cal.CurrentNode.Cells(4).ReadOnly = False
                        trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(2)
                    Else
                        trv_Cal.CurrentNode.Cells(2).ReadOnly = False
                        trv_Cal.CurrentNode.Cells(3).ReadOnly = False
                        trv_Cal.CurrentNode.Cells(4).ReadOnly = False
                        trv_Cal.CurrentCell = trv_Cal.CurrentNode.Cells(2)
                    End If
                End If
            End If


        ElseIf e.Control = True And e.Alt = True And e.KeyCode = Keys.R Then

            Call btn_Reconcile_Click(sender, e)

        End If

    End Sub
    Private Sub GotoNodeFromSheet()
        Dim lid As Integer = 0
        ' Builds the cell key. For example, row 5, column 3 on sheet 2 gives "5,3^2".
        Dim RelationId As String = AxSpreadsheet1.ActiveCell.Row.ToString & "," & AxSpreadsheet1.ActiveCell.Column.ToString & "^" & AxSpreadsheet1.ActiveSheet.Index.ToString

        Try
            ' The current table is searched before the prior one. An empty match throws, the catch
            ' swallows it, and lid stays 0.
            lid = Val(ds.Tables(1).Select("Relation1 = '" & RelationId & "' or LabelRelation = '" & RelationId & "'")(0)("LinkId"))
        Catch ex As Exception

        End Try
        If lid = 0 Then
            Try
                lid = Val(ds.Tables(2).Select("Relation1 = '" & RelationId & "' or LabelRelation = '" & RelationId & "'")(0)("LinkId"))
            Catch ex As Exception

            End Try
        End If
        If lid <> 0 Then
            Try
                FocusNode(lid)
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("This Value is Not Mapped")
        End If

        ' Focus returns to the tree even when no mapping was found.
        trv_Cal.Focus()

    End Sub

    Private Sub AxSpreadsheet1_ClickEvent1(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSpreadsheet1.ClickEvent
        ' The first click stores the active column as LabelCol and calls ActDeactAutoFill(1).
        ' Later clicks skip this step.
        If ClickCount = 0 And AxSpreadsheet1.ActiveCell.Columns.Count >= 1 Then
            LabelCol = AxSpreadsheet1.ActiveCell.Column
            ClickCount = ClickCount + 1
            ActDeactAutoFill(1)
            MessageBox.Show("Default Label Name's Column No. saved successfully.")
        End If
        Try
            ' Any earlier balloon is hidden before a new one may be shown.
            _ToolTip.Hide(AxSpreadsheet1)
        Catch ex As Exception

        End Try
        Dim Relationid As String = AxSpreadsheet1.ActiveCell.Row.ToString & "," & AxSpreadsheet1.ActiveCell.Column.ToString & "^" & AxSpreadsheet1.ActiveSheet.Index.ToString
        Dim strnode As String = ReturnNodeIfMapped(Relationid)
        If strnode.Trim <> "" Then
            ' The balloon appears only for mapped cells and names the linked element.
            PopupBalloon("(Press Ctrl + F to go to the Linked Element in TAXONOMY)", AxSpreadsheet1, ToolTipIcon.Info, strnode, 5, 30)
        End If
    End Sub
    ''' <summary>
    ''' Searches in a fixed order: current Relation1, current LabelRelation, prior Relation1, then
    ''' prior LabelRelation. The first match wins, and its LinkId is used to read ActualName from
    ''' ds.Tables(0). It returns "" when nothing matches or any lookup fails.
    ''' </summary>
    Private Function ReturnNodeIfMapped(ByVal relation As String) As String
        Dim strnode As String
        Try
            ' strnode is a String holding "0", so the comparison below converts it to a number.
            ' Zero means no match was found.
            strnode = 0
            If ds.Tables(1).Select("Relation1 = '" & relation & "'").Length > 0 Then
                strnode = Val(ds.Tables(1).Select("Relation1 = '" & relation & "'")(0)("LinkId"))
            Else
                If ds.Tables(1).Select("LabelRelation = '" & relation & "'").Length > 0 Then
                    strnode = Val(ds.Tables(1).Select("LabelRelation = '" & relation & "'")(0)("LinkId"))
                Else
                    If ds.Tables(2).Select("Relation1 = '" & relation & "'").Length > 0 Then
                        strnode = Val(ds.Tables(2).Select("Relation1 = '" & relation & "'")(0)("LinkId"))
                    Else
                        If ds.Tables(2).Select("LabelRelation = '" & relation & "'").Length > 0 Then
                            strnode = Val(ds.Tables(2).Select("LabelRelation = '" & relation & "'")(0)("LinkId"))
                        End If
                    End If
                End If
            End If
            If strnode <> 0 Then
                Return ds.Tables(0).Select("Id = " & strnode)(0)("ActualName").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Each time the spreadsheet gains focus, sheet protection is switched on while row and column
    ''' formatting stay allowed. SheetChange reapplies the same settings after every edit.
    ''' </summary>
    Private Sub AxSpreadsheet1_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSpreadsheet1.Enter
        Try
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            AxSpreadsheet1.ActiveSheet.Protection.AllowFormattingRows = True
            AxSpreadsheet1.ActiveSheet.Protection.AllowFormattingColumns = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub AxSpreadsheet1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxSpreadsheet1.Leave
        Try
            Dim strAddress As String
            ' An address whose SetColor call fails is skipped, and the loop continues with the
            ' rest.
            For rowIndex As Integer = 0 To ViewedCell.Count - 1
                Try
                    strAddress = NullCheckString(ViewedCell.Item(rowIndex).ToString).Trim
                    SetColor(strAddress)
                Catch ex As Exception

                End Try
            Next
            ViewedCell = New ArrayList
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AxSpreadsheet1_SheetChange(ByVal sender As Object, ByVal e As AxOWC11.ISpreadsheetEventSink_SheetChangeEvent) Handles AxSpreadsheet1.SheetChange
        Try
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
            AxSpreadsheet1.ActiveSheet.Protection.AllowFormattingRows = True
            AxSpreadsheet1.ActiveSheet.Protection.AllowFormattingColumns = True
        Catch ex As Exception

        End Try
    End Sub
End Class
