Imports Scripting
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.OleDb

''' <summary>
''' Lists the companies from the Organisation table in WCORG.mdb and backs up or restores one of
''' them as a zip archive with the .quatano extension. Backup copies the checked company's CompN.mdb
''' and any FT.dll and Ntat.dll into a fresh temp folder, writes its Organisation row to Org.txt,
''' zips the folder and copies the zip to the chosen path. Restore unzips a chosen archive into the
''' Temp folder under the startup path, reads Org.txt and either overwrites an existing company's
''' files or inserts a new Organisation row and copies the files under the new ID. The cmd, conn and
''' adp fields are shared and replaced by each method; IsCompExist and GetMaxID run on the conn that
''' ReadTextFile has already opened. Only one list item can be checked at a time, so each archive
''' holds exactly one company.
''' </summary>
Public Class frm_CompBackup
    ''' <summary>
    ''' Shared by all database methods; each method assigns a new command before use.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Recreated by GetComp, WriteTextFileButton and ReadTextFile; the helpers called from
    ''' ReadTextFile expect it open.
    ''' </summary>
    Dim conn As New OleDb.OleDbConnection
    Dim adp As OleDb.OleDbDataAdapter
    Dim DS_Comp As DataSet
    ''' <summary>
    ''' Used only for CopyFile with overwrite on restore.
    ''' </summary>
    Dim fso As New Scripting.FileSystemObject

    Private Sub frm_CompBackup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The handlers ignore sender and e, so passing Nothing runs the same code as a button
        ' click.
        If e.Control And e.KeyCode = Keys.B Then
            btn_Backup_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.R Then
            btn_Restore_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frm_CompBackup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MaximizeBox = False
        ' Lets the form see Ctrl+B and Ctrl+R even while the list or a button has focus.
        Me.KeyPreview = True
        GetComp()
        FillListViewComp()
    End Sub

    ''' <summary>
    ''' Fills DS_Comp with every Organisation row; any error is swallowed, leaving DS_Comp as it
    ''' was, or Nothing on the first load.
    ''' </summary>
    Private Sub GetComp()
        conn = New OleDb.OleDbConnection(ConnSTR + "WCORG.mdb")
        Try
            conn.Open()
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "Select * from Organisation"
            cmd.CommandTimeout = 120
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text

            DS_Comp = New DataSet
            adp = New OleDb.OleDbDataAdapter(cmd)
            adp.Fill(DS_Comp)
        Catch ex As Exception
        Finally
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Each item's Text is the CompanyID, which the backup uses to build file names, and its first
    ''' subitem is the CompanyName. Because the list is cleared first, item i matches row i. If
    ''' DS_Comp is Nothing the exception is caught and the list stays empty.
    ''' </summary>
    Private Sub FillListViewComp()
        Dim Slno As Integer = 1

        Dim objItem As New ListViewItem

        Lst_Comp.Items.Clear()

        Try
            For i As Integer = 0 To DS_Comp.Tables(0).Rows.Count - 1
                Lst_Comp.Items.Add(DS_Comp.Tables(0).Rows(i).Item("CompanyID").ToString)
                Lst_Comp.Items.Item(i).SubItems.Add(DS_Comp.Tables(0).Rows(i).Item("CompanyName").ToString)
                Slno += 1
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets every item's check state to match the box.
    ''' </summary>
    Private Sub chk_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_all.CheckedChanged
        If chk_all.Checked = True Then
            For Each lvit As ListViewItem In Lst_Comp.Items
                lvit.Checked = True
            Next
        Else
            For Each lvit As ListViewItem In Lst_Comp.Items
                lvit.Checked = False
            Next
        End If
    End Sub
    Private Sub btn_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Backup.Click
        Dim res As DialogResult
        Dim var As Boolean = True
        Dim zip As New WebControlCS.ClsZip32
        Dim ttPath As String
        Dim SaveDialog As New SaveFileDialog
        ' var stays True only when no item is checked.
        For i As Integer = 0 To Lst_Comp.Items.Count - 1
            If Lst_Comp.Items(i).Checked = True Then
                var = False
            End If
        Next
        Dim TempPath As String
        Dim ZipPath As String
        If var = True Then
            MessageBox.Show("Please Select Atleast One Company", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If Lst_Comp.Items.Count > 0 Then
                Lst_Comp.Items(0).Focused = True
                Lst_Comp.Items(0).Selected = True
            End If
            Exit Sub
        End If
        Try
            SaveDialog.Filter = "QUATANO Files (*.quatano) | *.quatano"
        Catch ex As Exception
        End Try
        ' The suggested file name is built from the checked company's name.
        SaveDialog.FileName = CreatenameForBackup(Lst_Comp.CheckedItems(0).SubItems(1).Text, "Backup")
        res = SaveDialog.ShowDialog()
        If res = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        obj_frm_wait = New frm_wait()
        obj_frm_wait.Show()
        Application.DoEvents()
        ZipPath = SaveDialog.FileName
        TempPath = System.IO.Path.GetTempPath
        ' The folder name is the current seconds, day, month and year digits, appended to the
        ' user's temp path.
        ttPath = Date.Now.ToString("ssddMMyyy")
        ttPath = TempPath & ttPath
        Try
            ' The folder is always recreated empty so files from an earlier run cannot end up in
            ' the archive.
            If Directory.Exists(ttPath) = False Then
                Directory.CreateDirectory(ttPath)
                ' Archive layout: CompN.mdb at the root, FT.dll and Ntat.dll under Backup, and
                ' Org.txt at the root; ExtractArchive and copyBackupFile expect these relative
                ' paths.
                Directory.CreateDirectory(ttPath & "\Backup")
            Else
                Directory.Delete(ttPath, True)
                Directory.CreateDirectory(ttPath)
                Directory.CreateDirectory(ttPath & "\Backup")
            End If
            For i As Integer = 0 To Lst_Comp.Items.Count - 1
                If Lst_Comp.Items(i).Checked = True Then
                    ' Text is the CompanyID, so ID 3 copies Database\Comp3.mdb; File.Copy without
                    ' overwrite works because the single-check rule means only one company is
                    ' copied.
                    File.Copy(Application.StartupPath & "\Database\Comp" & Lst_Comp.Items(i).Text & ".mdb", ttPath & "\Comp" & Lst_Comp.Items(i).Text & ".mdb")
                    If File.Exists(Application.StartupPath & "\Backup\Comp" & Lst_Comp.Items(i).Text & "\FT.dll") = True Then
                        File.Copy(Application.StartupPath & "\Backup\Comp" & Lst_Comp.Items(i).Text & "\FT.dll", ttPath & "\Backup\FT.dll")
                    End If
                    If File.Exists(Application.StartupPath & "\Backup\Comp" & Lst_Comp.Items(i).Text & "\Ntat.dll") = True Then
                        File.Copy(Application.StartupPath & "\Backup\Comp" & Lst_Comp.Items(i).Text & "\Ntat.dll", ttPath & "\Backup\Ntat.dll")
                    End If
                    var = False
                End If
            Next
            If var = True Then
                MessageBox.Show("Please Select Atleast One Company", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Lst_Comp.Items(0).Focused = True
                Lst_Comp.Items(0).Selected = True
                Exit Sub
            End If
            ' Runs after the copies, adding the Org.txt that restore needs to recreate the
            ' Organisation row.
            WriteTextFileButton(ttPath)
            If Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Backup") = True Then
                ' The zip is staged as FlBkp1.zip in the Backup folder under the startup path,
                ' copied over any existing file at the chosen path and then deleted.
                zip.CompressFolderSell32(ttPath, System.Windows.Forms.Application.StartupPath & "\Backup" & "\FlBkp1.zip")
                File.Copy(System.Windows.Forms.Application.StartupPath & "\Backup\FlBkp1.zip", ZipPath, True)
                File.Delete(System.Windows.Forms.Application.StartupPath & "\Backup\FlBkp1.zip")
            Else
                ' Same steps as above once the Backup folder exists.
                Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Backup")
                zip.CompressFolderSell32(ttPath, System.Windows.Forms.Application.StartupPath & "\Backup" & "\FlBkp1.zip")
                File.Copy(System.Windows.Forms.Application.StartupPath & "\Backup\FlBkp1.zip", ZipPath, True)
                File.Delete(System.Windows.Forms.Application.StartupPath & "\Backup\FlBkp1.zip")
            End If
            zip = Nothing
            Directory.Delete(ttPath, True)
            obj_frm_wait.Close()
            MsgBox("Backup Process Completed Successfully", MsgBoxStyle.Information, "Backup QUATANO")
        Catch ex As Exception
            obj_frm_wait.Close()
            Dim sd As String
            sd = ex.Message
            MessageBox.Show(sd)
        End Try
    End Sub
    ''' <summary>
    ''' For each checked item, looks up its Organisation row and appends one line
    ''' "ID^CompanyID^CompanyName^" plus CRLF to Org.txt; for ID 7, CompanyID 3 and name Name the
    ''' line is "7^3^Name^". Errors are passed on to the caller.
    ''' </summary>
    Private Sub WriteTextFileButton(ByVal ttPath As String)
        Dim ds As New DataSet
        Dim OrgID As Integer
        Dim str As String
        conn = New OleDb.OleDbConnection(ConnSTR + "WCORG.mdb")

        Try
            conn.Open()
            For i As Integer = 0 To Lst_Comp.Items.Count - 1
                If Lst_Comp.Items(i).Checked Then
                    ' Text is converted implicitly to Integer, so a non-numeric CompanyID throws
                    ' and ends the loop through the Catch.
                    OrgID = Lst_Comp.Items(i).Text
                    Dim sqlstr As String
                    sqlstr = "Select * from Organisation where CompanyID=" & OrgID & ""

                    cmd = New OleDb.OleDbCommand
                    cmd.CommandText = sqlstr
                    cmd.CommandTimeout = 120
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text

                    ds = New DataSet
                    adp = New OleDb.OleDbDataAdapter(cmd)
                    adp.Fill(ds)
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' Append mode with a new writer per row; the folder is fresh, so the file
                        ' holds only this run's lines.
                        Dim stream As New IO.StreamWriter(ttPath & "\Org.txt", True)

                        str = ds.Tables(0).Rows(0).Item("ID") & "^" & ds.Tables(0).Rows(0).Item("CompanyID") & "^" & ds.Tables(0).Rows(0).Item("CompanyName") & "^"
                        stream.Write(str & vbCrLf)

                        stream.Close()
                        stream.Dispose()
                    End If
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            conn.Close()
        End Try

    End Sub

    Private Sub btn_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Restore.Click
        Dim path As String

        Try
            Dim Opdlg As New OpenFileDialog
            Try
                Opdlg.Filter = "QUATANO Files (*.quatano) | *.quatano"
            Catch ex As Exception
            End Try
            ' The dialog result is not checked; a cancelled dialog leaves FileName empty, which
            ' the next test catches.
            Opdlg.ShowDialog()
            If Opdlg.FileName.Trim = "" Then
                Exit Sub
            End If
            path = Opdlg.FileName
            ' Temp is emptied first so an Org.txt or database left by an earlier restore is never
            ' read.
            If Directory.Exists(Application.StartupPath & "\Temp") = True Then
                Directory.Delete((Application.StartupPath & "\Temp"), True)
                Directory.CreateDirectory(Application.StartupPath & "\Temp")
            Else
                Directory.CreateDirectory(Application.StartupPath & "\Temp")
            End If
            Try
                ' The .quatano file is a zip under another extension, so it is copied to abc.zip for
                ' extraction. If the copy fails, the message is shown and ExtractArchive then
                ' throws, which the outer Catch ends silently.
                File.Copy(path, Application.StartupPath & "\Temp\a", True)
                File.Copy(Application.StartupPath & "\Temp\a", Application.StartupPath & "\Temp\abc.zip", True)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ExtractArchive(Application.StartupPath & "\Temp\abc.zip", Application.StartupPath & "\Temp")
            Try
                ReadTextFile()
                Directory.Delete((Application.StartupPath & "\Temp"), True)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                Exit Sub
            End Try
            ' Reloads the list so a newly inserted company appears.
            GetComp()
            FillListViewComp()
            MsgBox("Database restored Successfully", MsgBoxStyle.Information, "Restore QUATANO")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Streams each zip entry into ExtractDir in 4096-byte chunks, creating parent folders as
    ''' needed. Entries whose resolved path lies outside ExtractDir are skipped by the empty first
    ''' branch. An error reading the next entry ends the loop as if the archive were finished.
    ''' </summary>
    Public Sub ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String)

        Dim file_number As Integer = 1
        Dim fStream As New System.IO.FileStream(zipFilename, FileMode.Open, FileAccess.Read)
        Dim zStream As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(fStream)
        Dim zEnt As ICSharpCode.SharpZipLib.Zip.ZipEntry

        Dim fs As FileStream = Nothing
        Dim buffer() As Byte
        Dim count As Integer
        Try

        zEnt = zStream.GetNextEntry()

        System.IO.Directory.CreateDirectory(ExtractDir)

        Do While Not zEnt Is Nothing

            ' For example, an entry named "..\x.mdb" resolves to the parent of ExtractDir and is
            ' skipped.
            If Not IsInsideFolder(ExtractDir, ExtractDir + "\" + zEnt.Name) Then

            ElseIf zEnt.IsDirectory Then
                System.IO.Directory.CreateDirectory(ExtractDir + "\" + zEnt.Name)

            Else

                If Not System.IO.Directory.Exists(ExtractDir + "\" + _
                    System.IO.Path.GetDirectoryName(zEnt.Name)) Then

                    System.IO.Directory.CreateDirectory(ExtractDir + "\" + _
                        System.IO.Path.GetDirectoryName(zEnt.Name))

                End If

                ' OpenOrCreate does not truncate, which is harmless here because Temp was emptied
                ' before extraction.
                fs = New FileStream(ExtractDir + "\" + zEnt.Name, FileMode.OpenOrCreate, FileAccess.Write)

                ' The array has 4097 elements because the bound is inclusive; only the first 4096
                ' are used.
                buffer = New Byte(4096) {}
                count = zStream.Read(buffer, 0, 4096)

                Do While count > 0

                    fs.Write(buffer, 0, count)
                    count = zStream.Read(buffer, 0, 4096)

                Loop

                fs.Close()

            End If

            Try
                zEnt = zStream.GetNextEntry()
            Catch ex As Exception
                zEnt = Nothing
            End Try

        Loop

        Finally
        If Not zStream Is Nothing Then zStream.Close()
        If Not fs Is Nothing Then fs.Close()
        fStream.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Both paths are normalised to full form with exactly one trailing separator before a
    ''' case-insensitive prefix test. This keeps "C:\App\Temp2\f" from matching the root
    ''' "C:\App\Temp\" and lets the base folder itself match.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim root As String = System.IO.Path.GetFullPath(baseDir).TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
        Dim full As String = System.IO.Path.GetFullPath(target).TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Reads the company record from Org.txt and registers the restored company, then copies its
    ''' files; every error is passed to the caller and the connection is closed in Finally.
    ''' </summary>
    Private Sub ReadTextFile()
        Dim stream As StreamReader
        Dim tt As String
        Dim str() As String
        Dim OrgID As String
        Dim OrgName As String
        Dim OrgCode1 As String
        Dim OrgCode As Integer
        Dim TempPath As String
        conn = New OleDb.OleDbConnection(ConnSTR + "WCORG.mdb")
        Try
            conn.Open()
            tt = File.ReadAllText(Application.StartupPath & "\Temp\Org.txt")

            Dim str1 As String

            ' For "7^3^Name^" plus CRLF, the trimmed text is "7^3^Name^", dropping the last
            ' character gives "7^3^Name", and the text after the last caret gives the name "Name".
            str1 = tt.Trim.Substring(0, tt.Trim.Length - 1)

            OrgCode1 = tt.Trim.Substring(0, tt.IndexOf("^"))

            ' Field 1 of the split is the CompanyID stored in the archive, "3" in the example,
            ' which names the Comp3.mdb inside Temp.
            str = tt.Split("^"c)

            OrgID = str(1).ToString
            OrgName = (str1.Substring(str1.LastIndexOf("^") + 1))

            ' Prompts only when a non-deleted company with this name exists and it differs from
            ' Global_CompName after trimming; otherwise the code falls through to the plain insert
            ' below, even if the name already exists.
            If IsCompExist(OrgName) = True And Global_CompName.Trim <> OrgName.Trim Then
                Dim strMessage As String = "Company already Exist! Do you want to overwrite it"
                Dim Rslt As MsgBoxResult = MsgBox(strMessage, MsgBoxStyle.YesNoCancel, "Restore Web-XBRL")

                ' Yes overwrites the files of the first company with that name, keeping its
                ' CompanyId; no Organisation row is added.
                If Rslt = vbYes Then
                    Dim MyDataAdapter As New System.Data.OleDb.OleDbDataAdapter("select CompanyId From Organisation where CompanyName = ? and Del_Flag = 0", conn)
                    MyDataAdapter.SelectCommand.Parameters.AddWithValue("@CompanyName", OrgName)
                    Dim ds As New DataTable
                    MyDataAdapter.Fill(ds)
                    ' Val turns the looked-up ID into a number, for example "5" becomes 5, so
                    ' Comp3.mdb from the archive replaces Database\Comp5.mdb.
                    OrgCode = Val(ds.Rows(0).Item(0).ToString)
                    CopyMdb(OrgID, OrgCode)
                    copyBackupFile(OrgID, OrgCode)
                    Exit Sub

                ElseIf Rslt = vbNo Then
                    OrgCode = GetMaxID()
                    If Not CopyMdb(OrgID, OrgCode) Then Throw New IOException("Company database could not be copied")
                    cmd = New OleDb.OleDbCommand
                    cmd.CommandText = "Insert into Organisation (CompanyID,CompanyName,Del_Flag) values(" & OrgCode & ",?,0)"
                    cmd.Parameters.AddWithValue("@CompanyName", OrgName & " [" & OrgCode & "]")
                    cmd.Connection = conn
                    cmd.ExecuteNonQuery()
                    copyBackupFile(OrgID, OrgCode)
                    Exit Sub
                Else
                    ' Cancel leaves the database and files untouched.
                    Exit Sub
                End If
            End If

            ' New name: the next free ID is used, so an archive from ID 3 with a current maximum
            ' of 11 becomes Comp12.mdb.
            OrgCode = GetMaxID()
            If Not CopyMdb(OrgID, OrgCode) Then Throw New IOException("Company database could not be copied")
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "Insert into Organisation (CompanyID,CompanyName,Del_Flag) values(" & OrgCode & ",?,0)"
            cmd.Parameters.AddWithValue("@CompanyName", OrgName)
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
            copyBackupFile(OrgID, OrgCode)

        Catch ex As Exception
            Throw
        Finally
            conn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Needs conn already open; matches only rows with Del_Flag = 0, and returns False if the query
    ''' fails.
    ''' </summary>
    Private Function IsCompExist(ByVal OrgName As String) As Boolean
        Dim dr As OleDbDataReader = Nothing
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "Select * From Organisation where CompanyName=? and Del_Flag = 0"
            cmd.Parameters.AddWithValue("@CompanyName", OrgName)
            cmd.Connection = conn
            dr = cmd.ExecuteReader
            If dr.Read Then
                IsCompExist = True
            Else
                IsCompExist = False
            End If
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Copies Temp\Comp{OrgCode}.mdb over Database\Comp{NewOrgCode}.mdb and returns False instead
    ''' of throwing.
    ''' </summary>
    Private Function CopyMdb(ByVal OrgCode As Integer, ByVal NewOrgCode As Integer) As Boolean
        Try
            fso.CopyFile(Application.StartupPath & "\Temp\Comp" & OrgCode & ".mdb", Application.StartupPath & "\Database\Comp" & NewOrgCode & ".mdb", True)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies whichever of FT.dll and Ntat.dll the archive holds into Backup\Comp{NewOrgCode},
    ''' creating that folder first; a missing file is skipped without error.
    ''' </summary>
    Private Function copyBackupFile(ByVal OrgCode As Integer, ByVal NewOrgCode As Integer) As Boolean
        Try
            If System.IO.File.Exists(Application.StartupPath & "\Temp\Backup\FT.dll") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\Backup\Comp" & NewOrgCode)
                fso.CopyFile(Application.StartupPath & "\Temp\Backup\FT.dll", Application.StartupPath & "\Backup\Comp" & NewOrgCode & "\FT.dll", True)
            End If
            If System.IO.File.Exists(Application.StartupPath & "\Temp\Backup\Ntat.dll") Then
                If Not System.IO.Directory.Exists(Application.StartupPath & "\Backup\Comp" & NewOrgCode) Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Backup\Comp" & NewOrgCode)
                fso.CopyFile(Application.StartupPath & "\Temp\Backup\Ntat.dll", Application.StartupPath & "\Backup\Comp" & NewOrgCode & "\Ntat.dll", True)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns one more than the highest CompanyID, so a maximum of 11 gives 12. On an empty table
    ''' MAX is null, its text is empty and Val gives 0, so the result is 1; if the query fails, the
    ''' initial 1 is returned.
    ''' </summary>
    Private Function GetMaxID() As Integer
        Dim dr As OleDbDataReader = Nothing
        GetMaxID = 1
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "SELECT MAX(CompanyID) FROM Organisation"
            cmd.Connection = conn
            dr = cmd.ExecuteReader
            If dr.Read Then
                GetMaxID = Val(dr.GetValue(0).ToString) + 1
            Else
                GetMaxID = 0
                Exit Function
            End If
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps at most one item checked. Unchecking the others raises this event again with Checked
    ''' False, which the If ignores, so it does not recurse.
    ''' </summary>
    Private Sub Lst_Comp_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles Lst_Comp.ItemChecked
        If e.Item.Checked = True Then
            For Each lv As ListViewItem In Lst_Comp.Items
                If lv.Checked = True And lv.Index <> e.Item.Index Then
                    lv.Checked = False
                End If
            Next
        End If
    End Sub

End Class
