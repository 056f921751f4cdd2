' Lets a user pick a company and log into that company's own database, then publishes the
' company's settings to shared globals. Load calls LoadCompanies, which reads active companies
' from WCORG.mdb, fills the combo through FillCompanies and reselects the company saved in
' LastComp.txt. On a successful login, btn_login_Click runs CheckIfValid and UpdateDatabaseSingle,
' sets the login flags, saves the chosen company and closes the form. A separate blocking check
' can run on the TH_Block thread: it downloads an encrypted list of keys, decrypts it and ends the
' process if the stored CD key is listed.
Imports System.Xml
Imports System.IO
Imports System.Data.OleDb
Public Class login

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Callers set the open type before showing the form. A value of 2 makes closing the form end
    ''' the whole application, and a successful login overwrites it with 1 so that closing
    ''' afterwards does not.
    ''' </summary>
    Public Sub sendoption(ByVal opentype As Integer)
        mdl_opnType = opentype
        Dim formResizer As New WebControlCS.FormResizer()
        Theme_Automation.ApplyThemeToForm(Me, Glb_pub_THEME_NAME_int)
        GradientToButtons(Me)
    End Sub
    Dim dTComp As DataTable
    Dim mdl_opnType As Integer = 0
    ''' <summary>
    ''' The thread is created with the form but only started by checkpiracy. A Thread can be started
    ''' only once, so checkpiracy may run at most once per form instance.
    ''' </summary>
    Dim TH_Block As New System.Threading.Thread(AddressOf DownloadBlockCD)

    Private Sub login_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a form opened with type 2 that is closed without logging in ends the process here.
        ' Any other close just disposes the form.
        If mdl_opnType = 2 Then
            End
        End If
        Me.Dispose(True)
    End Sub

    Private Sub login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormCaption1.CaptionLabel.Text = "Login"
        lOGINflag = False
        LoadCompanies()
    End Sub

    Private Sub GradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GradientPanel1.Paint

    End Sub

    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_login.Click
        ' If CheckIfValid throws, the exception's message is shown instead of the wrong-password
        ' text. For example, this happens when the Users table returns no rows.
        Try
            If CheckIfValid() = True Then
                ' The module globals are set only after CheckIfValid has loaded the company
                ' settings, so other forms never see flags raised for a failed login.
                UpdateDatabaseSingle()
                mdl_opnType = 1
                loginType = True
                lOGINflag = True
                GlobalComp_update = True
                Dim stout As StreamWriter
                ' The False argument overwrites the file instead of appending. The file therefore
                ' holds only the last company, which LoadCompanies reads back as a single line.
                stout = New StreamWriter(Application.StartupPath + "\LastComp.txt", False)
                stout.WriteLine(Me.cmb_Comp.SelectedItem)
                stout.Dispose()
                stout.Close()
                Me.Close()
            Else
                MessageBox.Show("LoginId or Password is wrong")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_create.Click
        Obj_Frm_CompanyMaster = New Frm_CompanyMas
        Obj_Frm_CompanyMaster.ShowDialog()
        ' The list is reloaded after the company master dialog closes so that a newly created
        ' company appears in the combo.
        LoadCompanies()
    End Sub
    Private Sub FillCompanies()
        Try
            ' The three lists stay parallel to Items by index. ItemData holds the CompanyId that
            ' CheckIfValid uses to build the database name.
            Me.cmb_Comp.Items.Clear()
            Me.cmb_Comp.ItemData.Clear()
            Me.cmb_Comp.ItemData1.Clear()
            For Each dR As DataRow In dTComp.Rows
                Me.cmb_Comp.Items.Add(dR("CompanyName").ToString())
                Me.cmb_Comp.ItemData.Add(dR("CompanyId").ToString())
                Me.cmb_Comp.ItemData1.Add(dR("CompanyName").ToString())
            Next
            ' An empty table makes this line throw, and the empty Catch swallows the exception.
            ' LoadCompanies only calls this method when the table has rows.
            cmb_Comp.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadCompanies()
        Dim objConn As New OleDbConnection(ConnSTR & "WCORG.mdb")
        Dim objCmd As New OleDbCommand("", objConn)
        objConn.Open()
        Dim SQLstr As String = ""
        ' Companies with Flag_N2 equal to 1, or with Del_Flag set, are excluded, and the rest are
        ' sorted by name so the combo is alphabetical.
        SQLstr = "Select * from Organisation where Flag_N2 <> 1 and Del_Flag=0 order by Companyname"
        Dim dAComp As New OleDbDataAdapter(SQLstr, objConn)
        dTComp = New DataTable
        dAComp.Fill(dTComp)
        objConn.Close()

        ' When no company exists yet, the user is sent to the company master dialog once and the
        ' query is run again. If the table is still empty, the combo is left untouched.
        If dTComp.Rows.Count = 0 Then
            Obj_Frm_CompanyMaster = New Frm_CompanyMas
            Obj_Frm_CompanyMaster.ShowDialog()
            objConn.Open()
            dAComp.SelectCommand.CommandText = "Select * from Organisation where Flag_N2 <> 1 and Del_Flag=0 order by Companyname"
            dTComp = New DataTable()
            dAComp.Fill(dTComp)
            If dTComp.Rows.Count = 0 Then
            Else
                FillCompanies()
            End If
        Else
            FillCompanies()
        End If
        objConn.Close()
        objCmd = Nothing
        objConn = Nothing
        Try
            If System.IO.File.Exists(Application.StartupPath + "\LastComp.txt") Then
                Dim sOut As StreamReader
                sOut = New StreamReader(Application.StartupPath & "\LastComp.txt")
                Dim s As String
                s = ""
                s = sOut.ReadLine
                sOut.Dispose()
                sOut.Close()
                ' An empty file makes ReadLine return Nothing, so the file is deleted. Otherwise
                ' the saved company name is selected, and any failure is ignored so the form still
                ' opens.
                If s Is Nothing Then
                    System.IO.File.Delete(Application.StartupPath + "\LastComp.txt")
                Else
                    Me.cmb_Comp.SelectedItem = s
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Function CheckIfValid() As Boolean
        ' The database file is named from the selected CompanyId. For example, an id of 7 gives
        ' Comp7.mdb under ConnSTR.
        Dim DBname As String = "Comp" & cmb_Comp.ItemData(cmb_Comp.SelectedIndex).ToString()
        Dim objConn As New OleDbConnection(ConnSTR & DBname & ".mdb")
        Dim objCmd As New OleDbCommand("", objConn)
        objConn.Open()
        Dim SQLstr As String = ""
        SQLstr = "Select UserName , UserPassword from Users where Flag_N2 <> 1"
        Dim dAUser As New OleDbDataAdapter(SQLstr, objConn)
        Dim dTUser As New DataTable
        dAUser.Fill(dTUser)
        dAUser.SelectCommand.CommandText = "Select * from CompanyMas"
        Dim dT_Comp_det As New DataTable
        dAUser.Fill(dT_Comp_det)
        objConn.Close()
        objCmd = Nothing
        objConn = Nothing
        Dim dRUser As DataRow
        ' Only the first user row is compared, so the typed name and password must both match
        ' exactly that row's text, case included.
        dRUser = dTUser.Rows(0)
        If Me.txt_login.Text = dRUser("UserName").ToString() And Me.txt_Password.Text = dRUser("UserPassword").ToString() Then
            Global_Comp = DBname
            Global_CompId = cmb_Comp.ItemData(cmb_Comp.SelectedIndex).ToString()
            Global_CompName = cmb_Comp.Text
            Try
                ' Each setting is read in its own Try, so a missing column or an empty CompanyMas
                ' table leaves only that global unchanged. Val turns "2" into 2 and non-numeric
                ' text into 0.
                mdl_Lvl_of_rounding = Val(NullCheckString(dT_Comp_det.Rows(0).Item("levelofrounding").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_CurrencyType = Val(NullCheckString(dT_Comp_det.Rows(0).Item("Flag_N6").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_ShareType = Val(NullCheckString(dT_Comp_det.Rows(0).Item("Flag_N5").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_FAType = Val(NullCheckString(dT_Comp_det.Rows(0).Item("Flag_N4").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_InstanceType = Val(NullCheckString(dT_Comp_det.Rows(0).Item("Flag_N3").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_HtmlType = Val(NullCheckString(dT_Comp_det.Rows(0).Item("Flag_N2").ToString))
            Catch ex As Exception

            End Try
            Try
                mdl_TypeOfCashFlow = NullCheckString(dT_Comp_det.Rows(0).Item("TypeOfCashFlow").ToString)
            Catch ex As Exception

            End Try
            Try
                mdl_natue = NullCheckString(dT_Comp_det.Rows(0).Item("NatureOfReport").ToString)
            Catch ex As Exception

            End Try
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub FormCaption1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormCaption1.Load

    End Sub
    Private Sub checkpiracy()
        If IsDemo = False Then
            ' The background block check starts only for a non-demo install whose MaxYearAllowed
            ' is 2011 and whose type is not multi-user.
            If XBRL.MaxYearAllowed = 2011 Then
                If XBRL.Type <> XBRL.XBRLType.MultiUser Then
                    TH_Block.Start()
                End If
            End If
        End If
    End Sub
    Private Sub DownloadBlockCD()
        If CheckBlocking() = True Then
            ' Timer1_Tick ends the process, so enabling the timer here gives a second route to
            ' termination besides the End that follows the message box.
            Timer1.Enabled = True
            MsgBox("You are victim of software piracy " & vbCrLf & _
                                                "  Please contact at Northwind Softworks Pvt. Ltd.")
            End
        End If
    End Sub
    Private Function CheckBlocking() As Boolean
        Dim xdoc As New XmlDataDocument()
        xdoc.XmlResolver = Nothing
        Dim nodeList As XmlNodeList
        Dim node As XmlNode
        Dim line As String = ""
        Dim nod As XmlNode
        Dim nodList, myNodeList As XmlNodeList
        nod = Nothing
        Dim FSO As New Scripting.FileSystemObject()
        Dim Success As Boolean = False
        ' With no internet, or when DownloadBlockFile reports 3 or more, the key counts as not
        ' blocked.
        If IsInternetAvailable() = False Then
            Return False
        End If
        Dim errorcode As Double = DownloadBlockFile()
        If errorcode >= 3 Then
            Success = False
            Return False
        End If
        If File.Exists(Application.StartupPath + "\Settings\QUATANO.ini") Then
            File.OpenText(Application.StartupPath + "\Settings\QUATANO.ini")
            Dim sout As New StreamReader(Application.StartupPath + "\Settings\QUATANO.ini")
            While sout.Peek <> -1
                line = line + sout.ReadLine

            End While
            sout.Close()
            sout.Dispose()
            ' The text of all lines in the file is joined first. Text of at least 17 characters
            ' replaces XBRL.CDKey with its first 20 characters, for example all 18 characters of
            ' an 18-character line. Shorter text keeps the current key.
            If line.Length >= 17 Then
                XBRL.CDKey = Mid$(line, 1, 20)
            End If
        End If
        Try
            xdoc.LoadXml(DecryptFile(Application.StartupPath + "\Settings\XBRL.enc", "p?M???[?"))
        Catch ex As Exception
            FSO = Nothing
            Success = False
            GoTo Last
        End Try
        nodeList = xdoc.SelectNodes("root/cdkey")
        For Each node In nodeList
            ' Only the node text is trimmed, so the stored key must match each cdkey entry
            ' exactly. The first match returns True.
            If XBRL.CDKey = node.InnerText.Trim() Then
                Success = True
                GoTo last
            End If
        Next

        Success = False
last:
        Return Success

    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        End
    End Sub
    Public Function IsInternetAvailable() As Boolean
        Try
            Dim MyClient As New System.Net.WebClient
            If Directory.Exists(Application.StartupPath + "\Temp") = False Then
                Directory.CreateDirectory(Application.StartupPath + "\Temp")
            End If

            ' The old copy is deleted first, so the file's existence afterwards shows that this
            ' download succeeded.
            If System.IO.File.Exists(Application.StartupPath + "/Temp/CheckNet.xml") = True Then
                Try
                    System.IO.File.Delete(Application.StartupPath + "/Temp/CheckNet.xml")
                Catch ex As Exception

                End Try

            End If
            Try
                MyClient.DownloadFile(My.Settings.UpdateServer & "/LiveUpdate/CheckNet.xml", Application.StartupPath + "/Temp/CheckNet.xml")
                MyClient = Nothing
            Catch ex As Exception

            End Try
            System.GC.Collect()
            If System.IO.File.Exists(Application.StartupPath + "/Temp/CheckNet.xml") = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function DownloadBlockFile() As Double
        Dim WebClient As System.Net.WebClient
        WebClient = New System.Net.WebClient()
        Dim success As Boolean = False
        Dim errorcode As Double = 0
        ' The loop ends on a decrypt-and-parse success, on any download exception, or once
        ' errorcode has passed 2.
        Do While success = False
            Try
                If Directory.Exists(Application.StartupPath + "\Temp") = False Then
                    Directory.CreateDirectory(Application.StartupPath + "\Temp")
                End If
                Try
                    WebClient.DownloadFile(My.Settings.UpdateServer & "/CDBLOCK/XBRL.zip", Application.StartupPath + "\Temp\XBRL.enc")
                    WebClient = Nothing

                Catch ex As Exception
                    ' Any download exception sets the code to 4 and leaves the loop at once, and
                    ' CheckBlocking treats that as no block.
                    errorcode = 4
                    Exit Do
                End Try


                If System.IO.File.Exists(Application.StartupPath + "\Settings\XBRL.xml") = True Then
                    Try
                        System.IO.File.Delete(Application.StartupPath + "\Settings\XBRL.xml")
                    Catch ex As Exception

                    End Try

                End If
                If File.Exists(Application.StartupPath + "\Temp\XBRL.enc") Then
                    ' The downloaded file replaces the copy in Settings, which is the file that
                    ' both this method and CheckBlocking decrypt.
                    File.Copy(Application.StartupPath + "\Temp\XBRL.enc", Application.StartupPath + "\Settings\XBRL.enc", True)
                Else
                    success = True
                End If
                Dim xDoc As New XmlDocument
                xDoc.XmlResolver = Nothing

                Try
                    xDoc.LoadXml(DecryptFile(Application.StartupPath + "\Settings\XBRL.enc", "p?M???[?"))
                    success = True
                Catch ex As Exception

                    ' A decrypt or parse failure retries while errorcode is at most 2 and then
                    ' gives up. Either way errorcode is raised by one, so a failure at 2 returns
                    ' 3.
                    If errorcode <= 2 Then
                        success = False
                    Else
                        success = True
                    End If
                    errorcode = errorcode + 1
                End Try
            Catch ex As Exception
                If errorcode <= 2 Then
                    success = False
                Else
                    success = True
                End If
                errorcode = errorcode + 1
            End Try

        Loop
        Return errorcode

    End Function
    Function DecryptFile(ByVal sInputFilename As String, _
                          ByVal sKey As String) As String
        Try
            ' The same ASCII bytes of sKey serve as both key and IV. DES needs exactly 8 bytes, so
            ' a key of any other length makes the setter throw.
            Dim DES As New System.Security.Cryptography.DESCryptoServiceProvider()
            'A 64 bit key and IV is required for this provider.
            'Set secret key For DES algorithm.
            DES.Key = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey)
            'Set initialization vector.
            DES.IV = System.Text.ASCIIEncoding.ASCII.GetBytes(sKey)
            'Create a file stream to read the encrypted file back.
            Dim fsread As New System.IO.FileStream(sInputFilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            'Create a DES decryptor from the DES instance.
            Dim desdencrypt As System.Security.Cryptography.ICryptoTransform = DES.CreateDecryptor()
            'Create crypto stream set to read and do a 
            'DES decryption transform on incoming bytes.
            Dim cryptostreamDecr As New System.Security.Cryptography.CryptoStream(fsread, desdencrypt, System.Security.Cryptography.CryptoStreamMode.Read)
            'Read the contents of the decrypted file.
            Dim fsDecrypted As New System.IO.StreamReader(cryptostreamDecr)
            ' The whole file is returned as one decrypted string. If any step throws, the empty
            ' Catch makes the function return Nothing.
            Return fsDecrypted.ReadToEnd

        Catch ex As Exception

        End Try
    End Function
End Class
