' Runs application startup from this splash form. If the first command-line argument names a
' backup file, it restores that company, then sets the thread culture. If the downloaded revision
' file is newer than the local one, it hands over to the updater and exits; otherwise it prepares
' folders and starts `bkw_Start`. The worker only posts `RunAllWork` back to the UI thread, which
' reads version files, decides single- or multi-user mode, checks activation or connects to the
' server, upgrades the database when needed, and shows the login and main forms modally before
' ending the process. The restore helpers share `Res_conn`, `Res_cmd` and `res_CompName`, so
' `ReadTextFile` must open the connection before `IsCompExist` and `GetMaxID` run.
Imports System.ComponentModel
Imports System.IO
Imports System.threading
Imports QUATANO.com.lansavia.www
Imports System.Data.OleDb
Imports Scripting
''' <summary>
''' The form itself does the work; the splash stays on screen while `RunAllWork` blocks the UI
''' thread, and the process ends from inside this class rather than by closing the form.
''' </summary>
Public Class Frm_Splash
    ''' <summary>
    ''' Background thread running `ChkLastReg`, created fresh each time `checkDuplicacy` is called
    ''' so the web check runs while the login dialog is open.
    ''' </summary>
    Dim TH_CheckLastRegistration As Thread
    ''' <summary>
    ''' Set from the background check thread when the registration check fails, and shown there as a
    ''' modal dialog.
    ''' </summary>
    Public glb_frm_duplicacy As frmDuplicacy
    ''' <summary>
    ''' Web service client built in `ChkLastReg`, with its proxy and auth header assigned just
    ''' before the call.
    ''' </summary>
    Private CHK_LastRegistration As Service1
    ''' <summary>
    ''' Shared by `ReadTextFile`, `IsCompExist` and `GetMaxID`: the last two reuse whatever
    ''' connection `ReadTextFile` opened and do not open it themselves. `GetComp` replaces it with a
    ''' new connection afterwards.
    ''' </summary>
    Dim Res_conn As OleDbConnection
    Dim Res_cmd As OleDbCommand
    Dim adp As OleDbDataAdapter
    ''' <summary>
    ''' Filled by `GetComp` with every row of the Organisation table after a restore.
    ''' </summary>
    Dim DS_Comp As DataSet
    Dim fso As New FileSystemObject
    ''' <summary>
    ''' Company name parsed from the restored Org.txt; used in the success message and written to
    ''' LastComp.txt.
    ''' </summary>
    Dim res_CompName As String = ""

    Private Sub Frm_Splash_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a hybrid culture: en-US as the base, en-GB date format (day before month) and en-US
    ''' number format (dot decimal). It applies to the current thread only. `RunAllWork` later runs
    ''' on this same UI thread through BeginInvoke, so the numeric parsing and formatting there also
    ''' uses this culture.
    ''' </summary>
    Private Sub setLocale()
        Dim cInfo As New System.Globalization.CultureInfo("en-US")
        cInfo.DateTimeFormat = New System.Globalization.CultureInfo("en-GB").DateTimeFormat
        cInfo.NumberFormat = New System.Globalization.CultureInfo("en-US").NumberFormat
        System.Threading.Thread.CurrentThread.CurrentCulture = cInfo
        System.Threading.Thread.CurrentThread.CurrentUICulture = cInfo
    End Sub
    Private Sub Frm_Splash_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim arrCmdLine() As String
            arrCmdLine = Environment.GetCommandLineArgs()
            ' Element 0 is the executable path, so element 1 is the first real argument. With no
            ' arguments the index throws, and the outer Catch swallows it so normal startup
            ' continues. The check only looks for the backup extension anywhere in the argument.
            ' The file-association command written by `SetDefaultApp` passes the opened file here.
            If NullCheckString(arrCmdLine(1)).Trim <> "" And NullCheckString(arrCmdLine(1)).Trim.ToLower.Contains(".quatano") Then
                ' `CheckInstance` returns False, so the restore branch is taken whenever the
                ' argument matches.
                If CheckInstance() Then
                    MsgBox("Web-XBRL is already running , Kindly restore from the Backup and Restore option")
                    End
                Else
                    ' The wait form is closed even when the restore fails, because restore errors
                    ' are swallowed by the inner Catch.
                    obj_frm_wait = New frm_wait
                    obj_frm_wait.Show()
                    Try
                        RestoreComp(arrCmdLine(1))
                    Catch ex As Exception

                    End Try
                    obj_frm_wait.Close()
                End If
            End If

        Catch ex As Exception

        End Try
        ' Runs after the restore, so the restore itself uses the culture the thread started with.
        setLocale()
        ' True only when both revision files load and the downloaded one is newer; the updater is
        ' then launched and `End` stops this process before any folders are touched.
        Dim boolUpdate As Boolean = comparelocalXML()
        If boolUpdate Then
            Try
                Process.Start(Application.StartupPath & "\AppUp.exe")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            End
        End If

        ' Must run before `MoveFiles`, which copies into the Tools and Settings folders created
        ' here.
        CreateFolderStructure()
        MoveFiles()
        ' Starting the worker returns at once; the real startup continues when the posted
        ' `RunAllWork` runs on the UI thread after Load finishes.
        bkw_Start.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Fixed to False, so every instance check in this class passes.
    ''' </summary>
    Public Function CheckInstance() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Creates the Settings, Tools, Config and ConfigTemp folders under the startup path.
    ''' ConfigTemp is emptied on every start by deleting and recreating it, then receives a fresh
    ''' copy of the current Config\liveupdate.xml when one exists.
    ''' </summary>
    Public Sub CreateFolderStructure()
        If Directory.Exists(Application.StartupPath & "\Settings") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Settings")
        End If
        If Directory.Exists(Application.StartupPath + "\Tools") = False Then
            Directory.CreateDirectory(Application.StartupPath + "\Tools")
        End If
        If Directory.Exists(Application.StartupPath + "\Config") = False Then
            Directory.CreateDirectory(Application.StartupPath + "\Config")
        End If
        If Directory.Exists(Application.StartupPath + "\ConfigTemp") = False Then
            Directory.CreateDirectory(Application.StartupPath + "\ConfigTemp")
        Else
            ' Recursive delete; a locked file here throws out of Load.
            System.IO.Directory.Delete(Application.StartupPath + "\ConfigTemp", True)
            System.IO.Directory.CreateDirectory(Application.StartupPath + "\ConfigTemp")
        End If
        If System.IO.File.Exists(Application.StartupPath + "\Config\liveupdate.xml") Then
            System.IO.File.Copy(Application.StartupPath & "\Config\liveupdate.xml", Application.StartupPath & "\ConfigTemp\liveupdate.xml", True)
        End If
    End Sub
    ''' <summary>
    ''' Moves two legacy files from the startup folder into their subfolders by copying with
    ''' overwrite and then deleting the source. Each move has its own Try, so a failure on one file
    ''' does not skip the other. If the copy fails, the delete is skipped and the original stays in
    ''' place.
    ''' </summary>
    Public Sub MoveFiles()
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Viewer.exe") Then
                System.IO.File.Copy(Application.StartupPath + "\Viewer.exe", Application.StartupPath + "\Tools\Viewer.exe", True)
                System.IO.File.Delete(Application.StartupPath + "\Viewer.exe")
            End If
        Catch ex As Exception
        End Try
        Try
            If System.IO.File.Exists(Application.StartupPath + "\proxySetting.xml") Then
                System.IO.File.Copy(Application.StartupPath + "\proxySetting.xml", Application.StartupPath + "\Settings\proxySetting.xml", True)
                System.IO.File.Delete(Application.StartupPath + "\proxySetting.xml")
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Create Folder for Backup
    Private Sub CreateFolder()
        If IO.Directory.Exists(Application.StartupPath & "\Backup") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Backup")
        End If
    End Sub
    'Cecking Registration Count ,Loging Count, & Start Date
    Private Function ChkIfCanRun() As Boolean

        ' Reads the first row of CpyErrors in Template.mdb: CF is a block flag, TRT a running
        ' total, and ST a recorded start value. The function returns False when CF is already 1,
        ' when ST is older than now by more than 1000000 units, or when TRT exceeds 50000, writing
        ' CF = '1' in the last two cases. An empty table returns True, and any exception returns
        ' False. Example: ST = 20000000 and now = 21000001 gives 21000000 < 21000001, so the row
        ' is flagged.
        Dim conCheckresign As OleDbConnection = New OleDbConnection(ConnSTR & "Template.mdb")

        Try
            conCheckresign.Open()
            Dim cmdCheckresign As OleDbCommand = New OleDbCommand("Select * from CpyErrors", conCheckresign)
            Dim adpCheckresign As OleDbDataAdapter = New OleDbDataAdapter(cmdCheckresign.CommandText, conCheckresign)
            Dim dtCheckresign As DataTable = New DataTable
            adpCheckresign.Fill(dtCheckresign)
            If dtCheckresign.Rows.Count > 0 Then
                Dim strCountOfResign As String = NullCheckString(dtCheckresign.Rows(0)("CF")).Trim
                Dim strTime As String = NullCheckString(dtCheckresign.Rows(0)("TRT")).Trim
                Dim stTime As String = NullCheckString(dtCheckresign.Rows(0)("ST")).Trim
                Dim sysCurTym As Decimal = WebControlCS.UtilHelper.DateTimeToNumber(Date.Now)
                Dim strsysCurTym As String = sysCurTym.ToString
                ' The globals are set before any limit check, so they hold these values even when
                ' the function returns False.
                Gbl_TotalRunningTym = strTime
                Gbl_startTime = strsysCurTym

                ' `Val` turns a blank or non-numeric CF into 0, so only a literal 1 blocks here.
                ' The table is not written again.
                If Val(strCountOfResign) = 1 Then ' fIRST FLAG
                    ChkIfCanRun = False
                    Exit Function
                End If

                ' First run after a reset: the current value is stored as ST, and no age or total
                ' check is made on this pass.
                If stTime = "" Then ' second flag
                    cmdCheckresign.CommandText = "update CpyErrors set ST = '" & strsysCurTym & "'"
                    cmdCheckresign.CommandType = CommandType.Text
                    cmdCheckresign.ExecuteNonQuery()
                    conCheckresign.Close()
                Else
                    ' The comparison uses `Val` on both strings, so an unreadable ST counts as 0
                    ' and trips the age check.
                    If Val(stTime) + 1000000 < Val(strsysCurTym) Then
                        cmdCheckresign.CommandText = "update CpyErrors set CF = '1'"
                        cmdCheckresign.CommandType = CommandType.Text
                        cmdCheckresign.ExecuteNonQuery()
                        conCheckresign.Close()
                        ChkIfCanRun = False
                        Exit Function
                    End If
                    If Val(strTime) > 50000 Then ' third flag
                        cmdCheckresign.CommandText = "update CpyErrors set CF = '1'"
                        cmdCheckresign.CommandType = CommandType.Text
                        cmdCheckresign.ExecuteNonQuery()
                        conCheckresign.Close()
                        ChkIfCanRun = False
                        Exit Function
                    End If
                End If
            End If
            ' On the first-run path the connection was already closed above; closing it again is
            ' harmless.
            conCheckresign.Close()
            ChkIfCanRun = True
        Catch
            If conCheckresign.State = ConnectionState.Open Then conCheckresign.Close()
            ChkIfCanRun = False
        End Try

    End Function
    ''' <summary>
    ''' Registers the file association, then restores the updater if the taxonomy folder is missing.
    ''' It loads revision numbers and the new database version from Config\liveupdate.xml and the
    ''' installed database version from Settings\dbVar.xml into globals that `RunAllWork` compares.
    ''' A missing or malformed file is replaced with defaults (revision 1/0, version 1.0), but the
    ''' globals are not set on that path, so they keep their earlier values.
    ''' </summary>
    Public Sub LoadAssemblyInfo()
        SetDefaultApp()

        If Not System.IO.Directory.Exists(Application.StartupPath + "\taxonomy") Then
            ' AppUp1.exe is copied over AppUp.exe before launch, and startup continues without
            ' waiting for it.
            If System.IO.File.Exists(Application.StartupPath + "\AppUp1.exe") Then
                Try
                    System.IO.File.Copy(Application.StartupPath + "\AppUp1.exe", Application.StartupPath + "\AppUp.exe", True)
                    Process.Start(Application.StartupPath + "\AppUp.exe")
                Catch ex As Exception
                End Try
            End If
        End If
        Try
            Dim xmlDoc As New System.Xml.XmlDocument
            Dim appPath As String
            appPath = Application.StartupPath
            xmlDoc.Load(appPath & "\Config\liveupdate.xml")
            ' `Item(0)` is Nothing when a tag is absent, so `InnerText` throws and the whole file
            ' is rewritten by `CreateLiveUpdateXml`. Values parsed before the failing tag keep
            ' their assignment.
            Global_MaxVer = Convert.ToInt32(xmlDoc.GetElementsByTagName("maxrevisionno").Item(0).InnerText)
            Global_MinVer = Convert.ToInt32(xmlDoc.GetElementsByTagName("minrevisionno").Item(0).InnerText)
            Global_DatabaseVer_new = Convert.ToDouble(xmlDoc.GetElementsByTagName("dbversion").Item(0).InnerText)
            xmlDoc = Nothing
        Catch ex As Exception
            CreateLiveUpdateXml()
        End Try

        Try
            Dim xmlDoc As New System.Xml.XmlDocument
            xmlDoc.Load(Application.StartupPath + "\Settings\dbVar.xml")
            Global_DatabaseVer_old = Convert.ToDouble(xmlDoc.GetElementsByTagName("dbversion").Item(0).InnerText)
            xmlDoc = Nothing
        Catch ex As Exception
            createUpdteXml()
        End Try
        Try
            ' Only creates the proxy file when it is absent; an existing file is never rewritten
            ' here.
            If Not System.IO.File.Exists(Application.StartupPath + "\Settings\proxySetting.xml") Then
                createProxyXml()
            End If
        Catch ex As Exception
            createProxyXml()
        End Try
        Try
            ' XLU1.exe, when present, replaces XLU.exe on each start.
            If System.IO.File.Exists(Application.StartupPath + "\XLU1.exe") Then
                Try
                    System.IO.File.Copy(Application.StartupPath + "\XLU1.exe", Application.StartupPath + "\XLU.exe", True)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Local Procedure to Extract Zip files (.zip) 
    Public Sub ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String)
        ' Streams the archive entry by entry with SharpZipLib's ZipInputStream and writes each
        ' file under ExtractDir. Entries whose path resolves outside ExtractDir are skipped.
        ' Parent folders are created on demand for entries whose directory entry is missing.
        ' Streams are closed on both the normal and the error path, and errors are rethrown to the
        ' caller.
        Dim i As Integer = 1
        Dim outputFile As IO.FileStream
        Dim inputStream As ICSharpCode.SharpZipLib.Zip.ZipInputStream
        Dim entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        ' Opened before the Try, so a missing archive throws straight to the caller; `RestoreComp`
        ' catches it in its outer handler.
        inputStream = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(New IO.FileStream(zipFilename, FileMode.Open, FileAccess.Read))
        Try


        entry = inputStream.GetNextEntry

        IO.Directory.CreateDirectory(ExtractDir)


        While entry IsNot Nothing
            ' Example: with ExtractDir C:\App\Temp, an entry named ..\x.txt resolves to
            ' C:\App\x.txt, which does not start with C:\App\Temp\, so it is skipped.
            If Not IsInsideFolder(ExtractDir, ExtractDir & "\" & entry.Name) Then
                ' entries that resolve outside the extract folder are skipped
            ElseIf entry.IsDirectory() Then
                IO.Directory.CreateDirectory(ExtractDir & "\" & entry.Name)

            Else

                ' For a root-level entry such as Org.txt, `GetDirectoryName` returns an empty
                ' string, so this checks ExtractDir itself, which already exists.
                If Not IO.Directory.Exists(ExtractDir & "\" & IO.Path.GetDirectoryName(entry.Name)) Then
                    IO.Directory.CreateDirectory(ExtractDir & "\" & IO.Path.GetDirectoryName(entry.Name))
                End If
                ' The same `outputFile` variable is reused for every file; each stream is closed
                ' before the next entry is read.
                outputFile = New IO.FileStream(ExtractDir & "\" & entry.Name, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)


                Dim buffer(4096) As Byte
                Dim size As Integer

                ' Copies in chunks of up to 4096 bytes until `Read` returns 0 at the end of the
                ' current entry.
                size = inputStream.Read(buffer, 0, 4096)
                While size > 0
                    outputFile.Write(buffer, 0, size)
                    size = inputStream.Read(buffer, 0, 4096)
                End While

                outputFile.Close()
            End If

            ' A failure while reading the next header is treated as the end of the archive, so
            ' later entries are dropped without an error.
            Try
                entry = inputStream.GetNextEntry
            Catch ex As Exception
                entry = Nothing
            End Try

        End While

        If Not inputStream Is Nothing Then
            inputStream.Close()
        End If

        If Not outputFile Is Nothing Then
            outputFile.Close()
        End If
        Catch
            If Not inputStream Is Nothing Then
                inputStream.Close()
            End If
            If Not outputFile Is Nothing Then
                outputFile.Close()
            End If
            Throw
        End Try
    End Sub

    'Check that a path resolves inside the given folder
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Try
            ' The base path is normalised to exactly one trailing separator, so C:\Temp does not
            ' match C:\Temp2\x by prefix. The comparison ignores case, as Windows paths do.
            Dim basePath As String = IO.Path.GetFullPath(baseDir).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Dim fullTarget As String = IO.Path.GetFullPath(target)
            ' The second clause accepts a target that is the base folder itself, such as a
            ' directory entry resolving to ExtractDir. Invalid path characters make `GetFullPath`
            ' throw, which returns False and skips the entry.
            Return fullTarget.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) OrElse _
                (fullTarget.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar).Equals(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Local Procedure to Create Live_Update.XML
    Public Sub CreateLiveUpdateXml()
        ' Writes a default liveupdate.xml with max revision 1, min revision 0 and database version
        ' 1.0, overwriting any existing file. Write errors are ignored; the Config folder already
        ' exists from `CreateFolderStructure`.
        Dim Ouput_XML As New Text.StringBuilder
        Dim myStreamWriter As IO.StreamWriter
        Try
            Ouput_XML.Append("<Setting>" & vbNewLine)
            Ouput_XML.Append("<appversion>" & vbNewLine)
            Ouput_XML.Append("<maxrevisionno>1</maxrevisionno>" & vbNewLine)
            Ouput_XML.Append("<minrevisionno>0</minrevisionno>" & vbNewLine)
            Ouput_XML.Append("</appversion>" & vbNewLine)
            Ouput_XML.Append("<databaseversion>" & vbNewLine)
            Ouput_XML.Append("<dbversion>1.0</dbversion>" & vbNewLine)
            Ouput_XML.Append("</databaseversion>" & vbNewLine)
            Ouput_XML.Append("</Setting>")
            myStreamWriter = New IO.StreamWriter(Application.StartupPath & "\Config\liveupdate.xml")
            myStreamWriter.Write(Ouput_XML.ToString)
            myStreamWriter.Close()
            myStreamWriter.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    'Local Procedure to Create Database Updation .XML
    Public Sub createUpdteXml()
        ' Writes dbVar.xml with version 1.0. When liveupdate.xml also falls back to 1.0, the
        ' new-versus-old check in `RunAllWork` is equal, so no database update runs.
        Dim Ouput_XML As New Text.StringBuilder
        Dim myStreamWriter As IO.StreamWriter
        Try
            Ouput_XML.Append("<databaseversion>" & vbNewLine)
            Ouput_XML.Append("<dbversion>1.0</dbversion>" & vbNewLine)
            Ouput_XML.Append("</databaseversion>" & vbNewLine)
            myStreamWriter = New IO.StreamWriter(Application.StartupPath + "\Settings\dbVar.xml")
            myStreamWriter.Write(Ouput_XML.ToString)
            myStreamWriter.Close()
            myStreamWriter.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    'Local Procedure to Create Proxy.XML
    Public Sub createProxyXml()
        ' Writes an empty proxy file with blank Name and Port elements, so later proxy lookups
        ' find a file and no proxy values.
        Dim Ouput_XML As New Text.StringBuilder
        Dim myStreamWriter As IO.StreamWriter
        Try
            Ouput_XML.Append("<root>" & vbNewLine)
            Ouput_XML.Append("<Name></Name>" & vbNewLine)
            Ouput_XML.Append("<Port></Port>" & vbNewLine)
            Ouput_XML.Append("</root>" & vbNewLine)
            myStreamWriter = New IO.StreamWriter(Application.StartupPath & "\Settings\proxySetting.xml")
            myStreamWriter.Write(Ouput_XML.ToString)
            myStreamWriter.Close()
            myStreamWriter.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    'Write New Database_Update.XML
    Public Sub createNewUpdteXml(ByVal dBnEWvERSION As Double)
        ' Records the installed database version after an upgrade. The Double is concatenated
        ' using the thread culture, so 1.5 is written as "1.5" and `LoadAssemblyInfo` reads it
        ' back as 1.5 on the next start. Once this is written, new and old compare equal until
        ' liveupdate.xml changes.
        Dim Ouput_XML As New Text.StringBuilder
        Dim myStreamWriter As IO.StreamWriter
        Try
            Ouput_XML.Append("<databaseversion>" & vbNewLine)
            Ouput_XML.Append("<dbversion>" & dBnEWvERSION & "</dbversion>" & vbNewLine)
            Ouput_XML.Append("</databaseversion>" & vbNewLine)
            myStreamWriter = New IO.StreamWriter(Application.StartupPath + "\Settings\dbVar.xml")
            myStreamWriter.Write(Ouput_XML.ToString)
            myStreamWriter.Close()
            myStreamWriter.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    'Local Procedure to Check Registration Status
    Private Sub RunAllWork()
        ' Runs on the UI thread through BeginInvoke. `DoEvents` lets the splash paint, and the
        ' two-second sleep keeps it on screen. All later forms are modal, so this method only
        ' returns after the main form closes, and the final `End` then terminates the process.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
        LoadAssemblyInfo()
        System.Threading.Thread.Sleep(2000)
        System.Windows.Forms.Application.DoEvents()
        If Not CheckInstance() Then
            ' A missing or unrecognised type file shows a configuration message and ends the
            ' process.
            If getSoftwareType() Then
                If XBRL.Type = XBRL.XBRLType.SingleUser Then

                    ' An unactivated single-user copy hides the splash and shows registration,
                    ' then checks activation again. A successful activation continues to login.
                    ' Otherwise only the demo choice continues, with both demo flags set. Anything
                    ' else falls through to the final `End`. These two paths do not start the
                    ' duplicate-registration check.
                    If Not isSoftwareActivated() Then
                        Me.Visible = False
                        Dim objClsMain As New Microsoft.Web.WebUtil.ClsMain
                        objClsMain.ShowRegister()
                        If isSoftwareActivated() Then
                            ' The version file is rewritten only after `UpdateDatabase` returns,
                            ' so the upgrade is attempted again on the next start if it does not
                            ' complete.
                            If Global_DatabaseVer_new > Global_DatabaseVer_old Then
                                UpdateDatabase()
                                createNewUpdteXml(Global_DatabaseVer_new)
                            End If
                            Start()

                        Else
                            If objClsMain.ChkIfDemo Then
                                RemoteClass.XBRL.IsDemo = True
                                mdl_GlobalVar.IsDemo = True
                                If Global_DatabaseVer_new > Global_DatabaseVer_old Then
                                    UpdateDatabase()
                                    createNewUpdteXml(Global_DatabaseVer_new)
                                End If
                                Start()

                            End If

                        End If
                    Else
                        If Global_DatabaseVer_new > Global_DatabaseVer_old Then
                            UpdateDatabase()
                            createNewUpdteXml(Global_DatabaseVer_new)
                        End If

                        ' Started before `Start` so the registration check runs alongside the
                        ' login dialog.
                        checkDuplicacy()
                        Start()
                    End If
                ElseIf XBRL.Type = XBRL.XBRLType.MultiUser Then

                    ' The server name comes from Settings\Config.xml when the file exists.
                    ' Otherwise the code waits for a UDP broadcast and, failing that, shows the
                    ' setup dialog. If the file still does not exist afterwards, the process ends.
                    If isValidServerName() Then
                        XBRL.ServerName = getServerName()
                    Else
                        If GetServerNameFromRelay() = False Then
                            Dim objfrmDbs As New frm_Database_Setup
                            objfrmDbs.ShowDialog()
                        End If
                        If isValidServerName() Then
                            XBRL.ServerName = getServerName()
                        Else
                            MsgBox("You have not Selected Server!.Program will now Terminate")
                            End
                        End If
                    End If
                    ' When this machine is the server, the server process is launched if it is not
                    ' already running.
                    If XBRL.ServerName.ToLower = System.Environment.MachineName.ToLower Then
                        ActiveServer()
                    End If

                    ' The result is not used; if registration failed, `GetServerSetting` reports
                    ' the connection error and offers a retry.
                    If RegisterChannel(XBRL.ServerName) Then
                    End If
                    ' Reads the year and company limits from the remote server; it can only return
                    ' after a successful call, because the user's other choices either retry or
                    ' end the process.
                    If GetServerSetting() Then

                        If Global_DatabaseVer_new > Global_DatabaseVer_old Then
                            UpdateDatabase()
                            createNewUpdteXml(Global_DatabaseVer_new)
                        End If

                        checkDuplicacy()
                        Start()
                    End If

                End If
            Else
                MessageBox.Show("Configuration Error Please consult brasatia")
                End
            End If
        Else
            MessageBox.Show("Another instance of Web-XBRL is already running.")
            End
        End If
        End
    End Sub
    ''' <summary>
    ''' Appends one line to XBRLServerStartLog.txt, opening and closing the file on each call; write
    ''' errors are ignored so logging cannot stop startup.
    ''' </summary>
    Private Sub WriteLog(ByVal MSG As String)
        Try
            Dim sWriter As New System.IO.StreamWriter(Application.StartupPath + "\XBRLServerStartLog.txt", True)
            sWriter.WriteLine(MSG)
            sWriter.Close()
            sWriter.Dispose()

        Catch ex As Exception

        End Try


    End Sub
    'Activate the Server if not running
    Private Function ActiveServer() As Boolean
        ' Returns True only when it launched the server itself; False when the process was already
        ' running or the launch threw.
        WriteLog("Check ActiveServer started...")
        ActiveServer = False
        If ChkServerRun() = False Then
            Try
                Shell(Application.StartupPath + "\XBRLServer.exe", AppWinStyle.Hide, True)
                ActiveServer = True
            Catch ex As Exception
                WriteLog("Error in ActiveServer...")
            End Try
        End If

        WriteLog("ActiveServer completed...Return: " & ActiveServer & " ")
    End Function
    'Check the XBRLServer Process 
    Private Function ChkServerRun() As Boolean
        ' `GetProcessesByName` takes the name without .exe and only looks at processes on this
        ' machine.
        Try
            Dim processlist() As System.Diagnostics.Process
            Dim rString As String = ""
            Dim server As String = "XBRLServer"
            processlist = System.Diagnostics.Process.GetProcessesByName(server)
            If processlist.Length > 0 Then
                ChkServerRun = True
            Else
                ChkServerRun = False
            End If
        Catch ex As Exception
            ChkServerRun = False
        End Try

    End Function

    'Recive Message From XBRLServer
    Public Function ReciveMessage() As String
        ' Binds a UDP socket to port 9050 on all addresses and polls for a datagram, sleeping one
        ' second when none is waiting. `iStart` counts idle passes and exits once it exceeds 60,
        ' so it gives up after about 61 seconds. The first non-empty message sets `iStart` to 61;
        ' the increment makes it 62, which ends the loop. A bind failure, such as the port being
        ' in use, is caught, and the result stays empty.
        ReciveMessage = ""
        Dim iStart As Integer = 0
        Dim receivingSocket As System.Net.Sockets.Socket = Nothing

        Try
            receivingSocket = New System.Net.Sockets.Socket _
             (System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Dgram, _
             System.Net.Sockets.ProtocolType.Udp)

            Dim RecPoint As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 9050)
            receivingSocket.Bind(RecPoint)
            Dim endpoint As System.Net.EndPoint = RecPoint
            Dim moveid(1024) As Byte
            Dim ReciverByte As Integer
            While True
                If receivingSocket.Available > 0 Then
                    ReciverByte = receivingSocket.ReceiveFrom(moveid, endpoint)
                    ' Decoded as ASCII; at most 1025 bytes of one datagram are kept.
                    ReciveMessage = System.Text.Encoding.ASCII.GetString(moveid, 0, ReciverByte)
                    If ReciveMessage.Length > 0 Then
                        iStart = 61
                    End If
                Else
                    System.Threading.Thread.Sleep(1000)
                End If
                iStart = iStart + 1
                If iStart > 60 Then
                    Exit While
                End If
            End While

            receivingSocket.Close()
            receivingSocket = Nothing
        Catch ex As Exception
            If receivingSocket IsNot Nothing Then receivingSocket.Close()

        End Try

    End Function
    'Get the Server Name from RelayServer 
    Private Function GetServerNameFromRelay() As Boolean
        ' Expects a message of the form "name|port". For example, "SRV01|8090" writes SRV01 to
        ' Config.xml and 8090 to PortSetting.xml. It returns True only when this call wrote
        ' Config.xml, and an empty or timed-out message returns False.
        WriteLog("Check GetServerNameFromRelay started...")

        Dim arrstr() As String
        Dim bReturn As Boolean = False
        Dim ServerName As String = ""
        Try
            ServerName = ReciveMessage()
            If ServerName.Length > 0 Then
                arrstr = ServerName.Split("|")
                If arrstr.Length > 0 Then
                    If setServerName(arrstr(0)) Then
                        bReturn = True
                    Else

                    End If
                End If
                If arrstr.Length > 1 Then
                    ' The string is converted implicitly to Integer for `setChannelPort`; a
                    ' non-numeric port throws here and is logged, but a server name already
                    ' written still counts as success.
                    If setChannelPort(arrstr(1)) Then
                    Else

                    End If
                End If

            End If
        Catch ex As Exception
            WriteLog("Error in GetServerNameFromRelay...")
        End Try
        WriteLog("GetServerNameFromRelay completed...")
        Return bReturn
    End Function
    'Setting of Server Port from Relay Server
    Private Function setChannelPort(ByVal port As Integer) As Boolean
        Dim bReturn As Boolean = False
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Settings\PortSetting.xml") = False Then
                Dim sWriter As New System.IO.StreamWriter(Application.StartupPath + "\Settings\PortSetting.xml")

                Dim val As String = "<root>"

                val = val & "<port>" & port & "</port>"


                val = val & "</root>"
                sWriter.Write(val)
                sWriter.Close()
                bReturn = True
            End If
        Catch ex As Exception
        End Try
        Return bReturn
    End Function
    'Setting of Server name from Relay Server
    Private Function setServerName(ByVal ServerName As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Settings\Config.xml") = False Then
                Dim Ouput_XML As New Text.StringBuilder
                Dim myStreamWriter As IO.StreamWriter
                Ouput_XML.Append("<XBRLConfig>" & vbNewLine)
                Ouput_XML.Append("<ServerName>" & System.Security.SecurityElement.Escape(ServerName) & "</ServerName>" & vbNewLine)
                Ouput_XML.Append("</XBRLConfig>")
                myStreamWriter = New IO.StreamWriter(Application.StartupPath & "\Settings\Config.xml")
                myStreamWriter.Write(Ouput_XML.ToString)
                myStreamWriter.Close()
                myStreamWriter.Dispose()
                bReturn = True
            End If

        Catch ex As Exception

        End Try
        Return bReturn
    End Function
    'Check the ServerSetting from XBRLServer
    Private Function GetServerSetting() As Boolean
        ' Retries until the remote server answers. Creating `RemoteServer` depends on
        ' `RegisterChannel` having registered it as a client-activated type. Retry loops again;
        ' Cancel asks for confirmation, where No becomes Retry and Yes ends the process.
        WriteLog("Check GetServerSetting started...")

        Dim bReturn As Boolean = False
        Dim ConnectionClosedString As String = "Connection Refused Or No Server Available" & vbNewLine & "Please Restart XBRL Server"
        Dim ans As DialogResult

        Do While True
            Try
                Dim remoteServer As New RemoteClass.RemoteServer
                XBRL.MaxYearAllowed = remoteServer.getMaxYearAllowed
                XBRL.MaxCompaniesAllowed = remoteServer.getMaxCompaniesAllowed
                ans = Windows.Forms.DialogResult.Cancel
                bReturn = True
                Exit Do
            Catch ex As Exception
                ' The raw exception text is shown first, then the retry prompt.
                MessageBox.Show(ex.Message)
                ans = Windows.Forms.MessageBox.Show(ConnectionClosedString, _
                "Error Detected in Connecting to XBRL Server", MessageBoxButtons.RetryCancel, _
                  MessageBoxIcon.Error)
                If ans = Windows.Forms.DialogResult.Cancel Then
                    ans = Windows.Forms.MessageBox.Show("Are You Sure....  To Close Application", "XBRL is Shutting Down", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ans = Windows.Forms.DialogResult.No Then
                        ans = Windows.Forms.DialogResult.Retry
                    Else
                        End
                    End If
                End If
            End Try
            ' After a successful call `ans` was set to Cancel, so this Exit Do is the normal way
            ' out.
            If ans = Windows.Forms.DialogResult.Retry Then
            Else
                Exit Do
            End If


        Loop
        WriteLog("GetServerSetting completed...Return: " & bReturn & " ")
        Return bReturn
    End Function
    'Register the Channel
    Private Function RegisterChannel(ByVal SrvrName As String) As Boolean
        WriteLog("Check RegisterChannel started...")

        Dim bReturn As Boolean = False
        Try
            Dim portVal As Integer = getChannelport(Application.StartupPath + "\Settings")

            Dim ChannelHttpUrl As String = "http://" & SrvrName & ":" & portVal & ""
            Dim newChannelMedia As System.Runtime.Remoting.Channels.Http.HttpChannel
            Dim hash As IDictionary = New Hashtable()
            Dim proxyName As String = ""
            Dim proxyport As Integer = 0
            Dim uname As String = ""
            Dim pwd As String = ""
            getproxySetting(Application.StartupPath, proxyName, proxyport, uname, pwd)
            ' The proxy is added only when both the name and a positive port were read.
            If proxyName.Length > 0 And proxyport > 0 Then
                hash.Add("proxyName", proxyName)
                hash.Add("proxyPort", proxyport)
            End If

            hash.Add("port", 0)
            newChannelMedia = New System.Runtime.Remoting.Channels.Http.HttpChannel(hash, Nothing, Nothing)
            System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(newChannelMedia, False)
            System.Runtime.Remoting.RemotingConfiguration.RegisterActivatedClientType(GetType(RemoteClass.RemoteServer), ChannelHttpUrl)
            bReturn = True
        Catch ex As Exception
            WriteLog("Error in RegisterChannel...")
        End Try
        WriteLog("RegisterChannel completed...Return: " & bReturn & "")
        Return bReturn
    End Function
    'Get the port for communication using XBRLSever
    Private Function getChannelport(ByVal path As String) As Integer
        ' Falls back to 8090 when the file is missing, the node is absent (the NullReference is
        ' caught before `portVal` changes), or `Val` yields 0 or less, as with "abc".
        Dim portVal As Integer = 8090 ' default if some error
        Dim filepath As String
        filepath = path & "\PortSetting.xml"

        Dim xmlDoc As System.Xml.XmlDocument
        Dim PortNode As System.Xml.XmlNode

        Try
            If System.IO.File.Exists(filepath) = True Then
                xmlDoc = New System.Xml.XmlDocument
                xmlDoc.Load(filepath)
                PortNode = xmlDoc.SelectSingleNode("root/port")
                portVal = Val(PortNode.InnerXml)
                If portVal <= 0 Then
                    portVal = 8090
                End If
            End If
        Catch ex As Exception
        End Try
        Return portVal
    End Function
    'Get the Server Name from Configuration file
    Private Function getServerName() As String
        ' Returns the trimmed text of the first ServerName element in Config.xml, or an empty
        ' string when the file or element cannot be read.
        WriteLog("Check getServerName started...")

        getServerName = ""
        Try
            Dim xmlDoc As New System.Xml.XmlDocument
            xmlDoc.Load(Application.StartupPath + "\Settings\Config.xml")
            Dim re As System.Xml.XmlNodeList
            re = xmlDoc.GetElementsByTagName("ServerName")
            getServerName = re.Item(0).InnerText.Trim

        Catch ex As Exception
            getServerName = ""
            WriteLog("Error in getServerName...")
        End Try
        WriteLog("getServerName completed...Result: " & getServerName & " ")
        Return getServerName
    End Function
    'Checl wheather ServerName is available or Valid 
    Private Function isValidServerName() As Boolean
        ' Only tests that Config.xml exists; an empty or unreadable name still counts as valid
        ' here.
        WriteLog("Check isValidServerName started...")
        isValidServerName = False
        Try

            If System.IO.File.Exists(Application.StartupPath + "\Settings\Config.xml") = True Then


                isValidServerName = True
            Else
                isValidServerName = False
            End If
        Catch ex As Exception
            WriteLog("Error in isValidServerName...")
        End Try
        WriteLog("isValidServerName completed... Return: " & isValidServerName & " ")
        Return isValidServerName
    End Function
    'Validate the Software if it is Activate or Deactivate 
    Private Function isSoftwareActivated() As Boolean
        ' Reads a disk identifier and ends the process when it is -1. It then checks the stored
        ' activation key, and on success copies the CD key and registration ID into `XBRL`. The
        ' company limit is set from the key's numeric range: 760001 to 762000 gives 5, and 762001
        ' to 765000 gives 0. Keys outside both ranges leave `MaxCompaniesAllowed` unchanged; for
        ' example, a key of 761500 gives 5. Other exceptions are logged and return False.
        WriteLog("Check isSoftwareActivated started...")
        isSoftwareActivated = False
        Dim res As String

        Try
            WriteLog("1")
            Dim ObjclsMain As New Microsoft.Web.WebUtil.ClsMain
            WriteLog("2")
            res = ObjclsMain.GetDiskNumber
            WriteLog("get Harddisk number" & res)
            If res <> -1 Then
                isSoftwareActivated = (ObjclsMain.CheckSettings(ObjclsMain.GetActKey))
                WriteLog("CheckSettings" & isSoftwareActivated)

                If isSoftwareActivated Then
                    If ObjclsMain.IsActivate2011 Then
                        ' Activation of this kind caps the allowed year at 2011.
                        XBRL.MaxYearAllowed = 2011
                    End If
                    XBRL.CDKey = ObjclsMain.Get_CDKey
                    XBRL.RegistrationID = ObjclsMain.Get_RegId
                    If Val(XBRL.CDKey) >= 760001 And Val(XBRL.CDKey) < 762001 Then
                        XBRL.MaxCompaniesAllowed = 5
                    ElseIf Val(XBRL.CDKey) >= 762001 And Val(XBRL.CDKey) < 765001 Then
                        XBRL.MaxCompaniesAllowed = 0
                    End If
                End If
            Else
                MsgBox("Configuration Error" & vbCrLf & "Please consult Lansavia" & vbCrLf & "Application will terminate")
                End
            End If
        Catch ex As Exception
            WriteLog("Error in isSoftwareActivated..." & ex.Message)
        End Try
        WriteLog("isSoftwareActivated completed...Return: " & isSoftwareActivated & " ")
        Return isSoftwareActivated
    End Function

    'Get the Software type ie.. singleUser or MultiUser
    Private Function getSoftwareType() As Boolean
        ' Loads Settings\WINa86pz.dll as an XML document and compares the trimmed text of its
        ' first UConfig element with two fixed strings, one for single-user and one for
        ' multi-user. Any other value, or a missing file, returns False and leaves `XBRL.Type`
        ' unchanged. The final log line still reads `XBRL.Type` in every case.
        WriteLog("Check getSoftwareType started...")

        getSoftwareType = False
        Dim typex As String = ""
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Settings\WINa86pz.dll") Then
                Dim xmldocCAL As System.Xml.XmlDocument
                Dim RelationNode As System.Xml.XmlNodeList
                xmldocCAL = New System.Xml.XmlDocument
                xmldocCAL.Load(Application.StartupPath + "\Settings\WINa86pz.dll")
                RelationNode = xmldocCAL.GetElementsByTagName("UConfig")
                typex = RelationNode.Item(0).InnerText.Trim
                If typex = "bheubdl59jgfd" Then
                    XBRL.Type = XBRL.XBRLType.SingleUser
                    getSoftwareType = True
                ElseIf typex = "qfzqj76me23bp" Then
                    XBRL.Type = XBRL.XBRLType.MultiUser
                    getSoftwareType = True
                End If
            Else
                getSoftwareType = False
            End If
        Catch ex As Exception
            WriteLog("Error in getSoftwareType...")
        End Try
        WriteLog("getSoftwareType completed ...Return:  " & getSoftwareType & " User type: " & XBRL.Type & " ")
        Return getSoftwareType
    End Function
    'Show the login form and then the main form
    Private Sub Start()
        ' Shows login modally and then, if the shared `lOGINflag` is True, the main form modally;
        ' this returns only after the main form closes.
        obj_Login = New login
        Me.Hide()
        obj_Login.ShowDialog()
        If lOGINflag = True Then
            If Me.Visible Then
                Me.Visible = False
            End If
            obj_Login.Dispose()
            obj_frm_main = New frm_Main
            obj_frm_main.ShowDialog()

        End If
    End Sub

    'Not Used
    'Start the Project in the SingleUser Mode
    Private Sub RunAllWork_old()
        ' Older single-user flow that sleeps before loading settings and reads the key into
        ' `Glb_CDKey` instead of `XBRL`.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(2000)
        System.Windows.Forms.Application.DoEvents()
        LoadAssemblyInfo()
        CreateFolder()
        Try
            Dim objref As Microsoft.Web.WebUtil.ClsMain
            Dim b As Long
            objref = New Microsoft.Web.WebUtil.ClsMain
            b = objref.GetDiskNumber
            If objref.CheckSettings(objref.GetActKey) = False Then
                objref.ShowRegister()
                ' Demo mode leaves the Try early, so the 2011 flag and CD key are not read on that
                ' path.
                If objref.ChkIfDemo = True Then
                    IsDemo = True
                    Exit Try
                ElseIf objref.GetIsRegister = False Then
                    MessageBox.Show("Problem in registration" & vbCrLf & "Please Contact vender", _
                    "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If
            End If
            IsActivate_2011 = objref.IsActivate2011
            Glb_CDKey = objref.Get_CDKey
        Catch ex As Exception
            MessageBox.Show("Problem in registration" & vbCrLf & "Please Contact vender", _
            "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

        obj_Login = New login
        ' Repeats `Hide` until the form reports itself invisible before showing login.
        Do
            Me.Hide()
        Loop Until Me.Visible = False
        obj_Login.ShowDialog()
        If lOGINflag = True Then
            obj_frm_main = New frm_Main
            obj_frm_main.ShowDialog()
        End If
        End
    End Sub
    'Delegate to run RunAllWork on the main thread
    Public Delegate Sub DoProcess()

    'Compare Local VersionNo with Live Versionno.
    Private Function comparelocalXML() As Boolean
        ' Returns True when the downloaded liveupdate.xml carries a newer revision than the local
        ' Config copy, comparing max first and then min. For example, local 3/5 against live 3/7
        ' gives True, and local 4/0 against live 3/9 gives False. Either file missing, or any
        ' unparsable value, returns False, so startup continues without updating.
        Try
            Dim FilePathofLocal, FilePathofLive As String
            Dim maxlocal, minlocal, maxlive, minlive As Integer
            Dim xmlDocLOCAL, xmlDocLive As System.Xml.XmlDocument
            Dim RelationNodeLive, RelationNodeLOCAL As System.Xml.XmlNodeList

            FilePathofLocal = Application.StartupPath + "\Config\liveupdate.xml"
            FilePathofLive = Application.StartupPath + "\QUATANOTemp\liveupdate.xml"

            xmlDocLive = New System.Xml.XmlDocument
            xmlDocLOCAL = New System.Xml.XmlDocument
            Try
                xmlDocLive.Load(FilePathofLive)
            Catch ex As Exception
                Return False
            End Try


            Try
                xmlDocLOCAL.Load(FilePathofLocal)
            Catch ex As Exception
                Return False
            End Try
            RelationNodeLive = xmlDocLive.GetElementsByTagName("maxrevisionno")
            maxlive = Integer.Parse(RelationNodeLive.Item(0).InnerText)
            RelationNodeLive = xmlDocLive.GetElementsByTagName("minrevisionno")
            minlive = Integer.Parse(RelationNodeLive.Item(0).InnerText)
            RelationNodeLOCAL = xmlDocLOCAL.GetElementsByTagName("maxrevisionno")
            maxlocal = Integer.Parse(RelationNodeLOCAL.Item(0).InnerText)
            RelationNodeLOCAL = xmlDocLOCAL.GetElementsByTagName("minrevisionno")
            minlocal = Integer.Parse(RelationNodeLOCAL.Item(0).InnerText)
            If maxlocal < maxlive Or (maxlocal = maxlive And minlocal < minlive) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub bkw_Start_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_Start.DoWork
        ' DoWork runs on a pool thread, so both branches post `RunAllWork` to the UI thread and
        ' the worker finishes at once; the forms it shows are therefore owned by the UI thread.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New DoProcess(AddressOf RunAllWork))
        Else
            Me.BeginInvoke(New DoProcess(AddressOf RunAllWork))
        End If
    End Sub
    'Check the Registration Details from the vendor website
    Private Sub checkDuplicacy()
        ' Runs the web check on its own thread at highest priority so the call does not hold up
        ' the login dialog.
        TH_CheckLastRegistration = New Thread(AddressOf ChkLastReg)
        TH_CheckLastRegistration.Priority = ThreadPriority.Highest
        TH_CheckLastRegistration.Start()
    End Sub
    'Check Last Registration with the registration service
    Private Sub ChkLastReg()

        ' Offline, the Reg.enc marker left by an earlier failed check is enough to show the
        ' duplicacy dialog and arm `tmr_Exit`, which ends the process on its first tick. Online,
        ' the marker is deleted and the service decides again; a negative answer recreates the
        ' marker and shows the same dialog. Any exception is swallowed, and startup continues.
        Try
            If IsInternetAvailable() = False Then
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + "\Settings\Reg.enc") Then
                    tmr_Exit.Enabled = True
                    glb_frm_duplicacy = New frmDuplicacy
                    glb_frm_duplicacy.ShowDialog()
                End If
            Else

                Dim ac As New AuthHeader
                ac.UserName = "<SERVICE_USER>"
                ac.Password = "<SERVICE_PASSWORD>"
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + "\Settings\Reg.enc") Then
                    Try
                        System.IO.File.Delete(System.Windows.Forms.Application.StartupPath + "\Settings\Reg.enc")
                    Catch ex As Exception

                    End Try
                End If

                ' Nulls become empty strings before the service call, which covers the case where
                ' activation values were never read.
                If XBRL.CDKey Is Nothing Then
                    XBRL.CDKey = ""
                End If
                If XBRL.RegistrationID Is Nothing Then
                    XBRL.RegistrationID = ""
                End If


                CHK_LastRegistration = New Service1

                '''''''''''''''changes in ver2,6,0,0'''''''''''''''
                Dim proxyName As String = ""
                Dim proxyport As Integer = 0
                Dim uname As String = ""
                Dim pwd As String = ""
                getproxySetting(Application.StartupPath, proxyName, proxyport, uname, pwd)
                ' A proxy is used only when both a host and a positive port are configured.
                If proxyName.Length > 0 And proxyport > 0 Then
                    Dim myProxy As New System.Net.WebProxy("http://" & proxyName & ":" & proxyport)
                    If uname <> "" And pwd <> "" Then
                        Dim credantials = New System.Net.NetworkCredential(uname, pwd)
                        myProxy.Credentials = credantials
                    Else
                        myProxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                    End If
                    myProxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                    ' Obtain the default Credentials from the System


                    CHK_LastRegistration.Proxy = myProxy
                End If
                '''''''''''''''''end of changes'''''''''''''''''''''
                Net.ServicePointManager.Expect100Continue = False

                CHK_LastRegistration.AuthHeaderValue = ac


                ' The marker is written under `AppDomain.BaseDirectory`, while the checks above
                ' use `StartupPath`; for a normal WinForms executable both name the program
                ' folder.
                If Not CHK_LastRegistration.CheckLastRegistration(XBRL.CDKey, XBRL.RegistrationID) Then
                    Try
                        System.IO.File.Create(System.AppDomain.CurrentDomain.BaseDirectory() & "\Settings\Reg.enc")
                    Catch ex As Exception
                    End Try

                    tmr_Exit.Enabled = True
                    glb_frm_duplicacy = New frmDuplicacy
                    glb_frm_duplicacy.ShowDialog()

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    'Set Default Application For Extension .quatano 
    Private Sub SetDefaultApp()
        ' Re-registers the backup extension under HKEY_CLASSES_ROOT: any existing extension key
        ' and ProgID tree are deleted, then the extension's default value is set to the ProgID.
        ' The ProgID's open command runs quatano.exe with the file as "%l", which arrives in Load
        ' as the first argument. Each step has its own Try, and without write access to the
        ' registry every step fails silently.
        Dim ext As String = "quatano"
        If Not ext.StartsWith(".") Then
            ext = "." & ext
        End If
        ' The ProgID is the extension without its dot.
        Dim Progid As String = ext.Substring(1, ext.Length - 1)

        Try
            My.Computer.Registry.ClassesRoot.DeleteSubKey(ext)

        Catch ex As Exception

        End Try
        Try
            My.Computer.Registry.ClassesRoot.DeleteSubKeyTree(Progid)
        Catch ex As Exception

        End Try
        Try

            My.Computer.Registry.ClassesRoot.CreateSubKey(ext).SetValue("", Progid, Microsoft.Win32.RegistryValueKind.String)
            My.Computer.Registry.ClassesRoot.CreateSubKey(Progid & "\shell\open\command").SetValue("", Application.StartupPath + "\quatano.exe ""%l"" ", Microsoft.Win32.RegistryValueKind.String)

        Catch ex As Exception

        End Try

    End Sub

    'Check If Internet is available onthe Machine 
    Function IsInternetAvailable() As Boolean
        ' Treats the network as available when CheckNet.xml can be downloaded from
        ' `My.Settings.UpdateServer` into the Temp folder. Any earlier copy is deleted first so a
        ' stale file cannot count, and download errors are swallowed. The result is just whether
        ' the file exists afterwards.
        Try
            Dim strServer As String = ""
            Dim ProxyPort As Integer = 0
            Dim client As New System.Net.WebClient

            If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath + "\Temp") Then
                System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath + "\Temp")
            End If
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + "/Temp/CheckNet.xml") Then
                Try
                    System.IO.File.Delete(System.Windows.Forms.Application.StartupPath + "/Temp/CheckNet.xml")
                Catch ex As Exception

                End Try
            End If

            Try
                Dim PPwd As String = ""
                Dim PUname As String = ""

                getproxySetting(System.Windows.Forms.Application.StartupPath, strServer, ProxyPort, PPwd, PUname)
                If strServer.Length > 0 And ProxyPort > 0 Then
                    Dim myProxy As New System.Net.WebProxy("http://" & strServer & ":" & ProxyPort)
                    myProxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                    ' Obtain the default Credentials from the System
                    client.Proxy = myProxy
                End If

                Net.ServicePointManager.Expect100Continue = False
                client.DownloadFile(My.Settings.UpdateServer & "/LiveUpdate/CheckNet.xml", System.Windows.Forms.Application.StartupPath + "/Temp/CheckNet.xml")

                client = Nothing
            Catch
            End Try
            System.GC.Collect()
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath + "/Temp/CheckNet.xml") = True Then
                IsInternetAvailable = True
            Else
                IsInternetAvailable = False

            End If
        Catch ex As Exception
            IsInternetAvailable = False
        End Try
    End Function
    'Close the Application(Exit) if Duplicacy is dected
    Private Sub tmr_Exit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Exit.Tick
        End
    End Sub
    'unpack the extension file
    Private Sub unpack(ByVal tempFile As String, ByVal InstallDir As String, ByVal dest As String)
        ' Extracts with ZipFile under On Error Resume Next, so any failing statement is skipped
        ' and the loop continues. Directory entries wipe and recreate their target folder; file
        ' entries are copied in chunks of up to 2048 bytes. Entries outside `dest` are skipped.
        On Error Resume Next

        Dim outps As System.IO.FileStream

        Dim fileSize As Integer = 2048
        Dim data(fileSize) As Byte

        Dim st As System.IO.Stream

        Dim res As Int32

        Dim Ezippy As ICSharpCode.SharpZipLib.Zip.ZipFile

        Dim ent As ICSharpCode.SharpZipLib.Zip.ZipEntry

        Ezippy = New ICSharpCode.SharpZipLib.Zip.ZipFile(tempFile)

        For Each ent In Ezippy

            If Not IsInsideFolder(dest, dest & "\" & ent.Name.ToString) Then
                ' entries that resolve outside the destination are skipped
            ElseIf ent.IsFile Then

                st = Ezippy.GetInputStream(ent)
                outps = IO.File.OpenWrite(dest & "\" & ent.Name.ToString)

                Do
                    res = st.Read(data, 0, fileSize)
                    If res > 0 Then
                        outps.Write(data, 0, res)
                    Else
                        Exit Do
                    End If
                Loop
                outps.Close()

            Else
                If System.IO.Directory.Exists(dest & "\" & ent.Name.ToString) Then System.IO.Directory.Delete(dest & "\" & ent.Name.ToString, True)
                System.IO.Directory.CreateDirectory(dest & "\" & ent.Name.ToString)
            End If

        Next

        Ezippy.Close()
        Ezippy = Nothing

    End Sub
    'Restore Company
    Private Sub RestoreComp(ByVal fpath As String)
        ' Restores a company from a backup file. It wipes Temp, copies the backup there and again
        ' as abc.zip, extracts it, and registers the company through `ReadTextFile`. It then
        ' deletes Temp, reloads the company list, reports success and records the name in
        ' LastComp.txt. A copy failure only shows a message, and the extraction that follows then
        ' fails into the silent outer Catch.
        Try

            Dim strfpth As String
            strfpth = fpath

            If Directory.Exists(Application.StartupPath + "\Temp") Then
                System.IO.Directory.Delete(Application.StartupPath + "\Temp", True)
                System.IO.Directory.CreateDirectory(Application.StartupPath + "\Temp")
            Else
                System.IO.Directory.CreateDirectory(Application.StartupPath + "\Temp")
            End If
            Try

                System.IO.File.Copy(strfpth, Application.StartupPath + "\Temp\a", True)

                System.IO.File.Copy(Application.StartupPath + "\Temp\a", Application.StartupPath + "\Temp\abc.zip", True)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ExtractArchive(Application.StartupPath + "\Temp\abc.zip", Application.StartupPath + "\Temp")
            Try
                ' A failure here shows its message and returns, leaving the extracted files in
                ' Temp.
                ReadTextFile()
                System.IO.Directory.Delete(Application.StartupPath + "\Temp", True)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                Exit Sub
            End Try


            GetComp()
            MsgBox(res_CompName & " restored Successfully", MsgBoxStyle.Information, "Restore QUATANO")

            ' LastComp.txt is overwritten with the restored company name.
            Dim swTW As New StreamWriter(Application.StartupPath + "\LastComp.txt", False)
            swTW.WriteLine(res_CompName)
            swTW.Dispose()
            swTW.Close()

        Catch ex As Exception

        End Try


    End Sub
    'Get selected Company
    Private Sub GetComp()
        ' Opens a new connection to WCORG.mdb and fills `DS_Comp` with the Organisation table;
        ' errors are ignored and the connection is always closed.
        Res_conn = New OleDbConnection(ConnSTR & "WCORG.mdb")
        Try
            Res_conn.Open()
            Res_cmd = New OleDbCommand
            Res_cmd.CommandText = "Select * from Organisation"
            Res_cmd.CommandTimeout = 120
            Res_cmd.Connection = Res_conn
            Res_cmd.CommandType = CommandType.Text
            DS_Comp = New DataSet
            adp = New OleDbDataAdapter(Res_cmd)
            adp.Fill(DS_Comp)
        Catch ex As Exception

        Finally
            Res_conn.Close()
        End Try
    End Sub
    'Read from/text File
    Private Sub ReadTextFile()
        ' Parses Temp\Org.txt as caret-separated fields: the second field is the backup's company
        ' code, and the text after the last caret is the name once the final character is dropped.
        ' For example, "X^12^Alpha Co^" gives code 12 and name "Alpha Co". The code picks
        ' Comp12.mdb from Temp. Errors are rethrown after the connection closes.
        Res_conn = New OleDbConnection(ConnSTR & "WCORG.mdb")
        Try
            Res_conn.Open()
            Dim strans As String = File.ReadAllText(Application.StartupPath + "\Temp\Org.txt")
            Dim str_newans As String = strans.Trim.Substring(0, strans.Trim.Length - 1)
            Dim str_IFRS As String = strans.Trim.Substring(0, strans.IndexOf("^"))
            Dim arrComp() As String = strans.Split("^")
            Dim org_code As String = arrComp(1).ToString
            Dim OrgName As String = str_newans.Substring(str_newans.LastIndexOf("^") + 1)
            res_CompName = OrgName
            ' A name that matches the currently open company skips the prompt and takes the else
            ' branch, which adds a second entry under the same name.
            If IsCompExist(OrgName) And Global_CompName.Trim <> OrgName.Trim Then

                Dim ans As MsgBoxResult = MsgBox(res_CompName & " already Exist! Do you want to overwrite it", MsgBoxStyle.YesNoCancel, "Restore Web-XBRL")
                ' Yes overwrites the existing company's database and backups, No adds a new entry
                ' named with its id in brackets, and Cancel restores nothing while still reporting
                ' success afterwards.
                If ans = MsgBoxResult.Yes Then
                    Dim cmdmaxOrgid As New OleDbDataAdapter("select CompanyId From Organisation where CompanyName = ? and Del_Flag = 0", Res_conn)
                    cmdmaxOrgid.SelectCommand.Parameters.AddWithValue("@CompanyName", OrgName)
                    Dim DT_maxOrgid As New DataTable
                    cmdmaxOrgid.Fill(DT_maxOrgid)
                    ' `IsCompExist` already found an undeleted row with this name, so row 0 exists
                    ' here.
                    Dim CompId As Integer = CInt(Val(DT_maxOrgid.Rows(0).Item(0).ToString))
                    CopyMdb(org_code, CompId)
                    copyBackupFile(org_code, CompId)

                ElseIf ans = MsgBoxResult.No Then
                    Dim intOrgID As Integer = GetMaxID()
                    ' The database is copied before the row is inserted, so a failed copy leaves
                    ' no Organisation entry; the IOException reaches `RestoreComp`'s message box.
                    If Not CopyMdb(org_code, intOrgID) Then Throw New IOException("Company database could not be copied")
                    Res_cmd = New OleDbCommand
                    Res_cmd.CommandText = "Insert into Organisation (CompanyID,CompanyName,Del_Flag) values(" & intOrgID & ",?,0)"
                    Res_cmd.Parameters.AddWithValue("@CompanyName", OrgName & " [" & intOrgID & "]")
                    Res_cmd.Connection = Res_conn
                    Res_cmd.ExecuteNonQuery()
                    copyBackupFile(org_code, intOrgID)

                End If

            Else
                Dim intOrgID As Integer = GetMaxID()
                If Not CopyMdb(org_code, intOrgID) Then Throw New IOException("Company database could not be copied")
                Res_cmd = New OleDbCommand
                ' Unlike the branch above, the name is stored without an id suffix.
                Res_cmd.CommandText = "Insert into Organisation (CompanyID,CompanyName,Del_Flag) values(" & intOrgID & ",'" & AssignDatabasepChar(OrgName) & "',0)"
                Res_cmd.Connection = Res_conn
                Res_cmd.ExecuteNonQuery()
                copyBackupFile(org_code, intOrgID)

            End If

        Catch ex As Exception
            Throw
        Finally
            Res_conn.Close()
        End Try
    End Sub
    'Check  Wheather Company Exist or Not
    Private Function IsCompExist(ByVal OrgName As String) As Boolean
        ' Relies on `Res_conn` already being open from `ReadTextFile`; only rows with Del_Flag 0
        ' count.
        Dim readerOrgName As OleDbDataReader
        Try
            Res_cmd = New OleDbCommand
            Res_cmd.CommandText = "Select * From Organisation where CompanyName='" & AssignDatabasepChar(OrgName) & "' and Del_Flag = 0"
            Res_cmd.Connection = Res_conn
            readerOrgName = Res_cmd.ExecuteReader()
            If readerOrgName.Read Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        Finally
            readerOrgName.Close()
        End Try
    End Function
    'Copy Database file with new file name
    Private Function CopyMdb(ByVal OrgCode As Integer, ByVal NewOrgCode As Integer) As Boolean
        Try
            System.IO.File.Copy(Application.StartupPath + "\Temp\Comp" & OrgCode & ".mdb", Application.StartupPath + "\Database\Comp" & NewOrgCode & ".mdb", True)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Copy BackupFiles
    Private Function copyBackupFile(ByVal OrgCode As Integer, ByVal NewOrgCode As Integer) As Boolean
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Temp\Backup\FT.dll") Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\Backup\Comp" & NewOrgCode)
                System.IO.File.Copy(Application.StartupPath + "\Temp\Backup\FT.dll", Application.StartupPath + "\Backup\Comp" & NewOrgCode & "\FT.dll", True)
            End If
            If System.IO.File.Exists(Application.StartupPath + "\Temp\Backup\Ntat.dll") Then
                If System.IO.Directory.Exists(Application.StartupPath + "\Backup\Comp" & NewOrgCode) = False Then
                    IO.Directory.CreateDirectory(Application.StartupPath & "\Backup\Comp" & NewOrgCode)
                End If
                System.IO.File.Copy(Application.StartupPath + "\Temp\Backup\Ntat.dll", Application.StartupPath + "\Backup\Comp" & NewOrgCode & "\Ntat.dll", True)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'Get the Maximum Companyid
    Private Function GetMaxID() As Integer
        ' Returns the highest CompanyID plus one, for example 8 when the maximum is 7. On an empty
        ' table MAX gives a null, which `Val` reads as 0, so the result is 1. An aggregate query
        ' always yields one row, so `Read` succeeds whenever the query runs.
        Dim readerOrgName As OleDbDataReader
        GetMaxID = 1
        Try

            Res_cmd = New OleDbCommand
            Res_cmd.CommandText = "SELECT MAX(CompanyID) FROM Organisation"
            Res_cmd.Connection = Res_conn
            readerOrgName = Res_cmd.ExecuteReader()
            If readerOrgName.Read Then
                Return CInt(Val(readerOrgName.GetValue(0).ToString) + 1)
            Else
                Return 0
            End If
        Catch ex As Exception

        Finally
            readerOrgName.Close()
        End Try
    End Function

End Class
