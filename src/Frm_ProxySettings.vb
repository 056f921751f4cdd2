' Lets the user view and edit proxy settings kept in an XML file in the Settings folder beside the
' executable. On load, the form fills four text boxes from the name, port, username and password
' elements under root, and ignores any read failure. Saving checks the address and port, then
' rewrites the file through createProxyXml. The old file's bytes are kept so they can be written
' back if the rewrite fails.
Imports System.Xml
Imports System.Text.RegularExpressions
Public Class Frm_ProxySettings

    Private Sub Frm_ProxySettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    Private Sub Frm_ProxySettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim thm As New FormResizer.SetTheem
        thm.ApplyTheme(Me, FormResizer.ThemeType.OliveGreen)
        FormCaption1.CaptionLabel.Text = "Proxy Settings"
        Try
            Dim doc As New XmlDocument
            Dim path As String = Application.StartupPath
            doc.Load(path & "\Settings\proxySetting.xml")
            ' SelectSingleNode returns Nothing for a missing element, so reading InnerText throws
            ' and the Catch leaves that box and the boxes after it unfilled.
            WebTextBox1.Text = doc.SelectSingleNode("root/name").InnerText
            WebTextBox2.Text = doc.SelectSingleNode("root/port").InnerText
            WebTextBox3.Text = doc.SelectSingleNode("root/username").InnerText
            WebTextBox4.Text = doc.SelectSingleNode("root/password").InnerText
            doc = Nothing
        Catch ex As Exception
        End Try
    End Sub
    Private Function IsValidIpAddress(ByVal strFindin As String) As Boolean
        Dim rx As New Regex("^(([01]?\d\d?|2[0-4]\d|25[0-5])\.){3}([01]?\d\d?|25[0-5]|2[0-4]\d)$")
        If rx.IsMatch(strFindin) Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' When both address and port are blank, validation is skipped and a file with empty
        ' elements is written, which clears the proxy.
        If WebTextBox1.Text.Trim = "" And WebTextBox2.Text.Trim = "" Then
        Else
            If WebTextBox1.Text.Trim <> "" Then
                If IsValidIpAddress(WebTextBox1.Text) = False Then
                    MessageBox.Show("Please enter a valid IP Address")
                    WebTextBox1.Focus()
                    Exit Sub
                End If
            Else
                MessageBox.Show("Please enter a valid IP Address")
                WebTextBox1.Focus()
                Exit Sub
            End If

            Dim portNo As Integer
            ' OrElse stops at the first true test, so portNo is range-checked only after TryParse
            ' succeeds: "8080" passes, while "0", "70000" and "abc" are rejected.
            If WebTextBox2.Text.Trim = "" OrElse Not Integer.TryParse(WebTextBox2.Text.Trim, portNo) OrElse portNo < 1 OrElse portNo > 65535 Then
                MessageBox.Show("Please enter a valid Port Number")
                WebTextBox2.Focus()
                Exit Sub
            End If
        End If

        If System.IO.File.Exists(Application.StartupPath & "\Settings\proxySetting.xml") Then
            ' The previous contents are held in memory so they can be restored if a step after
            ' Delete throws.
            Dim oldSettings() As Byte = Nothing
            Try
                oldSettings = System.IO.File.ReadAllBytes(Application.StartupPath & "\Settings\proxySetting.xml")
                System.IO.File.Delete(Application.StartupPath & "\Settings\proxySetting.xml")
                createProxyXml()
                MessageBox.Show("Settings saved successfully")
            Catch ex As Exception
                ' oldSettings stays Nothing only when ReadAllBytes itself failed, and in that case
                ' the file was never deleted and needs no restore.
                If oldSettings IsNot Nothing Then
                    Try
                        System.IO.File.WriteAllBytes(Application.StartupPath & "\Settings\proxySetting.xml", oldSettings)
                    Catch
                    End Try
                End If
                MessageBox.Show("Settings not saved. please restart the application and try again.")
            End Try
        Else
            Try
                createProxyXml()
                MessageBox.Show("Settings saved successfully")
            Catch ex As Exception
                MessageBox.Show("Settings not saved. please restart the application and try again.")
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Builds the document by concatenating strings, escaping each trimmed value so characters such
    ''' as &amp; and &lt; stay legal inside the elements. XmlDocument undoes this escaping when the
    ''' form loads.
    ''' </summary>
    Public Sub createProxyXml()
        Try
            Dim strbXml As New System.Text.StringBuilder
            strbXml.Append("<root>" & vbCrLf)
            strbXml.Append("<name>" & System.Security.SecurityElement.Escape(WebTextBox1.Text.Trim()) & "</name>" & vbCrLf)
            strbXml.Append("<port>" & System.Security.SecurityElement.Escape(WebTextBox2.Text.Trim()) & "</port>" & vbCrLf)
            strbXml.Append("<username>" & System.Security.SecurityElement.Escape(WebTextBox3.Text.Trim()) & "</username>" & vbCrLf)
            strbXml.Append("<password>" & System.Security.SecurityElement.Escape(WebTextBox4.Text.Trim()) & "</password>" & vbCrLf)
            strbXml.Append("</root>" & vbCrLf)
            Dim objWrite As New System.IO.StreamWriter(Application.StartupPath & "\Settings\proxySetting.xml")
            objWrite.Write(strbXml.ToString)
            objWrite.Close()
            objWrite.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error in saving settings")
            ' Rethrows after the message so the caller's Catch can restore the old file and report
            ' failure, which means the user sees two messages.
            Throw
        End Try
    End Sub


    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
