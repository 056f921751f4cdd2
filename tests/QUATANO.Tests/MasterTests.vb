' Works the master and settings forms through their controls and checks both the messages they
' show and the rows they leave in Comp1.mdb or WCORG.mdb. Rows reads those databases through the
' OleDb types defined in the program's own assembly, so the test sees exactly what the forms
' wrote. Company performs the login that company-bound forms need and empties Messages, so each
' test asserts only on its own texts. Raise calls a control's protected event method for the
' double-click and key actions that have no public trigger.
Imports QUATANO
Imports System.Reflection

Public Class MasterTests
    ''' <summary>Rows of a query on a database of the program (through its own OleDb stand-in).</summary>
    Private Shared Function Rows(ByVal db As String, ByVal sql As String) As DataRowCollection
        ' The connection and adapter types are taken from the program assembly, not from
        ' System.Data, and are bound late, so Fill is called on an Object. ConnSTR followed by the
        ' file name forms the connection string.
        Dim asm As Assembly = GetType(ConClass).Assembly
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & db)
        Dim da As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), sql, cn)
        Dim t As New DataTable
        da.Fill(t)
        Return t.Rows
    End Function

    ''' <summary>Raises a control's event as the user's mouse or keys would (OnDoubleClick, OnKeyDown).</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' Only non-public instance methods are searched, which fits the protected On* methods.
        ' Pump afterwards lets the handlers' follow-up work run.
        c.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        Pump()
    End Sub

    ''' <summary>
    ''' Closes the login window that LogIn leaves open and clears Messages, so earlier texts never
    ''' reach the assertions.
    ''' </summary>
    Private Shared Sub Company()
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        obj_Login.Close()
        Messages.Clear()
    End Sub

    <Fact>
    Public Sub DirectorMasterPrefillsFromTheDinSavesEditsAndDeletes()
        Company()
        Dim f As New Frm_DirectorMas
        f.Show()
        Pump()
        ' Prefill looks up the DIN and fills the name parts, the state and the birth date. Gender
        ' index 1 is stored as Male, and designation index 2 is stored as the number 2, which the
        ' list shows as Managing Director. The birth date is stored as a number that NumberToDate
        ' turns back into the date.
        f.txt_Din.Text = "09900001"
        f.btnPreeFill.PerformClick()
        Pump()
        Assert.Equal({"RAVI", "KUMAR", "SHARMA", "MAHARASHTRA"}, {f.txt_Name.Text, f.txt_MName.Text, f.txt_LName.Text, f.cmb_state.Text})
        Assert.Equal(#4/12/1968#, f.Dtp_Dob.Value.Date)
        f.cmb_Gender.SelectedIndex = 1
        f.cmb_designation.SelectedIndex = 2
        f.btnSave.PerformClick()
        Pump()
        Assert.Contains("Information Saved", Messages)
        Dim r As DataRow = Rows("Comp1.mdb", "select * from DirectorMas")(0)
        Assert.Equal({"09900001", "SHARMA", "Male", "MAHARASHTRA", "INDIA", "AAAPZ0001Z"}, {r("DIN"), r("LName"), r("Gender"), r("State"), r("Country"), r("PAN")})
        Assert.Equal(2, CInt(r("Designation")))
        Assert.Equal(#4/12/1968#, WebControlCS.UtilHelper.NumberToDate(r("DOB")).Date)
        Assert.Equal("Managing Director", f.LstDetail.Items(0).SubItems(6).Text)

        ' Double-clicking a list row loads it for editing and turns the save button into Update;
        ' saving then changes that row in place.
        f.LstDetail.Items(0).Selected = True
        Raise(f.LstDetail, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Update", f.btnSave.Text)
        Assert.Equal("RAVI", f.txt_Name.Text)
        Assert.Equal(#4/12/1968#, f.Dtp_Dob.Value.Date)
        f.txt_City.Text = "MUMBAI"
        f.btnSave.PerformClick()
        Pump()
        Assert.Contains("Data Updated Successfully", Messages)
        Assert.Equal("MUMBAI", Rows("Comp1.mdb", "select City from DirectorMas")(0)("City"))

        ' Alt+D deletes by setting Flag4 to 1 on a row that stays in the table, and removes it
        ' from the list.
        f.LstDetail.Items(0).Selected = True
        Raise(f.LstDetail, "OnKeyDown", New KeyEventArgs(Keys.Alt Or Keys.D))
        Assert.Contains("Selected Record Deleted", Messages)
        Assert.Equal(1, CInt(Rows("Comp1.mdb", "select Flag4 from DirectorMas")(0)("Flag4")))
        Assert.Equal(0, f.LstDetail.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DirectorMasterRefusesWhatItsRulesForbid()
        Company()
        Dim f As New Frm_DirectorMas
        f.Show()
        Pump()
        ' Each click meets the first rule that the fields filled so far break, adding one message
        ' in this order: empty DIN on prefill, unknown DIN, no DIN on save, no first name, no
        ' gender, no state, a malformed e-mail, a five-character PAN. An empty PAN passes, so the
        ' ninth click saves.
        f.btnPreeFill.PerformClick()
        f.txt_Din.Text = "00000000"
        f.btnPreeFill.PerformClick()
        Pump()
        f.txt_Din.Text = ""
        f.btnSave.PerformClick()
        f.cmb_designation.SelectedIndex = 4
        f.btnSave.PerformClick()
        f.txt_Name.Text = "ASHA"
        f.btnSave.PerformClick()
        f.cmb_Gender.SelectedIndex = 2
        f.btnSave.PerformClick()
        f.cmb_state.SelectedIndex = 3
        f.txt_Email.Text = "asha@"
        f.btnSave.PerformClick()
        f.txt_Email.Text = "asha@example.com"
        f.txt_Pan.Text = "12345"
        f.btnSave.PerformClick()
        Assert.Equal({"Please Enter Din No", "DIN Number Does Not Exist", "DIN Number is Mandatory", "First Name is Mandatory", "Please Select your Gender", "Please Select State", "Please Enter Valid EmailID", "PAN Number is Invalid"}, Messages.ToArray)
        f.txt_Pan.Text = ""
        f.btnSave.PerformClick()
        Pump()
        Assert.Equal("Information Saved", Messages.Last)
        ' After that save no designation is chosen, so the next entry is refused, making ten
        ' messages; Skip(10) therefore leaves only the loop's two. The loop's first pass saves DIN
        ' 123 and its second is refused as a duplicate, leaving two rows.
        f.txt_Din.Text = "123"
        f.txt_Name.Text = "RAJ"
        f.cmb_Gender.SelectedIndex = 1
        f.btnSave.PerformClick()
        Assert.Equal("Please Select Designation", Messages.Last)
        For i As Integer = 1 To 2
            f.txt_Din.Text = "123"
            f.txt_Name.Text = "RAJ"
            f.cmb_Gender.SelectedIndex = 1
            f.cmb_designation.SelectedIndex = 1
            f.btnSave.PerformClick()
            Pump()
        Next
        Assert.Equal({"Information Saved", "DIN Number Is Already Exist"}, Messages.Skip(10).ToArray)
        Assert.Equal(2, Rows("Comp1.mdb", "select ID from DirectorMas").Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DesignationMasterAddsRenamesAndDeletesWhatTheDirectorMasterOffers()
        Company()
        Dim f As New Frm_Designationmas
        f.Show()
        Pump()
        ' Five designations are seeded. A new one gets code 6 and at once appears in the director
        ' master's list.
        Assert.Equal(5, f.lst_Designation.Items.Count)
        f.btn_Save.PerformClick()
        Assert.Equal("Please Enter Designation", Messages.Single)
        f.txt_Designation.Text = "Chief Financial Officer"
        f.btn_Save.PerformClick()
        Assert.Equal("6", Rows("Comp1.mdb", "select DesignationCode from DesignationMas where Designation='Chief Financial Officer'")(0)(0).ToString)
        Dim d As New Frm_DirectorMas
        d.Show()
        Pump()
        Assert.Contains("Chief Financial Officer", d.cmb_designation.Items.Cast(Of Object).Select(Function(o) o.ToString))
        d.Close()
        ' Selecting the new item and saving renames it in place. Delete removes the row outright,
        ' bringing the table back to five rows.
        f.lst_Designation.Items(5).Selected = True
        f.txt_Designation.Text = "CFO"
        f.btn_Save.PerformClick()
        Assert.Equal("CFO", f.lst_Designation.Items(5).Text)
        f.lst_Designation.Items(5).Selected = True
        f.btn_Delete.PerformClick()
        Pump()
        Assert.Equal(5, Rows("Comp1.mdb", "select Id from DesignationMas").Count)
        Assert.Equal(5, f.lst_Designation.Items.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' Fills every field the auditor form checks with values it accepts. The state is picked by
    ''' finding its text in the list, so its index need not be known.
    ''' </summary>
    Private Shared Sub FillAuditor(ByVal f As Frm_AuditMaster, ByVal firm As String)
        f.txt_Name.Text = firm
        f.txt_report.Text = firm & " & Co."
        f.txt_AddLine1.Text = "1, Sample Road"
        f.txt_City.Text = "PUNE"
        f.cmb_state.SelectedIndex = f.cmb_state.Items.IndexOf("MAHARASHTRA")
        f.txt_PinCode.Text = "411001"
        f.txt_Email.Text = "audit@example.com"
        f.txt_membership.Text = "100001"
        f.txt_account.Text = "AAAPZ0009Z"
    End Sub

    <Fact>
    Public Sub AuditorMasterAddsLinksEditsAndDeletesAuditors()
        Company()
        Dim f As New Frm_AuditMaster
        f.Show()
        Pump()
        ' The first firm gets AuditID 1 and a link of AuditID-compID 1-1.
        FillAuditor(f, "Iyer")
        f.btn_save.PerformClick()
        Pump()
        Assert.Equal("Data Inserted Successfully", Messages.Single)
        Dim r As DataRow = Rows("WCORG.mdb", "select * from AuditMas")(0)
        Assert.Equal({"1", "Iyer", "MAHARASHTRA", "INDIA", "411001", "100001"}, {r("AuditID").ToString, r("AuditFirm"), r("StateName"), r("CountryName"), r("PIN"), r("MembershipNum")})
        Assert.Equal("1-1", Rows("WCORG.mdb", "select AuditID || '-' || compID from AuditLinking")(0)(0))
        ' Saving a second firm for the same company replaces that link with 2-1, so the company
        ' links to one auditor at a time, while the list shows both firms.
        FillAuditor(f, "Patel")
        f.btn_save.PerformClick()
        Pump()
        Assert.Equal("Company  Linking Updated Successfully", Messages.Last)
        Assert.Equal("2-1", Rows("WCORG.mdb", "select AuditID || '-' || compID from AuditLinking")(0)(0))
        Assert.Equal(2, f.lst_details.Items.Count)

        ' Editing firm 1 and saving updates its city and moves the company's link back to 1-1.
        f.lst_details.Items(0).Selected = True
        Raise(f.lst_details, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Iyer", f.txt_Name.Text)
        f.txt_City.Text = "MUMBAI"
        f.btn_save.PerformClick()
        Pump()
        Assert.Equal("Data Updated Successfully", Messages.Last)
        Assert.Equal("MUMBAI", Rows("WCORG.mdb", "select City from AuditMas where AuditID=1")(0)(0))
        Assert.Equal("1-1", Rows("WCORG.mdb", "select AuditID || '-' || compID from AuditLinking")(0)(0))

        ' Alt+Delete marks firm 2 with Flag_Del 1 instead of removing its row and drops it from
        ' the list. A fresh form then loads the linked firm's fields.
        f.lst_details.Items(1).Selected = True
        Raise(f.lst_details, "OnKeyDown", New KeyEventArgs(Keys.Alt Or Keys.Delete))
        Assert.Equal("Selected Record Deleted", Messages.Last)
        Assert.Equal(1, CInt(Rows("WCORG.mdb", "select Flag_Del from AuditMas where AuditID=2")(0)(0)))
        Assert.Equal(1, f.lst_details.Items.Count)
        f.Close()
        Dim g As New Frm_AuditMaster
        g.Show()
        Pump()
        Assert.Equal({"Iyer", "MUMBAI"}, {g.txt_Name.Text, g.txt_City.Text})
        g.Close()
    End Sub

    <Fact>
    Public Sub AuditorMasterSavesTheEditsOfAnAuditorAnotherCompanyAdded()
        Begin()
        AddCompany("Acme", "admin", "secret")
        AddCompany("Beta", "boss", "pw")
        LogIn("Acme", "admin", "secret")
        obj_Login.Close()
        Dim f As New Frm_AuditMaster
        f.Show()
        Pump()
        FillAuditor(f, "Iyer")
        f.btn_save.PerformClick()
        Pump()
        f.Close()
        ' The auditor saved under the first company is edited from the second. Only the update
        ' message appears: the same AuditID 1 row changes, and a link row for compID 2 is added
        ' instead of a second auditor.
        LogIn("Beta", "boss", "pw")
        obj_Login.Close()
        Messages.Clear()
        Dim g As New Frm_AuditMaster
        g.Show()
        Pump()
        g.lst_details.Items(0).Selected = True
        Raise(g.lst_details, "OnDoubleClick", EventArgs.Empty)
        g.txt_City.Text = "MUMBAI"
        g.btn_save.PerformClick()
        Pump()
        Assert.Equal({"Data Updated Successfully"}, Messages)
        Assert.Equal("MUMBAI", Rows("WCORG.mdb", "select City from AuditMas where AuditID=1")(0)(0))
        Assert.Equal(1, Rows("WCORG.mdb", "select * from AuditLinking where AuditID=1 and compID=2").Count)
        g.Close()
    End Sub

    <Fact>
    Public Sub AuditorMasterRefusesWhatItsRulesForbid()
        Company()
        Dim f As New Frm_AuditMaster
        f.Show()
        Pump()
        Dim steps As New List(Of Action) From {
            Sub() f.txt_Name.Text = "Iyer", Sub() f.txt_report.Text = "Iyer & Co.", Sub() f.txt_AddLine1.Text = "1, Sample Road",
            Sub() f.txt_City.Text = "PUNE", Sub() f.cmb_state.SelectedIndex = 5, Sub() f.txt_PinCode.Text = "4110",
            Sub() f.txt_PinCode.Text = "411001", Sub() f.txt_Email.Text = "audit", Sub() f.txt_Email.Text = "",
            Sub() f.txt_membership.Text = "100001", Sub() f.txt_account.Text = "AAAP"}
        ' One click comes before the steps and one after each, twelve clicks for twelve messages.
        ' Traced: a 4-digit pin is refused as wrong, and after the 6-digit pin the missing
        ' membership comes next. A malformed e-mail is refused before membership, while an empty
        ' e-mail passes, and a four-character account fails the PAN check. Nothing reaches
        ' AuditMas.
        f.btn_save.PerformClick()
        For Each s As Action In steps
            s()
            f.btn_save.PerformClick()
        Next
        Assert.Equal({"Insert AuditName", "Insert AuditReport", "Insert AddressLine1", "Insert City", "Please Select State", "Insert Pincode", "Insert Right Pincode",
                      "Please Enter Membership NO", "Please Enter Valid EmailID", "Please Enter Membership NO", "Please Enter Account NO", "PAN Number is Invalid"}, Messages.ToArray)
        Assert.Equal(0, Rows("WCORG.mdb", "select ID from AuditMas").Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub MembershipNumberShowsTheMembersNameFromTheIcaiPage()
        Begin()
        Dim f As New frm_auditor
        f.Show()
        Pump()
        ' An empty number is refused first. The name arrives asynchronously, so the test pumps
        ' until TextBox2 fills or 30 seconds pass. An unknown number gives a message and leaves
        ' the box empty.
        f.Button1.PerformClick()
        f.TextBox1.Text = "100001"
        f.Button1.PerformClick()
        Dim t As Date = Now.AddSeconds(30)
        Do While f.TextBox2.Text = "" AndAlso Now < t
            Pump(100)
        Loop
        Assert.Equal("MEERA IYER", f.TextBox2.Text)
        f.TextBox1.Text = "999999"
        f.Button1.PerformClick()
        t = Now.AddSeconds(30)
        Do While Messages.Count < 2 AndAlso Now < t
            Pump(100)
        Loop
        Assert.Equal({"Please enter membership no", "There is no data of this membership no"}, Messages.ToArray)
        Assert.Equal("", f.TextBox2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProxySettingsAreWrittenAndReadBackAndBadOnesRefused()
        Begin()
        Dim file As String = Path.Combine(Application.StartupPath, "Settings", "proxySetting.xml")
        ' The existing proxy file is kept and put back in Finally, or deleted if there was none.
        ' One message per click: 256 is out of range for an address part, an empty port is
        ' refused, and the third save succeeds.
        Dim before As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Try
            Dim f As New Frm_ProxySettings
            f.Show()
            Pump()
            f.WebTextBox1.Text = "127.0.0.256"
            f.WebTextBox2.Text = "3128"
            f.btn_Save.PerformClick()
            f.WebTextBox1.Text = "127.0.0.1"
            f.WebTextBox2.Text = ""
            f.btn_Save.PerformClick()
            f.WebTextBox2.Text = "3128"
            f.WebTextBox3.Text = "proxyuser"
            f.WebTextBox4.Text = "a<b"
            f.btn_Save.PerformClick()
            Assert.Equal({"Please enter a valid IP Address", "Please enter a valid Port Number", "Settings saved successfully"}, Messages.ToArray)
            f.Close()
            Dim server As String = "", port As Integer, user As String = "", pwd As String = ""
            ' getproxySetting returns the values through its ByRef arguments. The password with
            ' '<' must come back unchanged both there and in a reopened form.
            getproxySetting(Application.StartupPath, server, port, user, pwd)
            Assert.Equal({"127.0.0.1", "3128", "proxyuser", "a<b"}, {server, port.ToString, user, pwd})
            Dim g As New Frm_ProxySettings
            g.Show()
            Pump()
            Assert.Equal({"127.0.0.1", "3128", "proxyuser", "a<b"}, {g.WebTextBox1.Text, g.WebTextBox2.Text, g.WebTextBox3.Text, g.WebTextBox4.Text})
            g.Close()
        Finally
            If before Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, before)
        End Try
    End Sub

    <Fact>
    Public Sub OtherSettingsAreWrittenToTheCompanyAndTheGlobals()
        Company()
        ' The globals start at 0, 0, 0 and 1, and the form shows No on all four choices. Checking
        ' RadBtn_Yes and RadBtn_HYes then writes 2, 0, 0, 1 into Flag_N2 to Flag_N5 of CompanyMas
        ' and sets the globals to 1, 0, 0, 2.
        mdl_GlobalVar.mdl_ShareType = 0
        mdl_GlobalVar.mdl_FAType = 0
        mdl_GlobalVar.mdl_InstanceType = 0
        mdl_GlobalVar.mdl_HtmlType = 1
        Dim f As New Frm_OtherSettings
        f.Show()
        Pump()
        Assert.True(f.RadBtn_No.Checked AndAlso f.Radbtn_FNo.Checked AndAlso f.RadBtn_INo.Checked AndAlso f.RadBtn_HNo.Checked)
        f.RadBtn_Yes.Checked = True
        f.RadBtn_HYes.Checked = True
        f.btn_Save.PerformClick()
        Assert.Equal("Settings Saved Successfully.", Messages.Single)
        Dim r As DataRow = Rows("Comp1.mdb", "select Flag_N2, Flag_N3, Flag_N4, Flag_N5 from CompanyMas")(0)
        Assert.Equal({"2", "0", "0", "1"}, r.ItemArray.Select(Function(o) o.ToString).ToArray)
        Assert.Equal({1, 0, 0, 2}, {mdl_GlobalVar.mdl_ShareType, mdl_GlobalVar.mdl_FAType, mdl_GlobalVar.mdl_InstanceType, mdl_GlobalVar.mdl_HtmlType})
        f.Close()
    End Sub
End Class
