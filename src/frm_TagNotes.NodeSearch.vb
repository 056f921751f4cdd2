Imports WebControl
Imports AdvancedDataGridView

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    Public WithEvents WebCombo1 As WebControl.WebCombo
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    ''' <summary>
    ''' Rebuilds HT from scratch, so it maps only rows currently in trv_Cal.Rows. Keys are the
    ''' Double returned by Val, so lookups must also pass through Val, since a boxed Integer key
    ''' never equals a boxed Double.
    ''' </summary>
    Private Sub Refreshtable()
        HT = New Hashtable
        For Each trv As DataGridViewRow In trv_Cal.Rows
            Try
                ' A duplicate id, or a row whose Tag cannot be read, throws and is swallowed, so
                ' the first row with a given id keeps its entry.
                HT.Add(Val(trv_Cal.GetNodeForRow(trv).Tag(0)), trv.Index)
            Catch ex As Exception

            End Try
        Next
    End Sub


    ''' <summary>
    ''' Depth-first pre-order search of obj_frm_main.trv_Calculation. nde defaults to its first
    ''' top-level node, whose children are searched but which is never tested itself.
    ''' </summary>
    Function GetCalcNode(ByVal Id As Integer, Optional ByVal nde As AdvancedDataGridView.TreeGridNode = Nothing) As AdvancedDataGridView.TreeGridNode

        If nde Is Nothing Then nde = obj_frm_main.trv_Calculation.Nodes(0)

        Dim FNde As AdvancedDataGridView.TreeGridNode = Nothing
        Dim nme As String

        For Each trv As AdvancedDataGridView.TreeGridNode In nde.Nodes

            nme = trv.Cells(0).Value 'get node value
            ' Compares Val of the first Tag element, so a tag of "12" matches Id 12.
            If Val(trv.Tag(0)) = Id Then Return trv

            If trv.HasChildren Then 'if node has children then get node
                FNde = GetCalcNode(Id, trv)
                If Not FNde Is Nothing Then Return FNde
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Same walk as GetCalcNode, but matches the text in cell 5 ignoring surrounding spaces and
    ''' letter case, so " Cash " finds a node showing "cash".
    ''' </summary>
    Function GetCalcNodeByName(ByVal Nme As String, Optional ByVal nde As AdvancedDataGridView.TreeGridNode = Nothing) As AdvancedDataGridView.TreeGridNode

        If nde Is Nothing Then nde = obj_frm_main.trv_Calculation.Nodes(0)

        Dim FNde As AdvancedDataGridView.TreeGridNode = Nothing

        For Each trv As AdvancedDataGridView.TreeGridNode In nde.Nodes

            If trv.Cells(5).Value.ToString.Trim.ToLower = Nme.Trim.ToLower Then Return trv

            If trv.HasChildren Then 'if node has children then get node
                FNde = GetCalcNodeByName(Nme, trv)
                If Not FNde Is Nothing Then Return FNde
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Like GetCalcNodeByName, but over this form's trv_Cal. With totalnode True, a name match
    ''' whose first cell contains "beginning" or "opening" is passed over: of two "Cash" nodes
    ''' labelled "Opening cash" and "Cash at end", the second is returned.
    ''' </summary>
    Function GetNodeByName(ByVal Nme As String, Optional ByVal nde As AdvancedDataGridView.TreeGridNode = Nothing, Optional ByVal totalnode As Boolean = False) As AdvancedDataGridView.TreeGridNode

        If nde Is Nothing Then nde = trv_Cal.Nodes(0)

        Dim FNde As AdvancedDataGridView.TreeGridNode = Nothing

        For Each trv As AdvancedDataGridView.TreeGridNode In nde.Nodes

            If trv.Cells(5).Value.ToString.Trim.ToLower = Nme.Trim.ToLower Then
                If totalnode And (trv.Cells(0).Value.ToString.Trim.ToLower.Contains("beginning") Or trv.Cells(0).Value.ToString.Trim.ToLower.Contains("opening")) Then
                    ' Continue For also skips searching the passed-over node's children.
                    Continue For
                Else
                    Return trv
                End If
            End If

            If trv.HasChildren Then 'if node has children then get node
                FNde = GetNodeByName(Nme, trv, totalnode)
                If Not FNde Is Nothing Then Return FNde
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same id search as GetCalcNode, run over trv_Cal.
    ''' </summary>
    Function GetNode(ByVal Id As Integer, Optional ByVal nde As AdvancedDataGridView.TreeGridNode = Nothing) As AdvancedDataGridView.TreeGridNode

        If nde Is Nothing Then nde = trv_Cal.Nodes(0)

        Dim FNde As AdvancedDataGridView.TreeGridNode = Nothing

        For Each trv As AdvancedDataGridView.TreeGridNode In nde.Nodes
            If Val(trv.Tag(0)) = Id Then Return trv
            If trv.HasChildren Then 'if node has children then get node
                FNde = GetNode(Id, trv)
                If Not FNde Is Nothing Then Return FNde
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Needs HT filled by Refreshtable, and needs ds.Tables(0) to hold an Id row for every ancestor
    ''' climbed.
    ''' </summary>
    Public Sub FocusNode(ByVal Id As Integer)
        Dim rw As Integer
        Dim TempID As Integer = Id
        Dim IDAry As New ArrayList
        Do
            ' A missing key yields 0, so a row index of 0 is read as not shown unless the id is 1,
            ' which ends the climb.
            rw = Val(HT(Val(TempID)))
            If rw = 0 And TempID <> 1 Then
                IDAry.Add(TempID)
                ' Climbs to the parent through the PatentId column, recording each id whose row
                ' was not found, so IDAry starts with Id itself.
                TempID = Val(ds.Tables(0).Select("Id = " & TempID.ToString)(0)("PatentId"))
            Else
                Exit Do
            End If
        Loop

        ' Example: Id 40 under 30 under 20, with 20 at row 5, gives IDAry 40, 30 and rw 5. Node 20
        ' is expanded, then 30, which leaves 40 showing but not expanded.
        If IDAry.Count > 0 Then
            trv_Cal.GetNodeForRow(trv_Cal.Rows(rw)).Expand()
            ' Runs from the outermost recorded ancestor inward and stops before index 0, the
            ' target itself.
            For i As Integer = IDAry.Count - 1 To 1 Step -1
                ' Each lookup needs HT to hold the row of the ancestor expanded in the step
                ' before.
                rw = Val(HT(Val(IDAry(i))))
                trv_Cal.GetNodeForRow(trv_Cal.Rows(rw)).Expand()
            Next

        End If

        rw = Val(HT(Val(Id)))
        Dim trv As AdvancedDataGridView.TreeGridNode = trv_Cal.GetNodeForRow(trv_Cal.Rows(rw))

        trv_Cal.CurrentCell = trv.Cells(0)
        trv.Selected = True


        FocusedNode = trv

        ' Scrolls so the selected row becomes the first displayed row.
        trv_Cal.FirstDisplayedScrollingRowIndex = rw
    End Sub

End Class
