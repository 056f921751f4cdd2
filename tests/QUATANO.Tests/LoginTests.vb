' Tests the login flow: each test calls Begin, adds companies with AddCompany, logs in with LogIn,
' then checks the shared globals, the strings gathered in Messages and the company databases.
' Scalar loads the connection and command types by name from the assembly that holds ConClass, so
' its queries open the same files the program uses. Globals such as lOGINflag and obj_Login carry
' over between calls, so a refused login's form is closed before the next step.
Imports QUATANO

Public Class LoginTests
    ' Runs a statement on a database of Database\ through the program's OleDb stand-in.
    Friend Shared Function Scalar(ByVal db As String, ByVal sql As String) As Object
        Dim asm As Reflection.Assembly = GetType(ConClass).Assembly
        ' The connection string is ConnSTR with the file name appended, so "Comp1.mdb" opens the
        ' first company's database.
        Dim con As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & db)
        con.Open()
        Try
            ' The calls are late bound, and ExecuteScalar returns the first column of the first
            ' row. The Finally block closes the connection even if the command throws.
            Return Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), sql, con).ExecuteScalar()
        Finally
            con.Close()
        End Try
    End Function

    <Fact>
    Public Sub ARightLoginSetsTheCompanyAndIsRememberedAWrongOneIsRefused()
        Begin()
        AddCompany("Acme", "admin", "secret")
        Assert.Contains("Record Inserted Successfully", Messages)
        ' A wrong password must leave lOGINflag False and put the refusal text in Messages.
        LogIn("Acme", "admin", "wrong")
        Assert.Contains("LoginId or Password is wrong", Messages)
        Assert.False(lOGINflag)
        obj_Login.Close()
        LogIn("Acme", "admin", "secret")
        Assert.True(lOGINflag)
        Assert.Equal("Comp1", Global_Comp)
        Assert.Equal("Acme", Global_CompName)
        ' LastComp.txt in the startup folder holds the name of the last company that logged in.
        Assert.Equal("Acme", File.ReadAllText(Path.Combine(Application.StartupPath, "LastComp.txt")).Trim)
        Assert.DoesNotContain("Problem in updating Database", Messages)
        Assert.Equal("UTTARAKHAND", Scalar("Comp1.mdb", "Select State from StateMas where Id = 35"))
    End Sub

    <Fact>
    Public Sub TheRowsALoginAddsToAShortTreeAreNotAddedAgainAtTheNextLogin()
        Begin()
        AddCompany("Acme", "admin", "secret")
        For Each t As String In {"MasterTreeCalNew", "MasterTree", "MasterTreeTemplate"}
            ' Rows above Id 4226 are removed from all three tree tables so that the next login has
            ' rows to add back.
            Scalar("Comp1.mdb", "Delete from " & t & " where Id > 4226")
        Next
        LogIn("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        Assert.True(lOGINflag)
        ' The count of 4231 is checked after the second login, so rows added again would push it
        ' higher.
        Assert.Equal(4231, CInt(Scalar("Comp1.mdb", "Select Count(*) from MasterTreeCalNew")))
        ' A second login that re-added this row would give a count of 2.
        Assert.Equal(1, CInt(Scalar("Comp1.mdb", "Select Count(*) from MasterTree where Name = 'CINOfGuaranteedParty'")))
    End Sub

    <Fact>
    Public Sub AnEmptyUserNameIsRefused()
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "", "secret")
        Assert.Contains("LoginId or Password is wrong", Messages)
        Assert.False(lOGINflag)
        obj_Login.Close()
    End Sub

    <Fact>
    Public Sub TheLoginReadsTheCompanySettingsAndPreselectsTheLastCompany()
        Begin()
        AddCompany("Acme", "admin", "secret")
        AddCompany("Zeta", "boss", "pass")
        ' The values written here should appear in the matching mdl_ globals after logging in to
        ' Zeta.
        Scalar("Comp2.mdb", "Update CompanyMas set levelofrounding = 3, Flag_N4 = 1, Flag_N5 = 2, Flag_N3 = 1, NatureOfReport = 'Consolidated', TypeOfCashFlow = 'Direct'")
        LogIn("Zeta", "boss", "pass")
        Assert.Equal("Comp2", Global_Comp)
        Assert.Equal(2, Global_CompId)
        Assert.Equal(3, mdl_Lvl_of_rounding)
        Assert.Equal(1, mdl_FAType)
        Assert.Equal(2, mdl_ShareType)
        Assert.Equal(1, mdl_InstanceType)
        Assert.Equal("Consolidated", mdl_natue)
        Assert.Equal("Direct", mdl_TypeOfCashFlow)
        obj_Login = New login
        obj_Login.Show()
        ' The combo lists both companies, and Zeta is preselected because it was the last login.
        Assert.Equal(New String() {"Acme", "Zeta"}, obj_Login.cmb_Comp.Items.Cast(Of String).ToArray)
        Assert.Equal("Zeta", obj_Login.cmb_Comp.Text)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "LastComp.txt")))
        obj_Login.Close()
    End Sub

    <Fact>
    Public Sub WithNoCompanyTheCompanyMasterOpensFirst()
        Begin()
        Dim opened As Boolean
        ' The handler fills the company master form only the first time it opens.
        OnDialog = Sub(f)
                       If TypeOf f Is Frm_CompanyMas AndAlso Not opened Then
                           opened = True
                           Dim c As Frm_CompanyMas = f
                           c.txt_displayname.Text = "First"
                           c.txt_Name.Text = "First Limited"
                           c.txt_Login.Text = "admin"
                           c.txt_Password.Text = "secret"
                           c.txt_Confirm.Text = "secret"
                           c.cmb_state.SelectedIndex = 1
                           ' BeginInvoke delays the Save click until the form is ready to handle
                           ' it.
                           c.BeginInvoke(New Action(AddressOf CType(Ctl(c, "btn_Save"), Button).PerformClick))
                       End If
                   End Sub
        glb_newcomp = True
        LogIn("First", "admin", "secret")
        Assert.True(opened)
        Assert.True(lOGINflag)
        Assert.Equal("First", Global_CompName)
    End Sub
End Class
