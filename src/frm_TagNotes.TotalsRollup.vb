#Region "Imports"

Imports System.Data.OleDb
Imports QUATANO.mdl_GlobalVar
Imports QUATANO.mdl_Master
Imports QUATANO.mdl_Global
Imports QUATANO.mdl_GlobalFunctions
Imports Microsoft.Web.UI.WebControls
Imports System.IO
Imports AdvancedDataGridView

#End Region

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the nearest node, the given one included, whose Tag(3) is 1. The node with id 1 in
    ''' Tag(0) instead yields its first child.
    ''' </summary>
    Private Function GetRootNodeByNode(ByVal Node As TreeGridNode) As TreeGridNode

        If Val(Node.Tag(0)) = 1 Then
            Return CType(Node, TreeGridNode).Nodes(0)
        End If

        If Val(CType(Node, TreeGridNode).Tag(3)) = 1 Then
            Return Node
        End If

        ' An ancestor with Tag(3) of 1 must exist, or the walk reaches a node with no parent.
        While Val(CType(Node.Parent, TreeGridNode).Tag(3)) <> 1
            Node = Node.Parent
        End While

        Return Node.Parent
    End Function

    Private Function GetRootNode(ByVal id As Integer) As TreeGridNode

        If id = 1 Then
            Return CType(GetNode(id, Nothing), TreeGridNode).Nodes(0)
        End If

        Dim ClickedNode As TreeGridNode
        ClickedNode = GetNode(id, Nothing)

        If Val(CType(ClickedNode, TreeGridNode).Tag(3)) = 1 Then
            Return ClickedNode
        End If

        While Val(CType(ClickedNode.Parent, TreeGridNode).Tag(3)) <> 1
            ClickedNode = ClickedNode.Parent
        End While

        Return ClickedNode.Parent
    End Function

    ''' <summary>
    ''' Example: if item 40 has ScheduleOf 12, the first row with Type '2' and ScheduleOf '12' gives
    ''' the Id whose node is returned. Both Select calls take element (0), so each must match at
    ''' least one row.
    ''' </summary>
    Private Function GetScheduleNode(ByVal id As Integer) As TreeGridNode
        Dim ParentId As Integer
        Dim ScheduleId As Integer

        ParentId = Val(NullCheckString(ds.Tables(0).Select("Id = " & id.ToString)(0).Item("ScheduleOf")).Trim)
        ScheduleId = Val(NullCheckString(ds.Tables(0).Select("Type = '2' And ScheduleOf = '" & ParentId.ToString & "'")(0).Item("Id")).Trim)
        Return GetNode(ScheduleId, Nothing)

    End Function

    ''' <summary>
    ''' Same walk as GetRootNode, but over calculation nodes found with GetCalcNode.
    ''' </summary>
    Private Function GetRootNodeCalc(ByVal id As Integer) As TreeGridNode

        If id = 1 Then
            Return CType(GetCalcNode(id, Nothing), TreeGridNode).Nodes(0)
        End If

        Dim ClickedNodeCalc As TreeGridNode
        ClickedNodeCalc = GetCalcNode(id, Nothing)

        If Val(CType(ClickedNodeCalc, TreeGridNode).Tag(3)) = 1 Then
            Return ClickedNodeCalc
        End If

        While Val(CType(ClickedNodeCalc.Parent, TreeGridNode).Tag(3)) <> 1
            ClickedNodeCalc = ClickedNodeCalc.Parent
        End While

        Return ClickedNodeCalc.Parent
    End Function

    Private Sub frm_TagNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        ' The comparison is in lower case, so any casing of the setting removes the option.
        If mdl_TypeOfCashFlow.ToLower = "Not Applicable".ToLower Then
            Me.WebCombo1.Items.Remove("Cash Flow")
        End If
        Dim e1 As System.EventArgs
        Me.WebTextBox1.ForeColor = Color.DarkGray
        Createtable()

        Me.Cmb_SelectYear.SelectedIndex = 0

        If Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Backup\" & Global_Comp) = False Then
            Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Backup\" & Global_Comp)
        End If
        ' The folder was created just above. When FT.dll is present there, Button1_Click runs once
        ' as if clicked.
        If File.Exists(System.Windows.Forms.Application.StartupPath & "\Backup\" & Global_Comp & "\FT.dll") = True Then
            e1 = New System.EventArgs
            Button1_Click(sender, e1)
        End If

        Try
            ' In programmatic mode, header clicks do not reorder rows, so the tree order stays
            ' intact. Any error, such as fewer than five columns, is ignored.
            trv_Cal.Columns(0).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(1).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(3).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(4).SortMode = DataGridViewColumnSortMode.Programmatic

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' UpdateAmnt and UpdateAmnt1 add rows by position as 0, id, amount, "", label, "", so the
    ''' column order here fixes their meaning. FootNote is left null.
    ''' </summary>
    Private Sub Createtable()

        dt = New DataTable
        dt.Columns.Add("Id", System.Type.GetType("System.Double"))
        dt.Columns.Add("LinkId", System.Type.GetType("System.Double"))
        dt.Columns.Add("Amount", System.Type.GetType("System.Double"))
        dt.Columns.Add("Relation", System.Type.GetType("System.String"))
        dt.Columns.Add("LabelName", System.Type.GetType("System.String"))
        dt.Columns.Add("LabelRelation", System.Type.GetType("System.String"))
        dt.Columns.Add("FootNote", System.Type.GetType("System.String"))
        dt.AcceptChanges()

        ' Clone copies only the columns, so Prevdt starts empty with the same layout.
        Prevdt = dt.Clone
        Prevdt.AcceptChanges()

        DtDel = New DataTable
        DtDel.Columns.Add("Id", System.Type.GetType("System.Double"))
        DtDel.Columns.Add("Relation", System.Type.GetType("System.String"))
        DtDel.AcceptChanges()

        PrevDtDel = DtDel.Clone
        PrevDtDel.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Returns a label and its position as "row,column^sheetIndex". Example: active cell at row 12,
    ''' column 5 of sheet 1, with LabelCol 3 blank, column 1 blank and column 2 holding "Revenue",
    ''' gives "Revenue" and "12,2^1".
    ''' </summary>
    Private Function GetLabelName() As List(Of String)
        Dim col1 As New List(Of String)
        Dim i As Integer

        Try
            If AutoFill = True Then
                If NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row, LabelCol).Value).Trim <> "" Then
                    col1.Add(CStr(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row, LabelCol).Value).ToString.Trim)
                    col1.Add(AxSpreadsheet1.ActiveCell.Row.ToString & "," & LabelCol.ToString() & "^" & AxSpreadsheet1.ActiveSheet.Index.ToString)
                    Return col1
                End If

                For i = 1 To AxSpreadsheet1.ActiveCell.Column - 1
                    If NullCheckString(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row, i).Value).Trim <> "" Then
                        col1.Add(CStr(AxSpreadsheet1.ActiveSheet.Cells(AxSpreadsheet1.ActiveCell.Row, i).Value).ToString.Trim)
                        col1.Add(AxSpreadsheet1.ActiveCell.Row.ToString & "," & i.ToString() & "^" & AxSpreadsheet1.ActiveSheet.Index.ToString)
                        Return col1
                    End If

                Next

            End If
            ' Reached when AutoFill is False or every scanned cell is blank. An error still yields
            ' two items, with a message in place of the label.
            col1.Add("") : col1.Add("")
        Catch ex As Exception
            col1.Add("Error in Fetching Label Name")
            col1.Add("")
        End Try
        Return col1

    End Function

    ''' <summary>
    ''' For an item whose Cells(5) contains "abstract" (case-sensitive), its children are summed
    ''' into its total node. The same is then tried for its parent.
    ''' </summary>
    Private Sub UpdateAmnt1(ByVal id As Integer)
        Dim bn As TreeGridNode
        Dim tn As TreeGridNode
        Dim sng1 As Double
        Dim sng2 As Double
        Dim cnd As TreeGridNode
        Try
            cnd = GetNode(id, Nothing)
            If cnd.Cells(5).Value.ToString.Contains("abstract") Then
                tn = GetTotalNode(id)
                If tn Is Nothing = False Then

                    sng1 = 0 : sng2 = 0
                    ' The total node is one of the children, so it is skipped to keep its own
                    ' amount out of the sum.
                    For Each bn In CType(cnd, TreeGridNode).Nodes
                        If bn.Tag(0) <> tn.Tag(0) Then
                            GetAmnt1(Val(bn.Tag(0)), sng1, sng2)
                        End If
                    Next
                    tn.Cells(2).Value = CType(sng1, Double)
                    tn.Cells(3).Value = CType(sng2, Double)
                    tn.Cells(4).Value = NullCheckString(tn.Cells(4).Value)
                    ' Each Tag table is emptied and given one row, so it holds only the new total.
                    tn.Tag(1).Rows.Clear()
                    tn.Tag(4).Rows.Clear()
                    tn.Tag(1).Rows.Add(0, Val(tn.Tag.item(0).ToString), sng1, "", tn.Cells(4).Value.ToString, "")
                    tn.Tag(4).Rows.Add(0, Val(tn.Tag.item(0).ToString), sng2, "", tn.Cells(4).Value.ToString, "")
                    ' The id is queued for deletion in both years and a row is appended to both
                    ' change tables, keeping the years in step.
                    PrevDtDel.Rows.Add(Val(tn.Tag(0)), "")
                    DtDel.Rows.Add(Val(tn.Tag(0)), "")

                    Prevdt.Rows.Add(0, Val(tn.Tag.item(0).ToString), sng2, "", tn.Cells(4).Value.ToString, "")
                    dt.Rows.Add(0, Val(tn.Tag.item(0).ToString), sng1, "", tn.Cells(4).Value.ToString, "")

                    ' Recursion ends at an item that is not abstract or has no total node, or on
                    ' any exception, which is swallowed.
                    UpdateAmnt1(Val(cnd.Parent.Tag(0)))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sums every calculation child under the item's calculation parent, writes the result to the
    ''' presentation node of that parent, then repeats from that node.
    ''' </summary>
    Private Sub UpdateAmnt(ByVal id As Integer, Optional ByVal nd As TreeGridNode = Nothing)

        Dim j As Integer
        Dim sng, sng1 As Double
        Dim cn, rnt As TreeGridNode
        Dim bn, nd1, ndcal, rtn As TreeGridNode
        Dim CalForm As TreeGridNode

        Try

            If nd Is Nothing = True Then
                nd1 = GetNode(id, Nothing)
            Else
                nd1 = nd
            End If

            ' Calculation nodes are matched by their Cells(5) name. The section named like the
            ' presentation root is found first, then the item inside it.
            rtn = GetRootNodeByNode(nd1)
            ndcal = GetCalcNodeByName(rtn.Cells(5).Value, Nothing)
            CalForm = GetCalcNodeByName(nd1.Cells(5).Value.ToString, ndcal)

            cn = CalForm.Parent
            sng = 0 : sng1 = 0
            ' Siblings that have no presentation node under the same root are skipped and add
            ' nothing.
            For Each bn In cn.Nodes
                rnt = GetNodeByName(bn.Cells(5).Value, rtn, False)
                If rnt Is Nothing = False Then
                    GetAmnt(Val(rnt.Tag(0)), sng, sng1, rnt)
                Else
                    j = 0
                End If
            Next

            ' The climb stops once the calculation parent is a root, so root items never receive a
            ' sum.
            If CalForm.Parent.Tag(3) <> "1" Then
                Dim cnd As TreeGridNode
                cnd = GetNodeByName(cn.Cells(5).Value, GetRootNodeByNode(nd1), False)
                If cnd Is Nothing Then
                    MsgBox("No presentation item matches the calculation parent '" & NullCheckString(cn.Cells(5).Value) & "'. Its total was not updated.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                cnd.Cells(2).Value = CType(sng, Double)
                cnd.Cells(3).Value = CType(sng1, Double)
                ' The label is taken from the calculation node cn, not the presentation node.
                cnd.Cells(4).Value = NullCheckString(cn.Cells(4).Value)
                cnd.Tag(1).Rows.Clear()
                cnd.Tag(4).Rows.Clear()
                cnd.Tag(1).Rows.Add(0, Val(cnd.Tag.item(0).ToString), sng, "", NullCheckString(cnd.Cells(4).Value).Trim, "")
                cnd.Tag(4).Rows.Add(0, Val(cnd.Tag.item(0).ToString), sng1, "", NullCheckString(cnd.Cells(4).Value).Trim, "")
                PrevDtDel.Rows.Add(Val(cnd.Tag(0)), "")
                DtDel.Rows.Add(Val(cnd.Tag(0)), "")

                Prevdt.Rows.Add(0, Val(cnd.Tag.item(0).ToString), sng1, "", NullCheckString(cnd.Cells(4).Value).Trim, "")
                dt.Rows.Add(0, Val(cnd.Tag.item(0).ToString), sng, "", NullCheckString(cnd.Cells(4).Value).Trim, "")

                ' Passing cnd directly avoids looking the node up again by id.
                UpdateAmnt(Val(cnd.Tag(0)), cnd)
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
