Partial Public Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

    '####################  14/10/2008 for state data ############
    Private Sub Bindstate()
        ' Fills cmb_state with a placeholder entry and then every StateMas row sorted by name; the
        ' country handler calls this only when the country at position 101 is chosen.
        Dim CMD As New OleDb.OleDbCommand
        Dim SQLStr As String
        Dim i As Integer
        Dim Flag As Boolean = False

        ' The connection is registered under DBName before the ConClass instance is built with
        ' that same name.
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<access-db-password>", DBName)

        Dim DBCon As New ConClass(DBName)
        Try
            DBCon.Open()
            ' If the connection is missing or will not open, the method leaves with the list
            ' unchanged; the Finally block still runs Close.
            If (DBCon.IsConnectionExist = False) Then
                Exit Sub
            End If
            If DBCon.Open() = False Then
                Exit Sub
            End If
            ' A failed BeginTransaction also aborts before any statement runs.
            If DBCon.BeginTransaction() = False Then
                Exit Sub
            End If
            ' The row with Id 35 is renamed before the select runs, so the freshly read list
            ' already carries the new spelling and sorts it in its alphabetical place.
            SQLStr = "Update StateMas Set State = 'UTTARAKHAND' where Id = 35"
            CMD.CommandText = SQLStr
            CMD.CommandTimeout = 120
            CMD.CommandType = CommandType.Text
            DBCon.ExecuteNonQuery(CMD)

            CMD = New OleDb.OleDbCommand
            SQLStr = "Select * from statemas Order by State"
            CMD.CommandText = SQLStr
            CMD.CommandTimeout = 120
            CMD.CommandType = CommandType.Text


            Dim oDs As New DataSet
            oDs = DBCon.GetDataSet(CMD)
            ' The placeholder takes index 0 with code 0, so index 0 means no choice; validation
            ' rejects this exact text.
            cmb_state.Items.Add("--Please Select--")
            cmb_state.ItemData.Add(0)
            ' Row i lands at index i+1 because of the placeholder; for example, 36 state rows give
            ' 37 entries, and row 0 sits at index 1.
            For i = 0 To oDs.Tables(0).Rows.Count - 1
                cmb_state.Items.Add(oDs.Tables(0).Rows(i).Item("state"))
                cmb_state.ItemData.Add(oDs.Tables(0).Rows(i).Item("statecode"))
            Next i
            cmb_state.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DBCon.Close()
        End Try
    End Sub

    Private Sub LoadcomData()
        ' Loads the company's own database and copies its single company record and user login
        ' into every field on the form.
        Dim StrComp As String
        Dim CMD As New OleDb.OleDbCommand
        ' For example, a Global_CompId of 7 gives the database file Comp7.mdb.
        StrComp = "Comp" & Global_CompId & ".mdb"

        Dim Flag As Boolean = False

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<access-db-password>", StrComp)

        Dim DBCon As New ConClass(StrComp)
        Try
            DBCon.Open()
            If (DBCon.IsConnectionExist = False) Then
                Exit Sub
            End If
            If DBCon.Open() = False Then
                Exit Sub
            End If
            If DBCon.BeginTransaction() = False Then
                Exit Sub
            End If
            ' The query has no join condition, so every CompanyMas row is paired with every Users
            ' row; only row 0 is read, which is the single pair when each table holds one row.
            CMD.CommandText = "Select A.*,B.* from CompanyMas A, Users B"
            CMD.CommandTimeout = 120
            CMD.CommandType = CommandType.Text
            Dim DTs As New DataSet
            DTs = DBCon.GetDataSet(CMD)
            ' If the query returns no rows, Rows(0) throws, the Catch reports it, and every
            ' field keeps its previous text.
            txt_Name.Text = DTs.Tables(0).Rows(0).Item("CompanyName").ToString
            txt_CIN.Text = DTs.Tables(0).Rows(0).Item("CIN").ToString
            txt_AddLine1.Text = DTs.Tables(0).Rows(0).Item("AddLine1").ToString
            txt_AddLine2.Text = DTs.Tables(0).Rows(0).Item("AddLine2").ToString
            txt_City.Text = DTs.Tables(0).Rows(0).Item("City").ToString
            txt_District.Text = DTs.Tables(0).Rows(0).Item("District").ToString
            txt_PrefNominal.Text = DTs.Tables(0).Rows(0).Item("PsNominalValue").ToString
            cmb_country.Text = DTs.Tables(0).Rows(0).Item("Country").ToString
            cmb_state.Text = DTs.Tables(0).Rows(0).Item("State").ToString
            txt_PinCode.Text = DTs.Tables(0).Rows(0).Item("PIN").ToString
            txt_Login.Text = DTs.Tables(0).Rows(0).Item("UserName").ToString
            txt_Password.Text = DTs.Tables(0).Rows(0).Item("UserPassword").ToString
            ' The stored password is put into the confirm box as well, so the match check in
            ' validation passes when the password is left unchanged.
            txt_Confirm.Text = DTs.Tables(0).Rows(0).Item("UserPassword").ToString
            txt_CompanyPAN.Text = DTs.Tables(0).Rows(0).Item("CompanyPAN").ToString
            cmb_NatureOfReport.Text = DTs.Tables(0).Rows(0).Item("NatureOfReport").ToString
            cmb_TypeOfBalanceSheet.Text = DTs.Tables(0).Rows(0).Item("TypeOfBalanceSheet").ToString
            cmb_TypeOfIncomeStatement.Text = DTs.Tables(0).Rows(0).Item("TypeOfIncomeStatement").ToString
            cmb_TypeOfCashFlow.Text = DTs.Tables(0).Rows(0).Item("TypeOfCashFlow").ToString
            ' A CompType of 1 selects index 1 and any other value selects index 2; index 0 is what
            ' the prefill resets to when a CIN is not found.
            If (DTs.Tables(0).Rows(0).Item("CompType") = 1) Then
                cmb_comptype.SelectedIndex = 1
            Else
                cmb_comptype.SelectedIndex = 2
            End If

            If (DTs.Tables(0).Rows(0).Item("SubsidiaryAvail") = 1) Then
                che_SubsidiaryAvail.Checked = True
            Else
                che_SubsidiaryAvail.Checked = False
            End If

            ' A value of 0 means No, and any other value means Yes. The Yes handler is then called
            ' by hand with Nothing arguments, because setting Checked in code does not raise
            ' Click.
            If (DTs.Tables(0).Rows(0).Item("HoldingCompany") = 0) Then
                rbtn_holdingno.Checked = True
            Else
                rbn_holdingyes.Checked = True
                rbn_holdingyes_Click(Nothing, Nothing)

            End If


            If (DTs.Tables(0).Rows(0).Item("RelatedParty") = 0) Then
                rbtn_RPno.Checked = True
            Else
                rbtn_RPyes.Checked = True
                rbtn_RPyes_Click(Nothing, Nothing)
            End If


            If (DTs.Tables(0).Rows(0).Item("SubsidiaryCompany") = 0) Then
                rbtn_SCno.Checked = True
            Else
                rbtn_SCyes.Checked = True
                rbtn_SCyes_Click(Nothing, Nothing)
            End If
            ' Only a stored 1 shows "Yes"; every other value shows "No".
            If (DTs.Tables(0).Rows(0).Item("CompanyListed") = 1) Then
                cmb_listedcom.Text = "Yes"
            Else
                cmb_listedcom.Text = "No"
            End If
            ' The field is read under its table-qualified name. NullCheckString turns the value
            ' into text, so only "1" (after trimming) ticks the box.
            If (NullCheckString(DTs.Tables(0).Rows(0).Item("A.Flag_C1")).Trim = "1") Then
                Chk_YrOfOp.Checked = True
            Else
                Chk_YrOfOp.Checked = False
            End If


        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            DBCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the shared organisation table in WCORG.mdb for the current company and copies its
    ''' companyname into the display name box.
    ''' </summary>
    Private Sub loaddisplayname()
        Try
            Dim dt As New DataTable
            Dim As1 As New OleDb.OleDbConnection(ConnSTR + "WCORG.mdb")
            As1.Open()
            ' Global_CompId is concatenated into the SQL as a bare number, so the filter matches a
            ' numeric companyid column.
            Dim adp As New OleDb.OleDbDataAdapter("Select * from organisation where companyid=" & Global_CompId, As1)
            adp.Fill(dt)
            As1.Close()
            ' With no matching row, Rows(0) throws and the empty Catch leaves the box unchanged.
            txt_displayname.Text = dt.Rows(0).Item("companyname").ToString
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btn_prefill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Find tabindex of tab page on which contorl is available
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <returns>integer value</returns>
    ''' <remarks>This function is used to Fint tab index of tabpage  on which contorl is available</remarks>
    Private Function Findtabindex(ByVal ctl As Object) As Integer
        ' Reads TabIndex through late binding from the control's grandparent container; a control
        ' with fewer than two parent levels throws to the caller, because this function has no
        ' handler.
        Dim tab As Integer = ctl.Parent.Parent.TabIndex
        Return tab
    End Function
    ''' <summary>
    ''' Gives boolean value of controls with conditions
    ''' </summary>
    ''' <returns>true or false on condition</returns>
    ''' <remarks>This function Gives boolean value of controls with conditions</remarks>
    Private Function validation() As Boolean
        ' Checks run in a fixed order and stop at the first failure. Each failure shows a message,
        ' selects the first tab and focuses the field; the result is True only when every check
        ' passes, and it stays False if an exception occurs.
        validation = False
        Try
            If (Len(Trim(txt_displayname.Text)) = 0) Then
                MsgBox("Display Name is Mandetory", MsgBoxStyle.Information, "Validation")
                Me.TabControl1.SelectedIndex = 0
                txt_displayname.Focus()
                Exit Function
            End If
            If (Len(Trim(txt_Name.Text)) = 0) Then
                MsgBox("Company Name is Mandetory", MsgBoxStyle.Information, "Validation")
                Me.TabControl1.SelectedIndex = 0
                txt_Name.Focus()
                Exit Function
            End If
            If (Len(Trim(txt_Login.Text)) = 0) Then
                Me.TabControl1.SelectedIndex = 0
                txt_Login.Focus()
                MsgBox("Login Name is Mandetory", MsgBoxStyle.Information, "Validation")
                Exit Function
            End If
            If (Len(Trim(txt_Password.Text)) = 0) Then
                MsgBox("Password  is Mandetory", MsgBoxStyle.Information, "Validation")
                Me.TabControl1.SelectedIndex = 0
                txt_Password.Focus()
                Exit Function
            End If
            ' The comparison is exact: it is case-sensitive and does not trim, so "abc " and "abc"
            ' do not match.
            If (txt_Password.Text <> txt_Confirm.Text) Then
                MsgBox("Password Not Matched")
                Me.TabControl1.SelectedIndex = 0
                txt_Confirm.Focus()
                Exit Function
            End If

            ' PAN is optional and is checked only when the box has text. Length is taken before
            ' trimming, so "   " has length 3 and reaches IsPANValid as an empty string.
            If (txt_CompanyPAN.Text.Length > 0) Then
                If (IsPANValid(txt_CompanyPAN.Text.Trim) = False) Then
                    MessageBox.Show("Invalid PAN !", "Please Enter a Valid PAN !")
                    Exit Function
                End If
            End If

            ' The placeholder added by Bindstate counts as no state; the blank check that follows
            ' covers the free-text mode used for other countries.
            If (cmb_state.Text = "--Please Select--") Then
                MsgBox("Please Select State")
                Me.TabControl1.SelectedIndex = 0
                cmb_state.Focus()
                Exit Function
            End If
            If (Len(Trim(cmb_state.Text)) = 0) Then
                MsgBox("State Is Mandetory")
                Me.TabControl1.SelectedIndex = 0
                cmb_state.Focus()
                Exit Function
            End If
            validation = True
        Catch ex As Exception

        End Try
    End Function

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub getEquityshareTotal()

        Dim s1 As Double
        Dim s2 As Double

        Try
        Catch ex As Exception

        End Try
    End Sub
    'end code on 10thmay2008
    Private Sub getPrefrenceshareTotal()

        Dim s1 As Double
        Dim s2 As Double
        Try
            ' Convert.ToInt32 throws on empty or decimal text such as "10.5"; the empty Catch then
            ' leaves txt_PrefTotal holding its previous value.
            s1 = Convert.ToInt32(Me.txt_PrefNominal.Text)
            Me.txt_PrefTotal.Text = (s2 * s1).ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txt_EqNominal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getEquityshareTotal()
    End Sub

    Private Sub txt_PrefNominal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getPrefrenceshareTotal()
    End Sub
    'Code on 3-10-09
    'To check the existance of MaxNoOfCompany in Orgnization Master and return true if attempt to create is less than max no of company to create
    Private Function CheckIfCanCreate() As Boolean
        ' Counts every organisation row and enforces a cap only when MaxCompaniesAllowed is 5. For
        ' example, 4 rows return True, while 5 rows show the limit message and return False; any
        ' other allowance returns True.
        Try
            Dim dt As New DataTable
            Dim ad1 As New OleDb.OleDbConnection(ConnSTR + "WCORG.mdb")
            ad1.Open()
            Dim adp As New OleDb.OleDbDataAdapter("Select * from organisation", ad1)
            adp.Fill(dt)
            ad1.Close()
            If (XBRL.MaxCompaniesAllowed = 5) Then
                If (dt.Rows.Count < 5) Then
                    Return (True)
                Else
                    MessageBox.Show("In Corpporate-Lite version you can only create five companies." & vbCrLf & "For any further assistance contact Brasatia Galretec (P) Ltd.", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return (False)
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            ' A failure to read WCORG.mdb is treated as a refusal, so btn_Save_Click closes the
            ' form without saving.
            Return False
        End Try
    End Function
    ' Save button click event added on 20090512
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        ' The save flow runs in this order: validate, branch on GlobalComp_update (False means
        ' create, True means edit), reject a duplicate display name, then save and report using
        ' the result field.
        If validation() = False Then
            Exit Sub
        End If
        If GlobalComp_update = False Then
            If CheckIfCanCreate() Then

                ' Start for Comparision of Company Name
                Try

                    ' Single quotes are doubled for the DataTable.Select filter; for example,
                    ' O'Neil becomes 'O''Neil', and the filter text stays well formed.
                    If (DS_Comp.Tables(0).Select("CompanyName='" + txt_displayname.Text.Trim.Replace("'", "''") + "'").Length > 0) Then
                        MessageBox.Show("Company Display Name Already Exits", "QUATANO - Error", MessageBoxButtons.OK)
                        txt_displayname.Focus()
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
                ' End for Comparision of Company Name

                SaveCompanyData()
                ' On success, the cash-flow type is stored in mdl_TypeOfCashFlow, the form is
                ' cleared, lOGINflag is reset and the form closes; on failure it stays open with
                ' the entries intact.
                If result = True Then
                    mdl_TypeOfCashFlow = cmb_TypeOfCashFlow.Text.Trim
                    MessageBox.Show("Record Inserted Successfully", "QUATANO - Information", MessageBoxButtons.OK)
                    FormClear(Me)
                    lOGINflag = False
                    Me.Close()
                Else
                    MessageBox.Show("Fail To Insert Record", "QUATANO - Error", MessageBoxButtons.OK)
                End If
            Else
                ' When the company limit is reached or the check fails, the form closes without
                ' saving.
                Me.Close()
            End If
        Else
            ' Start for Comparision of Company Name
            Try

                ' The current name, Global_CompName, is excluded, so an edit that keeps the same
                ' display name finds 0 matches and is not reported as a duplicate.
                If (DS_Comp.Tables(0).Select("CompanyName='" + txt_displayname.Text.Trim.Replace("'", "''") + "'  and CompanyName<>'" & Global_CompName.Replace("'", "''") & "'").Length > 0) Then
                    MessageBox.Show("Company Display Name Already Exits", "QUATANO - Error", MessageBoxButtons.OK)
                    txt_displayname.Focus()
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            ' End for Comparision of Company Name


            UpdateCompanyData()
            ' After a successful update, the module-level cash-flow and nature values are
            ' refreshed and the main form rebuilds its tuples menu. A menu error is ignored, so
            ' the success message still shows; the form is cleared but stays open.
            If result = True Then
                mdl_TypeOfCashFlow = cmb_TypeOfCashFlow.Text.Trim
                mdl_natue = cmb_NatureOfReport.Text.Trim
                Try
                    obj_frm_main.RefreshTuplesMenu()
                Catch ex As Exception

                End Try

                MessageBox.Show("Record Updated Successfully", "QUATANO - Information", MessageBoxButtons.OK)
                FormClear(Me)
            Else
                MessageBox.Show("Fail To Update Record", "QUATANO - Error", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    Private Sub btn_prefill_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prefill.Click
        ' Fetches the company's registry details by CIN through the web service and spreads them
        ' over the name, type, state and address fields.
        Dim objprefill As New mcaService.PrefillServiceService
        Dim pxyserver As String = ""
        Dim pxyport As Integer = 0
        Dim puserid As String = ""
        Dim ppasswd As String = ""
        getproxySetting(Application.StartupPath, pxyserver, pxyport, puserid, ppasswd)
        ' The proxy is used only when both a server and a positive port are configured; explicit
        ' credentials apply only when both the user and the password are non-empty, and otherwise
        ' the logged-on user's default credentials are used.
        If pxyserver.Length > 0 And pxyport > 0 Then
            Dim proxyobject As New System.Net.WebProxy("http://" & pxyserver & ":" & pxyport)
            If puserid <> "" And ppasswd <> "" Then
                Dim credentialObject As New System.Net.NetworkCredential(puserid, ppasswd)
                proxyobject.Credentials = credentialObject
            Else
                proxyobject.Credentials = System.Net.CredentialCache.DefaultCredentials
            End If

            objprefill.Proxy = proxyobject
        End If
        ' This setting is process-wide: every later HTTP request sends its body immediately
        ' instead of first waiting for a 100-Continue reply.
        System.Net.ServicePointManager.Expect100Continue = False
        obj_frm_wait = New frm_wait
        Try
            ' DoEvents lets the wait form paint before the blocking service call ties up the UI
            ' thread.
            obj_frm_wait.Show()
            Application.DoEvents()
            Dim Obj As mcaService.CompanyBlockReturnWithEmailDDto
            ' The CIN is sent in upper case whatever the user typed.
            Obj = objprefill.getCompanyDetailsNew(txt_CIN.Text.ToUpper)
            If (Obj.strCompanyName = "" And Obj.strCompanyAddressDetails = "") Then
                MsgBox("CIN Number Does Not Exist")
                cmb_comptype.SelectedIndex = 0
                txt_Name.Clear()
                txt_AddLine1.Clear()
            Else
                txt_Name.Text = Obj.strCompanyName.ToString
                cmb_state.Text = Obj.strState.ToString
                ' Only the code "PRIV" maps to Private Limited; any other code, including an empty
                ' one, maps to Public.
                If (Obj.strPublicOrPrivate = "PRIV") Then
                    cmb_comptype.Text = "Private Limited"
                Else
                    cmb_comptype.Text = "Public"
                End If
                Dim sarr() As String = Obj.strCompanyAddressDetails.Split(System.Convert.ToChar(&HA))

                Dim i As Integer
                For i = 0 To sarr.Length - 1

                    If i = 0 Then
                        txt_AddLine1.Text = sarr(i)
                    ElseIf i = 1 Then
                        txt_AddLine2.Text = sarr(i)
                    ElseIf i = 2 Then
                        txt_City.Text = sarr(i)

                    ElseIf i = 3 Then
                        cmb_state.Text = sarr(i).ToUpper
                    ElseIf i = 4 Then
                        cmb_country.Text = sarr(i).ToUpper
                    ElseIf i = 5 Then
                        txt_PinCode.Text = sarr(i)
                    End If
                Next
            End If

            ' The wait form is closed on both the success path and the exception path.
            obj_frm_wait.Close()


        Catch ex As Exception
            obj_frm_wait.Close()
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmb_country_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' LoadcomData calls this and the other Yes handlers with Nothing for both arguments, so their
    ''' bodies may only read control state.
    ''' </summary>
    Private Sub rbn_holdingyes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbn_holdingyes.Checked = True Then

        End If
    End Sub

    Private Sub rbtn_holdingno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtn_holdingno.Checked = True Then

        End If
    End Sub

    Private Sub rbtn_RPno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtn_RPno.Checked = True Then

        End If
    End Sub

    Private Sub rbtn_SCno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtn_SCno.Checked = True Then

        End If
    End Sub

    Private Sub rbtn_SCyes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtn_SCyes.Checked = True Then

        End If
    End Sub

    Private Sub rbtn_RPyes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rbtn_RPyes.Checked = True Then

        End If
    End Sub

    Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmb_country_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_country.SelectedIndexChanged
        ' Only the country at position 101 loads the state list and locks the box to list entries;
        ' any other country empties the list and allows a typed state.
        If cmb_country.SelectedIndex = 101 Then
            Bindstate()
            cmb_state.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            cmb_state.ItemData.Clear()
            cmb_state.Items.Clear()
            cmb_state.Text = ""
            cmb_state.DropDownStyle = ComboBoxStyle.DropDown
        End If

    End Sub

    Private Sub GradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GradientPanel1.Paint
    End Sub

    Private Sub Frm_CompanyMas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving or clearing it.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub rbtn_SCyes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txt_Name_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Name.Enter
        ' Only a blank name (whitespace counts as blank) is replaced with the display name, so a
        ' name the user has typed is never overwritten.
        If txt_Name.Text.Trim = "" Then
            txt_Name.Text = txt_displayname.Text

        End If
    End Sub
End Class
