' Asks for a user name and password, checks them against the users table of the current company's
' database, and on a match flags that company as deleted in the organisation database. The check
' and the update run on separate connections, the first closed before the second opens. The shared
' glb_compid picks both the company file and the row to flag.
Imports System.Data.OleDb
Imports Microsoft.Web


Public Class Frm_ConfirmPWD

    Dim DBName As String = ""
    Dim DBComp As String = ""

    Private Sub Frm_ConfirmPWD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' For example, glb_compid 3 gives the file name Comp3.mdb.
        DBComp = "Comp" + CStr(glb_compid) + ".mdb"
        Dim cmdToExecute As OleDbCommand = New OleDbCommand
        Dim Retrievecmd As OleDbCommand = New OleDbCommand
        Dim dbcon As ConClass
        Dim DS As New DataSet

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<DB_PASSWORD>", DBComp)
        dbcon = New ConClass(DBComp)
        dbcon.Open()
        ' If either check fails, the click just returns with no message.
        If dbcon.IsConnectionExist = False Then
            Exit Sub
        ElseIf dbcon.Open = False Then
            Exit Sub
        End If

        If dbcon.BeginTransaction = False Then Exit Sub
        ''---GET Password 

        Retrievecmd.CommandText = " select * from users where UserName=@UserName and UserPassword=@UserPassword"
        Retrievecmd.CommandTimeout = 120
        Retrievecmd.CommandType = CommandType.Text
        ' OleDb binds parameters by position, so these must stay in the order their placeholders
        ' appear in the query.
        dbcon.AddParameter(Retrievecmd, "UserName", txt_uid.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
        dbcon.AddParameter(Retrievecmd, "UserPassword", txt_pwd.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

        DS = dbcon.GetDataSet(Retrievecmd)
        dbcon.Close()
        dbcon = Nothing

        ' Any matching row counts as confirmation. Zero rows shows the message and leaves the form
        ' open for another try.
        If DS.Tables(0).Rows.Count > 0 Then
            DBName = "WCORG.mdb"
            dbcon = New ConClass(DBName)
            dbcon.Open()
            If dbcon.IsConnectionExist = False Then
                Exit Sub
            ElseIf dbcon.Open = False Then
                Exit Sub
            End If
            If dbcon.BeginTransaction = False Then Exit Sub
            cmdToExecute.CommandText = "update Organisation set Del_flag=1 where CompanyId=@CompanyId"
            cmdToExecute.CommandTimeout = 120
            cmdToExecute.CommandType = CommandType.Text
            dbcon.AddParameter(cmdToExecute, "CompanyID", glb_compid, OleDbType.Integer, ParameterDirection.Input)
            ' The form commits and closes only if some Organisation row had this CompanyId.
            ' Otherwise it rolls back and stays open.
            If dbcon.ExecuteNonQuery(cmdToExecute) > 0 Then
                dbcon.Commit()
                Me.Close()
            Else
                dbcon.RollBack()
            End If
            dbcon.Close()
            dbcon = Nothing
        Else
            MsgBox("Please Enter Correct UID/Password")
        End If


    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub Frm_ConfirmPWD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
