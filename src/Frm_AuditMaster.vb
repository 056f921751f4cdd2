Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Object
Imports RemoteClass
''' <summary>
''' Form that edits the auditor record linked to the current company (Global_CompId) and lists every
''' auditor row not flagged deleted. Auditor rows (AuditMas) and company links (AuditLinking) are
''' read from WCORG.mdb, while the country and state lists come from the per-company file named in
''' DBName. Every data method repeats one sequence: register the Access file with
''' ConClass.CreateAccessConnection, open a ConClass on it, check it, begin a transaction, and exit
''' quietly if any of those steps fails.
''' </summary>
Public Class Frm_AuditMaster
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Chooses what Save does: False inserts a new AuditMas row, True updates the row whose AuditID
    ''' is in auditId. Only the list double-click sets it True, and btn_save_Click sets it back to
    ''' False after a successful update.
    ''' </summary>
    Public update_status As Boolean = False
    ''' <summary>
    ''' AuditID of the record last loaded by double-clicking the list; UpdateAuditData writes to
    ''' that row and links the company to it.
    ''' </summary>
    Public auditId As Integer
    ''' <summary>
    ''' Outcome flag written by SaveAuditData and read by btn_save_Click to decide whether to clear
    ''' the form; it is reset to False at the start of every save.
    ''' </summary>
    Public result As Boolean = False
    ''' <summary>
    ''' Per-company database file name, filled in the Load handler; for example a Global_CompId of 5
    ''' gives "Comp5.mdb". BindCountry and Bindstate read it, so it must be set before they run.
    ''' </summary>
    Dim DBName As String = ""
    Dim obj_AuditMaster As Frm_AuditMaster
    Public Sub SendOption()
        Dim obj_Resize As New FormResizer.FormResizer
        obj_Resize.ResizeForm(Me, 650, 960)
        ''For resize form
    End Sub
    Private Sub Frm_AuditMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing here releases the form's controls as it closes, so a closed instance cannot be
        ' shown again and callers need a new Frm_AuditMaster each time.
        Me.Dispose(True)
    End Sub
    Private Sub Frm_AuditMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Must come before BindCountry, which opens the database named by DBName.
        DBName = "Comp" & Global_CompId & ".mdb"
        ' Filling the country list first means the country text that LoadCompAuditData writes next
        ' has matching entries to select from; BindCountry also selects index 100, which raises
        ' the country change handler and loads the state list.
        BindCountry()
        ' Shows the auditor already linked to this company, then FillListViewNew lists all
        ' auditors. update_status stays False here, so saving straight away takes the insert path
        ' even when a record was loaded.
        LoadCompAuditData()
        FillListViewNew()
    End Sub
    ''' <summary>
    ''' To get the audit data linked to the company
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCompAuditData()
        Dim strdatabasename As String = "WCORG.mdb"
        ' Registers WCORG.mdb with ConClass before the instance below is created on the same file
        ' name.
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", strdatabasename)
        Dim con As New ConClass(strdatabasename)
        Try

            con.Open()
            If Not con.IsConnectionExist Then Exit Sub
            If Not con.Open() Then Exit Sub
            If Not con.BeginTransaction() Then Exit Sub
            Dim cmd As New OleDbCommand
            Dim ds As New DataSet

            ' Left join from AuditLinking to AuditMas for this company only; compid is
            ' concatenated into the SQL text, so Global_CompId must be numeric. If no link exists
            ' the query returns no rows and the fields stay as they are.
            cmd.CommandText = "select A.*,B.* from  AuditLinking A left join AuditMas B on A.Auditid=B.AuditID where compid=" & Global_CompId & " "
            ds = con.GetDataSet(cmd)
            'add address data
            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first row is used; if several links exist for the company, the others
                ' are ignored.
                txt_Name.Text = ds.Tables(0).Rows(0).Item("AuditFirm").ToString()
                txt_report.Text = ds.Tables(0).Rows(0).Item("AuditorReportName").ToString()
                txt_AddLine1.Text = ds.Tables(0).Rows(0).Item("AddLine1").ToString()
                txt_AddLine2.Text = ds.Tables(0).Rows(0).Item("AddLine2").ToString()
                txt_City.Text = ds.Tables(0).Rows(0).Item("City").ToString()
                txt_PinCode.Text = ds.Tables(0).Rows(0).Item("PIN").ToString()
                cmb_state.Text = ds.Tables(0).Rows(0).Item("StateName").ToString()
                cmb_country.Text = ds.Tables(0).Rows(0).Item("CountryName").ToString()
                txt_Email.Text = ds.Tables(0).Rows(0).Item("Email").ToString()
                txt_Phone.Text = ds.Tables(0).Rows(0).Item("Phone").ToString()
                txt_membership.Text = ds.Tables(0).Rows(0).Item("MembershipNum").ToString()
                txt_account.Text = ds.Tables(0).Rows(0).Item("AccountNumber").ToString()

            End If
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        ' Any exception above is swallowed, so a failed read just leaves the fields blank or
        ' partly filled.
        Exit Sub

    End Sub


    ''' <summary>
    ''' Insert or update record
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        ' validation shows its own message and moves focus to the first bad field, so nothing is
        ' saved or refreshed when it fails.
        If validation() Then

            If update_status = False Then

                SaveAuditData()
                ' The form is only cleared when the insert committed; on failure the typed values
                ' remain for another try.
                If result = True Then
                    FormClear(Me, False, "", "", "", "", "", "", "", "")
                    ' After FormClear the state combo is set back to this default state name.
                    cmb_state.Text = "DELHI"
                End If

            ElseIf update_status = True Then
                ' The success message is shown only when UpdateAuditData committed, and leaving
                ' update mode makes the next Save insert again.
                If UpdateAuditData() Then
                    MsgBox("Data Updated Successfully")
                    update_status = False
                Else
                    MsgBox("Data Not Updated")
                End If
            End If

            ' Reloads the list so the new or changed row appears; rows already on screen are
            ' cleared first.
            FillListViewNew()

        End If
    End Sub
    ''Insert data
    Private Function SaveAuditData() As Boolean
        ' Reset first so an early Exit Function, for example on a failed open, leaves
        ' btn_save_Click seeing False.
        result = False
        Dim MasterDB As String
        MasterDB = "WCORG.mdb"
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", MasterDB)
        Dim con As New ConClass(MasterDB)
        Try
            Try
                con.Open()

                If Not con.IsConnectionExist Then Exit Function
                If Not con.Open() Then Exit Function
                If Not con.BeginTransaction() Then Exit Function
                Dim cmd As New OleDbCommand
                Dim ds As New DataSet
                ' Counts this company's links: zero means a new AuditMas row plus a new link,
                ' anything else means a new AuditMas row and the existing link moved to it.
                cmd.CommandText = "select count(*) as AuditLinking  from AuditLinking where compid=" & Global_CompId & " "
                ds = con.GetDataSet(cmd)
                'if not exists in AuditLinking table
                If ds.Tables(0).Rows(0).Item("AuditLinking") = 0 Then
                    Dim cmdGetID As New OleDbCommand
                    Dim cmd1 As New OleDbCommand
                    ' Next id is the largest ID in AuditMas plus one, or 1 when the table is empty
                    ' because isnull(max(ID)) then yields 0; with a maximum of 7 the new AuditID
                    ' is 8. Two saves running at the same moment could read the same maximum.
                    cmdGetID.CommandText = "select iif(isnull(max(ID)),0,max(ID)) + 1 as Auditid from AuditMas"
                    Dim dsID As New DataSet
                    dsID = con.GetDataSet(cmdGetID)
                    If dsID.Tables(0).Rows.Count > 0 Then
                        Dim audid As Integer = dsID.Tables(0).Rows(0).Item("Auditid")
                        ' OLE DB binds parameters by position rather than by name, so the
                        ' AddParameter calls below must follow the order of the placeholders in
                        ' this statement.
                        cmd1.CommandText = "INSERT INTO AuditMas(AuditID,AuditFirm,AuditorReportName,AddLine1,AddLine2,City,StateCode,StateName,CountryCode,CountryName,PIN,Email,Phone,MembershipNum,AccountNumber) values(@AuditID,@AuditFirm,@AuditorReportName,@AddLine1,@AddLine2,@City,@StateCode,@StateName,@CountryCode,@CountryName,@PIN,@Email,@Phone,@MembershipNum,@AccountNumber)"
                        cmd1.CommandTimeout = 120
                        cmd1.CommandType = CommandType.Text
                        con.AddParameter(cmd1, "AuditID", audid, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AuditFirm", txt_Name.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AuditorReportName", txt_report.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AddLine1", txt_AddLine1.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AddLine2", txt_AddLine2.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "City", txt_City.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        ' Only for INDIA does the state come from the loaded list: ItemData runs
                        ' parallel to Items, so ItemData(SelectedIndex) holds the statecode of the
                        ' chosen state.
                        If cmb_country.Text = "INDIA" Then
                            con.AddParameter(cmd1, "StateCode", cmb_state.ItemData(cmb_state.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                        Else
                            ' For any other country the state is free text and a fixed code of 111
                            ' is stored with the typed name.
                            con.AddParameter(cmd1, "StateCode", 111, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        End If
                        con.AddParameter(cmd1, "StateName", cmb_state.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "CountryCode", cmb_country.ItemData(cmb_country.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd1, "CountryName", cmb_country.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "PIN", txt_PinCode.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "Email", txt_Email.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "Phone", txt_Phone.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "MembershipNum", txt_membership.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AccountNumber", txt_account.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)

                        Dim cmd2 As New OleDbCommand
                        ' Links the new AuditID to the current company; both inserts share the one
                        ' transaction, so either both stay or both are rolled back.
                        cmd2.CommandText = "insert into AuditLinking(AuditID,compID)values(@AuditID,@compID)"
                        con.AddParameter(cmd2, "AuditID", audid, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd2, "compID", Global_CompId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        ' VB And does not short-circuit, so both statements always run; result
                        ' becomes True only when the AuditMas insert affected a row and the link
                        ' statement affected at least one.
                        If con.ExecuteNonQuery(cmd1) > 0 And con.ExecuteNonQuery(cmd2) Then
                            result = True
                        End If
                        If result = True Then
                            ' Commit makes both rows permanent; the rollback branch removes both
                            ' if either statement reported no rows.
                            con.Commit()
                            MsgBox("Data Inserted Successfully")
                        Else
                            con.RollBack()
                            MsgBox("Data Not Inserted ")
                        End If


                    End If
                Else
                    Dim cmdGetID As New OleDbCommand
                    Dim cmd1 As New OleDbCommand
                    ' Same id rule as the branch above: largest ID plus one, or 1 on an empty
                    ' table.
                    cmdGetID.CommandText = "select iif(isnull(max(ID)),0,max(ID)) + 1 as Auditid from AuditMas"
                    Dim dsID As New DataSet
                    dsID = con.GetDataSet(cmdGetID)
                    If dsID.Tables(0).Rows.Count > 0 Then
                        Dim audid As Integer = dsID.Tables(0).Rows(0).Item("Auditid")
                        cmd1.CommandText = "INSERT INTO AuditMas(AuditID,AuditFirm,AuditorReportName,AddLine1,AddLine2,City,StateCode,StateName,CountryCode,CountryName,PIN,Email,Phone,MembershipNum,AccountNumber) values(@AuditID,@AuditFirm,@AuditorReportName,@AddLine1,@AddLine2,@City,@StateCode,@StateName,@CountryCode,@CountryName,@PIN,@Email,@Phone,@MembershipNum,@AccountNumber)"
                        cmd1.CommandTimeout = 120
                        cmd1.CommandType = CommandType.Text
                        con.AddParameter(cmd1, "AuditID", audid, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AuditFirm", txt_Name.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AuditorReportName", txt_report.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AddLine1", txt_AddLine1.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AddLine2", txt_AddLine2.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "City", txt_City.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        If cmb_country.Text = "INDIA" Then
                            con.AddParameter(cmd1, "StateCode", cmb_state.ItemData(cmb_state.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                        Else
                            con.AddParameter(cmd1, "StateCode", 111, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        End If
                        con.AddParameter(cmd1, "StateName", cmb_state.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "CountryCode", cmb_country.ItemData(cmb_country.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd1, "CountryName", cmb_country.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "PIN", txt_PinCode.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "Email", txt_Email.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "Phone", txt_Phone.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "MembershipNum", txt_membership.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                        con.AddParameter(cmd1, "AccountNumber", txt_account.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)

                        Dim cmd2 As New OleDbCommand
                        ' The company's existing link is repointed to the new AuditID; the auditor
                        ' row it pointed to before stays in AuditMas and therefore still appears
                        ' in the list.
                        cmd2.CommandText = "update AuditLinking set AuditID=@AuditID  where compID=@compID "
                        con.AddParameter(cmd2, "AuditID", audid, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmd2, "compID", Global_CompId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        If con.ExecuteNonQuery(cmd1) > 0 And con.ExecuteNonQuery(cmd2) Then
                            result = True
                        End If
                        If result = True Then
                            con.Commit()

                        Else
                            con.RollBack()
                            MsgBox("Data Not Inserted ")
                        End If


                    End If
                    MsgBox("Company  Linking Updated Successfully")

                End If
            Catch ex As Exception
                ' Any exception, for instance ItemData(-1) when no state or country is selected,
                ' rolls back both statements and leaves result False.
                con.RollBack()
                MsgBox("Data Not Inserted ")
            End Try

        Finally
            ' Runs on every path, including the early Exit Function after a failed open or
            ' BeginTransaction.
            con.Close()
        End Try

    End Function
    ''Update data
    Private Function UpdateAuditData() As Boolean

        ' This local hides the form field of the same name, so the form's result flag is not
        ' changed by an update.
        Dim result As Boolean = False
        Dim MasterDB As String
        MasterDB = "WCORG.mdb"
        ' Unlike the other methods it does not call ConClass.CreateAccessConnection; by the time
        ' Save reaches it, the Load handler has already made that call for WCORG.mdb.
        Dim con As New ConClass(MasterDB)
        Try
            Try
                con.Open()

                If Not con.IsConnectionExist Then Exit Function
                If Not con.Open() Then Exit Function
                If Not con.BeginTransaction() Then Exit Function
                Dim cmd As New OleDbCommand
                Dim ds As New DataSet
                cmd.CommandText = "select count(*) as AuditLinking  from AuditLinking where compid=" & Global_CompId & " "
                ds = con.GetDataSet(cmd)
                Dim cmd1 As New OleDbCommand
                ' In both branches below, the AuditMas fields are overwritten for the row selected by
                ' double-click.
                cmd1.CommandText = "update AuditMas set AuditFirm=@AuditFirm,AuditorReportName=@AuditorReportName,AddLine1=@AddLine1,AddLine2=@AddLine2,City=@City,StateCode=@StateCode,StateName=@StateName,CountryCode=@CountryCode,CountryName=@CountryName,PIN=@PIN,Email=@Email,Phone=@Phone,MembershipNum=@MembershipNum,AccountNumber=@AccountNumber where AuditID=@id"
                cmd1.CommandTimeout = 120
                cmd1.CommandType = CommandType.Text
                con.AddParameter(cmd1, "AuditFirm", txt_Name.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "AuditorReportName", txt_report.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "AddLine1", txt_AddLine1.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "AddLine2", txt_AddLine2.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "City", txt_City.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                If cmb_country.Text = "INDIA" Then
                    con.AddParameter(cmd1, "StateCode", cmb_state.ItemData(cmb_state.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                Else
                    con.AddParameter(cmd1, "StateCode", 111, OleDb.OleDbType.Integer, ParameterDirection.Input)
                End If
                con.AddParameter(cmd1, "StateName", cmb_state.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "CountryCode", cmb_country.ItemData(cmb_country.SelectedIndex), OleDb.OleDbType.Integer, ParameterDirection.Input)
                con.AddParameter(cmd1, "CountryName", cmb_country.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "PIN", txt_PinCode.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "Email", txt_Email.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "Phone", txt_Phone.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "MembershipNum", txt_membership.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                con.AddParameter(cmd1, "AccountNumber", txt_account.Text.Trim, OleDb.OleDbType.VarChar, ParameterDirection.Input)
                ' Added last because parameters bind by position, so this value fills the @id
                ' placeholder at the end of the WHERE clause.
                con.AddParameter(cmd1, "AuditID", auditId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                ' With no link yet, the edited field values are written to the double-clicked
                ' auditId and a link from this company to that row is added.
                If ds.Tables(0).Rows(0).Item("AuditLinking") = 0 Then

                    Dim cmdInsrt As New OleDbCommand


                    Try
                        cmdInsrt.CommandText = "insert into AuditLinking(AuditID,compID)values(@AuditID,@compID)"
                        con.AddParameter(cmdInsrt, "AuditID", auditId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        con.AddParameter(cmdInsrt, "compID", Global_CompId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                        If con.ExecuteNonQuery(cmd1) > 0 And con.ExecuteNonQuery(cmdInsrt) Then
                            result = True
                        End If
                        If result = True Then
                            con.Commit()
                        Else
                            con.RollBack()
                        End If
                    Catch ex As Exception
                        con.RollBack()
                    End Try

                Else
                    ' With a link already, the company's link is pointed at that same row.
                    Dim cmd2 As New OleDbCommand
                    cmd2.CommandText = "update AuditLinking set AuditID=@AuditID  where compID=@compID "
                    con.AddParameter(cmd2, "AuditID", auditId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                    con.AddParameter(cmd2, "compID", Global_CompId, OleDb.OleDbType.Integer, ParameterDirection.Input)
                    ' As in SaveAuditData, both statements run because And does not short-circuit,
                    ' and the commit happens only when each affected at least one row.
                    If con.ExecuteNonQuery(cmd1) > 0 And con.ExecuteNonQuery(cmd2) Then
                        result = True
                    End If
                    If result = True Then
                        con.Commit()

                    Else
                        con.RollBack()
                    End If

                End If

            Catch ex As Exception
                con.RollBack()
            End Try

        Finally
            con.Close()
        End Try
        Return result

    End Function
    ''close form
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
    'Country and state binding

    Private Sub BindCountry()
        Dim cmd As New OleDbCommand
        Dim result As Boolean = False
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", DBName)
        Dim con As New ConClass(DBName)
        Try

            con.Open()
            If Not con.IsConnectionExist Then Exit Sub
            If Not con.Open() Then Exit Sub
            If Not con.BeginTransaction() Then Exit Sub

            ' Reads the countries from the company database, sorted by name, so list positions
            ' follow alphabetical order.
            cmd.CommandText = "Select * from Countrymas order by countryname"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            Dim ds As New DataSet
            ds = con.GetDataSet(cmd)
            cmb_country.Items.Clear()
            ' Items and ItemData are cleared together because the save code reads ItemData at the
            ' same index as the selected item.
            cmb_country.ItemData.Clear()
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                cmb_country.Items.Add(ds.Tables(0).Rows(i).Item("countryname"))
                cmb_country.ItemData.Add(ds.Tables(0).Rows(i).Item("countrycode"))
            Next
            ' Selecting index 100 raises cmb_country_SelectedIndexChanged1, which loads the state
            ' list. If the table holds fewer than 101 rows this assignment throws, the empty catch
            ' ignores it and no country is selected.
            cmb_country.SelectedIndex = 100
        Catch ex As Exception

        Finally
            con.Close()
        End Try
    End Sub
    Private Sub Bindstate()
        Dim cmd As New OleDbCommand
        Dim result As Boolean = False
        Dim i As Integer
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", DBName)
        Dim con As New ConClass(DBName)
        Try

            con.Open()
            If Not con.IsConnectionExist Then Exit Sub
            If Not con.Open() Then Exit Sub
            If Not con.BeginTransaction() Then Exit Sub

            cmd.CommandText = "Select * from statemas order by state"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            Dim ds As New DataSet
            ds = con.GetDataSet(cmd)

            ' The placeholder takes index 0 with code 0 so real states start at index 1;
            ' validation rejects the placeholder text. Items are appended, so the list has to be
            ' empty beforehand, which the country handler ensures by clearing it whenever another
            ' country is chosen.
            cmb_state.Items.Add("--Please Select--")
            cmb_state.ItemData.Add(0)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                cmb_state.Items.Add(ds.Tables(0).Rows(i).Item("state"))
                ' Keeps ItemData aligned index-for-index with Items so a state's code can be
                ' looked up from SelectedIndex.
                cmb_state.ItemData.Add(ds.Tables(0).Rows(i).Item("statecode"))
            Next

            ' Starts on the placeholder, forcing the user to choose a state before validation
            ' passes.
            cmb_state.SelectedIndex = 0

        Catch ex As Exception

        Finally
            con.Close()
        End Try
    End Sub
    'Listview
    ''Function->To populate or fill listview of details
    Private Sub FillListViewNew()
        Dim compDatabase As String
        compDatabase = "WCORG.mdb"
        Dim cmd As New OleDbCommand

        Dim result As Boolean = False
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", compDatabase)
        Dim con As New ConClass(compDatabase)
        Try

            con.Open()
            If Not con.IsConnectionExist Then Exit Sub
            If Not con.Open() Then Exit Sub
            If Not con.BeginTransaction() Then Exit Sub

            ' Lists every auditor not soft-deleted, across all companies and not only the one
            ' linked to this company; rows deleted with Alt+Delete keep Flag_Del=1 and disappear
            ' from here.
            cmd.CommandText = "Select * from AuditMas Where Flag_Del=0"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            Dim item As New ListViewItem
            Dim RowNo As Integer
            ' SrNo is a display counter starting at 1 and is unrelated to AuditID.
            RowNo = 1
            Dim ds As New DataSet
            ds = con.GetDataSet(cmd)
            lst_details.Items.Clear()
            If ds.Tables.Count > 0 Then

                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' Subitems must stay in this order to match the column headers; the
                    ' double-click and delete handlers read SubItems(1) as the AuditID, which sits
                    ' in a very narrow column.
                    item = lst_details.Items.Add(RowNo)
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("AuditID"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("AuditFirm"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("AuditorReportName"))
                    ' Both address lines share one column, joined by a single space.
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("AddLine1") & " " & ds.Tables(0).Rows(i).Item("AddLine2"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("StateName"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("CountryName"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("MembershipNum"))
                    item.SubItems.Add(ds.Tables(0).Rows(i).Item("AccountNumber"))
                    RowNo = RowNo + 1
                Next
            End If
        Catch ex As Exception
            ' Unlike the other loaders, a failure here is shown to the user in full rather than
            ' swallowed.
            MsgBox(ex.ToString)
        Finally
            con.Close()

        End Try
    End Sub

    Private Function validation() As Boolean
        ' Returns False unless every check passes; checks run top to bottom and stop at the first
        ' failure, which shows a message and focuses that field.
        validation = False
        Try
            ' Trim means a name of only spaces counts as empty.
            If Len(Trim(txt_Name.Text)) = 0 Then
                MsgBox("Insert AuditName", MsgBoxStyle.Information, "Validation")
                txt_Name.Focus()
                Exit Function
            ElseIf Len(Trim(txt_report.Text)) = 0 Then
                MsgBox("Insert AuditReport")
                txt_report.Focus()
                Exit Function
            ElseIf Len(Trim(txt_AddLine1.Text)) = 0 Then
                MsgBox("Insert AddressLine1", MsgBoxStyle.Information, "Validation")

                txt_AddLine1.Focus()
                Exit Function
            ElseIf Len(Trim(txt_City.Text)) = 0 Then
                MsgBox("Insert City", MsgBoxStyle.Information, "Validation")

                txt_City.Focus()
                Exit Function
            ElseIf Len(Trim(cmb_state.Text)) = 0 Then
                MsgBox("Insert State", MsgBoxStyle.Information, "Validation")

                cmb_state.Focus()

                Exit Function

            ElseIf cmb_state.Text = "--Please Select--" Then
                MsgBox("Please Select State", MsgBoxStyle.Information, "Validation")

                cmb_state.Focus()

                Exit Function


            ElseIf Len(Trim(cmb_country.Text)) = 0 Then
                MsgBox("Insert country", MsgBoxStyle.Information, "Validation")
                cmb_country.Focus()
                Exit Function
            ElseIf Len(Trim(txt_PinCode.Text)) = 0 Then
                MsgBox("Insert Pincode", MsgBoxStyle.Information, "Validation")
                txt_PinCode.Focus()
                Exit Function
            ElseIf Len(Trim(txt_PinCode.Text)) < 6 Then
                ' A PIN shorter than six characters is rejected; together with the box's
                ' six-character limit this requires exactly six.
                MsgBox("Insert Right Pincode", MsgBoxStyle.Information, "Validation")

                txt_PinCode.Focus()

                Exit Function
            ElseIf txt_Email.IsValidated = False Then

                ' The email and PAN checks rely on the IsValidated flag that WebTextBox maintains
                ' for its configured input type.
                MsgBox("Please Enter Valid EmailID", MsgBoxStyle.Information, "Validation")
                txt_Email.Focus()

                Exit Function

            ElseIf txt_membership.Text.Length <= 0 Then

                ' This check and the account check below test the raw Length without trimming.
                MsgBox("Please Enter Membership NO", MsgBoxStyle.Information, "Validation")
                txt_membership.Focus()

                Exit Function
            ElseIf txt_account.Text.Length <= 0 Then

                MsgBox("Please Enter Account NO", MsgBoxStyle.Information, "Validation")

                txt_account.Focus()

                Exit Function
            ElseIf txt_account.IsValidated = False Then
                MsgBox("PAN Number is Invalid", MsgBoxStyle.Information, "Validation")

                txt_account.Focus()
                Exit Function
            Else
                ' Reached only when no earlier branch exited; an exception in any check leaves the
                ' function returning False.
                validation = True
            End If
        Catch ex As Exception

        End Try
    End Function
    Private Sub lst_details_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_details.DoubleClick
        Dim cmd1 As New OleDbCommand
        Dim result As Boolean = False
        Dim strdatabasename As String
        strdatabasename = "WCORG.mdb"
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", strdatabasename)
        Dim con As New ConClass(strdatabasename)
        Try

            con.Open()
            If Not con.IsConnectionExist Then Exit Sub
            If Not con.Open() Then Exit Sub
            If Not con.BeginTransaction Then Exit Sub
            ' Takes the AuditID from the selected row's second column; with no selected row this
            ' throws, the catch ignores it and the Finally block simply reloads the list.
            auditId = lst_details.SelectedItems.Item(0).SubItems(1).Text
            cmd1.CommandText = "Select * from AuditMas where AuditID=" & auditId & ""
            cmd1.CommandTimeout = 120
            cmd1.CommandType = CommandType.Text
            Dim item1 As New ListViewItem
            Dim ds As New DataSet
            ds = con.GetDataSet(cmd1)
            ' The list is emptied here and rebuilt by FillListViewNew in the Finally block, so the
            ' selection is lost after loading.
            lst_details.Items.Clear()
            If ds.Tables(0).Rows.Count > 0 Then
                txt_Name.Text = ds.Tables(0).Rows(0).Item("AuditFirm").ToString()
                txt_report.Text = ds.Tables(0).Rows(0).Item("AuditorReportName").ToString()
                txt_AddLine1.Text = ds.Tables(0).Rows(0).Item("AddLine1").ToString()
                txt_AddLine2.Text = ds.Tables(0).Rows(0).Item("AddLine2").ToString()
                txt_City.Text = ds.Tables(0).Rows(0).Item("City").ToString()
                cmb_state.Text = ds.Tables(0).Rows(0).Item("StateName").ToString()
                cmb_country.Text = ds.Tables(0).Rows(0).Item("CountryName").ToString()
                txt_Phone.Text = ds.Tables(0).Rows(0).Item("Phone").ToString()
                txt_PinCode.Text = ds.Tables(0).Rows(0).Item("PIN").ToString()
                txt_membership.Text = ds.Tables(0).Rows(0).Item("MembershipNum").ToString()
                txt_account.Text = ds.Tables(0).Rows(0).Item("AccountNumber").ToString()
                txt_Email.Text = ds.Tables(0).Rows(0).Item("Email").ToString()

                ' From now on Save updates this auditId instead of inserting, until an update
                ' completes.
                update_status = True
            End If

        Catch ex As Exception
        Finally
            con.Close()
            ' Runs after the connection is closed, whether or not the lookup succeeded, so the
            ' list is always repopulated.
            FillListViewNew()

        End Try

    End Sub

    Private Sub cmb_country_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmb_country.SelectedIndex = 100 Then
            Bindstate()
        Else
            cmb_state.ItemData.Clear()
            cmb_state.Items.Clear()

        End If

    End Sub

    Private Sub btn_clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormClear(Me, False, "", "", "", "", "", "", "", "")
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lst_details_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_details.DoubleClick

    End Sub


    Private Sub cmb_country_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_country.SelectedIndexChanged
        ' Index 100 is the only country with a fixed state list; choosing it loads the states and
        ' makes the combo list-only, so the saved state code always comes from ItemData.
        If cmb_country.SelectedIndex = 100 Then
            Bindstate()
            cmb_state.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            ' For any other country the lists are emptied and the combo accepts typed text, which
            ' the save code stores together with the fixed code 111.
            cmb_state.ItemData.Clear()
            cmb_state.Items.Clear()
            cmb_state.Text = ""
            cmb_state.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub

    Private Sub Frm_AuditMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on for this form, so Escape closes it whichever control has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub lst_details_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lst_details.KeyDown
        Dim DatabaseName As String = "WCORG.mdb"
        Try

            ' Delete only reacts to Alt+Delete, the combination the on-screen hint tells users to
            ' press.
            If e.Alt And e.KeyCode = Keys.Delete Then

                Dim delID As Integer = 0
                ' Val gives 0 for non-numeric text; with no selected row the Item(0) lookup throws
                ' and the empty catch ignores it.
                delID = Val(lst_details.SelectedItems.Item(0).SubItems(1).Text)
                Dim Mymsgbox As DialogResult
                ' Nothing is changed unless the user answers Yes.
                Mymsgbox = MessageBox.Show("Are you sure want to Delete Record", "WEB-E-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If Mymsgbox = Windows.Forms.DialogResult.Yes Then
                    Delete_AudtitMas(delID, DatabaseName)
                    FillListViewNew()
                ElseIf Mymsgbox = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub Delete_AudtitMas(ByVal Delid As Integer, ByVal DatabaseName As String)
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", DatabaseName)
        Dim Con As New ConClass(DatabaseName)
        Try

            Dim rowaffected As Integer

            Con.Open()
            If Not Con.IsConnectionExist Then Exit Sub
            If Not Con.Open() Then Exit Sub
            If Not Con.BeginTransaction() Then Exit Sub

            Dim Cmd As New OleDbCommand
            ' A soft delete: the row stays in AuditMas with Flag_Del=1, so it is hidden from the
            ' list, while any AuditLinking row pointing at it is left unchanged.
            Cmd.CommandText = "UPDATE AuditMas SET Flag_Del=1 WHERE AuditMas.AuditID=" & Delid

            Cmd.CommandType = CommandType.Text
            rowaffected = Con.ExecuteNonQuery(Cmd)
            ' Commits before the count is checked, so a change affecting zero rows is committed
            ' too and only reported as a failure.
            Con.Commit()
            ' Success is reported only when exactly one row was flagged.
            If rowaffected = 1 Then
                MessageBox.Show("Selected Record Deleted", "WEB-E-XBRL", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Record Deletion Failed", "WEB-E-XBRL", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Con.RollBack()
        Finally
            Con.Close()
        End Try

    End Sub
End Class
