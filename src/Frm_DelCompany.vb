Public Class Frm_DelCompany
    ''' <summary>
    ''' Holds the database name only for btn_restore_Click; the two fill methods declare their own
    ''' local DBName, which hides this field.
    ''' </summary>
    Dim DBName As String = ""
    ''' <summary>
    ''' Set while lst_comp_ItemCheck_1 changes check states itself, so the ItemCheck events those
    ''' changes raise return at once instead of recursing.
    ''' </summary>
    Dim isChecking As Boolean

    ''' <summary>
    ''' Disposing here means the form instance cannot be shown again after it closes.
    ''' </summary>
    Private Sub Frm_DelCompany_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' The two lists are filled in sequence, and each fill opens and closes its own connection.
    ''' </summary>
    Private Sub Frm_DelCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillListViewNew()

        FillListViewofDelcomp()
    End Sub
    ''' <summary>
    ''' Fills lst_comp with companies whose Del_Flag is 0. Each row is the serial number, then the
    ''' CompanyID in a zero-width hidden column, then the name, so callers read the ID from
    ''' SubItems(1).
    ''' </summary>
    Private Sub FillListViewNew()

        Dim DBName As String = "WCORG.mdb"
        Dim cmd As New OleDb.OleDbCommand

        Dim IsEncrypted As Boolean = False
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "YOUR_DB_PASSWORD", DBName)

        Dim Mas As New ConClass(DBName)
        Try
            Mas.Open()
            If Mas.IsConnectionExist = False Then
                Exit Sub
            End If
            ' Open is called a second time here, and only this call's result decides whether the
            ' method continues.
            If Mas.Open() = False Then
                Exit Sub
            End If
            If Mas.BeginTransaction() = False Then
                Exit Sub
            End If

            cmd.CommandText = "Select * from Organisation where Del_Flag=0"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text


            Dim lvitem As New ListViewItem
            Dim SrNo As Integer = 1
            Dim ds As New DataSet
            ds = Mas.GetDataSet(cmd)

            ' Clearing first keeps repeated refreshes from stacking duplicate rows. Check boxes
            ' are turned on because the delete and restore handlers act on checked items, not on
            ' selected ones.
            lst_comp.Items.Clear()
            lst_comp.CheckBoxes = True
            If ds.Tables.Count > 0 Then

                ' SrNo is only a display counter and is unrelated to CompanyID. For example, three
                ' rows with IDs 7, 9 and 12 show as 1, 2 and 3.
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    lvitem = lst_comp.Items.Add(SrNo)
                    lvitem.SubItems.Add(ds.Tables(0).Rows(i).Item("CompanyID"))
                    lvitem.SubItems.Add(ds.Tables(0).Rows(i).Item("CompanyName"))
                    SrNo = SrNo + 1
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Mas.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors FillListViewNew, but for rows with Del_Flag 1 going into lst_delcomp, which is the
    ''' list btn_restore_Click reads from.
    ''' </summary>
    Private Sub FillListViewofDelcomp()

        Dim DBName As String = "WCORG.mdb"
        Dim cmd As New OleDb.OleDbCommand

        Dim IsEncrypted As Boolean = False
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "YOUR_DB_PASSWORD", DBName)

        Dim Mas As New ConClass(DBName)
        Try
            Mas.Open()
            If Mas.IsConnectionExist = False Then
                Exit Sub
            End If
            If Mas.Open() = False Then
                Exit Sub
            End If
            If Mas.BeginTransaction() = False Then
                Exit Sub
            End If

            cmd.CommandText = "Select * from Organisation where Del_Flag=1"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text


            Dim lvitem As New ListViewItem
            Dim SrNo As Integer = 1
            Dim ds As New DataSet
            ds = Mas.GetDataSet(cmd)

            lst_delcomp.Items.Clear()
            lst_delcomp.CheckBoxes = True
            If ds.Tables.Count > 0 Then

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    lvitem = lst_delcomp.Items.Add(SrNo)
                    lvitem.SubItems.Add(ds.Tables(0).Rows(i).Item("CompanyID"))
                    lvitem.SubItems.Add(ds.Tables(0).Rows(i).Item("CompanyName"))
                    SrNo = SrNo + 1
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Mas.Close()
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Deletes nothing directly: it checks that a company is checked, blocks the login company, and
    ''' otherwise shows the password dialog. Both lists are reloaded afterwards either way, so any
    ''' change made while the dialog was open appears.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try

            If lst_comp.Items.Count > 0 Then
                If lst_comp.CheckedItems.Count < 1 Then
                    MsgBox("Please select Company For Delete")
                    Exit Sub
                End If

            Else
                MsgBox("There is no Company")
                Exit Sub
            End If
            obj_frm_confirmpwd = New Frm_ConfirmPWD

            ' Only the first checked item is read; lst_comp_ItemCheck_1 keeps at most one item
            ' checked, so this is the user's choice. The comparison with Global_CompId uses the
            ' text of the hidden ID column.
            glb_compid = lst_comp.CheckedItems(0).SubItems(1).Text
            If Global_CompId = glb_compid Then
                MsgBox("You can Not Delete Your Login Company")
            Else
                obj_frm_confirmpwd.ShowDialog()
            End If
            FillListViewNew()
            FillListViewofDelcomp()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike deletion, several companies can be restored at once, because lst_delcomp has no
    ''' single-check handler. Each checked row gets its own ConClass and transaction, which is
    ''' committed only when the update touched at least one row.
    ''' </summary>
    Private Sub btn_restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_restore.Click
        If lst_delcomp.Items.Count > 0 Then
            If lst_delcomp.CheckedItems.Count < 1 Then
                MsgBox("Please select Company For Restore")
                Exit Sub
            End If

        Else
            MsgBox("There is no Company To Restore")
            Exit Sub
        End If

        Try
            Dim lvitem As ListViewItem

            For Each lvitem In lst_delcomp.CheckedItems
                glb_delcompid = lvitem.SubItems(1).Text
                DBName = "WCORG.mdb"
                Dim l_ConClass As New ConClass(DBName)
                Dim cmd As New OleDb.OleDbCommand
                Try
                l_ConClass.Open()

                If l_ConClass.IsConnectionExist = False Then Exit Sub
                If l_ConClass.Open = False Then Exit Sub
                If l_ConClass.BeginTransaction = False Then Exit Sub

                cmd.CommandText = "update Organisation set Del_flag=0 where CompanyId=@CompanyId"
                cmd.CommandTimeout = 120
                cmd.CommandType = CommandType.Text

                ' OleDb binds parameters by position, not by name, so this single parameter fills
                ' the single placeholder even though the names differ in case.
                l_ConClass.AddParameter(cmd, "CompanyID", glb_delcompid, OleDb.OleDbType.Integer, ParameterDirection.Input)

                If l_ConClass.ExecuteNonQuery(cmd) > 0 Then
                    l_ConClass.Commit()
                Else
                    l_ConClass.RollBack()
                    MsgBox("Company Not Restored")
                End If
                Finally
                    l_ConClass.Close()
                End Try
            Next
            FillListViewNew()
            FillListViewofDelcomp()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub lst_comp_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the new state is applied, so the handler unchecks every item, checks
    ''' the clicked one, and forces NewValue to Checked. For example, if item 0 is checked and item
    ''' 2 is clicked, only item 2 ends up checked. Clicking an item that is already checked cannot
    ''' uncheck it.
    ''' </summary>
    Private Sub lst_comp_ItemCheck_1(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lst_comp.ItemCheck
        If Not isChecking Then
            isChecking = True
            For Each lvitem As ListViewItem In lst_comp.Items
                lvitem.Checked = False
            Next
            lst_comp.Items(e.Index).Checked = True
            e.NewValue = CheckState.Checked
            isChecking = False
        End If
    End Sub

    Private Sub GradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GradientPanel1.Paint

    End Sub

    Private Sub lst_comp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_comp.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' This works because KeyPreview is set on the form, so Escape reaches the form even while a
    ''' list has focus.
    ''' </summary>
    Private Sub Frm_DelCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
