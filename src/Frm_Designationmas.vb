' Maintains the company's designation list: Load fills a ListView from DesignationMas, and every
' read and write goes through RunCommand, which opens the per-company database named by DBName,
' runs one command in its own transaction and closes the connection. Each list item keeps the
' row's Id in its Tag, and Save and Delete use that Id as the key. Every change ends with
' FillList, which rebuilds the list and clears the text box. DBName must be set, which Load does,
' before RunCommand runs.
Imports System.Data.OleDb
''' <summary>
''' Lists, adds, renames and deletes the designations (DesignationMas) of the logged-in company,
''' which the director master offers in its designation list. A new designation gets the next
''' DesignationCode, the number that DirectorMas.Designation stores.
''' </summary>
Public Class Frm_Designationmas
    ''' <summary>
    ''' Empty until Load runs; RunCommand opens whatever database this names.
    ''' </summary>
    Dim DBName As String = ""

    Private Sub Frm_Designationmas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    Private Sub Frm_Designationmas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A Global_CompId of 3, for example, gives "Comp3.mdb".
        DBName = "Comp" & Global_CompId & ".mdb"
        FillList()
    End Sub

    ''' <summary>
    ''' Runs one command on the company database in its own transaction; with Query True it returns
    ''' the rows read, otherwise Nothing.
    ''' </summary>
    Private Function RunCommand(ByVal Cmd As OleDbCommand, ByVal Query As Boolean) As DataSet
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
        Dim con As New ConClass(DBName)
        Dim ds As DataSet = Nothing
        Try
            ' An early Return still passes through Finally, so the connection is closed. A query
            ' caller then receives Nothing.
            If con.IsConnectionExist = False Then Return Nothing
            If con.Open() = False Then Return Nothing
            If con.BeginTransaction() = False Then Return Nothing
            If Query Then
                ds = con.GetDataSet(Cmd)
            Else
                con.ExecuteNonQuery(Cmd)
            End If
            con.Commit()
        Finally
            con.Close()
        End Try
        Return ds
    End Function

    Private Sub FillList()
        Dim cmd As New OleDbCommand("Select Id, Designation, DesignationCode from DesignationMas order by DesignationCode")
        Dim ds As DataSet = RunCommand(cmd, True)
        lst_Designation.Items.Clear()
        txt_Designation.Clear()
        ' The list is cleared before this check, so a failed read leaves the list empty rather
        ' than showing old rows.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
        For Each dr As DataRow In ds.Tables(0).Rows
            Dim item As ListViewItem = lst_Designation.Items.Add(dr("Designation").ToString)
            item.SubItems.Add(dr("DesignationCode").ToString)
            ' Val turns a non-numeric Id into 0, so a bad value gives Tag 0 instead of throwing.
            item.Tag = CInt(Val(dr("Id").ToString))
        Next
    End Sub

    Private Sub lst_Designation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_Designation.SelectedIndexChanged
        If lst_Designation.SelectedItems.Count > 0 Then txt_Designation.Text = lst_Designation.SelectedItems(0).Text
    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        lst_Designation.SelectedItems.Clear()
        txt_Designation.Clear()
        txt_Designation.Focus()
    End Sub

    ''' <summary>
    ''' Renames the selected designation, or adds a new one when none is selected.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If txt_Designation.Text.Trim = "" Then
            MsgBox("Please Enter Designation", MsgBoxStyle.Information, "Validation")
            Exit Sub
        End If
        Dim cmd As New OleDbCommand
        ' The selection alone chooses between rename and insert. btn_New clears the selection so
        ' that the next Save inserts.
        If lst_Designation.SelectedItems.Count > 0 Then
            cmd.CommandText = "Update DesignationMas set Designation=@Designation where Id=@Id"
            cmd.Parameters.Add(New OleDbParameter("Designation", txt_Designation.Text.Trim))
            cmd.Parameters.Add(New OleDbParameter("Id", lst_Designation.SelectedItems(0).Tag))
        Else
            ' The maximum code is read in its own transaction, separate from the insert that
            ' follows.
            Dim ds As DataSet = RunCommand(New OleDbCommand("Select max(DesignationCode) as MaxCode from DesignationMas"), True)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
            cmd.CommandText = "Insert into DesignationMas(Designation, DesignationCode) values(@Designation, @DesignationCode)"
            cmd.Parameters.Add(New OleDbParameter("Designation", txt_Designation.Text.Trim))
            ' On an empty table MAX returns null, whose text is "", so Val gives 0 and the first
            ' code is 1. A maximum of 7 gives 8.
            cmd.Parameters.Add(New OleDbParameter("DesignationCode", Val(ds.Tables(0).Rows(0)("MaxCode").ToString) + 1))
        End If
        RunCommand(cmd, False)
        ' Rebuilding the list drops the selection, so a second Save without choosing an item
        ' inserts again.
        FillList()
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If lst_Designation.SelectedItems.Count = 0 Then Exit Sub
        ' Any answer other than Yes leaves the row in place.
        If MsgBox("Delete " & lst_Designation.SelectedItems(0).Text & "?", MsgBoxStyle.YesNo, "Designation Master") <> MsgBoxResult.Yes Then Exit Sub
        Dim cmd As New OleDbCommand("Delete from DesignationMas where Id=@Id")
        cmd.Parameters.Add(New OleDbParameter("Id", lst_Designation.SelectedItems(0).Tag))
        RunCommand(cmd, False)
        FillList()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
