Imports System.Data
Imports System.Data.OleDb
''' <summary>
''' Builds a tree from MasterTreeCalNew in Template.mdb, with each node's Tag holding its Mandatory
''' value. The button then sets Mandatory to '1' in four master tables.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds only MasterTreeCalNew, so every lookup uses Tables(0).
    ''' </summary>
    Dim ds As DataSet

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ds = New DataSet
            Using conn As New OleDbConnection(ConnSTR & "Template.mdb")
                conn.Open()
                Dim da As New OleDbDataAdapter("Select * From MasterTreeCalNew", conn)
                da.Fill(ds, "MasterTreeCalNew")
                conn.Close()
            End Using
            ' Root rows have PatentId 0. Node text and name are both the Id, because FillTree uses
            ' the text as the parent id.
            For Each dr As DataRow In ds.Tables(0).Select("PatentId = 0")
                Dim tn As New TreeNode(dr("Id").ToString)
                tn.Name = dr("Id").ToString
                ' Later code compares this trimmed Tag with "1".
                tn.Tag = NullCheckString(dr("Mandatory")).Trim
                TreeView1.Nodes.Add(tn)
                FillTree(tn)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FillTree(ByVal tn As TreeNode)
        Try
            ' Children are found by filtering on the parent's text, which is an Id. Any exception
            ' is swallowed, so the rest of that level is skipped without notice.
            For Each dr As DataRow In ds.Tables(0).Select("PatentId = " & tn.Text)
                Dim tn1 As New TreeNode(dr("Id").ToString)
                tn1.Name = dr("Id").ToString
                tn1.Tag = NullCheckString(dr("Mandatory")).Trim
                If tn1.Tag = "1" Then
                Else
                End If
                tn.Nodes.Add(tn1)
                FillTree(tn1)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For every descendant tagged "1", climbs its ancestors and marks each parent mandatory in
    ''' four tables, stopping when the parent's text equals 1. Example: for node 57 under 12 under
    ''' 1, only 12 is updated. A chain that never reaches Id 1 ends with a null Parent, and the
    ''' exception ends that call.
    ''' </summary>
    Private Sub MarkAncestorsMandatory(ByVal nde As TreeNode, ByRef cmd As OleDbCommand)
        Try
            Dim tn As TreeNode
            For Each tn In nde.Nodes
                If tn.Tag = "1" Then
                    Dim pnode As TreeNode = tn
                    While pnode.Parent.Text <> 1
                        cmd.CommandText = "Update MasterTreeCalNew set Mandatory = '1' where Id = " & Val(pnode.Parent.Text)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTreeCalNewTemplate set Mandatory = '1' where id = " & Val(pnode.Parent.Text)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTree set Mandatory = '1' where id = " & Val(pnode.Parent.Text)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTreeTemplate set Mandatory = '1' where id = " & Val(pnode.Parent.Text)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        pnode = pnode.Parent
                    End While
                End If
                MarkAncestorsMandatory(tn, cmd)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns "" when no row has the Id, because indexing the empty Select result throws and the
    ''' Catch handles it.
    ''' </summary>
    Private Function GetActualName(ByVal Id As Integer) As String
        Try
            Return NullCheckString(ds.Tables(0).Select("Id = " & Id.ToString)(0)("ActualName")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Works like GetActualName but reads the Name column.
    ''' </summary>
    Private Function GetName(ByVal Id As Integer) As String
        Try
            Return NullCheckString(ds.Tables(0).Select("Id = " & Id.ToString)(0)("Name")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' For each descendant tagged "1" whose ActualName contains "[abstract]" (a case-sensitive
    ''' match), finds every row whose Name equals this node's Name with "Abstract" removed. For
    ''' example, "RevenueAbstract" becomes "Revenue". Each matching Id is then marked mandatory in
    ''' four tables. Apostrophes in the name are doubled for the filter, and any exception is passed
    ''' on to the caller.
    ''' </summary>
    Private Sub MarkAbstractNamesakesMandatory(ByVal nde As TreeNode, ByRef cmd As OleDbCommand)
        Try
            Dim tn As TreeNode
            For Each tn In nde.Nodes
                If tn.Tag = "1" And GetActualName(Val(tn.Text)).Contains("[abstract]") Then
                    'Update all the elements having the same name to Mandatory
                    For Each drAll As DataRow In ds.Tables(0).Select("Name = '" & GetName(Val(tn.Text)).Replace("Abstract", "").Replace("'", "''") & "'")
                        ' The same Id is written to all four tables, so their ids must match
                        ' MasterTreeCalNew.
                        cmd.CommandText = "Update MasterTreeCalNew set Mandatory = '1' where Id = " & Val(drAll("Id").ToString)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTreeCalNewTemplate set Mandatory = '1' where id = " & Val(drAll("Id").ToString)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTree set Mandatory = '1' where id = " & Val(drAll("Id").ToString)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Update MasterTreeTemplate set Mandatory = '1' where id = " & Val(drAll("Id").ToString)
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteNonQuery()
                    Next
                End If
                ' The recursion happens after the check, so children are visited whether or not
                ' the node matched.
                MarkAbstractNamesakesMandatory(tn, cmd)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Walks only the children of the first root. The root itself is never checked. The updates go
    ''' to the database only, so the tree tags and ds stay as loaded. "done" is shown only when MarkAbstractNamesakesMandatory
    ''' finished without an error.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TreeView1.Nodes.Count = 0 Then
            MessageBox.Show("Nothing to update")
            Return
        End If
        Using conn As New OleDbConnection(ConnSTR & "Template.mdb")
            Dim cmd As New OleDbCommand("", conn)
            Try
                conn.Open()
                MarkAbstractNamesakesMandatory(TreeView1.Nodes(0), cmd)
                conn.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
            End Try
        End Using
        MessageBox.Show("done")
    End Sub
End Class
