' Drives the main window after a real login and checks what it shows and does: the title, the
' utility and tuples menus, the calculation tree against the company database, the exit and
' log-off questions, the demo lock, the duplicate-registration notice and the multi-user server
' setup. Each test calls Begin and then AddCompany and LogIn before any form opens. Answer sets
' the reply to the next question, Messages collects the texts shown, and Pump lets queued window
' messages run after a click. Two tests start the program as a separate process and judge it by
' the lines of its start log.
Imports QUATANO
Imports System.Reflection

Public Class MainTests
    ' After a good login, the main window as Frm_Splash.Start opens it.
    Private Shared Function OpenMain() As frm_Main
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        Pump()
        Return obj_frm_main
    End Function

    ''' <summary>
    ''' Start log of a separately launched program; the tests that read it delete it first so
    ''' LogShows sees only lines from the new run.
    ''' </summary>
    Private Shared ReadOnly Log As String = Path.Combine(Application.StartupPath, "XBRLServerStartLog.txt")

    ' Waits until the start log holds the text; True if it came.
    Private Shared Function LogShows(ByVal text As String, ByVal seconds As Integer) As Boolean
        ' Polls every 200 ms while pumping messages, and a missing file counts as not yet shown.
        ' The check is repeated after the loop, so a timeout returns False rather than throwing.
        Dim t As Date = Now.AddSeconds(seconds)
        Do Until (File.Exists(Log) AndAlso File.ReadAllText(Log).Contains(text)) OrElse Now > t
            Pump(200)
        Loop
        Return File.Exists(Log) AndAlso File.ReadAllText(Log).Contains(text)
    End Function

    <Fact>
    Public Sub AGoodLoginReachesTheMainWindowWithItsMenusTuplesAndCalculationTree()
        Dim m As frm_Main = OpenMain()
        ' The title ends with the company name and a number in brackets, and the utilities menu
        ' holds exactly 11 items.
        Assert.EndsWith("[Acme] (1)", m.Text)
        Assert.Equal(11, m.CustomMenuUtilities.Items.Count)
        Dim tuples As List(Of String) = m.Tuples.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text.ToLower).ToList
        Assert.Contains("details of subsidiaries", tuples)
        Assert.Contains("details of directors/managers signing board report and balance sheet", tuples)
        ' Clicking the first tuple opens a tuple-filling form as an MDI child of this window.
        m.Tuples.DropDownItems(0).PerformClick()
        Pump()
        Assert.Contains(m.MdiChildren, Function(c) TypeOf c Is frm_FillTouple)
        ' With the nature set to consolidated, refreshing the menu hides the subsidiaries and
        ' directors items but keeps the first one. Available is read instead of Visible because
        ' Visible reports False for every item of a drop-down that is not open.
        mdl_natue = "Consolidated"
        m.RefreshTuplesMenu()
        Assert.False(m.Tuples.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.ToLower = "details of subsidiaries").Available)
        Assert.False(m.DetailsOfDirectorsToolStripMenuItem.Available)
        Assert.True(m.Tuples.DropDownItems(0).Available)
        ' The tree fills after the window is shown, so the test waits up to 20 seconds for its
        ' first nodes.
        Dim t As Date = Now.AddSeconds(20)
        Do While m.trv_Calculation.Nodes.Count = 0 AndAlso Now < t
            Pump(200)
        Loop
        ' Top-level nodes are the CalculationTree rows whose PatentID is 0. A node's Tag(0) holds
        ' its row Id and cell 0 shows ActualName. Its children are the rows whose PatentID is that
        ' Id, and a child's cell 5 shows Name trimmed and lower-cased.
        Dim tops As Integer = CInt(LoginTests.Scalar("Comp1.mdb", "Select Count(*) from CalculationTree where PatentID = 0"))
        Assert.Equal(tops, m.trv_Calculation.Nodes.Count)
        Dim top As AdvancedDataGridView.TreeGridNode = m.trv_Calculation.Nodes(0)
        Dim id As String = top.Tag(0)
        Assert.Equal(LoginTests.Scalar("Comp1.mdb", "Select ActualName from CalculationTree where Id = " & id), top.Cells(0).Value)
        Assert.Equal(CInt(LoginTests.Scalar("Comp1.mdb", "Select Count(*) from CalculationTree where PatentID = " & id)), top.Nodes.Count)
        Assert.Equal(CStr(LoginTests.Scalar("Comp1.mdb", "Select Name from CalculationTree where Id = " & top.Nodes(0).Tag(0))).Trim.ToLower, top.Nodes(0).Cells(5).Value)
        m.DesignationMasterToolStripMenuItem.PerformClick()
        Assert.Same(m, obj_Frm_Designationmas.MdiParent)
        m.Close()
    End Sub

    <Fact>
    Public Sub ExitAsksThenClosesTheChildrenAndTheWindow()
        Dim m As frm_Main = OpenMain()
        ' The exit command sits on DirectorMasterToolStripMenuItem. With No the question is asked
        ' and the window stays. With Yes, an open child is disposed along with the window.
        Answer = DialogResult.No
        m.DirectorMasterToolStripMenuItem.PerformClick()
        Pump()
        Assert.Contains("Are You Sure To Exit ?", Messages)
        Assert.True(m.Visible)
        m.DesignationMasterToolStripMenuItem.PerformClick()
        Answer = DialogResult.Yes
        m.DirectorMasterToolStripMenuItem.PerformClick()
        Pump()
        Assert.True(obj_Frm_Designationmas.IsDisposed)
        Assert.True(m.IsDisposed)
    End Sub

    <Fact>
    Public Sub LogOffAsksClosesTheWindowAndStartsTheProgramAgain()
        Dim m As frm_Main = OpenMain()
        m.DesignationMasterToolStripMenuItem.PerformClick()
        ' The old log is removed so the wait below sees only the relaunched program's lines.
        File.Delete(Log)
        Answer = DialogResult.No
        m.LogOffToolStripMenuItem.PerformClick()
        Assert.Contains("Are You Sure To LogOff ?", Messages)
        Assert.True(m.Visible)
        Answer = DialogResult.Yes
        ' Process ids taken before log-off let the cleanup kill only processes that log-off
        ' started, matched by their /proc/<id>/cmdline holding the program path.
        Dim before As Integer() = Process.GetProcesses.Select(Function(p) p.Id).ToArray
        m.LogOffToolStripMenuItem.PerformClick()
        Dim started As Boolean = LogShows("isSoftwareActivated completed", 60)
        Dim exe As String = Path.Combine(Application.StartupPath, "QUATANO.exe")
        ' The relaunched program is killed before the asserts, so a failing assert does not leave
        ' it running.
        For Each p As Process In Process.GetProcesses.Where(Function(q) Not before.Contains(q.Id) AndAlso File.Exists("/proc/" & q.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & q.Id & "/cmdline").Contains(exe))
            p.Kill()
        Next
        Assert.True(started)
        Assert.True(obj_Frm_Designationmas.IsDisposed)
        Assert.True(m.IsDisposed)
        ' Log-off closes the window without going through the exit question.
        Assert.DoesNotContain("Are You Sure To Exit ?", Messages)
    End Sub

    <Fact>
    Public Sub TheDemoFlagSetAsTheSplashSetsItHoldsBackGenerateAndBackup()
        Dim m As frm_Main = OpenMain()
        ' Both demo flags are set the way the splash sets them, so each menu refuses with its own
        ' message and opens no child window.
        RemoteClass.XBRL.IsDemo = True
        mdl_GlobalVar.IsDemo = True
        Try
            m.GenerateToolStripMenuItem.PerformClick()
            m.BackupAndRestoreToolStripMenuItem.PerformClick()
            Pump()
            Assert.Contains("Generate is not allowed in demo", Messages)
            Assert.Contains("Backup/Restore is not allowed in demo", Messages)
            Assert.Empty(m.MdiChildren)
        Finally
            mdl_GlobalVar.IsDemo = False
            m.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ARefusedRegistrationShowsTheDuplicateNoticeWhoseOkEndsTheProgram()
        Dim reg As String = Path.Combine(Application.StartupPath, "Settings", "Reg.enc")
        ' Without the variable this run is the parent: it deletes Reg.enc and reruns only this
        ' test with QUATANO_NOTICE set. Exit code 0 shows the child ended normally, and Reg.enc
        ' existing afterwards shows the check wrote it.
        If Environment.GetEnvironmentVariable("QUATANO_NOTICE") Is Nothing Then
            ' End stops the whole process: the check runs in a test runner of its own, which then never reaches its summary.
            File.Delete(reg)
            Dim i As New ProcessStartInfo("mono", "xunit.console.exe QUATANO.Tests.dll -method QUATANO.Tests.MainTests." & MethodBase.GetCurrentMethod.Name) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath}
            i.EnvironmentVariables("QUATANO_NOTICE") = "1"
            Dim p As Process = Process.Start(i)
            Try
                Assert.True(p.WaitForExit(45000)) ' well before the exit timer's 60 s
                Assert.Equal(0, p.ExitCode)
                Assert.DoesNotContain("Total:", p.StandardOutput.ReadToEnd)
                Assert.True(File.Exists(reg))
            Finally
                ' The child is killed if it still runs and Reg.enc is removed, so later tests
                ' start without a registration file.
                If Not p.HasExited Then p.Kill()
                File.Delete(reg)
            End Try
            Return
        End If
        ' Child run. The handler presses OK only on the duplicate notice with this text and only
        ' while the splash's exit timer runs. BeginInvoke queues the click so it happens once the
        ' notice's own message loop is running, and ChkLastReg is private, hence the reflection
        ' call.
        Begin()
        Dim s As New Frm_Splash
        OnDialog = Sub(f)
                       If TypeOf f Is frmDuplicacy AndAlso CType(f, frmDuplicacy).Label1.Text.Contains("already in use on another computer") AndAlso s.tmr_Exit.Enabled Then
                           f.BeginInvoke(New Action(AddressOf CType(f, frmDuplicacy).btn_Ok.PerformClick))
                       End If
                   End Sub
        GetType(Frm_Splash).GetMethod("ChkLastReg", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s, Nothing)
    End Sub

    <Fact>
    Public Sub TheMultiUserStartChoosesAServerThenTheLicenceServerRefuses()
        ' The edition file's text is kept so Finally can restore it, and Config.xml is deleted so
        ' the setup form starts with no server chosen.
        Begin()
        Dim settings As String = Path.Combine(Application.StartupPath, "Settings")
        Dim edition As String = Path.Combine(settings, "WINa86pz.dll")
        Dim config As String = Path.Combine(settings, "Config.xml")
        Dim one As String = File.ReadAllText(edition)
        File.Delete(config)
        Dim f As New frm_Database_Setup
        f.Show()
        ' Getting computers lists this machine first and also reports an error reading active
        ' directories.
        f.BtnGetComputer.PerformClick()
        Assert.Equal(Environment.MachineName, f.Cmb_ServerName.Items(0))
        Assert.Contains(Messages, Function(t) t.StartsWith("Error While Reading Active Directories"))
        f.Cmb_ServerName.Text = ""
        f.Btn_TestConnection.PerformClick()
        Assert.Contains("Please Select Server Machine Name", Messages)
        f.Cmb_ServerName.Text = "127.0.0.1"
        f.Btn_TestConnection.PerformClick()
        Assert.Contains("Server Machine File Created Successfully ", Messages)
        Assert.Contains("<ServerName>127.0.0.1</ServerName>", File.ReadAllText(config))
        File.Delete(Log)
        ' One token in the edition file is swapped for another before the program starts; Finally
        ' writes the old text back.
        File.WriteAllText(edition, one.Replace("bheubdl59jgfd", "qfzqj76me23bp"))
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "QUATANO.exe") & """") With {.UseShellExecute = False})
        Try
            ' Once the server-setting check has started, three more seconds let further lines
            ' arrive. The log must show user type 2 and the server read from Config.xml, but no
            ' completion of GetServerSetting, and the process must still be alive.
            Assert.True(LogShows("Check GetServerSetting started", 60))
            Threading.Thread.Sleep(3000)
            Dim text As String = File.ReadAllText(Log)
            Assert.Contains("User type: 2", text)
            Assert.Contains("getServerName completed...Result: 127.0.0.1", text)
            Assert.DoesNotContain("GetServerSetting completed", text)
            Assert.False(p.HasExited)
        Finally
            If Not p.HasExited Then p.Kill()
            File.WriteAllText(edition, one)
            File.Delete(config)
        End Try
    End Sub
End Class
