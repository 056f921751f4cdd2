' Checks the main window's utility menu items and the splash screen's start-up work. A started
' program is detected by polling StandInPrograms.log for its exe name, so OpenMain deletes that
' log and the ConfigTemp folder before the window opens, and Finish closes the window and removes
' ConfigTemp again. LocalRevision writes the revision that the running program compares with the
' downloaded one; in these tests 1 counts as current and 0 as older. The last test runs
' QUATANO.exe as a separate process under mono.
Imports QUATANO

Public Class UtilityTests
    Private ReadOnly Log As String = Path.Combine(Application.StartupPath, "StandInPrograms.log")
    Private ReadOnly ConfigTemp As String = Path.Combine(Application.StartupPath, "ConfigTemp")

    ' The main window of a logged-in company, as Frm_Splash.Start opens it, with no stand-in started yet.
    Private Function OpenMain() As frm_Main
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        obj_Login.Dispose()
        ' These are cleared only after login, so nothing started earlier can satisfy Started, and
        ' no local revision exists until LocalRevision writes one.
        File.Delete(Log)
        If Directory.Exists(ConfigTemp) Then Directory.Delete(ConfigTemp, True)
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        Pump()
        Return obj_frm_main
    End Function

    ' Waits for the stand-in programs' log to name the program, and returns the log.
    Private Function Started(ByVal exe As String) As String
        Dim t As Date = Now.AddSeconds(30)
        ' Polls every 200 ms for up to 30 seconds; returning the log text, or an empty string when
        ' there is no log, lets Assert.Contains report what was started instead of throwing.
        Do Until (File.Exists(Log) AndAlso File.ReadAllText(Log).Contains(exe)) OrElse Now > t
            Pump(200)
        Loop
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function

    ' ConfigTemp\liveupdate.xml, the revision the running program has (Frm_Splash copies Config\liveupdate.xml there).
    Private Sub LocalRevision(ByVal max As Integer)
        Directory.CreateDirectory(ConfigTemp)
        ' Only maxrevisionno varies, while minrevisionno is always 0.
        File.WriteAllText(Path.Combine(ConfigTemp, "liveupdate.xml"), "<Setting><appversion><maxrevisionno>" & max & "</maxrevisionno><minrevisionno>0</minrevisionno></appversion></Setting>")
    End Sub

    ''' <summary>
    ''' ConfigTemp is removed after closing so the next test starts without a local revision file.
    ''' </summary>
    Private Sub Finish(ByVal main As frm_Main)
        main.Close()
        Pump()
        If Directory.Exists(ConfigTemp) Then Directory.Delete(ConfigTemp, True)
    End Sub

    <Fact>
    Public Sub ValidationToolStartsXbrltool()
        Dim main As frm_Main = OpenMain()
        main.FileValidationUtilityToolStripMenuItem.PerformClick()
        Assert.Contains("xbrltool.exe", Started("xbrltool.exe"))
        Finish(main)
    End Sub

    <Fact>
    Public Sub ViewerStartsToolsViewer()
        Dim main As frm_Main = OpenMain()
        main.ViewerToolStripMenuItem.PerformClick()
        Assert.Contains("Viewer.exe", Started("Viewer.exe"))
        Finish(main)
    End Sub

    <Fact>
    Public Sub LiveUpdateStartsTheUpdaterOnlyWhenTheServerHasANewerRevision()
        Dim main As frm_Main = OpenMain()
        LocalRevision(1)
        main.LiveUpdateToolStripMenuItem.PerformClick()
        ' Revision 1 counts as current: the server file is still downloaded into QUATANOLiveXML, a
        ' message reports no updates, and the missing log shows that nothing was started.
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "QUATANOLiveXML", "liveupdate.xml")))
        Assert.Contains("No Updates Found,You Are Using The Latest Version. ", Messages)
        Assert.False(File.Exists(Log))
        ' Lowering the local revision to 0 makes the same click start XLU.exe.
        LocalRevision(0)
        main.LiveUpdateToolStripMenuItem.PerformClick()
        Assert.Contains("XLU.exe", Started("XLU.exe"))
        Finish(main)
    End Sub

    <Fact>
    Public Sub TheTimersUpdateCheckAsksAndStartsTheUpdater()
        Dim main As frm_Main = OpenMain()
        LocalRevision(0)
        ' There is no menu click here: the OK reply is set before waiting, and Started keeps
        ' pumping so the main window's timer can run its check and show the question within 30
        ' seconds.
        Answer = DialogResult.OK
        Assert.Contains("XLU.exe", Started("XLU.exe"))
        Assert.Contains("New Version is Available. Click OK to Continue", Messages)
        Finish(main)
    End Sub

    <Fact>
    Public Sub VideoPlaysTheChosenHelpVideo()
        Dim main As frm_Main = OpenMain()
        main.ToolStripMenuVideo.PerformClick()
        Dim video As frm_Vedio = main.MdiChildren.OfType(Of frm_Vedio).Single
        video.Button1.PerformClick()
        Assert.Equal(Application.StartupPath & "\helpdoc\financial.wmv", video.player.URL)
        ' The player keeps its state in a private State field, which is read by reflection.
        Assert.Equal("Playing", video.player.GetType.GetField("State", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(video.player))
        Dim notes As String = Path.Combine(Application.StartupPath, "helpdoc", "notes.wmv")
        ' Hiding notes.wmv makes Button2 report File Not Found and leaves the player on the
        ' earlier video; Finally puts the file back even if an assertion fails.
        File.Move(notes, notes & ".off")
        Try
            video.Button2.PerformClick()
            Assert.Contains("File Not Found", Messages)
            Assert.EndsWith("financial.wmv", video.player.URL)
        Finally
            File.Move(notes & ".off", notes)
        End Try
        video.btn_Close.PerformClick()
        Assert.True(video.IsDisposed)
        Finish(main)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Dim main As frm_Main = OpenMain()
        Dim product As String = "", version As String = ""
        ' The About box is answered through OnDialog, so its labels are copied into the captured
        ' variables before Ok closes it.
        OnDialog = Sub(f)
                       Dim about As frm_Aboutus = CType(f, frm_Aboutus)
                       product = about.lbl_Product.Text
                       version = about.lbl_Version.Text
                       about.btn_Ok.PerformClick()
                   End Sub
        main.AboutUsToolStripMenuItem.PerformClick()
        Assert.Equal("QUATANO", product)
        Assert.Equal("Version " & GetType(frm_Main).Assembly.GetName.Version.ToString, version)
        Finish(main)
    End Sub

    <Fact>
    Public Sub RepairDatabaseCompactsTheCompanysDatabase()
        Dim main As frm_Main = OpenMain()
        Dim db As String = Path.Combine(Application.StartupPath, "Database", "Comp1.mdb")
        ' Emptying MasterTreeCalNew leaves free space in the file, so compacting must make it
        ' smaller than before.
        LoginTests.Scalar("Comp1.mdb", "delete * from MasterTreeCalNew")
        Dim before As Long = New FileInfo(db).Length
        main.RepairDatabaseToolStripMenuItem.PerformClick()
        Assert.Contains("Database Repaired Successfully", Messages)
        Assert.True(New FileInfo(db).Length < before)
        Finish(main)
    End Sub

    <Fact>
    Public Sub TheSplashMakesAndMovesItsStartUpFiles()
        Begin()
        Dim root As String = Application.StartupPath
        Dim config As String = Path.Combine(root, "Config", "liveupdate.xml")
        Dim shipped As String = File.ReadAllText(config)
        ' The distinct values 3, 2 and 1.5 are traced into the globals; the two settings files are
        ' deleted and Viewer.exe is moved out of Tools to check that they are recreated and moved
        ' back.
        File.WriteAllText(config, "<Setting><appversion><maxrevisionno>3</maxrevisionno><minrevisionno>2</minrevisionno></appversion><databaseversion><dbversion>1.5</dbversion></databaseversion></Setting>")
        File.Delete(Path.Combine(root, "Settings", "dbVar.xml"))
        File.Delete(Path.Combine(root, "Settings", "proxySetting.xml"))
        File.Move(Path.Combine(root, "Tools", "Viewer.exe"), Path.Combine(root, "Viewer.exe"))
        Dim splash As New Frm_Splash
        splash.CreateFolderStructure()
        splash.MoveFiles()
        splash.LoadAssemblyInfo()
        ' After the three calls, ConfigTemp holds a copy of the config, Viewer.exe is back in
        ' Tools, the globals hold 3, 2 and 1.5, and dbVar.xml is recreated with version 1.0.
        Assert.Equal(File.ReadAllText(config), File.ReadAllText(Path.Combine(ConfigTemp, "liveupdate.xml")))
        Assert.True(File.Exists(Path.Combine(root, "Tools", "Viewer.exe")))
        Assert.False(File.Exists(Path.Combine(root, "Viewer.exe")))
        Assert.Equal({3, 2}, {Global_MaxVer, Global_MinVer})
        Assert.Equal(1.5, Global_DatabaseVer_new)
        Assert.Contains("<dbversion>1.0</dbversion>", File.ReadAllText(Path.Combine(root, "Settings", "dbVar.xml")))
        Assert.Contains("<Port></Port>", File.ReadAllText(Path.Combine(root, "Settings", "proxySetting.xml")))
        ' A missing Config\liveupdate.xml is written anew with the first revision.
        File.Delete(config)
        ' The comparison trims the shipped text and strips carriage returns, so line endings and
        ' trailing whitespace do not matter; passing also means the shipped config is back for
        ' later tests.
        splash.LoadAssemblyInfo()
        Assert.Equal(shipped.Trim, File.ReadAllText(config).Replace(vbCr, ""))
        splash.Dispose()
        Directory.Delete(ConfigTemp, True)
    End Sub

    <Fact>
    Public Sub TheSplashStartsAppUpWhenTheDownloadedRevisionIsNewer()
        Dim temp As String = Path.Combine(Application.StartupPath, "QUATANOTemp")
        File.Delete(Log)
        If Directory.Exists(ConfigTemp) Then Directory.Delete(ConfigTemp, True)
        Directory.CreateDirectory(temp)
        ' The downloaded file in QUATANOTemp carries revision 1, which the program is expected to
        ' treat as newer, so the run must start AppUp.exe and remove ConfigTemp.
        File.WriteAllText(Path.Combine(temp, "liveupdate.xml"), "<Setting><appversion><maxrevisionno>1</maxrevisionno><minrevisionno>1</minrevisionno></appversion></Setting>")
        Try
            ' QUATANO.exe runs as its own process under mono, without the shell, and must exit
            ' within 60 seconds before the log is read.
            Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "QUATANO.exe") & """") With {.UseShellExecute = False})
            Assert.True(p.WaitForExit(60000))
            Assert.Contains("AppUp.exe", Started("AppUp.exe"))
            Assert.False(Directory.Exists(ConfigTemp))
        Finally
            ' QUATANOTemp is removed even when an assertion fails.
            Directory.Delete(temp, True)
        End Try
    End Sub
End Class
