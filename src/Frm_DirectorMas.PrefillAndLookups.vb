' Fills the director form from outside sources and handles actions on the director list. FillInfo
' asks the prefill web service about the DIN in txt_Din and spreads the returned name, address,
' identifiers and birth date over the entry controls. BindCountry, Bindstate and BindDesignation
' load the combos from the company database, each opening its own connection and closing it in
' Finally. Choosing the country at index 100 loads the state list, and any other country clears it
' so the state can be typed. Double-clicking a row loads that director and sets Status for update,
' while Alt+D marks the row deleted through Flag4 and reloads the list.
Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Imports System.Net.Mail
Imports System.Net
Imports System.Data.OleDb
Imports WebControlCS
Partial Public Class Frm_DirectorMas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs the statecode table filled at Load, because the returned state code is looked up in
    ''' it. Any exception, including a failed service call, ends up as a message box showing the
    ''' exception text.
    ''' </summary>
    Private Sub FillInfo()

        Try

            Dim split As Integer
            Dim middlename As String = ""

            Dim Objdin As New QUATANO.mcaService.PrefillServiceService

            Dim strProxy As String = ""
            Dim inProxy As Integer = 0
            Dim usernameCred As String = ""
            Dim passwordCred As String = ""

            ' Reads the proxy host, port and credentials into the four variables passed by
            ' reference.
            mdl_GlobalFunctions.getproxySetting(Application.StartupPath, strProxy, inProxy, usernameCred, passwordCred)

            ' A proxy is used only when both a host and a positive port were found. Otherwise the
            ' service object keeps its default connection settings.
            If strProxy.Length > 0 And inProxy > 0 Then
                Dim proxyObject As New System.Net.WebProxy("http://" & strProxy & ":" & inProxy)

                ' Explicit credentials are used only when both user name and password are
                ' non-empty. Otherwise the logged-on user's default credentials go to the proxy.
                If Not usernameCred = "" And Not passwordCred = "" Then
                    ' Create a network credential. 
                    Dim nc As New System.Net.NetworkCredential(usernameCred, passwordCred)
                    ' Associate the network credential with the proxy server. 
                    proxyObject.Credentials = nc
                Else
                    proxyObject.Credentials = System.Net.CredentialCache.DefaultCredentials
                End If

                Objdin.Proxy = proxyObject
            End If

            ' This is a process-wide setting, so it also applies to every later HTTP request the
            ' application makes.
            System.Net.ServicePointManager.Expect100Continue = False
            Dim Obj As QUATANO.mcaService.Form32DINDtlsReturnDDto = Objdin.getForm32DINDetails(txt_Din.Text.Trim)

            ' A reply with both name and address empty counts as an unknown DIN. The first name
            ' and first address line are cleared, and the other fields keep their values.
            If Obj.strAddress = "" And Obj.strName = "" Then
                MsgBox("DIN Number Does Not Exist")
                txt_Name.Clear()
                txt_AddLine1.Clear()
                Exit Sub
            Else

                Dim fullname As String = Obj.strName
                ' Splitting on a single space means consecutive spaces produce empty parts, and
                ' those parts count toward the length checked below.
                Dim strName As String() = fullname.Split(" ")
                If strName.Length = 2 Then
                    For split = 0 To strName.Length - 1
                        If split = 0 Then
                            txt_Name.Text = strName(split)
                        ElseIf split = 1 Then
                            txt_LName.Text = strName(split)
                        End If
                    Next
                ElseIf strName.Length = 1 Then
                    For split = 0 To strName.Length - 1
                        If split = 0 Then
                            txt_Name.Text = strName(split)
                        End If
                    Next
                ElseIf strName.Length = 3 Then
                    For split = 0 To strName.Length - 1
                        If split = 0 Then
                            txt_Name.Text = strName(split)
                        ElseIf split = 1 Then
                            txt_MName.Text = strName(split)
                        ElseIf split = 2 Then
                            txt_LName.Text = strName(split)
                        End If
                    Next
                ElseIf strName.Length = 4 Then
                    For split = 0 To strName.Length - 1
                        If split = 0 Then
                            txt_Name.Text = strName(split)
                        ElseIf split = 1 Then
                            middlename = strName(split)
                        ElseIf split = 2 Then
                            txt_MName.Text = middlename & " " + strName(split)
                        ElseIf split = 3 Then
                            txt_LName.Text = strName(split)
                        End If
                    Next
                ElseIf strName.Length > 4 Then
                    For split = 0 To strName.Length - 1
                        If split = 0 Then
                            txt_Name.Text = strName(split)
                        ElseIf split = 1 Then
                            txt_MName.Text = strName(split)
                        ElseIf split = 2 Or split < strName.Length - 1 Then
                            txt_MName.Text = txt_MName.Text & " " & strName(split)
                        ElseIf split = strName.Length - 1 Then
                            txt_LName.Text = strName(split)
                        End If
                    Next
                End If
            End If


            ' The Hashtable indexer gives Nothing for a code that is not in the table, so an
            ' unknown state code leaves the state combo without text.
            cmb_state.Text = statecode(Obj.strState)
            txt_City.Text = Obj.strCity
            txt_AddLine1.Text = Obj.strAddressNewLine1
            txt_AddLine2.Text = Obj.strAddressNewLine2
            ' Only the codes IN and DE change the country. Any other code leaves the country combo
            ' as it was.
            If Obj.strCountry = "IN" Then
                cmb_country.Text = "INDIA"
            ElseIf Obj.strCountry = "DE" Then
                cmb_country.SelectedItem = "GERMANY"
            End If
            txt_Email.Text = Obj.strEmailId
            txt_Pan.Text = Obj.strInTaxPAN
            txt_Passport.Text = Obj.strPassportNo
            txt_PinCode.Text = Obj.strPin

            Dtp_Dob.Value = Obj.dob
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends every Countrymas row by name, so each country name in Items and its code in ItemData
    ''' sit at the same index. The combo is not cleared first.
    ''' </summary>
    Private Sub BindCountry()
        Dim cmvb_OleDB As New OleDb.OleDbCommand
        Dim con As ConClass

        Dim Is_connectionExist, Is_connectionOpen, Is_TranStart As Boolean

        Is_connectionExist = False
        Is_connectionOpen = False
        Is_TranStart = False

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
        con = New ConClass(DBName)

        Try
            con.Open()

            Is_connectionExist = con.IsConnectionExist
            If Not Is_connectionExist Then
                Exit Sub
            End If

            Is_connectionOpen = con.Open()
            If Not Is_connectionOpen Then
                Exit Sub
            End If

            Is_TranStart = con.BeginTransaction()
            If Not Is_TranStart Then
                Exit Sub
            End If

            cmvb_OleDB.CommandText = "Select * from Countrymas order by CountryName"
            cmvb_OleDB.CommandTimeout = 120
            cmvb_OleDB.CommandType = CommandType.Text

            Dim ds As New DataSet
            ds = con.GetDataSet(cmvb_OleDB)
            ' An empty table adds nothing, and setting index 100 below then throws. The empty
            ' Catch swallows that, and the combo keeps no selection.
            For J As Integer = 0 To ds.Tables(0).Rows.Count - 1

                Me.cmb_country.Items.Add(ds.Tables(0).Rows(J).Item("countryname"))
                cmb_country.ItemData.Add(ds.Tables(0).Rows(J).Item("countrycode"))

            Next
            ' Selecting index 100 raises cmb_country_SelectedIndexChanged, which loads the state
            ' list for that index.
            cmb_country.SelectedIndex = 100


        Catch ex As Exception

        Finally
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Appends a placeholder at index 0 with ItemData 0, then every statemas row, so validation can
    ''' reject index 0 as no state chosen.
    ''' </summary>
    Private Sub Bindstate()
        Dim cmvb_OleDB As New OleDb.OleDbCommand
        Dim con As ConClass

        Dim Is_connectionExist, Is_connectionOpen, Is_TranStart As Boolean

        Is_connectionExist = False
        Is_connectionOpen = False
        Is_TranStart = False

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
        con = New ConClass(DBName)

        Try
            con.Open()

            Is_connectionExist = con.IsConnectionExist
            If Not Is_connectionExist Then
                Exit Sub
            End If

            Is_connectionOpen = con.Open()
            If Not Is_connectionOpen Then
                Exit Sub
            End If

            Is_TranStart = con.BeginTransaction()
            If Not Is_TranStart Then
                Exit Sub
            End If

            cmvb_OleDB.CommandText = "Select * from statemas order by state"
            cmvb_OleDB.CommandTimeout = 120
            cmvb_OleDB.CommandType = CommandType.Text

            Dim ds As New DataSet
            ds = con.GetDataSet(cmvb_OleDB)
            cmb_state.Items.Add("--Please Select--")
            cmb_state.ItemData.Add(0)

            For J As Integer = 0 To ds.Tables(0).Rows.Count - 1

                Me.cmb_state.Items.Add(ds.Tables(0).Rows(J).Item("state"))
                cmb_state.ItemData.Add(ds.Tables(0).Rows(J).Item("statecode"))

            Next
            ' Leaves the placeholder selected, so a state must still be chosen before validation
            ' passes.
            cmb_state.SelectedIndex = 0

        Catch ex As Exception

        Finally
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The placeholder at index 0 has ItemData 0, and each later entry carries its DesignationCode,
    ''' which is the value DirectorMas.Designation joins on. The query has no ORDER BY, so entries
    ''' appear in the order the database returns them.
    ''' </summary>
    Private Sub BindDesignation()
        Dim cmvb_OleDB As New OleDb.OleDbCommand
        Dim con As ConClass

        Dim Is_connectionExist, Is_connectionOpen, Is_TranStart As Boolean

        Is_connectionExist = False
        Is_connectionOpen = False
        Is_TranStart = False

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
        con = New ConClass(DBName)

        Try

            con.Open()

            Is_connectionExist = con.IsConnectionExist
            If Not Is_connectionExist Then
                Exit Sub
            End If

            Is_connectionOpen = con.Open()
            If Not Is_connectionOpen Then
                Exit Sub
            End If

            Is_TranStart = con.BeginTransaction()
            If Not Is_TranStart Then
                Exit Sub
            End If

            cmvb_OleDB.CommandText = "Select * from DesignationMas"
            cmvb_OleDB.CommandTimeout = 120
            cmvb_OleDB.CommandType = CommandType.Text

            Dim ds As New DataSet
            ' If the read throws, the empty Catch leaves the combo with whatever was added so far,
            ' and the connection is still closed in Finally.
            ds = con.GetDataSet(cmvb_OleDB)

            cmb_designation.Items.Add("--Select--")
            cmb_designation.ItemData.Add(0)
            For J As Integer = 0 To ds.Tables(0).Rows.Count - 1

                Me.cmb_designation.Items.Add(ds.Tables(0).Rows(J).Item("Designation"))
                cmb_designation.ItemData.Add(ds.Tables(0).Rows(J).Item("Designationcode"))

            Next
            cmb_designation.SelectedIndex = 0

        Catch ex As Exception

        Finally
            con.Close()
        End Try
    End Sub
    Private Sub LstDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDetail.DoubleClick
        Dim CmD As OleDbCommand = New OleDbCommand
        Dim con As ConClass
        Dim Is_connectionExist, Is_connectionOpen, Is_TranStart As Boolean


        Is_connectionExist = False
        Is_connectionOpen = False
        Is_TranStart = False

        ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
        con = New ConClass(DBName)

        Try
            con.Open()

            Is_connectionExist = con.IsConnectionExist
            If Not Is_connectionExist Then
                Exit Sub
            End If

            Is_connectionOpen = con.Open()
            If Not Is_connectionOpen Then
                Exit Sub
            End If

            Is_TranStart = con.BeginTransaction()
            If Not Is_TranStart Then
                Exit Sub
            End If

            ' Column 1 holds the director ID, because column 0 is the running serial that
            ' FillListViewNew writes. With no row selected this throws, and the Catch shows the
            ' message.
            DirID = Me.LstDetail.SelectedItems(0).SubItems(1).Text


            CmD.CommandText = "Select A.*,B.Designation as designationname from DirectorMas A left join DesignationMas B on A.Designation=B.DesignationCode where A.[ID]=" & DirID & ""
            CmD.CommandTimeout = 120
            CmD.CommandType = CommandType.Text

            Dim DS As DataSet = New DataSet

            DS = con.GetDataSet(CmD)

            If DS.Tables(0).Rows.Count > 0 Then
                txt_Din.Text = DS.Tables(0).Rows(0).Item("DIN").ToString
                txt_Name.Text = DS.Tables(0).Rows(0).Item("FName").ToString
                txt_MName.Text = DS.Tables(0).Rows(0).Item("MName").ToString
                txt_LName.Text = DS.Tables(0).Rows(0).Item("LName").ToString
                ' Selecting by text works only when the joined name matches a combo entry. A code
                ' with no DesignationMas match gives an empty name.
                cmb_designation.Text = DS.Tables(0).Rows(0).Item("designationname").ToString
                txt_AddLine1.Text = DS.Tables(0).Rows(0).Item("AddLine1").ToString
                txt_AddLine2.Text = DS.Tables(0).Rows(0).Item("AddLine2").ToString
                cmb_Gender.Text = DS.Tables(0).Rows(0).Item("Gender").ToString
                txt_City.Text = DS.Tables(0).Rows(0).Item("City").ToString
                cmb_state.Text = DS.Tables(0).Rows(0).Item("State").ToString
                txt_District.Text = DS.Tables(0).Rows(0).Item("DistrictName").ToString
                cmb_country.Text = DS.Tables(0).Rows(0).Item("Country").ToString
                txt_PinCode.Text = DS.Tables(0).Rows(0).Item("PINCode").ToString
                txt_Email.Text = DS.Tables(0).Rows(0).Item("Email").ToString
                txt_Phone.Text = DS.Tables(0).Rows(0).Item("Phone").ToString
                txt_Pan.Text = DS.Tables(0).Rows(0).Item("PAN").ToString
                txt_Passport.Text = DS.Tables(0).Rows(0).Item("PassPortNo").ToString

                ' DOB is stored as a number, converted to date text and then parsed back into a
                ' date for the picker.
                Dtp_Dob.Value = CDate(WebControlCS.UtilHelper.NumberToDate(DS.Tables(0).Rows(0).Item("DOB")).ToString)



            End If
            ' Update mode is set even when no row came back, so the next Save runs
            ' UpdateDirectorData for DirID.
            Status = True
            btnSave.Text = "Update"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub


    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub


    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub


    Private Sub Label8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub



    Private Sub cmb_country_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_country.SelectedIndexChanged
        ' Index 100 is the only country that gets the fixed state list in a drop-down-only combo.
        If cmb_country.SelectedIndex = 100 Then
            Bindstate()
            cmb_state.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            ' Items and ItemData are cleared together so their indexes stay aligned for the next
            ' Bindstate.
            cmb_state.ItemData.Clear()
            cmb_state.Items.Clear()
            cmb_state.Text = ""
            cmb_state.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub


    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub LstDetail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstDetail.SelectedIndexChanged

    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click

    End Sub

    Private Sub Frm_DirectorMas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub LstDetail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstDetail.KeyDown
        Dim dlgRemoveRecord As DialogResult
        Try
            ' Alt+D is the only key combination handled. Any exception, such as one from having no
            ' row selected, is silently ignored.
            If e.Alt And e.KeyCode = Keys.D Then
                Dim Delid As Integer = 0
                ' Val reads the ID column and gives 0 for empty text.
                Delid = Val(Me.LstDetail.SelectedItems(0).SubItems(1).Text)
                dlgRemoveRecord = MessageBox.Show("Are you sure want to Delete Record", "WEB-E-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If dlgRemoveRecord = DialogResult.Yes Then
                    ' The list is reloaded after the delete attempt whether it succeeded or not.
                    Delete_DirectorMas(Delid, DBName)
                    FillListViewNew()
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by setting Flag4 to 1, so the row stays in the table but drops out of
    ''' FillListViewNew, which lists only Flag4 = 0.
    ''' </summary>
    Private Sub Delete_DirectorMas(ByVal Delid As Integer, ByVal DatabaseName As String)
        Dim CmDel As OleDbCommand
        Dim NoofRows As Integer
        Dim Is_connectionExist, Is_connectionOpen, Is_TranStart As Boolean

        Is_connectionExist = False
        Is_connectionOpen = False
        Is_TranStart = False

        ' Starting at Nothing lets Finally skip Close when the connection setup itself throws.
        Dim con As ConClass = Nothing
        Try
            ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DatabaseName)
            con = New ConClass(DatabaseName)

            con.Open()

            Is_connectionExist = con.IsConnectionExist
            If Not Is_connectionExist Then
                Exit Sub
            End If

            Is_connectionOpen = con.Open()
            If Not Is_connectionOpen Then
                Exit Sub
            End If

            Is_TranStart = con.BeginTransaction()
            If Not Is_TranStart Then
                Exit Sub
            End If

            CmDel = New OleDbCommand

            CmDel.CommandText = "UPDATE DirectorMas SET Flag4=1 WHERE DirectorMas.[ID]=" & Delid
            CmDel.CommandType = CommandType.Text

            NoofRows = con.ExecuteNonQuery(CmDel)

            ' Committed before the count is checked, so the update stays even when the count is
            ' not 1.
            con.Commit()

            ' Exactly one changed row counts as success. An ID with no match changes 0 rows and
            ' reports a failure.
            If NoofRows = 1 Then
                MessageBox.Show("Selected Record Deleted", "WEB-E-XBRL", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Record Deletion Failed", "WEB-E-XBRL", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "WEB-E-XBRL", MessageBoxButtons.OK)
        Finally
            If con IsNot Nothing Then con.Close()
        End Try
    End Sub
End Class
