' Test helper: puts the program where Frm_Splash leaves it once the licence check has passed (edition, culture,
' fresh databases), behind that check, and answers the message boxes and dialogs the program shows meanwhile.
Imports QUATANO
Imports System.Reflection

Public Module Program
    ''' <summary>Texts of the message boxes shown since Begin, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button pressed on the next message boxes.</summary>
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>Called with each other modal window that opens while the program waits on it.</summary>
    Public OnDialog As Action(Of Form)
    Private Watch As Timer
    Private ReadOnly Built As String = Path.Combine(Application.StartupPath, "..", "..", "..", "..", "..", "src", "bin", "Debug", "net48")

    ''' <summary>As Frm_Splash before its Start(): edition, setLocale's culture, the databases as built.</summary>
    Public Sub Begin()
        ' Windows of an earlier test go, without their closing prompts. A dialog that closes while Mono still shows
        ' it leaves its modal loop's context behind, whose disposed form breaks every later window: cleared too.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Dim mwf As Type = GetType(Application).GetNestedType("MWFThread", BindingFlags.NonPublic)
        mwf.GetProperty("Context").SetValue(mwf.GetProperty("Current").GetValue(Nothing, Nothing), Nothing, Nothing)
        Messages.Clear()
        Answer = DialogResult.Yes
        OnDialog = Nothing
        XBRL.Type = XBRL.XBRLType.SingleUser
        Dim cInfo As New Globalization.CultureInfo("en-US")
        cInfo.DateTimeFormat = New Globalization.CultureInfo("en-GB").DateTimeFormat
        Threading.Thread.CurrentThread.CurrentCulture = cInfo
        Threading.Thread.CurrentThread.CurrentUICulture = cInfo
        Dim db As String = Path.Combine(Application.StartupPath, "Database")
        For Each f As String In Directory.GetFiles(db, "Comp*.mdb")
            File.Delete(f)
        Next
        File.Copy(Path.Combine(Built, "Database", "WCORG.mdb"), Path.Combine(db, "WCORG.mdb"), True)
        File.Copy(Path.Combine(Built, "Config", "liveupdate.xml"), Path.Combine(Application.StartupPath, "Config", "liveupdate.xml"), True)
        File.Delete(Path.Combine(Application.StartupPath, "LastComp.txt"))
        If Directory.Exists(Path.Combine(Application.StartupPath, "Backup")) Then Directory.Delete(Path.Combine(Application.StartupPath, "Backup"), True)
        If Watch Is Nothing Then
            Watch = New Timer With {.Interval = 100}
            AddHandler Watch.Tick, AddressOf Look
            Watch.Start()
        End If
    End Sub

    Private Sub Look(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
                f.Close()
            ElseIf OnDialog IsNot Nothing Then
                OnDialog(f)
            End If
        Next
    End Sub

    ''' <summary>Lets the shown windows run for a moment.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub


    ''' <summary>A control of a form, also where the designer made it Protected.</summary>
    Public Function Ctl(ByVal form As Object, ByVal name As String) As Object
        Return form.GetType.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form, Nothing)
    End Function

    ''' <summary>Adds a company through the Company Master, as the login does when there is none.</summary>
    Public Sub AddCompany(ByVal name As String, ByVal user As String, ByVal password As String)
        glb_newcomp = True
        Dim f As New Frm_CompanyMas
        f.Show()
        f.txt_displayname.Text = name
        f.txt_Name.Text = name & " Limited"
        f.txt_Login.Text = user
        f.txt_Password.Text = password
        f.txt_Confirm.Text = password
        f.cmb_state.SelectedIndex = 1
        Ctl(f, "btn_Save").PerformClick()
        Pump()
    End Sub

    ''' <summary>Logs in through the login form, as Frm_Splash.Start does.</summary>
    Public Function LogIn(ByVal company As String, ByVal user As String, ByVal password As String) As login
        obj_Login = New login
        obj_Login.Show()
        obj_Login.cmb_Comp.SelectedItem = company
        obj_Login.txt_login.Text = user
        obj_Login.txt_Password.Text = password
        obj_Login.btn_login.PerformClick()
        Pump()
        Return obj_Login
    End Function
End Module
