Imports System.Data.OleDb
Imports System
Imports System.Runtime.Remoting
Imports System.Security.Cryptography
Imports WebControlCS.UtilHelper
Partial Public Class Frm_DirectorMas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a new director in one transaction after checking that no row with flag4 = 0 already
    ''' has the trimmed DIN; every failure path ends in Exit Function, and the Finally block closes
    ''' the connection on each of them.
    ''' </summary>
    Private Function SaveDirectorData() As Boolean
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "YOUR_DB_PASSWORD", DBName)
        Dim myCon = New ConClass(DBName)
        Try
            result = False
            ' Before any control value is read, an entered "DL" is swapped for the entry at index
            ' 8 with text "DELHI", so the State text and the StateCode taken from the selected
            ' index below describe the same entry.
            If cmb_state.Text = "DL" Then
                cmb_state.SelectedIndex = 8
                cmb_state.Text = "DELHI"
            End If
            ' The first Open result is ignored; the connection is then checked and opened again,
            ' and the method stops quietly if either check fails or no transaction can be started.
            myCon.Open()
            If (myCon.IsConnectionExist = False) Then
                Exit Function
            End If
            If (myCon.Open() = False) Then
                Exit Function
            End If
            If (myCon.BeginTransaction = False) Then
                Exit Function
            End If

            Dim objDs As New DataSet
            Dim objdbCmd As New OleDbCommand
            ' Only rows with flag4 = 0 count as duplicates, so a DIN held only by rows with
            ' another flag4 value does not block the insert.
            objdbCmd.CommandText = "select count(*)as countDIN  from DirectorMas where DIN=@DIN and flag4=0"
            ' OleDb binds placeholders by position, not by name, so parameters must be added in
            ' the order their placeholders appear in the SQL.
            myCon.AddParameter(objdbCmd, "DIN", Me.txt_Din.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
            objDs = myCon.GetDataSet(objdbCmd)

            ' A zero count lets the insert go ahead; any other count sets din_exist and shows a
            ' message instead.
            If objDs.Tables.Count > 0 Then

                If objDs.Tables(0).Rows(0).Item("countDIN") = 0 Then


                    Dim objdbCmd1 As New OleDbCommand

                    ' The 22 parameters below follow this column list exactly, from DIN through
                    ' CountryCode, because of positional binding.
                    objdbCmd1.CommandText = "INSERT INTO DirectorMas(DIN,FName,MName,LName,Designation,AddLine1,AddLine2,Gender,City,State,DistrictName,Country,PINCode,Email,Phone,PAN,PassPortNo,DOB,CityCode,StateCode,DistrictCode,CountryCode) values(@DIN,@FName,@MName,@LName,@Designation,@AddLine1,@AddLine2,@Gender,@City,@State,@DistrictName,@Country,@PINCode,@Email,@Phone,@PAN,@PassPortNo,@DOB,@CityCode,@StateCode,@DistrictCode,@CountryCode)"

                    objdbCmd1.CommandTimeout = 120
                    objdbCmd1.CommandType = CommandType.Text

                    myCon.AddParameter(objdbCmd1, "DIN", Me.txt_Din.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "FName", Me.txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "MName", Me.txt_MName.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "LName", Me.txt_LName.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    ' The Designation column gets the numeric ItemData key of the selected
                    ' designation, not the shown text; State and Country, by contrast, store text
                    ' and also get a code column.
                    myCon.AddParameter(objdbCmd1, "Designation", Me.cmb_designation.ItemData(Me.cmb_designation.SelectedIndex), OleDbType.BigInt, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "AddLine1", Me.txt_AddLine1.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "AddLine2", Me.txt_AddLine2.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "Gender", Me.cmb_Gender.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "City", Me.txt_City.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

                    myCon.AddParameter(objdbCmd1, "State", Me.cmb_state.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "DistrictName", Me.txt_District.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "Country", Me.cmb_country.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "PINCode", Me.txt_PinCode.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "Email", Me.txt_Email.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "Phone", Me.txt_Phone.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "PAN", Me.txt_Pan.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "PassPortNo", Me.txt_Passport.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                    ' The birth date is stored as the number returned by DateTimeToNumber and sent
                    ' as Double, not as a date value.
                    myCon.AddParameter(objdbCmd1, "DOB", DateTimeToNumber(Me.Dtp_Dob.Value), OleDbType.Double, ParameterDirection.Input)

                    ' CityCode and DistrictCode are always the fixed values 90 and 11 on this
                    ' path; no control supplies them.
                    myCon.AddParameter(objdbCmd1, "CityCode", 90, OleDbType.Integer, ParameterDirection.Input)
                    ' The match is on exact text, so StateCode comes from the state combo only
                    ' when the country reads exactly "INDIA"; any other country gets the fixed
                    ' 111.
                    If Me.cmb_country.Text = "INDIA" Then
                        myCon.AddParameter(objdbCmd1, "StateCode", Me.cmb_state.ItemData(Me.cmb_state.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)
                    Else
                        myCon.AddParameter(objdbCmd1, "StateCode", 111, OleDbType.Integer, ParameterDirection.Input)
                    End If

                    myCon.AddParameter(objdbCmd1, "DistrictCode", 11, OleDbType.Integer, ParameterDirection.Input)
                    myCon.AddParameter(objdbCmd1, "CountryCode", Me.cmb_country.ItemData(Me.cmb_country.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)


                    ' Commit happens only when the insert reports an affected row; otherwise the
                    ' transaction is rolled back and nothing is written.
                    If (myCon.ExecuteNonQuery(objdbCmd1) > 0) Then
                        result = True
                    End If
                    If result = True Then

                        myCon.Commit()
                        din_exist = False
                        SaveDirectorData = True

                        Exit Function
                    Else
                        myCon.RollBack()

                        Exit Function
                    End If
                Else
                    ' The duplicate branch leaves the transaction begun above without a commit or
                    ' rollback, and returns after the message.
                    din_exist = True
                    MsgBox("DIN Number Is Already Exist", MsgBoxStyle.OkOnly)
                    Exit Function
                End If
            End If
            Exit Function
        Catch ex As Exception
            ' Any exception, including one from an unselected combo's ItemData lookup, rolls back
            ' and shows the exception message before returning.
            myCon.RollBack()
            MsgBox(ex.Message.ToString)
            Exit Function
        Finally
            ' Runs after every Exit Function inside the Try, so the connection is closed on
            ' success, duplicate and error alike.
            myCon.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rewrites the selected director row in one transaction after making sure no other row carries
    ''' the same DIN; on success it shows a message and resets the button caption.
    ''' </summary>
    Private Function UpdateDirectorData() As Boolean
        Dim myCon = New ConClass(DBName)
        ' This line runs outside the Try, so with no row selected in LstDetail, SelectedItems(0)
        ' throws straight to the caller; a non-numeric Id text also fails when converted to the
        ' Integer field.
        DirID = Me.LstDetail.SelectedItems(0).SubItems(1).Text

        Try
            result = False

            ' Same "DL" to "DELHI" swap as in SaveDirectorData, for the same reason: State text
            ' and StateCode must match.
            If cmb_state.Text = "DL" Then
                cmb_state.SelectedIndex = 8
                cmb_state.Text = "DELHI"
            End If
            myCon.Open()
            If (myCon.IsConnectionExist = False) Then
                Exit Function
            End If
            If (myCon.Open() = False) Then
                Exit Function
            End If
            If (myCon.BeginTransaction = False) Then
                Exit Function
            End If

            Dim objDs As New DataSet
            Dim objdbCmd As New OleDbCommand
            ' Excluding the row's own Id lets a director keep their current DIN; for example, row
            ' Id 5 holding DIN "123" counts rows with DIN "123" and Id not 5, gets 0, and the
            ' update goes ahead. Unlike the insert check, flag4 is not filtered here.
            objdbCmd.CommandText = "select count(*)as countDIN  from DirectorMas where DIN=@DIN and  Id<>@id "
            myCon.AddParameter(objdbCmd, "DIN", Me.txt_Din.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

            ' Added after DIN to match the order of @DIN and @id in the query text.
            myCon.AddParameter(objdbCmd, "ID", DirID, OleDbType.Integer, ParameterDirection.Input)
            objDs = myCon.GetDataSet(objdbCmd)

            ' Unlike the insert path, there is no Tables.Count check before reading the first row.
            If objDs.Tables(0).Rows(0).Item("countDIN") = 0 Then

                Dim objdbCmd1 As New OleDbCommand
                ' CityCode and DistrictCode are not in this SET list, so an update keeps whatever
                ' values those columns already hold.
                objdbCmd1.CommandText = "Update DirectorMas set DIN=@DIN,FName=@FName,MName=@MName,LName=@LName,Designation=@Designation,AddLine1=@AddLine1,AddLine2=@AddLine2,Gender=@Gender,City=@City,State=@State,DistrictName=@DistrictName,Country=@Country,PINCode=@PINCode,Email=@Email,Phone=@Phone,PAN=@PAN,PassPortNo=@PassPortNo,DOB=@DOB,StateCode=@StateCode,CountryCode=@CountryCode where Id=@id"
                objdbCmd1.CommandTimeout = 120
                objdbCmd1.CommandType = CommandType.Text

                myCon.AddParameter(objdbCmd1, "DIN", Me.txt_Din.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "FName", Me.txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "MName", Me.txt_MName.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "LName", Me.txt_LName.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "Designation", Me.cmb_designation.ItemData(Me.cmb_designation.SelectedIndex), OleDbType.BigInt, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "AddLine1", Me.txt_AddLine1.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "AddLine2", Me.txt_AddLine2.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "Gender", Me.cmb_Gender.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "City", Me.txt_City.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

                myCon.AddParameter(objdbCmd1, "State", Me.cmb_state.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "DistrictName", Me.txt_District.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "Country", Me.cmb_country.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "PINCode", Me.txt_PinCode.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "Email", Me.txt_Email.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "Phone", Me.txt_Phone.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "PAN", Me.txt_Pan.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "PassPortNo", Me.txt_Passport.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                myCon.AddParameter(objdbCmd1, "DOB", DateTimeToNumber(Me.Dtp_Dob.Value), OleDbType.Double, ParameterDirection.Input)
                ' Same exact-text "INDIA" rule as the insert: any other country stores the fixed
                ' StateCode 111.
                If Me.cmb_country.Text = "INDIA" Then
                    myCon.AddParameter(objdbCmd1, "StateCode", Me.cmb_state.ItemData(Me.cmb_state.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)
                Else
                    myCon.AddParameter(objdbCmd1, "StateCode", 111, OleDbType.Integer, ParameterDirection.Input)
                End If


                myCon.AddParameter(objdbCmd1, "CountryCode", Me.cmb_country.ItemData(Me.cmb_country.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)

                ' Added last because @id is the last placeholder, in the WHERE clause.
                myCon.AddParameter(objdbCmd1, "ID", Me.DirID, OleDbType.Integer, ParameterDirection.Input)
                If (myCon.ExecuteNonQuery(objdbCmd1) > 0) Then
                    result = True
                End If
                ' On success the caption goes back to "Save", so the next click on btnSave is
                ' labelled for a new entry rather than an update.
                If result = True Then
                    myCon.Commit()
                    MsgBox("Data Updated Successfully", MsgBoxStyle.OkOnly)
                    btnSave.Text = "Save"
                    Exit Function
                Else
                    myCon.RollBack()

                    Exit Function
                End If
            Else
                ' The message names CIN, but the check above is on the DIN column.
                din_exist = True
                MsgBox(" CIN Already Exist", MsgBoxStyle.OkOnly)
                Exit Function
            End If
            Exit Function
        Catch ex As Exception
            ' Unlike the insert path, this one shows the full exception text after rolling back.
            myCon.RollBack()
            MsgBox(ex.ToString())
            Exit Function
        Finally
            myCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts a director on its own OleDbConnection to the per-company file, built from ConnSTR,
    ''' "Comp", Global_CompId and ".mdb", instead of going through ConClass, and runs no duplicate
    ''' check before inserting.
    ''' </summary>
    Private Sub SaveData()
        Dim cmd As OleDbCommand
        Dim cnt As Integer = 0
        Dim sqlqry As String = ""
        Dim db_ConStr As String
        Dim conn As OleDbConnection
        db_ConStr = ""
        Dim saveScript As OleDbTransaction
        Dim msg As Integer
        Try

            ' The 34 columns get 18 parameters for DIN through DOB, then literals: 0 for Flag_N1
            ' to Flag_N6, '' for Flag_C1 to Flag_C6, 90 for CityCode, @StateCode, 11 for DistrictCode,
            ' then @CountryCode.
            sqlqry = " INSERT INTO DirectorMas(DIN, FName, MName, LName, Designation, AddLine1, AddLine2, Gender, City, State, DistrictName, Country, PINCode, Email, Phone, PAN, PassPortNo, DOB, Flag_N1, Flag_N2, Flag_N3, Flag_N4, Flag_N5, Flag_N6, Flag_C1, Flag_C2, Flag_C3, Flag_C4, Flag_C5, Flag_C6, CityCode, StateCode, DistrictCode, CountryCode ) " & _
                    "VALUES(@DIN, @FName, @MName, @LName, @Designation, @AddLine1, @AddLine2, @Gender, @City, @State, @DistrictName, @Country, @PINCode, @Email, @Phone, @PAN, @PassPortNo, @DOB, " & _
                    "0,0,0,0,0,0,'','','','','','',90,@StateCode,11,@CountryCode )"
            ' For example, Global_CompId 3 gives ConnSTR followed by "Comp3.mdb", so each company
            ' has its own database file.
            db_ConStr = ConnSTR & "Comp" & Global_CompId & ".mdb"

            conn = New OleDbConnection(db_ConStr)
            cmd = New OleDbCommand(sqlqry)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@DIN", txt_Din.Text.Trim)
            cmd.Parameters.AddWithValue("@FName", txt_Name.Text.Trim)
            cmd.Parameters.AddWithValue("@MName", txt_MName.Text.Trim)
            cmd.Parameters.AddWithValue("@LName", txt_LName.Text.Trim)
            cmd.Parameters.AddWithValue("@Designation", cmb_designation.ItemData(cmb_designation.SelectedIndex))
            cmd.Parameters.AddWithValue("@AddLine1", txt_AddLine1.Text.Trim)
            cmd.Parameters.AddWithValue("@AddLine2", txt_AddLine2.Text.Trim)
            cmd.Parameters.AddWithValue("@Gender", cmb_Gender.Text.Trim)
            cmd.Parameters.AddWithValue("@City", txt_City.Text.Trim)
            cmd.Parameters.AddWithValue("@State", cmb_state.Text.Trim)
            cmd.Parameters.AddWithValue("@DistrictName", txt_District.Text.Trim)
            cmd.Parameters.AddWithValue("@Country", cmb_country.Text.Trim)
            cmd.Parameters.AddWithValue("@PINCode", txt_PinCode.Text.Trim)
            cmd.Parameters.AddWithValue("@Email", txt_Email.Text.Trim)
            cmd.Parameters.AddWithValue("@Phone", txt_Phone.Text.Trim)
            cmd.Parameters.AddWithValue("@PAN", txt_Pan.Text.Trim)
            cmd.Parameters.AddWithValue("@PassPortNo", txt_Passport.Text.Trim)
            cmd.Parameters.AddWithValue("@DOB", DateTimeToNumber(Dtp_Dob.Value))
            ' StateCode is always taken from the state combo here, with no "INDIA" check and no
            ' "DL" swap.
            cmd.Parameters.AddWithValue("@StateCode", cmb_state.ItemData(cmb_state.SelectedIndex))
            cmd.Parameters.AddWithValue("@CountryCode", cmb_country.ItemData(cmb_country.SelectedIndex))
            conn.Open()
            ' The command is tied to the connection and transaction only after Open, and a single
            ' ExecuteNonQuery runs between BeginTransaction and Commit.
            saveScript = conn.BeginTransaction(IsolationLevel.ReadCommitted)
            cmd.Connection = conn
            cmd.Transaction = saveScript
            cmd.ExecuteNonQuery()
            saveScript.Commit()
            conn.Close()
            msg = 1
        Catch ex As Exception
            msg = 0
            cnt = 0
            ' The rollback sits in its own Try because the failure may have come before the
            ' transaction began; any error from the rollback itself is swallowed.
            Try
                saveScript.Rollback()
            Catch ex1 As Exception
            End Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn = Nothing
            cmd = Nothing
            ' The message text is kept in errorMessage as well as shown to the user.
            errorMessage = ex.Message.ToString
            MsgBox(ex.Message.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Fills the form from the entered DIN through FillInfo, showing a wait form while it runs.
    ''' </summary>
    Private Sub btnPreeFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreeFill.Click
        obj_frm_wait = New frm_wait()
        Try
            obj_frm_wait.Show()
            ' DoEvents lets the wait form paint before FillInfo keeps the UI thread busy.
            Application.DoEvents()
            ' A DIN that is blank after trimming never reaches FillInfo; the user gets a
            ' validation message instead.
            If (txt_Din.Text.Trim.Length > 0) Then

                FillInfo()

                obj_frm_wait.Close()

            Else
                obj_frm_wait.Close()
                MsgBox("Please Enter Din No", MsgBoxStyle.Information, "Validation")
            End If
        Catch ex As Exception
            ' Any exception from FillInfo closes the wait form and is then swallowed, so the user
            ' sees no error message.
            obj_frm_wait.Close()
        End Try

    End Sub

End Class
