' Drives the program's company-management windows through their controls: creating and editing a
' company, deleting and restoring it, and backing it up and restoring it. Each test then checks
' the rows left in WCORG.mdb and in each company's CompN.mdb under Database\, and the texts
' gathered in Messages. Each test calls Begin first and builds its companies with AddCompany and
' LogIn, so the first company gets CompanyID 1 and Comp1.mdb. File dialogs are answered by setting
' OnDialog to a handler that fills in and accepts the next one shown. Backup makes the .quatano
' archive that the restore tests feed back in, and Rows reads the databases apart from the forms.
Imports QUATANO

Public Class CompanyTests
    Private ReadOnly Here As String = Application.StartupPath

    ''' <summary>Rows of a query on a database of Database\, through the program's OleDb stand-in.</summary>
    Private Function Rows(ByVal db As String, ByVal sql As String) As DataTable
        ' The OleDb types are looked up by name in the assembly of ConClass and created
        ' late-bound, so queries go through the classes the program itself uses; e.g. db
        ' "Comp1.mdb" gives ConnSTR & "Comp1.mdb".
        Dim asm As Reflection.Assembly = GetType(ConClass).Assembly
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & db)
        Dim dt As New DataTable
        CType(Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), sql, cn), Common.DbDataAdapter).Fill(dt)
        Return dt
    End Function

    ''' <summary>Answers the next Save/Open file dialog with the given file.</summary>
    Private Sub ChooseFile(ByVal file As String)
        ' The handler clears OnDialog before anything else, so it answers only the first dialog
        ' shown after this call.
        OnDialog = Sub(d As Form)
                       OnDialog = Nothing
                       ' The file-name box is the first direct child ComboBox with the editable
                       ' DropDown style; the accept click is posted with BeginInvoke, so it runs
                       ' from the dialog's message loop after this handler returns.
                       d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                       d.BeginInvoke(New MethodInvoker(AddressOf CType(d.AcceptButton, Button).PerformClick))
                   End Sub
    End Sub

    ''' <summary>Backs up the company through Backup and Restore, with a FT.dll of it in Backup\Comp1.</summary>
    Private Function Backup(ByVal company As String) As String
        ' The placeholder FT.dll gives the archive a company file outside the database; tests
        ' expect it back as Backup\FT.dll inside the archive and as Backup\CompN\FT.dll after a
        ' restore.
        Directory.CreateDirectory(Path.Combine(Here, "Backup", "Comp1"))
        File.WriteAllText(Path.Combine(Here, "Backup", "Comp1", "FT.dll"), "sheet")
        Dim zip As String = Path.Combine(Here, company & ".quatano")
        ' Any archive left by an earlier run is removed, so a file found afterwards is the one
        ' this backup wrote.
        File.Delete(zip)
        Dim f As New frm_CompBackup
        f.Show()
        ' Sub-item 1 of a Lst_Comp row holds the display name; First throws when no row has it.
        f.Lst_Comp.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = company).Checked = True
        ChooseFile(zip)
        f.btn_Backup.PerformClick()
        Pump()
        f.Close()
        Return zip
    End Function

    <Fact>
    Public Sub AddCompanyMakesItsDatabaseAndRowsAndRefusesAUsedDisplayName()
        ' The display name goes to Organisation, and the full name "Acme Limited" and the password
        ' as typed go to the company's own CompanyMas and Users.
        Begin()
        AddCompany("Acme", "admin", "secret")
        Assert.Contains("Record Inserted Successfully", Messages)
        Assert.True(File.Exists(Path.Combine(Here, "Database", "Comp1.mdb")))
        Assert.Equal("Acme", Rows("WCORG.mdb", "select * from Organisation where CompanyID=1").Rows(0)("CompanyName"))
        Assert.Equal("Acme Limited", Rows("Comp1.mdb", "select * from CompanyMas").Rows(0)("CompanyName"))
        Assert.Equal("secret", Rows("Comp1.mdb", "select * from Users where UserName='admin'").Rows(0)("UserPassword"))
        ' After clearing, the refusal of a repeated display name must be the only text, and
        ' Organisation must still hold one row.
        Messages.Clear()
        AddCompany("Acme", "other", "pwd")
        Assert.Equal({"Company Display Name Already Exits"}, Messages)
        Assert.Equal(1, Rows("WCORG.mdb", "select * from Organisation").Rows.Count)
    End Sub

    <Fact>
    Public Sub TheCompanyMasterNamesEachMissingOrWrongEntryAndSavesNothing()
        Begin()
        ' True opens the form empty for a new company; the modify test sets it False with
        ' GlobalComp_update True to open the logged-in company.
        glb_newcomp = True
        Dim f As New Frm_CompanyMas
        f.Show()
        Dim save As Button = Ctl(f, "btn_Save")
        ' Each click stops at the first failed check, so seven clicks give seven messages in check
        ' order. The confirmation is compared case-sensitively ("Secret" fails), a nine-character
        ' PAN fails while ten pass, and the state is never chosen.
        save.PerformClick()
        f.txt_displayname.Text = "Acme"
        save.PerformClick()
        f.txt_Name.Text = "Acme Limited"
        save.PerformClick()
        f.txt_Login.Text = "admin"
        save.PerformClick()
        f.txt_Password.Text = "secret"
        f.txt_Confirm.Text = "Secret"
        save.PerformClick()
        f.txt_Confirm.Text = "secret"
        f.txt_CompanyPAN.Text = "ABCDE1234"
        save.PerformClick()
        f.txt_CompanyPAN.Text = "ABCDE1234F"
        save.PerformClick()
        Assert.Equal({"Display Name is Mandetory", "Company Name is Mandetory", "Login Name is Mandetory", "Password  is Mandetory",
                      "Password Not Matched", "Invalid PAN !", "Please Select State"}, Messages)
        Assert.Equal(0, Rows("WCORG.mdb", "select * from Organisation").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ModifyCompanySavesTheLoggedInCompanyAndRefreshesTheTuplesMenu()
        Begin()
        AddCompany("Acme", "admin", "secret")
        AddCompany("Beta", "boss", "pw")
        LogIn("Acme", "admin", "secret")
        Messages.Clear()
        ' A successful save refreshes the main window's Tuples menu, so one is supplied; Finally
        ' disposes it so later tests start without it.
        obj_frm_main = New frm_Main
        Try
            GlobalComp_update = True
            glb_newcomp = False
            Dim f As New Frm_CompanyMas
            f.Show()
            Assert.Equal("Acme", f.txt_displayname.Text)
            Assert.Equal("Acme Limited", f.txt_Name.Text)
            ' Taking another company's display name is refused with the same text as a duplicate
            ' new company.
            f.txt_displayname.Text = "Beta"
            Ctl(f, "btn_Save").PerformClick()
            Assert.Equal({"Company Display Name Already Exits"}, Messages)
            f.txt_displayname.Text = "Acme Two"
            f.txt_City.Text = "Pune"
            f.cmb_NatureOfReport.Text = "Consolidated"
            ' Holding company Yes and RP No are expected to store "true" under LinkId 3829 and to
            ' hide the directors menu item.
            f.rbn_holdingyes.Checked = True
            f.rbtn_RPno.Checked = True
            Ctl(f, "btn_Save").PerformClick()
            Assert.Equal("Record Updated Successfully", Messages.Last)
            Assert.Equal("Acme Two", Rows("WCORG.mdb", "select * from Organisation where CompanyID=1").Rows(0)("CompanyName"))
            Dim c As DataRow = Rows("Comp1.mdb", "select * from CompanyMas").Rows(0)
            Assert.Equal({"Pune", "Consolidated"}, {c("City"), c("NatureOfReport")})
            Assert.Equal("true", Rows("Comp1.mdb", "select Data from NotesToAccount where LinkId=3829").Rows(0)("Data"))
            Assert.False(obj_frm_main.DetailsOfDirectorsToolStripMenuItem.Available)
            f.Close()
        Finally
            obj_frm_main.Dispose()
            obj_frm_main = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub PrefillFillsTheCompanyFromItsCinAndReportsAnUnknownCin()
        Begin()
        glb_newcomp = True
        Dim f As New Frm_CompanyMas
        f.Show()
        ' A lower-case CIN is accepted, and the answer fills the name, type, address, state,
        ' country and pin code.
        f.txt_CIN.Text = "l17110mh1990plc000002"
        f.btn_prefill.PerformClick()
        Assert.Equal({"DEMO TEXTILES LIMITED", "Public", "42, MILL COMPOUND", "PLACEHOLDER ROAD", "MUMBAI", "MAHARASHTRA", "INDIA", "400001"},
                     {f.txt_Name.Text, f.cmb_comptype.Text, f.txt_AddLine1.Text, f.txt_AddLine2.Text, f.txt_City.Text, f.cmb_state.Text, f.cmb_country.Text, f.txt_PinCode.Text})
        ' An unknown CIN gives one message and clears what was filled, with the type combo back at
        ' "--select--".
        f.txt_CIN.Text = "U00000XX0000PTC999999"
        f.btn_prefill.PerformClick()
        Assert.Equal({"CIN Number Does Not Exist"}, Messages)
        Assert.Equal({"", "--select--", ""}, {f.txt_Name.Text, f.cmb_comptype.Text, f.txt_AddLine1.Text})
        Dim settings As QUATANO.My.MySettings = QUATANO.My.MySettings.Default
        ' The proxy saved here is the host and port of the configured prefill service itself.
        Dim url As New Uri(settings.QUATANO_mcaService_PrefillServiceService)
        Dim proxy As New Frm_ProxySettings
        proxy.Show()
        proxy.WebTextBox1.Text = url.Host
        proxy.WebTextBox2.Text = url.Port.ToString
        proxy.btn_Save.PerformClick()
        proxy.Close()
        ' A host that resolves nowhere: only the proxy (the stand-in server) can answer.
        settings("QUATANO_mcaService_PrefillServiceService") = "http://mca.invalid" & url.AbsolutePath
        Try
            f.txt_CIN.Text = "U72200KA2009PTC000001"
            f.btn_prefill.PerformClick()
        Finally
            ' The address is restored and proxySetting.xml deleted even if the prefill throws, so
            ' later tests do not go through the proxy.
            settings("QUATANO_mcaService_PrefillServiceService") = url.ToString
            File.Delete(Path.Combine(Here, "Settings", "proxySetting.xml"))
        End Try
        Assert.Equal("SAMPLE SOFTWARE SERVICES PRIVATE LIMITED", f.txt_Name.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ManageCompanyDeletesAnotherCompanyOnItsPasswordAndRestoresIt()
        Begin()
        AddCompany("Acme", "admin", "secret")
        AddCompany("Beta", "boss", "pw")
        LogIn("Acme", "admin", "secret")
        Messages.Clear()
        Dim f As New Frm_DelCompany
        f.Show()
        ' Item 0 is the logged-in company, which may not be deleted.
        f.lst_comp.Items(0).Checked = True
        f.btnDelete.PerformClick()
        Assert.Equal({"You can Not Delete Your Login Company"}, Messages)
        ' A password window is answered once for each count of Messages: "wrong" first, then,
        ' after its error raises the count, "pw" for Beta's login "boss".
        Dim tries As New Queue(Of String)({"wrong", "pw"})
        Dim answered As Integer = -1
        OnDialog = Sub(d As Form)
                       Dim c As Frm_ConfirmPWD = TryCast(d, Frm_ConfirmPWD)
                       If c Is Nothing OrElse answered = Messages.Count Then Return
                       answered = Messages.Count
                       c.txt_uid.Text = "boss"
                       c.txt_pwd.Text = tries.Dequeue
                       c.BeginInvoke(New MethodInvoker(AddressOf c.btn_ok.PerformClick))
                   End Sub
        f.lst_comp.Items(1).Checked = True
        f.btnDelete.PerformClick()
        ' The accepted retry adds no message, so the wrong password's text stays last.
        Assert.Equal("Please Enter Correct UID/Password", Messages.Last)
        ' Deleting only sets Del_Flag to 1; Beta's row stays and moves from lst_comp to
        ' lst_delcomp, from which the restore sets it back to 0.
        Assert.Equal(1, Rows("WCORG.mdb", "select * from Organisation where CompanyID=2").Rows(0)("Del_Flag"))
        Assert.Equal({"Acme"}, f.lst_comp.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
        f.lst_delcomp.Items(0).Checked = True
        f.btn_restore.PerformClick()
        Assert.Equal(0, Rows("WCORG.mdb", "select * from Organisation where CompanyID=2").Rows(0)("Del_Flag"))
        Assert.Equal(2, f.lst_comp.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub BackupZipsTheCheckedCompanyWithItsFilesAndAsksForOneWhenNoneIsChecked()
        Begin()
        AddCompany("Acme", "admin", "secret")
        Dim f As New frm_CompBackup
        f.Show()
        f.btn_Backup.PerformClick()
        Assert.Equal("Please Select Atleast One Company", Messages.Last)
        f.Close()
        Dim zip As String = Backup("Acme")
        Assert.Equal("Backup Process Completed Successfully", Messages.Last)
        Dim dir As String = Path.Combine(Here, "Backup", "Extract")
        ' The archive holds a byte-identical Comp1.mdb, the company's Backup folder and a
        ' caret-separated Org.txt line for it.
        f.ExtractArchive(zip, dir)
        Assert.Equal(File.ReadAllBytes(Path.Combine(Here, "Database", "Comp1.mdb")), File.ReadAllBytes(Path.Combine(dir, "Comp1.mdb")))
        Assert.Equal("sheet", File.ReadAllText(Path.Combine(dir, "Backup", "FT.dll")))
        Assert.Equal("1^1^Acme^", File.ReadAllText(Path.Combine(dir, "Org.txt")).Trim)
    End Sub

    <Fact>
    Public Sub RestoreAsksBeforeOverwritingACompanyOfTheSameName()
        Begin()
        AddCompany("Acme", "admin", "secret")
        AddCompany("Beta", "boss", "pw")
        LogIn("Beta", "boss", "pw")
        ' Acme is backed up while Beta is logged in, so its restore meets an existing company of
        ' the same name.
        Dim zip As String = Backup("Acme")
        Dim f As New frm_CompBackup
        f.Show()
        Messages.Clear()
        ' Answering No restores the archive as a new company: CompanyID 3, "Acme [3]", with
        ' Comp3.mdb and Backup\Comp3.
        Answer = DialogResult.No
        ChooseFile(zip)
        f.btn_Restore.PerformClick()
        Assert.Equal({"Company already Exist! Do you want to overwrite it", "Database restored Successfully"}, Messages)
        Assert.Equal("Acme [3]", Rows("WCORG.mdb", "select * from Organisation where CompanyID=3").Rows(0)("CompanyName"))
        Assert.Equal("Acme Limited", Rows("Comp3.mdb", "select * from CompanyMas").Rows(0)("CompanyName"))
        Assert.True(File.Exists(Path.Combine(Here, "Backup", "Comp3", "FT.dll")))
        ' With Comp1.mdb deleted, the Yes answer must write it anew; overwriting adds no
        ' Organisation row.
        File.Delete(Path.Combine(Here, "Database", "Comp1.mdb"))
        Answer = DialogResult.Yes
        ChooseFile(zip)
        f.btn_Restore.PerformClick()
        Assert.Equal("Acme Limited", Rows("Comp1.mdb", "select * from CompanyMas").Rows(0)("CompanyName"))
        Assert.Equal(3, Rows("WCORG.mdb", "select * from Organisation").Rows.Count)
        Assert.Equal(3, f.Lst_Comp.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub AnArchiveWithoutItsOrgFileIsNotReportedAsRestored()
        Begin()
        AddCompany("Acme", "admin", "secret")
        Dim dir As String = Path.Combine(Here, "Backup", "NoOrg")
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(Here, "Database", "Comp1.mdb"), Path.Combine(dir, "Comp1.mdb"), True)
        Dim zip As String = Path.Combine(Here, "NoOrg.quatano")
        File.Delete(zip)
        IO.Compression.ZipFile.CreateFromDirectory(dir, zip)
        Dim f As New frm_CompBackup
        f.Show()
        Messages.Clear()
        ChooseFile(zip)
        f.btn_Restore.PerformClick()
        ' An archive without Org.txt gives one message, not the success text, and adds no company.
        Assert.Single(Messages)
        Assert.DoesNotContain("Database restored Successfully", Messages)
        Assert.Equal(1, Rows("WCORG.mdb", "select * from Organisation").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub AQuatanoFileGivenToTheProgramIsRestoredAsItStarts()
        Begin()
        AddCompany("Acme", "admin", "secret")
        Dim zip As String = Backup("Acme")
        ' Begin runs again once the archive exists, so the rows checked below are expected to come
        ' from the started program's restore.
        Begin()
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Here, "QUATANO.exe") & """ """ & zip & """") With {.UseShellExecute = False})
        Try
            Dim t As Date = Now.AddSeconds(60)
            ' The test polls every 200 ms, for at most 60 seconds, for Backup\Comp1\FT.dll; on
            ' timeout the assertions report the failure.
            Do Until File.Exists(Path.Combine(Here, "Backup", "Comp1", "FT.dll")) OrElse Now > t
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal("Acme", Rows("WCORG.mdb", "select * from Organisation where CompanyID=1").Rows(0)("CompanyName"))
            Assert.Equal("Acme Limited", Rows("Comp1.mdb", "select * from CompanyMas").Rows(0)("CompanyName"))
        Finally
            ' The program keeps running after the restore, so it is killed whether or not the
            ' assertions passed.
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub
End Class
