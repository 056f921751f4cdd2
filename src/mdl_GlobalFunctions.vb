Imports System.Data.OleDb
Imports System.IO
Imports System.Xml
Imports System.Text.RegularExpressions
''' <summary>
''' Helpers shared by every form: text made safe for SQL and XML, the proxy settings file, form
''' clearing, suggested file names and the repair of the company database.
''' </summary>
Module mdl_GlobalFunctions

    ''' <summary>
    ''' Nothing and DBNull give "", anything else its text.
    ''' </summary>
    Public Function NullCheckString(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Value.ToString
    End Function

    ''' <summary>
    ''' The text a key seeds an element search with: letter and digit-row keys give their own
    ''' character, so Keys.A (65) gives "A"; number-pad keys give their digit, and other keys "".
    ''' </summary>
    Public Function SearchKeyText(ByVal Key As Keys) As String
        If Key >= Keys.NumPad0 And Key <= Keys.NumPad9 Then Return ChrW(AscW("0"c) + CInt(Key) - CInt(Keys.NumPad0))
        If (Key >= Keys.A And Key <= Keys.Z) Or (Key >= Keys.D0 And Key <= Keys.D9) Then Return Convert.ToChar(Key).ToString
        Return ""
    End Function

    ''' <summary>
    ''' Text placed between single quotes in SQL or in a DataTable filter: each quote is doubled.
    ''' </summary>
    Public Function AssignDatabasepChar(ByVal Value As String) As String
        Return NullCheckString(Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Text written as the content of an element of the instance document.
    ''' </summary>
    Public Function AssignXmlSpChar(ByVal Value As String) As String
        Return NullCheckString(Value).Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&apos;")
    End Function

    ''' <summary>
    ''' Reads Settings\proxySetting.xml under Path, as Frm_ProxySettings writes it (root/name, port,
    ''' username, password; the splash screen's empty file spells Name and Port). A missing file or
    ''' node leaves "" and port 0, which the callers take as no proxy.
    ''' </summary>
    Public Sub getproxySetting(ByVal Path As String, ByRef ProxyServer As String, ByRef ProxyPort As Integer, ByRef UserName As String, ByRef Password As String)
        ProxyServer = "" : ProxyPort = 0 : UserName = "" : Password = ""
        Try
            If Not File.Exists(Path & "\Settings\proxySetting.xml") Then Exit Sub
            Dim doc As New XmlDocument
            doc.Load(Path & "\Settings\proxySetting.xml")
            For Each nd As XmlNode In doc.DocumentElement.ChildNodes
                Select Case nd.Name.ToLower
                    Case "name" : ProxyServer = nd.InnerText.Trim
                    Case "port" : ProxyPort = CInt(Val(nd.InnerText.Trim))
                    Case "username" : UserName = nd.InnerText.Trim
                    Case "password" : Password = nd.InnerText.Trim
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Compacts the logged-in company's database (Comp&lt;N&gt;.mdb): the database stand-in is
    ''' SQLite, whose VACUUM rebuilds the file, and then tells the user.
    ''' </summary>
    Public Sub RepairDatabase()
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            cn.Open()
            Dim cmd As New OleDbCommand("VACUUM", cn)
            cmd.ExecuteNonQuery()
            MessageBox.Show("Database Repaired Successfully", "QUATANO - Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Database could not be repaired. " & ex.Message, "QUATANO - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties every text box of the form, however deeply nested. Combo boxes lose their
    ''' selection only when ClearCombo is True; their items stay. Controls named in Keep1 to
    ''' Keep8 are left as they are.
    ''' </summary>
    Public Sub FormClear(ByVal Ctrl As Control, Optional ByVal ClearCombo As Boolean = True, _
                         Optional ByVal Keep1 As String = "", Optional ByVal Keep2 As String = "", _
                         Optional ByVal Keep3 As String = "", Optional ByVal Keep4 As String = "", _
                         Optional ByVal Keep5 As String = "", Optional ByVal Keep6 As String = "", _
                         Optional ByVal Keep7 As String = "", Optional ByVal Keep8 As String = "")
        Dim Keep() As String = {Keep1, Keep2, Keep3, Keep4, Keep5, Keep6, Keep7, Keep8}
        For Each c As Control In Ctrl.Controls
            If c.Name <> "" And Array.IndexOf(Keep, c.Name) >= 0 Then Continue For
            If TypeOf c Is TextBoxBase Then
                c.Text = ""
            ElseIf TypeOf c Is ComboBox Then
                If ClearCombo Then
                    CType(c, ComboBox).SelectedIndex = -1
                    c.Text = ""
                End If
            End If
            If c.HasChildren Then FormClear(c, ClearCombo, Keep1, Keep2, Keep3, Keep4, Keep5, Keep6, Keep7, Keep8)
        Next
    End Sub

    ''' <summary>
    ''' Gives every button of the form, however deeply nested, the same silver gradient as the
    ''' forms' gradient panels.
    ''' </summary>
    Public Sub GradientToButtons(ByVal Ctrl As Control)
        For Each c As Control In Ctrl.Controls
            If TypeOf c Is Button And c.Width > 0 And c.Height > 0 Then
                Dim btn As Control = c
                Theme_Automation.ApplyGradient(btn, Color.WhiteSmoke, Color.Silver, Drawing2D.LinearGradientMode.Vertical)
                btn.BackgroundImageLayout = ImageLayout.Stretch
            End If
            If c.HasChildren Then GradientToButtons(c)
        Next
    End Sub

    ''' <summary>
    ''' A PAN is five capital letters, four digits and a capital letter, e.g. AAAPL1234C.
    ''' </summary>
    Public Function IsPANValid(ByVal PAN As String) As Boolean
        Return Regex.IsMatch(NullCheckString(PAN), "^[A-Z]{5}[0-9]{4}[A-Z]$")
    End Function

    ''' <summary>
    ''' Suggested name of the instance document: the statement (BS or IS), the logged-in company
    ''' and today's date, e.g. BS_ABC_Ltd_31032011.xml.
    ''' </summary>
    Public Function Createname(ByVal Prefix As String) As String
        Return Prefix & "_" & FileNamePart(Global_CompName) & "_" & Date.Now.ToString("ddMMyyyy") & ".xml"
    End Function

    ''' <summary>
    ''' Suggested name of a company backup, e.g. ABC_Ltd_Backup_31032011.quatano.
    ''' </summary>
    Public Function CreatenameForBackup(ByVal CompanyName As String, ByVal Kind As String) As String
        Return FileNamePart(CompanyName) & "_" & Kind & "_" & Date.Now.ToString("ddMMyyyy") & ".quatano"
    End Function

    ''' <summary>
    ''' The name trimmed, with blanks as underscores and without characters a file name cannot hold.
    ''' </summary>
    Private Function FileNamePart(ByVal Name As String) As String
        Return Regex.Replace(NullCheckString(Name).Trim.Replace(" ", "_"), "[\\/:*?""<>|\x00-\x1F]", "")
    End Function

End Module
