' Serves as the application's main MDI window. On load it themes and maximizes itself, reads tuple
' definitions from the company's Access database into Ds_Tuple, builds the Tuples menu from them,
' starts the update timer and may start a license-block check. The block check runs on its own
' thread: it downloads an encrypted list of blocked CD keys, DES-decrypts it, compares the key
' read from a settings .ini file, and ends the process when the key is listed. Each tick of
' tmr_update disables the timer and starts two background workers. One loads the CalculationTree
' table into a tree grid and rebuilds the currency table. The other downloads liveupdate.xml and
' compares revision numbers; its completion handler either offers to run the updater or re-arms
' the timer for 30 minutes. Most menu handlers share one pattern: reuse a global form reference,
' create a new form only when that reference is Nothing or disposed, and otherwise focus the
' existing form.
Option Strict Off
Imports System
Imports System.Data.OleDb
Imports WebControlCS
Imports System.IO
Imports ICSharpCode
Imports AdvancedDataGridView
Imports System.Windows.Forms
Imports Microsoft.Office
Imports System.ComponentModel
Imports System.Threading
Imports System.Xml
Imports System.Security
Imports System.Security.Cryptography
Imports RemoteClass

Public Class frm_Main
    ''' <summary>
    ''' bkw_main_DoWork sets this to 2 when the Organisation table has at least one row and to 1
    ''' otherwise. ChkCompany returns 0 on any error, so a failed check also gives 1. The value 0
    ''' means the check has not run yet.
    ''' </summary>
    Private ChkComp As Integer = 0
    ''' <summary>
    ''' GetTuples fills this set. Table 0 holds tuple rows whose parent is not a tuple. Table 1,
    ''' named MastertreecalNew, holds tuples whose parent is itself a tuple. The menu builders and
    ''' click handlers index the two tables by position, so that order must be kept.
    ''' </summary>
    Private Ds_Tuple As DataSet
    ''' <summary>
    ''' Lets the FillTree worker hand FillTree to the UI thread through BeginInvoke or Invoke.
    ''' </summary>
    Public Delegate Sub DoProcess()

    ''' <summary>
    ''' bkw_FillTree_DoWork fills this with the CalculationTree table. FillTree and PopulateTree
    ''' read it as Tables(0).
    ''' </summary>
    Private dstree As DataSet
    ''' <summary>
    ''' The LogOff handler sets this to True just before Me.Close, so frm_Main_FormClosing closes
    ''' without asking for exit confirmation.
    ''' </summary>
    Private logoff As Boolean = False
    ''' <summary>
    ''' The thread is created with the form but started only in checkpiracy. A Thread object can be
    ''' started only once, and checkpiracy is called only from the Load handler.
    ''' </summary>
    Private TH_Block As New System.Threading.Thread(AddressOf DownloadBlockCD)

    ''' <summary>
    ''' Starts the block check only when all three conditions hold: the install is not a demo,
    ''' XBRL.MaxYearAllowed equals 2011, and the license type is not MultiUser. In every other case
    ''' nothing runs and the application continues normally.
    ''' </summary>
    Private Sub checkpiracy()
        If XBRL.IsDemo = False Then
            If XBRL.MaxYearAllowed = 2011 Then
                If XBRL.Type <> XBRL.XBRLType.MultiUser Then
                    TH_Block.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on TH_Block. When the CD key is on the blocked list, it enables Timer1, whose tick ends
    ''' the process, and then shows a message. The End statement after the message box stops the
    ''' application once the user dismisses it.
    ''' </summary>
    Private Sub DownloadBlockCD()
        If CheckBlocking() Then
            Timer1.Enabled = True
            MsgBox("You are victim of software piracy " & vbNewLine & "  Please contact at Brasatia Galretec Pvt. Ltd.")
            End
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the current CD key exactly matches one of the root/cdkey entries in
    ''' the decrypted block list. It returns False when there is no connection, the download fails,
    ''' the file cannot be decrypted or parsed, or no entry matches.
    ''' </summary>
    Private Function CheckBlocking() As Boolean
        Dim xmldoc As New XmlDataDocument()
        Dim line As String = ""
        Dim fso As Scripting.FileSystemObject
        fso = New Scripting.FileSystemObjectClass()
        Dim ret As Boolean = False
        ' Without a successful probe download the check stops at once and reports the key as not
        ' blocked.
        If IsInternetAvailable() = False Then
            Return False

        End If
        ' DownloadBlockFile returns 4 when a download throws, and it also returns 4 after four
        ' decrypt failures in a row. Any result of 3 or more is treated as a failed fetch, and the
        ' key is not blocked. A result of 0 means the first attempt decrypted correctly.
        Dim b As Double = DownloadBlockFile()
        If b >= 3 Then
            Return False
        End If
        ' The .ini file is read in full, and its lines are joined without separators before the
        ' key is taken.
        If File.Exists(Application.StartupPath & "\Settings\QUATANO.ini") = True Then
            File.OpenText(Application.StartupPath & "\Settings\QUATANO.ini")
            Dim sr As New StreamReader(Application.StartupPath & "\Settings\QUATANO.ini")
            While sr.Peek <> -1
                line += sr.ReadLine()
            End While
            sr.Close()
            sr.Dispose()
            ' Mid takes up to 20 characters from the start. Example: an 18-character line passes
            ' the length test (18 >= 17), and all 18 characters become XBRL.CDKey. A 16-character
            ' line leaves CDKey as it was.
            If line.Length >= 17 Then
                XBRL.CDKey = Mid(line, 1, 20)
            End If
        End If
        Try
            ' Decrypts the copy that DownloadBlockFile placed in Settings, using the same key
            ' string. Any exception from decryption or XML parsing makes the check report not
            ' blocked.
            xmldoc.LoadXml(DecryptFile(Application.StartupPath & "\Settings\XBRL.enc", "p?M???[?"))
        Catch ex As Exception
            fso = Nothing
            Return False
        End Try

        Dim nodes As XmlNodeList = xmldoc.SelectNodes("root/cdkey")
        ' The comparison is case-sensitive and trims only the node text, not the key. The first
        ' match returns True, and later nodes are not examined.
        For Each node As XmlNode In nodes
            If XBRL.CDKey = node.InnerText.Trim Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Tests connectivity by downloading CheckNet.xml from the configured update server into the
    ''' Temp folder. The result is simply whether that file exists afterward. Windows accepts both
    ''' the slash and the backslash separators used in these paths.
    ''' </summary>
    Public Function IsInternetAvailable() As Boolean
        Try
            Dim wc As New System.Net.WebClient()
            If Directory.Exists(Application.StartupPath & "\Temp") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp")
            End If
            ' Removing an earlier copy first keeps the existence test below from being satisfied
            ' by a leftover file. If the delete fails because the file is locked, the old file
            ' stays and the method returns True.
            If File.Exists(Application.StartupPath & "/Temp/CheckNet.xml") = True Then
                Try
                    File.Delete(Application.StartupPath & "/Temp/CheckNet.xml")
                Catch ex As Exception

                End Try
            End If
            Try
                ' Download errors are swallowed here, so the outcome depends only on whether the
                ' file was written.
                wc.DownloadFile(My.Settings.UpdateServer & "/LiveUpdate/CheckNet.xml", Application.StartupPath & "/Temp/CheckNet.xml")
                wc = Nothing
            Catch ex As Exception

            End Try
            GC.Collect()
            If File.Exists(Application.StartupPath & "/Temp/CheckNet.xml") = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Downloads the encrypted block list, copies it into Settings, and test-decrypts it, looping
    ''' on decrypt failures. It returns the number of failures counted, or 4 as soon as a download
    ''' throws. CheckBlocking treats any value of 3 or more as a failed fetch.
    ''' </summary>
    Private Function DownloadBlockFile() As Double
        Dim wc As New System.Net.WebClient()
        Dim i As Boolean = False
        Dim cnt As Double = 0
        ' The loop ends when i becomes True. That happens after a successful decrypt, when the
        ' downloaded file is missing, or when a failure occurs with cnt already above 2.
        Do
            Try
                If Directory.Exists(Application.StartupPath & "\Temp") = False Then
                    Directory.CreateDirectory(Application.StartupPath & "\Temp")
                End If
                Try
                    ' The server file XBRL.zip is saved locally under the .enc name that
                    ' DecryptFile expects. Any exception, including one on a repeat pass of the
                    ' loop, returns 4 immediately.
                    wc.DownloadFile(My.Settings.UpdateServer & "/CDBLOCK/XBRL.zip", Application.StartupPath & "\Temp\XBRL.enc")
                    wc = Nothing
                Catch ex As Exception

                    Return 4
                End Try

                ' Removes any plain-text XBRL.xml left in Settings; a failed delete is ignored.
                If File.Exists(Application.StartupPath & "\Settings\XBRL.xml") = True Then
                    Try
                        File.Delete(Application.StartupPath & "\Settings\XBRL.xml")
                    Catch ex As Exception

                    End Try
                End If
                ' Overwrites the Settings copy with the new download. If the temp file is absent,
                ' i is set so that this pass is the last one.
                If File.Exists(Application.StartupPath & "\Temp\XBRL.enc") Then
                    File.Copy(Application.StartupPath & "\Temp\XBRL.enc", Application.StartupPath & "\Settings\XBRL.enc", True)
                Else
                    i = True
                End If
                Dim xmldoc As New XmlDocument()
                Try
                    ' A successful decrypt and parse ends the loop with cnt unchanged, so a clean
                    ' first attempt returns 0.
                    xmldoc.LoadXml(DecryptFile(Application.StartupPath & "\Settings\XBRL.enc", "p?M???[?"))
                    i = True
                Catch ex As Exception
                    ' Failures at cnt 0, 1 and 2 keep looping. A failure at cnt 3 stops the loop,
                    ' and the increment then makes the return value 4.
                    If cnt <= 2 Then
                        i = False
                    Else
                        i = True
                    End If
                    cnt = cnt + 1
                End Try
            Catch ex As Exception
                ' The outer handler applies the same counting rule to errors from the folder,
                ' delete and copy steps.
                If cnt <= 2 Then
                    i = False
                Else
                    i = True
                End If
                cnt = cnt + 1
            End Try
        Loop Until i = True
        Return cnt
    End Function

    ''' <summary>
    ''' Decrypts a DES file whose key and IV are both the ASCII bytes of sKey, so sKey must give
    ''' exactly 8 bytes. The whole plaintext is returned as one string. On any exception the
    ''' function ends without a Return and gives Nothing.
    ''' </summary>
    Public Function DecryptFile(ByVal sInputFilename As String, ByVal sKey As String) As String
        Try
            Dim DES As New DESCryptoServiceProvider()
            DES.Key = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey)
            DES.IV = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey)
            Dim fsread As New FileStream(sInputFilename, FileMode.Open, FileAccess.Read)
            Dim desdecrypt As ICryptoTransform = DES.CreateDecryptor()
            Dim cryptostreamDecr As New CryptoStream(fsread, desdecrypt, CryptoStreamMode.Read)

            Dim outr As New StreamReader(cryptostreamDecr)
            ' ReadToEnd drains the CryptoStream, which removes the padding when it reaches the
            ' final block.
            Return outr.ReadToEnd()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Unless logoff is set, asks the user to confirm the exit. On Yes it shows a wait form, closes
    ''' each MDI child that can take focus (ignoring errors from any child), and lets the close go
    ''' ahead. On No it cancels the close.
    ''' </summary>
    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If logoff = False Then
            Dim result As DialogResult = MessageBox.Show("Are You Sure To Exit ?", "Web-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = Windows.Forms.DialogResult.Yes Then
                obj_frm_wait = New frm_wait()
                obj_frm_wait.Show()
                Application.DoEvents()
                ' Children that cannot take focus, such as hidden or disabled forms, are skipped
                ' here and left to the normal MDI shutdown.
                For Each child As Form In Me.MdiChildren
                    If child.CanFocus Then
                        Try
                            child.Close()
                        Catch ex As Exception

                        End Try
                    End If
                Next
                obj_frm_wait.Close()
            Else
                e.Cancel = True
            End If
        Else
            logoff = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the time since Gbl_startTime to the stored running total and writes the sum to the TRT
    ''' column of every CpyErrors row, because the UPDATE has no WHERE clause. Example: a stored
    ''' total of 100, a start of 50 and a current value of 80 give 100 + |80 - 50| = 130. Errors are
    ''' swallowed.
    ''' </summary>
    Private Sub UpdateTym()
        Dim Con As OleDbConnection
        Con = New OleDbConnection(ConnSTR & "Comp1.mdb")
        Dim tym As Double = Val(Gbl_TotalRunningTym) + Math.Abs(Val(UtilHelper.DateTimeToNumber(Date.Now)) - Val(Gbl_startTime))
        Try
            Con.Open()
            Dim Com As New OleDbCommand("update CpyErrors set TRT = '" & tym & "'", Con)
            Com.CommandType = CommandType.Text
            Com.ExecuteNonQuery()
            Con.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The order matters here. GetTuples must fill Ds_Tuple before CreateFillTupleMenu reads it.
    ''' Enabling tmr_update schedules the first tree load and update check, and the block check
    ''' starts last.
    ''' </summary>
    Private Sub frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim theme As New FormResizer.SetTheem
        theme.ApplyTheme(Me, FormResizer.ThemeType.Blue)
        ' Example title: version 2.5 for company "Acme" with ID 7 reads "Web XBRL-2.5 [Acme] (7)".
        Me.Text = "Web XBRL-" & Global_MaxVer.ToString & "." & Global_MinVer.ToString & " [" & Global_CompName & "] (" & Global_CompId & ")"
        GetTuples()
        CreateFillTupleMenu()
        tmr_update.Enabled = True
        Call checkpiracy()
    End Sub

    ''' <summary>
    ''' Runs on the bkw_main worker thread. It clears errorMessage and records in ChkComp whether
    ''' any organisation exists.
    ''' </summary>
    Private Sub bkw_main_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_main.DoWork
        Dim ex2 As Exception
        errorMessage = ""
        Try
            If ChkCompany() > 0 Then
                ChkComp = 2
            Else
                ChkComp = 1
            End If
        Catch ex2
            errorMessage = ex2.Message
            MessageBox.Show(errorMessage, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Once the company check finishes, tmr_main is enabled so that its tick handler can act on
    ''' ChkComp.
    ''' </summary>
    Private Sub bkw_main_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkw_main.RunWorkerCompleted
        tmr_main.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables the main work menus and also makes the tag notes item visible, because that item can
    ''' be hidden.
    ''' </summary>
    Public Sub EnableMenu()
        GenerateToolStripMenuItem.Enabled = True
        Tuples.Enabled = True
        ImportNewExcelToolStripMenuItem.Enabled = True
        MasterToolStripMenuItem.Enabled = True
        TagToolStripMenuItem.Enabled = True
        TagNotesToolStripMenuItem.Enabled = True
        TagNotesToolStripMenuItem.Visible = True
        FixedAssetsToolStripMenuItem.Enabled = True
        ToolStripMenuItemUtilities.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds ht_Country, mapping lower-case country names to lower-case currency codes, so any
    ''' lookup must lower-case the name first. Hashtable.Add throws on a duplicate key, so each
    ''' country may appear only once, while the same code may be used by many countries (eur, xaf,
    ''' xcd, xof, xpf). The Serbia key keeps its trailing space, so "serbia" without the space finds
    ''' no entry.
    ''' </summary>
    Private Sub FillCurencyCodes()
        ht_Country = New Hashtable
        ht_Country.Add("AFGHANISTAN".ToLower(), "AFN".ToLower())
        ht_Country.Add("ALBANIA".ToLower(), "ALL".ToLower())
        ht_Country.Add("ARMENIA".ToLower(), "AMD".ToLower())
        ht_Country.Add("NETHERLANDS ANTILLES".ToLower(), "ANG".ToLower())
        ht_Country.Add("ANGOLA".ToLower(), "AOA".ToLower())
        ht_Country.Add("ARGENTINA".ToLower(), "ARS".ToLower())
        ht_Country.Add("AUSTRALIA".ToLower(), "AUD".ToLower())
        ht_Country.Add("ARUBA".ToLower(), "AWG".ToLower())
        ht_Country.Add("AZERBAIJAN".ToLower(), "AZN".ToLower())
        ht_Country.Add("BOSNIA AND HERZEGOVINA".ToLower(), "BAM".ToLower())
        ht_Country.Add("BARBADOS".ToLower(), "BBD".ToLower())
        ht_Country.Add("BANGLADESH".ToLower(), "BDT".ToLower())
        ht_Country.Add("BULGARIA".ToLower(), "BGN".ToLower())
        ht_Country.Add("BAHRAIN".ToLower(), "BHD".ToLower())
        ht_Country.Add("BURUNDI".ToLower(), "BIF".ToLower())
        ht_Country.Add("BERMUDA".ToLower(), "BMD".ToLower())
        ht_Country.Add("BRUNEI DARUSSALAM".ToLower(), "BND".ToLower())
        ht_Country.Add("BOLIVIA".ToLower(), "BOB".ToLower())
        ht_Country.Add("BRAZIL".ToLower(), "BRL".ToLower())
        ht_Country.Add("BAHAMAS".ToLower(), "BSD".ToLower())
        ht_Country.Add("BHUTAN".ToLower(), "BTN".ToLower())
        ht_Country.Add("BOTSWANA".ToLower(), "BWP".ToLower())
        ht_Country.Add("BELARUS".ToLower(), "BYR".ToLower())
        ht_Country.Add("BELIZE".ToLower(), "BZD".ToLower())
        ht_Country.Add("CANADA".ToLower(), "CAD".ToLower())
        ' This short Congo name maps to xaf, while the longer Democratic Republic entry further
        ' down maps to cdf.
        ht_Country.Add("Congo".ToLower(), "XAF".ToLower())
        ht_Country.Add("SWITZERLAND".ToLower(), "CHF".ToLower())
        ht_Country.Add("CHILE".ToLower(), "CLP".ToLower())
        ht_Country.Add("CHINA".ToLower(), "CNY".ToLower())
        ht_Country.Add("COLOMBIA".ToLower(), "COP".ToLower())
        ht_Country.Add("COSTA RICA".ToLower(), "CRC".ToLower())
        ht_Country.Add("CUBA".ToLower(), "CUC".ToLower())
        ht_Country.Add("CAPE VERDE".ToLower(), "CVE".ToLower())
        ht_Country.Add("CZECH REPUBLIC".ToLower(), "CZK".ToLower())
        ht_Country.Add("DJIBOUTI".ToLower(), "DJF".ToLower())
        ht_Country.Add("DENMARK".ToLower(), "DKK".ToLower())
        ht_Country.Add("DOMINICAN REPUBLIC".ToLower(), "DOP".ToLower())
        ht_Country.Add("ALGERIA".ToLower(), "DZD".ToLower())
        ht_Country.Add("EGYPT".ToLower(), "EGP".ToLower())
        ht_Country.Add("ERITREA".ToLower(), "ERN".ToLower())
        ht_Country.Add("ETHIOPIA".ToLower(), "ETB".ToLower())
        ht_Country.Add("Austria".ToLower(), "EUR".ToLower())
        ht_Country.Add("Belgium".ToLower(), "EUR".ToLower())
        ht_Country.Add("ANDORRA".ToLower(), "EUR".ToLower())
        ht_Country.Add("MONACO".ToLower(), "EUR".ToLower())
        ht_Country.Add("MONTENEGRO".ToLower(), "EUR".ToLower())
        ht_Country.Add("SAN MARINO".ToLower(), "EUR".ToLower())
        ht_Country.Add("HOLY SEE (VATICAN CITY STATE)".ToLower(), "EUR".ToLower())
        ht_Country.Add("CYPRUS".ToLower(), "EUR".ToLower())
        ht_Country.Add("ESTONIA".ToLower(), "EUR".ToLower())
        ht_Country.Add("FINLAND".ToLower(), "EUR".ToLower())
        ht_Country.Add("FRANCE".ToLower(), "EUR".ToLower())
        ht_Country.Add("GERMANY".ToLower(), "EUR".ToLower())
        ht_Country.Add("GREECE".ToLower(), "EUR".ToLower())
        ht_Country.Add("IRELAND".ToLower(), "EUR".ToLower())
        ht_Country.Add("ITALY".ToLower(), "EUR".ToLower())
        ht_Country.Add("LUXEMBOURG".ToLower(), "EUR".ToLower())
        ht_Country.Add("MALTA".ToLower(), "EUR".ToLower())
        ht_Country.Add("NETHERLANDS".ToLower(), "EUR".ToLower())
        ht_Country.Add("PORTUGAL".ToLower(), "EUR".ToLower())
        ht_Country.Add("SLOVAKIA".ToLower(), "EUR".ToLower())
        ht_Country.Add("SLOVENIA".ToLower(), "EUR".ToLower())
        ht_Country.Add("SPAIN".ToLower(), "EUR".ToLower())
        ht_Country.Add("FIJI".ToLower(), "FJD".ToLower())
        ht_Country.Add("FALKLAND ISLANDS (MALVINAS)".ToLower(), "FKP".ToLower())
        ht_Country.Add("UNITED KINGDOM".ToLower(), "GBP".ToLower())
        ht_Country.Add("GEORGIA".ToLower(), "GEL".ToLower())
        ht_Country.Add("GUERNSEY".ToLower(), "GGP".ToLower())
        ht_Country.Add("GHANA".ToLower(), "GHS".ToLower())
        ht_Country.Add("GIBRALTAR".ToLower(), "GIP".ToLower())
        ht_Country.Add("GAMBIA".ToLower(), "GMD".ToLower())
        ht_Country.Add("GUINEA".ToLower(), "GNF".ToLower())
        ht_Country.Add("GUATEMALA".ToLower(), "GTQ".ToLower())
        ht_Country.Add("GUYANA".ToLower(), "GYD".ToLower())
        ht_Country.Add("HONG KONG".ToLower(), "HKD".ToLower())
        ht_Country.Add("HONDURAS".ToLower(), "HNL".ToLower())
        ht_Country.Add("CROATIA".ToLower(), "HRK".ToLower())
        ht_Country.Add("HAITI".ToLower(), "HTG".ToLower())
        ht_Country.Add("HUNGARY".ToLower(), "HUF".ToLower())
        ht_Country.Add("INDONESIA".ToLower(), "IDR".ToLower())
        ht_Country.Add("ISRAEL".ToLower(), "ILS".ToLower())
        ht_Country.Add("ISLE OF MAN".ToLower(), "IMP".ToLower())
        ht_Country.Add("INDIA".ToLower(), "INR".ToLower())
        ht_Country.Add("IRAQ".ToLower(), "IQD".ToLower())
        ht_Country.Add("IRAN, ISLAMIC REPUBLIC OF".ToLower(), "IRR".ToLower())
        ht_Country.Add("ICELAND".ToLower(), "ISK".ToLower())
        ht_Country.Add("JERSEY".ToLower(), "JEP".ToLower())
        ht_Country.Add("JAMAICA".ToLower(), "JMD".ToLower())
        ht_Country.Add("JORDAN".ToLower(), "JOD".ToLower())
        ht_Country.Add("JAPAN".ToLower(), "JPY".ToLower())
        ht_Country.Add("KENYA".ToLower(), "KES".ToLower())
        ht_Country.Add("KYRGYZSTAN".ToLower(), "KGS".ToLower())
        ht_Country.Add("CAMBODIA".ToLower(), "KHR".ToLower())
        ht_Country.Add("COMOROS".ToLower(), "KMF".ToLower())
        ht_Country.Add("KOREA, DEMOCRATIC PEOPLE'S REPUBLIC OF".ToLower(), "KPW".ToLower())
        ht_Country.Add("KOREA, REPUBLIC OF".ToLower(), "KRW".ToLower())
        ht_Country.Add("KUWAIT".ToLower(), "KWD".ToLower())
        ht_Country.Add("CAYMAN ISLANDS".ToLower(), "KYD".ToLower())
        ht_Country.Add("KAZAKHSTAN".ToLower(), "KZT".ToLower())
        ht_Country.Add("LAO PEOPLE'S DEMOCRATIC REPUBLIC".ToLower(), "LAK".ToLower())
        ht_Country.Add("LEBANON".ToLower(), "LBP".ToLower())
        ht_Country.Add("SRI LANKA".ToLower(), "LKR".ToLower())
        ht_Country.Add("LIBERIA".ToLower(), "LRD".ToLower())
        ht_Country.Add("LESOTHO".ToLower(), "LSL".ToLower())
        ht_Country.Add("LITHUANIA".ToLower(), "LTL".ToLower())
        ht_Country.Add("LATVIA".ToLower(), "LVL".ToLower())
        ht_Country.Add("LIBYAN ARAB JAMAHIRIYA".ToLower(), "LYD".ToLower())
        ht_Country.Add("MOROCCO".ToLower(), "MAD".ToLower())
        ht_Country.Add("MOLDOVA, REPUBLIC OF".ToLower(), "MDL".ToLower())
        ht_Country.Add("MADAGASCAR".ToLower(), "MGA".ToLower())
        ht_Country.Add("MACEDONIA, THE FORMER YUGOSLAV REPUBLIC OF".ToLower(), "MKD".ToLower())
        ht_Country.Add("MYANMAR".ToLower(), "MMK".ToLower())
        ht_Country.Add("MONGOLIA".ToLower(), "MNT".ToLower())
        ht_Country.Add("MACAO".ToLower(), "MOP".ToLower())
        ht_Country.Add("MAURITANIA".ToLower(), "MRO".ToLower())
        ht_Country.Add("MAURITIUS".ToLower(), "MUR".ToLower())
        ht_Country.Add("MALDIVES".ToLower(), "MVR".ToLower())
        ht_Country.Add("MALAWI".ToLower(), "MWK".ToLower())
        ht_Country.Add("MEXICO".ToLower(), "MXN".ToLower())
        ht_Country.Add("MALAYSIA".ToLower(), "MYR".ToLower())
        ht_Country.Add("MOZAMBIQUE".ToLower(), "MZN".ToLower())
        ht_Country.Add("NAMIBIA".ToLower(), "NAD".ToLower())
        ht_Country.Add("NIGERIA".ToLower(), "NGN".ToLower())
        ht_Country.Add("NICARAGUA".ToLower(), "NIO".ToLower())
        ht_Country.Add("NORWAY".ToLower(), "NOK".ToLower())
        ht_Country.Add("NEPAL".ToLower(), "NPR".ToLower())
        ht_Country.Add("NEW ZEALAND".ToLower(), "NZD".ToLower())
        ht_Country.Add("OMAN".ToLower(), "OMR".ToLower())
        ht_Country.Add("PANAMA".ToLower(), "PAB".ToLower())
        ht_Country.Add("PERU".ToLower(), "PEN".ToLower())
        ht_Country.Add("PAPUA NEW GUINEA".ToLower(), "PGK".ToLower())
        ht_Country.Add("PHILIPPINES".ToLower(), "PHP".ToLower())
        ht_Country.Add("PAKISTAN".ToLower(), "PKR".ToLower())
        ht_Country.Add("POLAND".ToLower(), "PLN".ToLower())
        ht_Country.Add("PARAGUAY".ToLower(), "PYG".ToLower())
        ht_Country.Add("QATAR".ToLower(), "QAR".ToLower())
        ht_Country.Add("ROMANIA".ToLower(), "RON".ToLower())
        ht_Country.Add("SERBIA ".ToLower(), "RSD".ToLower())
        ht_Country.Add("RUSSIAN FEDERATION".ToLower(), "RUB".ToLower())
        ht_Country.Add("RWANDA".ToLower(), "RWF".ToLower())
        ht_Country.Add("SAUDI ARABIA".ToLower(), "SAR".ToLower())
        ht_Country.Add("SOLOMON ISLANDS".ToLower(), "SBD".ToLower())
        ht_Country.Add("SEYCHELLES".ToLower(), "SCR".ToLower())
        ht_Country.Add("SUDAN".ToLower(), "SDG".ToLower())
        ht_Country.Add("SWEDEN".ToLower(), "SEK".ToLower())
        ht_Country.Add("SINGAPORE".ToLower(), "SGD".ToLower())
        ht_Country.Add("SAINT HELENA".ToLower(), "SHP".ToLower())
        ht_Country.Add("SIERRA LEONE".ToLower(), "SLL".ToLower())
        ht_Country.Add("SOMALIA".ToLower(), "SOS".ToLower())
        ht_Country.Add("SURINAME".ToLower(), "SRD".ToLower())
        ht_Country.Add("SAO TOME AND PRINCIPE".ToLower(), "STD".ToLower())
        ht_Country.Add("EL SALVADOR".ToLower(), "SVC".ToLower())
        ht_Country.Add("SYRIAN ARAB REPUBLIC".ToLower(), "SYP".ToLower())
        ht_Country.Add("SWAZILAND".ToLower(), "SZL".ToLower())
        ht_Country.Add("THAILAND".ToLower(), "THB".ToLower())
        ht_Country.Add("TAJIKISTAN".ToLower(), "TJS".ToLower())
        ht_Country.Add("TURKMENISTAN".ToLower(), "TMT".ToLower())
        ht_Country.Add("TUNISIA".ToLower(), "TND".ToLower())
        ht_Country.Add("TONGA".ToLower(), "TOP".ToLower())
        ht_Country.Add("TURKEY".ToLower(), "TRY".ToLower())
        ht_Country.Add("TRINIDAD AND TOBAGO".ToLower(), "TTD".ToLower())
        ht_Country.Add("TUVALU".ToLower(), "TVD".ToLower())
        ht_Country.Add("TAIWAN, PROVINCE OF CHINA".ToLower(), "TWD".ToLower())
        ht_Country.Add("TANZANIA, UNITED REPUBLIC OF".ToLower(), "TZS".ToLower())
        ht_Country.Add("UKRAINE".ToLower(), "UAH".ToLower())
        ht_Country.Add("UGANDA".ToLower(), "UGX".ToLower())
        ht_Country.Add("UNITED STATES".ToLower(), "USD".ToLower())
        ht_Country.Add("URUGUAY".ToLower(), "UYU".ToLower())
        ht_Country.Add("UZBEKISTAN".ToLower(), "UZS".ToLower())
        ht_Country.Add("VENEZUELA, BOLIVARIAN REPUBLIC OF".ToLower(), "VEF".ToLower())
        ht_Country.Add("VIET NAM".ToLower(), "VND".ToLower())
        ht_Country.Add("VANUATU".ToLower(), "VUV".ToLower())
        ht_Country.Add("SAMOA".ToLower(), "WST".ToLower())
        ht_Country.Add("CAMEROON".ToLower(), "XAF".ToLower())
        ht_Country.Add("CENTRAL AFRICAN REPUBLIC".ToLower(), "XAF".ToLower())
        ht_Country.Add("CONGO, THE DEMOCRATIC REPUBLIC OF THE".ToLower(), "CDF".ToLower())
        ht_Country.Add("CHAD".ToLower(), "XAF".ToLower())
        ht_Country.Add("EQUATORIAL GUINEA".ToLower(), "XAF".ToLower())
        ht_Country.Add("GABON".ToLower(), "XAF".ToLower())
        ht_Country.Add("ANGUILLA".ToLower(), "XCD".ToLower())
        ht_Country.Add("ANTIGUA AND BARBUDA".ToLower(), "XCD".ToLower())
        ht_Country.Add("DOMINICA".ToLower(), "XCD".ToLower())
        ht_Country.Add("GRENADA".ToLower(), "XCD".ToLower())
        ht_Country.Add("MONTSERRAT".ToLower(), "XCD".ToLower())
        ht_Country.Add("SAINT KITTS AND NEVIS".ToLower(), "XCD".ToLower())
        ht_Country.Add("SAINT LUCIA".ToLower(), "XCD".ToLower())
        ht_Country.Add("SAINT VINCENT AND THE GRENADINES".ToLower(), "XCD".ToLower())
        ht_Country.Add("BENIN".ToLower(), "XOF".ToLower())
        ht_Country.Add("BURKINA FASO".ToLower(), "XOF".ToLower())
        ht_Country.Add("COTE D'IVOIRE".ToLower(), "XOF".ToLower())
        ht_Country.Add("GUINEA-BISSAU".ToLower(), "XOF".ToLower())
        ht_Country.Add("MALI".ToLower(), "XOF".ToLower())
        ht_Country.Add("NIGER".ToLower(), "XOF".ToLower())
        ht_Country.Add("SENEGAL".ToLower(), "XOF".ToLower())
        ht_Country.Add("TOGO".ToLower(), "XOF".ToLower())
        ht_Country.Add("FRENCH POLYNESIA".ToLower(), "XPF".ToLower())
        ht_Country.Add("NEW CALEDONIA".ToLower(), "XPF".ToLower())
        ht_Country.Add("WALLIS AND FUTUNA".ToLower(), "XPF".ToLower())
        ht_Country.Add("YEMEN".ToLower(), "YER".ToLower())
        ht_Country.Add("SOUTH AFRICA".ToLower(), "ZAR".ToLower())
        ht_Country.Add("ZAMBIA".ToLower(), "ZMK".ToLower())
        ht_Country.Add("ZIMBABWE".ToLower(), "ZWD".ToLower())
    End Sub
    ''' <summary>
    ''' Counts the rows in the Organisation table of WCORG.mdb. ConnSTR or ConnSTRDemo is chosen by
    ''' IsDemo, and the file name is appended to complete the data source. On any error the result
    ''' is 0 and the message is stored in errorMessage.
    ''' </summary>
    Private Function ChkCompany() As Integer
        Dim GenCon1 As OleDbConnection
        Dim GenCom1 As OleDbCommand
        Dim MyQuery1 As String
        ChkCompany = 0
        MyQuery1 = ""
        If Not IsDemo Then
            MyQuery1 = ConnSTR
        Else
            MyQuery1 = ConnSTRDemo
        End If
        MyQuery1 = MyQuery1 & "WCORG.mdb"
        Try
            GenCon1 = New OleDbConnection(MyQuery1)
            GenCom1 = New OleDbCommand("Select Count(*) from Organisation")
            GenCom1.Connection = GenCon1
            GenCom1.CommandType = System.Data.CommandType.Text
            GenCon1.Open()
            ' ExecuteScalar returns the single Count(*) value, and CInt converts it from its boxed
            ' form.
            ChkCompany = CInt(GenCom1.ExecuteScalar())
            GenCon1.Close()
            GenCon1 = Nothing
            GenCom1 = Nothing
        Catch ex As Exception
            ChkCompany = 0
            If GenCon1.State = ConnectionState.Open Then
                GenCon1.Close()
            End If
            GenCon1 = Nothing
            GenCom1 = Nothing
            errorMessage = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Uses the single-instance form pattern. When the global reference is Nothing or disposed, a
    ''' new form is created, parented to obj_frm_main and shown; otherwise the open form is focused.
    ''' </summary>
    Private Sub TagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagToolStripMenuItem.Click
        If obj_frm_TagNotes Is Nothing Then
            obj_frm_TagNotes = New frm_TagNotes
            obj_frm_TagNotes.MdiParent = obj_frm_main
            obj_frm_TagNotes.Show()
        ElseIf obj_frm_TagNotes.IsDisposed Then
            obj_frm_TagNotes = New frm_TagNotes
            obj_frm_TagNotes.MdiParent = obj_frm_main
            obj_frm_TagNotes.Show()
        Else
            obj_frm_TagNotes.Focus()
        End If
    End Sub

    Private Sub CompanyMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyMasterToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Closing the main form here goes through frm_Main_FormClosing, so the exit prompt still
    ''' appears unless logoff is set.
    ''' </summary>
    Private Sub DirectorMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectorMasterToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same single-instance pattern, applied to frm_NewTagging1.
    ''' </summary>
    Private Sub TagNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagNotesToolStripMenuItem.Click
        If obj_frm_NewTagging1 Is Nothing Then
            obj_frm_NewTagging1 = New frm_NewTagging1
            obj_frm_NewTagging1.MdiParent = obj_frm_main
            obj_frm_NewTagging1.Show()
        ElseIf obj_frm_NewTagging1.IsDisposed Then
            obj_frm_NewTagging1 = New frm_NewTagging1
            obj_frm_NewTagging1.MdiParent = obj_frm_main
            obj_frm_NewTagging1.Show()
        Else
            obj_frm_NewTagging1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same single-instance pattern, applied to the audit master form.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If Obj_Frm_AuditMas Is Nothing Then
            Obj_Frm_AuditMas = New Frm_AuditMaster
            Obj_Frm_AuditMas.MdiParent = obj_frm_main
            Obj_Frm_AuditMas.Show()
        ElseIf Obj_Frm_AuditMas.IsDisposed Then
            Obj_Frm_AuditMas = New Frm_AuditMaster
            Obj_Frm_AuditMas.MdiParent = obj_frm_main
            Obj_Frm_AuditMas.Show()
        Else
            Obj_Frm_AuditMas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same single-instance pattern, applied to the director master form.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If Obj_Frm_DirectorMas Is Nothing Then
            Obj_Frm_DirectorMas = New Frm_DirectorMas
            Obj_Frm_DirectorMas.MdiParent = obj_frm_main
            Obj_Frm_DirectorMas.Show()
        ElseIf Obj_Frm_DirectorMas.IsDisposed Then
            Obj_Frm_DirectorMas = New Frm_DirectorMas
            Obj_Frm_DirectorMas.MdiParent = obj_frm_main
            Obj_Frm_DirectorMas.Show()
        Else
            Obj_Frm_DirectorMas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' mdl_FAType selects the form: 0 opens frm_FixedAssetsExcel and 1 opens frm_FixedAssetsExcel2.
    ''' Any other value makes the menu do nothing.
    ''' </summary>
    Private Sub FixedAssetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FixedAssetsToolStripMenuItem.Click
        If mdl_FAType = 0 Then
            If Obj_frm_FixedAssetsExcel Is Nothing Then
                Obj_frm_FixedAssetsExcel = New frm_FixedAssetsExcel
                Obj_frm_FixedAssetsExcel.MdiParent = obj_frm_main
                Obj_frm_FixedAssetsExcel.Show()
            ElseIf Obj_frm_FixedAssetsExcel.IsDisposed Then
                Obj_frm_FixedAssetsExcel = New frm_FixedAssetsExcel
                Obj_frm_FixedAssetsExcel.MdiParent = obj_frm_main
                Obj_frm_FixedAssetsExcel.Show()
            Else
                Obj_frm_FixedAssetsExcel.Focus()
            End If
        ElseIf mdl_FAType = 1 Then
            If Obj_frm_FixedAssetsExcel2 Is Nothing Then
                Obj_frm_FixedAssetsExcel2 = New frm_FixedAssetsExcel2
                Obj_frm_FixedAssetsExcel2.MdiParent = obj_frm_main
                Obj_frm_FixedAssetsExcel2.Show()
            ElseIf Obj_frm_FixedAssetsExcel2.IsDisposed Then
                Obj_frm_FixedAssetsExcel2 = New frm_FixedAssetsExcel2
                Obj_frm_FixedAssetsExcel2.MdiParent = obj_frm_main
                Obj_frm_FixedAssetsExcel2.Show()
            Else
                Obj_frm_FixedAssetsExcel2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Demo installs get a message instead of the generate form. Otherwise the single-instance
    ''' pattern applies.
    ''' </summary>
    Private Sub GenerateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateToolStripMenuItem.Click
        If XBRL.IsDemo Then
            MsgBox("Generate is not allowed in demo")
        Else
            If Obj_frm_GenerateXML Is Nothing Then
                Obj_frm_GenerateXML = New frm_GenerateXML
                Obj_frm_GenerateXML.MdiParent = obj_frm_main
                Obj_frm_GenerateXML.Show()
            ElseIf Obj_frm_GenerateXML.IsDisposed Then
                Obj_frm_GenerateXML = New frm_GenerateXML
                Obj_frm_GenerateXML.MdiParent = obj_frm_main
                Obj_frm_GenerateXML.Show()
            Else
                Obj_frm_GenerateXML.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the shared pannel sizes for the open tag notes form. The middle panel gets 100
    ''' and the two side panels get half of the remaining split-container width. Example: a width of
    ''' 900 gives (900 - 100) * 0.5 = 400 for each side. A width of 901 gives 400.5, which CInt
    ''' rounds to the even value 400.
    ''' </summary>
    Private Sub frm_Main_MaximumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximumSizeChanged

        If (obj_frm_TagNotes Is Nothing) = False Then
            If obj_frm_TagNotes.IsDisposed = False Then
                pannel2 = 100
                pannel1 = CInt((0.5) * (obj_frm_TagNotes.SplitContainer1.Width - 100))
                pannel3 = CInt((0.5) * (obj_frm_TagNotes.SplitContainer1.Width - 100))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same panel recalculation after a user resize, because MaximumSizeChanged does
    ''' not fire for ordinary drags.
    ''' </summary>
    Private Sub frm_Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If (obj_frm_TagNotes Is Nothing) = False Then
            If obj_frm_TagNotes.IsDisposed = False Then
                pannel2 = 100
                pannel1 = CInt((0.5) * (obj_frm_TagNotes.SplitContainer1.Width - 100))
                pannel3 = CInt((0.5) * (obj_frm_TagNotes.SplitContainer1.Width - 100))
            End If
        End If
    End Sub
    ''' <summary>
    ''' When mdl_natue is "Standalone" (compared case-insensitively after trimming), every Tuples
    ''' item and the two dedicated detail items are shown. Otherwise the three named director,
    ''' subsidiary and amalgamation items and the two dedicated items are hidden. Other items keep
    ''' whatever visibility they already had.
    ''' </summary>
    Public Sub RefreshTuplesMenu()
        Try
            For Each lstrcol As ToolStripItem In Tuples.DropDownItems
                If mdl_natue.Trim.ToLower = "Standalone".ToLower Then

                    lstrcol.Visible = True
                ElseIf lstrcol.Text.ToLower = "Details of Directors/Managers Signing Board Report and Balance Sheet".ToLower Or _
                    lstrcol.Text.ToLower = "Details of subsidiaries".ToLower Or _
                    lstrcol.Text.ToLower = "Details of amalgamation".ToLower Then
                    lstrcol.Visible = False
                End If
            Next
            If mdl_natue.Trim.ToLower = "Standalone".ToLower Then
                DetailsOfDirectorsToolStripMenuItem.Visible = True
                DetailsPrincipalProductsAndServicesToolStripMenuItem.Visible = True
            Else

                DetailsOfDirectorsToolStripMenuItem.Visible = False
                DetailsPrincipalProductsAndServicesToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the Tuples dropdown from Ds_Tuple. Each item's Name holds the row ID as text so
    ''' that the click handlers can look the row up again. Any exception stops the build and leaves
    ''' a partial menu, but RefreshTuplesMenu still runs afterward.
    ''' </summary>
    Private Sub CreateFillTupleMenu()
        Dim tmp As ToolStripMenuItem
        Dim isChild As Boolean = False
        ' Clearing first keeps cnt equal to the index of the next item added, which the Name
        ' assignments below rely on.
        Tuples.DropDownItems.Clear()
        Dim flag As Boolean = False
        tmp = New ToolStripMenuItem
        Dim j As Integer = 0
        Try
            Dim cnt As Integer = 0
            For i As Integer = 0 To Ds_Tuple.Tables(0).Rows.Count - 1
                ' These five tuples are skipped because each one has its own fixed menu item with
                ' a dedicated handler further down.
                If Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.ToLower = "detailsofeveryclassofsharecapital" Or _
                    Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.ToLower = "detailsofeveryclassofdebenture" Or _
                    Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.ToLower = "detailsofdirectors" Or _
                    Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.ToLower = "detailsregardingauditors" Or _
                    Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.ToLower = "detailsofprincipalproductsandservices" Then

                ElseIf Ds_Tuple.Tables(1).Select("PatentID=" & Ds_Tuple.Tables(0).Rows(i).Item("ID")).Length > 0 Then
                    Dim NewDir As DataRow() = Ds_Tuple.Tables(1).Select("PatentID=" & Ds_Tuple.Tables(0).Rows(i).Item("ID"))

                    For Each dr As DataRow In NewDir
                        ' j = 0 marks the start of a new submenu. The submenu is created, and the
                        ' parent tuple itself is added at index 0, so the parent can also be
                        ' opened from its own list.
                        If j = 0 Then
                            tmp = New ToolStripMenuItem
                            tmp.Text = Ds_Tuple.Tables(0).Rows(i).Item("ActualName")
                            tmp.Name = Ds_Tuple.Tables(0).Rows(i).Item("ID")
                            tmp.DropDownItems.Add(Ds_Tuple.Tables(0).Rows(i).Item("ActualName"), Nothing, AddressOf New_Click)
                            tmp.DropDownItems(j).Name = Ds_Tuple.Tables(0).Rows(i).Item("ID")
                        End If
                        ' After the increment, j indexes the child just added. Example: a parent
                        ' with two children yields the parent at index 0 and the children at
                        ' indices 1 and 2.
                        j = j + 1
                        tmp.DropDownItems.Add(dr("ActualName"), Nothing, AddressOf New_Click)
                        tmp.DropDownItems(j).Name = dr("ID")
                        isChild = True

                    Next
                    ' Adds the finished submenu, advances cnt to match, and resets j and isChild
                    ' for the next parent.
                    If isChild Then
                        cnt = cnt + 1
                        Tuples.DropDownItems.Add(tmp)
                        j = 0
                        isChild = False
                    End If
                Else
                    ' These three name checks are case-sensitive substring matches, unlike the
                    ' lower-cased equality tests above.
                    If Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.Contains("DetailsofDirectorsSigningBoardReport") Or Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.Contains("DetailsofDirectorsSigningBalanceSheet") Or Ds_Tuple.Tables(0).Rows(i).Item("Name").ToString.Contains("DetailsOfManagerSigningBalanceSheet") Then
                        ' flag ensures that the three director-signing tuples produce only one
                        ' combined entry.
                        If flag = False Then
                            Tuples.DropDownItems.Add("Details of Directors/Managers Signing Board Report and Balance Sheet")
                            ' The marker name -999999 tells both click handlers that this is the
                            ' combined director entry rather than a row ID.
                            Tuples.DropDownItems(cnt).Name = "-999999"
                            cnt = cnt + 1
                            flag = True
                        End If
                    Else
                        ' ProperCase capitalises each word. Example: "DETAILS OF LOANS" becomes
                        ' "Details Of Loans".
                        Tuples.DropDownItems.Add(StrConv(Ds_Tuple.Tables(0).Rows(i).Item("ActualName"), VbStrConv.ProperCase))
                        Tuples.DropDownItems(cnt).Name = Ds_Tuple.Tables(0).Rows(i).Item("ID")
                        cnt = cnt + 1
                    End If
                End If
            Next

        Catch ex As Exception
        End Try
        RefreshTuplesMenu()

    End Sub

    Private Sub FillToupleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tuples.Click

    End Sub
    ''' <summary>
    ''' Handles items inside tuple submenus. The ID is looked up first in table 0, which covers the
    ''' parent entry at index 0, and then in table 1 for child tuples. Each click opens a new
    ''' frm_FillTouple rather than reusing one, and any lookup failure is silently ignored.
    ''' </summary>
    Private Sub New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tmp As ToolStripItem = sender
            Dim tags As String = ""
            ' The combined director entry carries no tuple row, so it is ignored here.
            If Val(tmp.Name) = -999999 Then
                Exit Sub
            Else
                If Ds_Tuple.Tables(0).Select("ID=" & Val(tmp.Name)).Length > 0 Then
                    tags = Ds_Tuple.Tables(0).Select("ID=" & Val(tmp.Name))(0)("Name")
                Else
                    tags = Ds_Tuple.Tables(1).Select("ID=" & Val(tmp.Name))(0)("Name")
                End If
                obj_Filltouple = New frm_FillTouple
                obj_Filltouple.SetFormFromID(tags, Val(tmp.Name))
                obj_Filltouple.MdiParent = Me
                obj_Filltouple.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles clicks on top-level Tuples items. The -999999 entry opens a new director tuple form.
    ''' Any other item's ID is looked up only in table 0 and opens a new frm_FillTouple for that
    ''' tuple. Val turns the Name text "12" into 12 for the Select filter.
    ''' </summary>
    Private Sub FillToupleToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles Tuples.DropDownItemClicked
        Try
            If Val(e.ClickedItem.Name) = -999999 Then
                obj_frm_DirectorTuple = New frm_DirectorTuple
                obj_frm_DirectorTuple.MdiParent = Me
                obj_frm_DirectorTuple.Show()
            Else
                Dim tags As String = Ds_Tuple.Tables(0).Select("ID=" & Val(e.ClickedItem.Name))(0)("Name")
                obj_Filltouple = New frm_FillTouple
                obj_Filltouple.SetFormFromID(tags, Val(e.ClickedItem.Name))
                obj_Filltouple.MdiParent = Me
                obj_Filltouple.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs two queries against the company database. The first fills the default table (index 0)
    ''' with tuples whose parent is not a tuple. The second fills a new table named MastertreecalNew
    ''' (index 1) with tuples whose parent is a tuple. The connection is closed in Finally whether
    ''' the fills succeed or not.
    ''' </summary>
    Private Sub GetTuples()
        Dim liveCon2 As OleDbConnection = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Ds_Tuple = New DataSet
        Try
            liveCon2.Open()
            Dim Liveadapter2 As OleDbDataAdapter
            Dim liveCom2 As OleDbCommand = New OleDbCommand("Select * from MastertreecalNew Where ItemType='tuple' and PatentID not in (Select ID From MastertreecalNew Where ItemType='tuple')", liveCon2)
            liveCom2.CommandType = CommandType.Text
            Liveadapter2 = New OleDbDataAdapter(liveCom2)
            Liveadapter2.Fill(Ds_Tuple)
            Liveadapter2.SelectCommand.CommandText = "Select * from MastertreecalNew Where ItemType='tuple' and PatentID  in (Select ID From MastertreecalNew Where ItemType='tuple')"
            Liveadapter2.Fill(Ds_Tuple, "MastertreecalNew")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            liveCon2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ActiveSheetCountRowHT is reset only when a new tag-mapping form is created, so focusing an
    ''' existing form keeps its sheet state.
    ''' </summary>
    Private Sub ImportNewExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportNewExcelToolStripMenuItem.Click
        If obj_frm_Note Is Nothing Then
            obj_frm_Note = New Frm_TagMapNodes
            ActiveSheetCountRowHT = New Hashtable
            obj_frm_Note.MdiParent = obj_frm_main
            obj_frm_Note.Show()
        ElseIf obj_frm_Note.IsDisposed Then
            obj_frm_Note = New Frm_TagMapNodes
            ActiveSheetCountRowHT = New Hashtable
            obj_frm_Note.MdiParent = obj_frm_main
            obj_frm_Note.Show()
        Else
            obj_frm_Note.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the delete/restore company form modally. ShowDialog blocks here until that form
    ''' closes.
    ''' </summary>
    Private Sub DeleteRestoreCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRestoreCompanyToolStripMenuItem.Click
        If obj_frm_delcomp Is Nothing Then
            obj_frm_delcomp = New Frm_DelCompany
            obj_frm_delcomp.ShowDialog()
        ElseIf obj_frm_delcomp.IsDisposed Then
            obj_frm_delcomp = New Frm_DelCompany
            obj_frm_delcomp.ShowDialog()
        Else
            obj_frm_delcomp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' dom holds the copy just downloaded from the server and dom2 holds the local ConfigTemp copy.
    ''' The values read from the server file are stored in oldMax and oldMin. The result is True,
    ''' and Glb_Updte is set, when the local revision is lower: a smaller max, or an equal max with
    ''' a smaller min. Example: server 3.7 against local 3.5 gives True; server 3.9 against local
    ''' 4.0 gives False.
    ''' </summary>
    Private Function compareXML() As Boolean
        Dim dom2, dom As XmlDocument
        Dim xNodes As XmlNodeList
        Dim xNodes1 As XmlNodeList
        Dim xmlpath As String = Application.StartupPath & "\ConfigTemp\liveupdate.xml"
        Dim newMax, newMin As Integer
        Dim oldMax, oldMin As Integer

        Dim xmlpathSer As String = Application.StartupPath & "\QUATANOLiveXML\liveupdate.xml"
        dom = New System.Xml.XmlDocument
        dom2 = New System.Xml.XmlDocument
        ' Either file failing to load returns False, so a missing download means no update is
        ' found.
        Try
            dom.Load(xmlpathSer)
        Catch ex As Exception
            Return False
        End Try
        Try
            dom2.Load(xmlpath)
        Catch ex As Exception
            Return False
        End Try

        xNodes = dom.GetElementsByTagName("maxrevisionno")
        ' Only the first matching element is used. A missing element or non-integer text throws
        ' out of this method, because these parse steps have no handler.
        oldMax = Integer.Parse(xNodes(0).InnerText)

        xNodes1 = dom.GetElementsByTagName("minrevisionno")
        oldMin = Integer.Parse(xNodes1(0).InnerText)

        xNodes = dom2.GetElementsByTagName("maxrevisionno")
        newMax = Integer.Parse(xNodes(0).InnerText)

        xNodes1 = dom2.GetElementsByTagName("minrevisionno")
        newMin = Integer.Parse(xNodes1(0).InnerText)
        If newMax < oldMax Or (newMax = oldMax And newMin < oldMin) Then
            Glb_Updte = True
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Recreates the download folder empty before fetching, so a failed download leaves no stale
    ''' liveupdate.xml for compareXML to read. A proxy is used only when getproxySetting returns a
    ''' server name and a positive port. Explicit credentials are used only when both the user and
    ''' the password are non-empty; otherwise default credentials are used.
    ''' </summary>
    Private Sub DownloadUpdatexml()
        If Directory.Exists(Application.StartupPath & "\QUATANOLiveXML") = True Then
            Directory.Delete(Application.StartupPath & "\QUATANOLiveXML", True)
            Directory.CreateDirectory(Application.StartupPath & "\QUATANOLiveXML")
        Else
            Directory.CreateDirectory(Application.StartupPath & "\QUATANOLiveXML")
        End If
        Dim proxyServ As String = ""
        Dim proxyPort As Integer = 0
        Try
            Dim Url As String = My.Settings.UpdateServer & "/LiveUpdate/QUATANO/liveupdate.xml"
            Dim path As String = Application.StartupPath & "\QUATANOLiveXML\liveupdate.xml"
            Dim wc As New System.Net.WebClient()
            Dim proxyUser As String = ""
            Dim proxyPwd As String = ""
            getproxySetting(Application.StartupPath, proxyServ, proxyPort, proxyUser, proxyPwd)
            If proxyServ.Length > 0 And proxyPort > 0 Then
                Dim p As New System.Net.WebProxy("http://" & proxyServ & ":" & proxyPort)
                If proxyUser <> "" And proxyPwd <> "" Then
                    Dim crd As New System.Net.NetworkCredential(proxyUser, proxyPwd)
                    p.Credentials = crd
                Else
                    p.Credentials = System.Net.CredentialCache.DefaultCredentials
                End If
                wc.Proxy = p
            End If
            ' Expect100Continue is a process-wide ServicePointManager setting, so turning it off
            ' here affects every later web request in the application.
            System.Net.ServicePointManager.Expect100Continue = False
            ' Download errors are swallowed. compareXML then fails to load the file and reports no
            ' update.
            wc.DownloadFile(Url, path)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disabling the timer first stops further ticks while the workers run. bkw_update's completion
    ''' handler re-arms it. RunWorkerAsync throws if a worker is still busy.
    ''' </summary>
    Private Sub tmr_update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_update.Tick
        tmr_update.Enabled = False
        bkw_FillTree.RunWorkerAsync()
        bkw_update.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The download must come before the comparison. The comparison's result reaches the completion
    ''' handler only through Glb_Updte, not through the worker's result.
    ''' </summary>
    Private Sub bkw_update_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_update.DoWork
        DownloadUpdatexml()
        compareXML()
    End Sub

    ''' <summary>
    ''' Glb_Updte is cleared before prompting so that a later completion cannot act on a stale flag.
    ''' The re-arm interval is (15 * 60) * 1000 * 2 = 1,800,000 ms, which is 30 minutes. When the
    ''' user accepts, the timer is left off here and bkw_RunUpdate's completion re-arms it.
    ''' </summary>
    Private Sub bkw_update_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkw_update.RunWorkerCompleted
        Application.DoEvents()
        If Glb_Updte = True Then
            Glb_Updte = False
            Dim result As DialogResult
            Application.DoEvents()
            result = MessageBox.Show("New Version is Available. Click OK to Continue", "QUATANO Update", MessageBoxButtons.OKCancel)
            If result = Windows.Forms.DialogResult.OK Then
                If bkw_RunUpdate.IsBusy = False Then
                    bkw_RunUpdate.RunWorkerAsync()
                End If
            Else
                tmr_update.Interval = (15 * 60) * 1000 * 2
                tmr_update.Enabled = True
            End If
        Else
            tmr_update.Interval = (15 * 60) * 1000 * 2
            tmr_update.Enabled = True
        End If
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Works only when the startup executable exists in the application folder. On Yes, it closes
    ''' the focusable MDI children, sets logoff so that FormClosing skips its prompt, closes this
    ''' form, and then starts that executable. No and Cancel both leave everything as it was.
    ''' </summary>
    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        Dim str As String
        If System.IO.File.Exists(Application.StartupPath() & "\QUATANO.exe") = True Then
            str = "Are You Sure To LogOff ?"
            If MsgBox(str, MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.SystemModal, "QUATANO !") = MsgBoxResult.Yes Then
                Dim prc As New Process
                prc.StartInfo.FileName = Path.Combine(Application.StartupPath(), "QUATANO.exe")
                obj_frm_wait = New frm_wait()
                obj_frm_wait.Show()
                Application.DoEvents()
                For Each child As Form In Me.MdiChildren
                    If child.CanFocus Then
                        Try
                            child.Close()
                        Catch ex As Exception

                        End Try
                    End If
                Next
                obj_frm_wait.Close()
                logoff = True
                Me.Close()
                ' The new process is started only after Me.Close returns, so it launches while
                ' this window is shutting down.
                prc.Start()
            End If
        Else
            MsgBox("File not found '" & Application.StartupPath() & "\QUATANO.exe' !", MsgBoxStyle.Exclamation, "File Not Found !")
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared company flags for editing before creating or focusing Frm_CompanyMas. An
    ''' already-open form is only focused, not recreated.
    ''' </summary>
    Private Sub ModifyCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyCompanyToolStripMenuItem.Click
        GlobalComp_update = True
        glb_newcomp = False
        If Obj_Frm_CompanyMaster Is Nothing Then
            Obj_Frm_CompanyMaster = New Frm_CompanyMas
            Obj_Frm_CompanyMaster.MdiParent = obj_frm_main
            Obj_Frm_CompanyMaster.Show()
        ElseIf Obj_Frm_CompanyMaster.IsDisposed Then
            Obj_Frm_CompanyMaster = New Frm_CompanyMas
            Obj_Frm_CompanyMaster.MdiParent = obj_frm_main
            Obj_Frm_CompanyMaster.Show()
        Else
            Obj_Frm_CompanyMaster.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets glb_newcomp for a new company but leaves GlobalComp_update at whatever value it already
    ''' has.
    ''' </summary>
    Private Sub AddCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCompanyToolStripMenuItem.Click
        glb_newcomp = True
        If Obj_Frm_CompanyMaster Is Nothing Then
            Obj_Frm_CompanyMaster = New Frm_CompanyMas
            Obj_Frm_CompanyMaster.MdiParent = obj_frm_main
            Obj_Frm_CompanyMaster.Show()
        ElseIf Obj_Frm_CompanyMaster.IsDisposed Then
            Obj_Frm_CompanyMaster = New Frm_CompanyMas
            Obj_Frm_CompanyMaster.MdiParent = obj_frm_main
            Obj_Frm_CompanyMaster.Show()
        Else
            Obj_Frm_CompanyMaster.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Starts xbrltool.exe only when no process named xbrltool is running. GetProcessesByName
    ''' matches names without the extension, and when one is running nothing happens.
    ''' </summary>
    Private Sub FileValidationUtilityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileValidationUtilityToolStripMenuItem.Click
        Try
            Dim ProcArray() As Process

            ProcArray = Process.GetProcessesByName("xbrltool")
            If ProcArray.Length = 0 Then
                Dim startinfo As ProcessStartInfo = New ProcessStartInfo(Application.StartupPath & "\xbrltool.exe")
                startinfo.WindowStyle = ProcessWindowStyle.Normal
                System.Diagnostics.Process.Start(startinfo)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Demo installs get a message instead. Otherwise the backup form follows the single-instance
    ''' pattern.
    ''' </summary>
    Private Sub BackupAndRestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupAndRestoreToolStripMenuItem.Click
        If XBRL.IsDemo Then
            MsgBox("Backup/Restore is not allowed in demo")
        Else
            Try
                If obj_CompBackup Is Nothing Then
                    obj_CompBackup = New frm_CompBackup
                    obj_CompBackup.MdiParent = obj_frm_main
                    obj_CompBackup.Show()
                ElseIf obj_CompBackup.IsDisposed Then
                    obj_CompBackup = New frm_CompBackup
                    obj_CompBackup.MdiParent = obj_frm_main
                    obj_CompBackup.Show()
                Else
                    obj_CompBackup.Focus()
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' The five dedicated detail handlers look up the tuple's ID by name in table 0 and open a new
    ''' frm_FillTouple. When no row matches, indexing (0) throws, the error is swallowed, and
    ''' nothing opens.
    ''' </summary>
    Private Sub DetailsOfEveryClassOfShareCapitalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsOfEveryClassOfShareCapitalToolStripMenuItem.Click
        Try


            Dim tmp As String = ""
            Dim parentid As Double
            tmp = "detailsofeveryclassofsharecapital"
            ' The form receives the lower-case tuple name together with the ID found in table 0.
            parentid = Ds_Tuple.Tables(0).Select("Name='detailsofeveryclassofsharecapital'")(0)("ID")
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.SetFormFromID(tmp, parentid)
            obj_Filltouple.MdiParent = Me
            obj_Filltouple.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DetailsOfEveryClassOfDebentureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsOfEveryClassOfDebentureToolStripMenuItem.Click
        Try
            Dim tmp As String = ""
            Dim parentid As Double
            tmp = "detailsofeveryclassofdebenture"
            parentid = Ds_Tuple.Tables(0).Select("Name='detailsofeveryclassofdebenture'")(0)("ID")
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.SetFormFromID(tmp, parentid)
            obj_Filltouple.MdiParent = Me
            obj_Filltouple.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DetailsOfDirectorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsOfDirectorsToolStripMenuItem.Click
        Try
            Dim tmp As String = ""
            Dim parentid As Double
            tmp = "detailsofdirectors"
            parentid = Ds_Tuple.Tables(0).Select("Name='detailsofdirectors'")(0)("ID")
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.SetFormFromID(tmp, parentid)
            obj_Filltouple.MdiParent = Me
            obj_Filltouple.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DetailsRegardingAuditorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsRegardingAuditorsToolStripMenuItem.Click
        Try
            Dim tmp As String = ""
            Dim parentid As Double
            tmp = "DetailsRegardingAuditors".ToLower
            ' DataTable filters are case-insensitive unless CaseSensitive is set, so this
            ' mixed-case name still matches a lower-case stored name, while the form receives the
            ' lower-cased tag.
            parentid = Ds_Tuple.Tables(0).Select("Name='DetailsRegardingAuditors'")(0)("ID")
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.SetFormFromID(tmp, parentid)
            obj_Filltouple.MdiParent = Me
            obj_Filltouple.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DetailsPrincipalProductsAndServicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsPrincipalProductsAndServicesToolStripMenuItem.Click
        Try
            Dim tmp As String = ""
            Dim parentid As Double
            tmp = "DetailsOfPrincipalProductsAndServices".ToLower
            parentid = Ds_Tuple.Tables(0).Select("Name='DetailsOfPrincipalProductsAndServices'")(0)("ID")
            obj_Filltouple = New frm_FillTouple
            obj_Filltouple.SetFormFromID(tmp, parentid)
            obj_Filltouple.MdiParent = Me
            obj_Filltouple.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a new auto-fill form on each click and shows it modally, centred on the screen.
    ''' </summary>
    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        Try
            Dim obj_frm_AutoFil As New Frm_AutoFilDetaill
            obj_frm_AutoFil.StartPosition = FormStartPosition.CenterScreen
            obj_frm_AutoFil.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AboutUsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutUsToolStripMenuItem.Click
        Dim aboutus As New frm_Aboutus
        aboutus.StartPosition = FormStartPosition.CenterScreen
        aboutus.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItemHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHelp.Click
        Try

            ' Existence is checked under StartupPath but the file is opened under BaseDirectory;
            ' for a normal executable both point to the same folder. The shell opens the .chm file
            ' with whatever viewer is associated with it.
            If IO.File.Exists(Application.StartupPath & "\helpdoc\XBRL.chm") Then
                Dim startinfo As ProcessStartInfo = New ProcessStartInfo(System.AppDomain.CurrentDomain.BaseDirectory & "\helpdoc\XBRL.chm")

                startinfo.WindowStyle = ProcessWindowStyle.Maximized

                System.Diagnostics.Process.Start(startinfo)

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Not single-instance: each click opens another video form as an MDI child.
    ''' </summary>
    Private Sub ToolStripMenuVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuVideo.Click
        Dim frm_vdo As New frm_Vedio
        frm_vdo.MdiParent = Me
        frm_vdo.Show()
    End Sub

    ''' <summary>
    ''' Runs the download and comparison synchronously on the UI thread. When an update is found,
    ''' Glb_Updte is cleared so that the timer's completion handler does not prompt again, and the
    ''' updater starts only if it is not already running.
    ''' </summary>
    Private Sub LiveUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveUpdateToolStripMenuItem.Click
        DownloadUpdatexml()
        If compareXML() = False Then
            MessageBox.Show("No Updates Found,You Are Using The Latest Version. ", "QUATANO Update", MessageBoxButtons.OK)
        Else
            Glb_Updte = False
            If bkw_RunUpdate.IsBusy = False Then
                bkw_RunUpdate.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any failure to start the external viewer, such as a missing file, is ignored.
    ''' </summary>
    Private Sub ViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewerToolStripMenuItem.Click
        Try
            Process.Start(Application.StartupPath & "\Tools\Viewer.exe")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs XLU.exe and blocks this worker until it exits, so the timer is re-armed only after the
    ''' updater has closed.
    ''' </summary>
    Private Sub bkw_RunUpdate_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_RunUpdate.DoWork
        Dim prc As New Process
        prc = New Process()
        prc.StartInfo.FileName = Application.StartupPath & "\XLU.exe"
        prc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        prc.Start()
        prc.WaitForExit()
    End Sub

    ''' <summary>
    ''' Re-arms the update check for another 30 minutes (1,800,000 ms).
    ''' </summary>
    Private Sub bkw_RunUpdate_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bkw_RunUpdate.RunWorkerCompleted
        tmr_update.Interval = (15 * 60) * 1000 * 2
        tmr_update.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds the calculation grid from dstree. Every row with PatentID 0 becomes a root node,
    ''' and PopulateTree adds its descendants. Each node's Tag is an ArrayList: [0] Id, [1] an empty
    ''' DataTable, [2] TagWeitht, [3] PatentID, [4] a second empty DataTable. Child nodes also get
    ''' [5] TagType. An error on a root row skips only that root's subtree.
    ''' </summary>
    Public Sub FillTree()
        trv_Calculation.Nodes.Clear()
        Dim row1 As DataRow
        Dim datatab, datatab1 As DataTable

        Dim myTreeNode As System.Windows.Forms.TreeNode
        For Each row1 In dstree.Tables(0).Select("PatentID = 0")
            Try
                ' Nodes.Add("") appends a blank node, which is then fetched as the last node so
                ' that its Tag and cells can be filled.
                trv_Calculation.Nodes.Add("")
                Dim New_ItemNode1 As TreeGridNode
                New_ItemNode1 = trv_Calculation.Nodes(trv_Calculation.Nodes.Count - 1)
                ' The WinForms TreeNode is used only to hold the text and name; it is never added
                ' to any control.
                myTreeNode = New System.Windows.Forms.TreeNode
                myTreeNode.Text = row1("ActualName").ToString()
                myTreeNode.ToolTipText = myTreeNode.Text
                New_ItemNode1.Tag = New ArrayList
                New_ItemNode1.Tag.Add(row1("Id").ToString())
                myTreeNode.Name = row1("Id").ToString
                datatab = New DataTable
                datatab1 = New DataTable
                CType(New_ItemNode1.Tag, ArrayList).Add(datatab)
                New_ItemNode1.Tag.Add(row1("TagWeitht").ToString())
                New_ItemNode1.Tag.Add(row1("PatentID").ToString())
                CType(New_ItemNode1.Tag, ArrayList).Add(datatab1)

                Try
                    New_ItemNode1.Cells(0).Value = myTreeNode.Text
                Catch ex As Exception

                End Try
                New_ItemNode1.ImageIndex = 0


                PopulateTree(row1, New_ItemNode1, dstree.Tables(0))
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Adds, in ascending TagOrder, every row whose PatentId equals dr's Id, and then recurses into
    ''' each of them, so the grid depth matches the data's parent chain. A chain of rows that loops
    ''' back to itself would recurse without end.
    ''' </summary>
    Public Sub PopulateTree(ByVal dr As DataRow, ByVal pNode As TreeGridNode, ByVal datatabTree As DataTable)

        For Each row1 As DataRow In datatabTree.Select("PatentId = " & dr("Id").ToString(), "TagOrder Asc")
            Try

                pNode.Nodes.Add("")
                Dim New_ItemNode As TreeGridNode
                New_ItemNode = pNode.Nodes.Item(pNode.Nodes.Count - 1)

                Dim myTreeNode = New System.Windows.Forms.TreeNode
                Dim tagname As String
                tagname = row1("ActualName").ToString()

                New_ItemNode.Tag = New ArrayList
                New_ItemNode.Tag.Add(row1("Id").ToString())
                Dim datatab = New DataTable
                Dim datatabchk = New DataTable

                CType(New_ItemNode.Tag, ArrayList).Add(datatab)
                ' A null or blank TagWeitht is stored as an empty string, so Tag(2) is never null
                ' for child nodes.
                If mdl_GlobalFunctions.NullCheckString(row1("TagWeitht")).Trim = "" Then
                    New_ItemNode.Tag.Add("")
                Else
                    New_ItemNode.Tag.Add(row1("TagWeitht").ToString())
                End If

                New_ItemNode.Tag.Add(row1("PatentID").ToString())

                CType(New_ItemNode.Tag, ArrayList).Add(datatabchk)
                CType(New_ItemNode.Tag, ArrayList).Add(mdl_GlobalFunctions.NullCheckString(row1("TagType").ToString))
                Try
                    New_ItemNode.Cells(0).Value = tagname
                    ' Cell 5 holds the trimmed, lower-case tuple name and cell 1 holds Extra2. A
                    ' missing cell or column only skips these assignments.
                    New_ItemNode.Cells(5).Value = row1("Name").ToString().Trim().ToLower()
                    New_ItemNode.Cells(1).Value = row1("Extra2").ToString().Trim()
                Catch ex As Exception

                End Try

                PopulateTree(row1, New_ItemNode, datatabTree)

            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Loads CalculationTree only while the grid is still empty, so later timer ticks do not reload
    ''' it. FillTree is then handed to the UI thread. FillCurencyCodes runs on every pass,
    ''' rebuilding ht_Country from scratch.
    ''' </summary>
    Private Sub bkw_FillTree_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_FillTree.DoWork
        If trv_Calculation.Nodes.Count = 0 Then
            dstree = New DataSet
            Dim liveCon2 As OleDbConnection = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")

            Dim liveAdapter2 As OleDbDataAdapter = New OleDbDataAdapter("Select * from CalculationTree", liveCon2)
            liveAdapter2.Fill(dstree, "CalculationTree")
            ' On the worker thread InvokeRequired is True, so BeginInvoke queues FillTree and this
            ' worker carries on without waiting for it.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New DoProcess(AddressOf FillTree))
            Else
                Me.Invoke(New DoProcess(AddressOf FillTree))
            End If

        End If
        FillCurencyCodes()
    End Sub

    ''' <summary>
    ''' Same single-instance pattern, applied to the designation master form.
    ''' </summary>
    Private Sub DesignationMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignationMasterToolStripMenuItem.Click
        If obj_Frm_Designationmas Is Nothing Then
            obj_Frm_Designationmas = New Frm_Designationmas
            obj_Frm_Designationmas.MdiParent = obj_frm_main
            obj_Frm_Designationmas.Show()
        ElseIf obj_Frm_Designationmas.IsDisposed Then
            obj_Frm_Designationmas = New Frm_Designationmas
            obj_Frm_Designationmas.MdiParent = obj_frm_main
            obj_Frm_Designationmas.Show()
        Else
            obj_Frm_Designationmas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the proxy settings form modally. DownloadUpdatexml reads the stored proxy settings on
    ''' its next run.
    ''' </summary>
    Private Sub ProxySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxySettingsToolStripMenuItem.Click
        If obj_Frm_ProxySettings Is Nothing Then
            obj_Frm_ProxySettings = New Frm_ProxySettings
            obj_Frm_ProxySettings.ShowDialog()
        ElseIf obj_Frm_ProxySettings.IsDisposed Then
            obj_Frm_ProxySettings = New Frm_ProxySettings
            obj_Frm_ProxySettings.ShowDialog()
        Else
            obj_Frm_ProxySettings.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the auditor membership form modally, creating a new instance only when there is none
    ''' or it has been disposed.
    ''' </summary>
    Private Sub MembershipNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MembershipNumberToolStripMenuItem.Click
        If obj_frm_auditor Is Nothing Then
            obj_frm_auditor = New frm_auditor
            obj_frm_auditor.ShowDialog()
        ElseIf obj_frm_auditor.IsDisposed Then
            obj_frm_auditor = New frm_auditor
            obj_frm_auditor.ShowDialog()
        Else
            obj_frm_auditor.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Opens the other settings form modally, creating a new instance only when there is none or it
    ''' has been disposed.
    ''' </summary>
    Private Sub OtherSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherSettingsToolStripMenuItem.Click
        If obj_Frm_OtherSettings Is Nothing Then
            obj_Frm_OtherSettings = New Frm_OtherSettings
            obj_Frm_OtherSettings.ShowDialog()
        ElseIf obj_Frm_OtherSettings.IsDisposed Then
            obj_Frm_OtherSettings = New Frm_OtherSettings
            obj_Frm_OtherSettings.ShowDialog()
        Else
            obj_Frm_OtherSettings.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the XML import form modally, creating a new instance only when there is none or it has
    ''' been disposed.
    ''' </summary>
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        If Obj_frm_ImportXML Is Nothing Then
            Obj_frm_ImportXML = New frm_ImportXML
            Obj_frm_ImportXML.ShowDialog()
        ElseIf Obj_frm_ImportXML.IsDisposed Then
            Obj_frm_ImportXML = New frm_ImportXML
            Obj_frm_ImportXML.ShowDialog()
        Else
            Obj_frm_ImportXML.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Hands the work to mdl_GlobalFunctions.RepairDatabase; this form adds no checks of its own.
    ''' </summary>
    Private Sub RepairDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepairDatabaseToolStripMenuItem.Click
        mdl_GlobalFunctions.RepairDatabase()
    End Sub

    ''' <summary>
    ''' Timer1 is enabled only by DownloadBlockCD. Its first tick ends the process immediately with
    ''' End.
    ''' </summary>
    Private Sub Timer1_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        End
    End Sub
End Class
