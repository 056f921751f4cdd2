Imports QUATANO

Public Class LoginTests
    <Fact>
    Public Sub ARightLoginSetsTheCompanyAndIsRememberedAWrongOneIsRefused()
        Begin()
        AddCompany("Acme", "admin", "secret")
        Assert.Contains("Record Inserted Successfully", Messages)
        LogIn("Acme", "admin", "wrong")
        Assert.Contains("LoginId or Password is wrong", Messages)
        Assert.False(lOGINflag)
        obj_Login.Close()
        LogIn("Acme", "admin", "secret")
        Assert.True(lOGINflag)
        Assert.Equal("Comp1", Global_Comp)
        Assert.Equal("Acme", Global_CompName)
        Assert.Equal("Acme", File.ReadAllText(Path.Combine(Application.StartupPath, "LastComp.txt")).Trim)
    End Sub
End Class
