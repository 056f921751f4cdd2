Partial Public Class Frm_DirectorMas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form and its child controls are released once the close has finished.
    ''' </summary>
    Private Sub Frm_DirectorMas_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Frm_DirectorMas_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' The steps run in order: DBName must be set before FillListViewNew reads from that database.
    ''' </summary>
    Private Sub Frm_DirectorMas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' One Access file per company, so for a Global_CompId of 5 the name becomes "Comp5.mdb".
        DBName = "Comp" & Global_CompId & ".mdb"
        Call BindCountry()
        ' Index 0 is the position that validation rejects for gender, so the form opens with no
        ' gender chosen.
        Me.cmb_Gender.SelectedIndex = 0
        Call BindDesignation()

        Call FillListViewNew()
        Call Fillstatecode()
        ' The custom format shows the birth date day-first, such as 07/03/1985.
        Me.Dtp_Dob.Format = DateTimePickerFormat.Custom
        Me.Dtp_Dob.CustomFormat = "dd/MM/yyyy"
    End Sub
    Private Sub Fillstatecode()
        statecode = New Hashtable
        statecode.Clear()
        statecode.Add("AN", "ANDAMAN AND NICOBAR ISLANDS")
        statecode.Add("AP", "ANDHRA PRADESH")
        statecode.Add("AR", "ARUNACHAL PRADESH")
        statecode.Add("AS", "ASSAM")
        statecode.Add("BR", "BIHAR")
        statecode.Add("CG", "CHANDIGARH")
        statecode.Add("DN", "DADRA & NAGAR HAVELI")
        statecode.Add("DD", "DAMAN & DIU")
        statecode.Add("DL", "DELHI")
        statecode.Add("GA", "GOA")
        statecode.Add("GJ", "GUJARAT")
        statecode.Add("HR", "HARYANA")
        statecode.Add("HP", "HIMACHAL PRADESH")
        statecode.Add("JK", "JAMMU & KASHMIR")
        statecode.Add("KA", "KARNATAKA")
        statecode.Add("KL", "KERALA")
        statecode.Add("LD", "LAKSHWADEEP")
        statecode.Add("MP", "MADHYA PRADESH")
        statecode.Add("MH", "MAHARASHTRA")
        statecode.Add("MN", "MANIPUR")
        statecode.Add("ML", "MEGHALAYA")
        statecode.Add("MZ", "MIZORAM")
        statecode.Add("NL", "NAGALAND")
        statecode.Add("OR", "ORISSA")
        statecode.Add("PY", "PONDICHERRY")
        statecode.Add("PB", "PUNJAB")
        statecode.Add("RJ", "RAJASTHAN")
        statecode.Add("SK", "SIKKIM")
        statecode.Add("TN", "TAMILNADU")
        statecode.Add("TR", "TRIPURA")
        statecode.Add("UP", "UTTAR PRADESH")
        statecode.Add("WB", "WEST BENGAL")
        statecode.Add("CH", "CHHATISHGARH")
        statecode.Add("UK", "UTTARANCHAL")
        statecode.Add("JH", "JHARKHAND")
    End Sub
    ''' <summary>
    ''' Reloads LstDetail from the database, giving one row per director with a running serial
    ''' number first, then ID, full name, PAN, birth date and the remaining fields in the query's
    ''' order.
    ''' </summary>
    Private Sub FillListViewNew()
        Dim COM As New OleDb.OleDbCommand
        Dim ErrorFlag As Boolean = False

        ' The same DBName is passed here and to the ConClass constructor, which ties the
        ' connection to this company's file.
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<db-password>", DBName)
        Dim CN As New ConClass(DBName)

        Try
            With CN
                CN.Open()

                ' Each early exit still runs the Finally block, because the exit happens inside
                ' the Try.
                If CN.IsConnectionExist = False Then Exit Sub
                If CN.Open = False Then
                    Exit Sub
                End If


                If CN.BeginTransaction = False Then Exit Sub


                ' The left join keeps directors whose designation code has no match in
                ' DesignationMas; only rows with Flag4 = 0 are listed.
                COM.CommandText = "Select A.ID,A.DOB, A.DIN,A.FName,A.MName,A.LName,A.AddLine1,A.AddLine2,A.City,A.State,A.Country,A.PINCode,A.Email,A.Phone,A.PAN,A.PassPortNo,A.DistrictName,A.Gender,B.Designation  from DirectorMas A Left join DesignationMas B on A.Designation=B.DesignationCode  Where A.Flag4=0"
                COM.CommandTimeout = 120
                COM.CommandType = CommandType.Text
                Dim lstDir As New ListViewItem
                ' Serial shown in the first column, counted from 1, so the third director listed
                ' shows 3 regardless of its ID.
                Dim i1 As Integer = 1
                Dim ds As New DataSet


                ds = CN.GetDataSet(COM)
                ' The list is cleared only after the query returns, so a failed query leaves the
                ' previous rows in place.
                Me.LstDetail.Items.Clear()
                If ds.Tables(0).Rows.Count > 0 Then
                    For I As Integer = 0 To ds.Tables(0).Rows.Count - 1

                        lstDir = LstDetail.Items.Add(i1)
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("ID") & "")
                        ' The three name parts are joined with single spaces, so an empty middle
                        ' name leaves a double space between the first and last names.
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("FName") & " " & ds.Tables(0).Rows(I)("MName") & " " & ds.Tables(0).Rows(I)("LName"))
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("PAN") & "")
                        ' DOB is stored as a number and converted to a date for display.
                        lstDir.SubItems.Add(WebControlCS.UtilHelper.NumberToDate(ds.Tables(0).Rows(I)("DOB")))
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("Gender") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("Designation") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("AddLine1") & " " & ds.Tables(0).Rows(I)("AddLine2"))
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("City") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("State") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("DistrictName") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("Country") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("PINCode") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("Email") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("Phone") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("PassPortNo") & "")
                        lstDir.SubItems.Add(ds.Tables(0).Rows(I)("DIN") & "")

                        i1 += 1
                    Next
                End If
            End With

        Catch ex As Exception
            ' Any failure ends the reload silently, and the list may be left partly filled.
            Exit Sub
        Finally
            ' Always runs, so the connection is closed on success, on an early exit and on an
            ' exception.
            Call CN.Close()

        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing happens unless validation passes; after any save or update attempt, the form returns
    ''' to insert mode, is cleared and the list is reloaded.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If validation() Then
            If Status = False Then
                Call SaveDirectorData()
                ' An empty branch is deliberate: no success or error message is shown when
                ' din_exist is True.
                If din_exist = True Then
                ElseIf result = True Then
                    Call MsgBox("Information Saved", MsgBoxStyle.Information, "Saving Info")
                    Call ClearFrm()
                Else
                    Call MsgBox("Some Error in Saving")
                End If

            ElseIf Status = True Then
                Call UpdateDirectorData()
                If din_exist = True Then
                    ' After an update rejected for its DIN, the button caption goes back to
                    ' "Save".
                    btnSave.Text = "Save"
                ElseIf result = True Then
                Else
                    Call MsgBox("Some Error in Updation")
                End If
            End If
            ' This runs whatever the outcome, so even a failed attempt clears the inputs and drops
            ' out of update mode.
            Status = False
            Call FormClear(Me, False)
            Call FillListViewNew()
        End If

    End Sub
    ''' <summary>
    ''' Resets the entry fields for a new director; the state combo is not touched here.
    ''' </summary>
    Private Sub ClearFrm()
        Me.txt_Name.Text = ""
        Me.txt_AddLine1.Text = ""
        Me.txt_AddLine2.Text = ""
        Me.txt_City.Text = ""
        Me.txt_Din.Text = ""
        Me.txt_District.Text = ""
        Me.txt_Email.Text = ""
        Me.txt_LName.Text = ""
        Me.txt_MName.Text = ""
        Me.txt_Pan.Text = ""
        Me.txt_Passport.Text = ""
        Me.txt_Phone.Text = ""
        Me.txt_PinCode.Text = ""
        ' Index 0 is the placeholder entry that validation refuses for both combos.
        Me.cmb_designation.SelectedIndex = 0
        Me.cmb_Gender.SelectedIndex = 0
        ' The birth date picker is reset to today's date.
        Me.Dtp_Dob.Text = Date.Now.Date
    End Sub
    ''' <summary>
    ''' Checks run in order; the first one that fails shows its message, moves focus to that control
    ''' and returns False, so only one problem is reported per click.
    ''' </summary>
    Private Function validation() As Boolean
        ' Set first so that an early exit or a caught exception returns False.
        validation = False
        Try


            ' DIN may be blank only when the designation text contains "company secretary" in any
            ' letter case; a designation of "Company Secretary" with no DIN passes this check.
            If Len(Trim(txt_Din.Text)) = 0 And cmb_designation.Text.ToLower.Contains("company secretary") = False Then
                Call MsgBox("DIN Number is Mandatory")
                Me.txt_Din.Focus()
                Exit Function

            ElseIf Len(Trim(txt_Name.Text)) = 0 Then
                Call MsgBox("First Name is Mandatory", MsgBoxStyle.Information, "Validation")
                Me.txt_Name.Focus()
                Exit Function

            ElseIf Me.cmb_Gender.SelectedIndex = 0 Then
                Call MsgBox("Please Select your Gender", MsgBoxStyle.Information, "Validation")
                Me.cmb_Gender.Focus()
                Exit Function

            ElseIf Me.cmb_designation.SelectedIndex = 0 Then
                Call MsgBox("Please Select Designation", MsgBoxStyle.Information, "Validation")
                Me.cmb_designation.Focus()
                Exit Function

            ElseIf Len(Trim(cmb_state.Text)) = 0 Then
                Call MsgBox("Insert State", MsgBoxStyle.Information, "Validation")
                Me.cmb_state.Focus()
                Exit Function

            ElseIf cmb_state.SelectedIndex = 0 Then
                Call MsgBox("Please Select State", MsgBoxStyle.Information, "Validation")
                Me.cmb_state.Focus()
                Exit Function

            ElseIf txt_Email.IsValidated = False Then
                Call MsgBox("Please Enter Valid EmailID", MsgBoxStyle.Information, "Validation")
                Me.txt_Email.Focus()
                Exit Function

            ElseIf txt_Pan.IsValidated = False And Me.txt_Pan.Text.Length > 0 Then
                Call MsgBox("PAN Number is Invalid", MsgBoxStyle.Information, "Validation")
                Me.txt_Pan.Focus()
                Exit Function

            Else
                validation = True

            End If
        Catch ex As Exception

        End Try
    End Function

End Class
