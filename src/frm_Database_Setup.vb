Imports System.IO
Public Class frm_Database_Setup


    Private Sub frm_Database_Setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Writes Settings\Config.xml under the startup folder only when that file does not exist yet.
    ''' If it already exists, nothing is written, no message appears and the window stays open.
    ''' </summary>
    Private Sub Btn_TestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TestConnection.Click
 
        ' The trimmed text is used only for this blank check. The untrimmed combo text is what
        ' goes into the file.
        If Me.Cmb_ServerName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please Select Server Machine Name", "XBRL", MessageBoxButtons.OK)
            Exit Sub
        End If
   

        Try

            If Not File.Exists(Application.StartupPath & "\Settings\Config.xml") Then
                Dim mystringbuilder As New System.Text.StringBuilder()
                mystringbuilder.Append("<XBRLConfig>" & vbCrLf)
                mystringbuilder.Append("<ServerName>" & Cmb_ServerName.Text & "</ServerName>" & vbCrLf)
                mystringbuilder.Append("</XBRLConfig>")
                ' If the Settings folder is missing, this constructor throws and the catch below
                ' shows the error message.
                Dim writer As New StreamWriter(Application.StartupPath & "\Settings\Config.xml")
                writer.Write(mystringbuilder.ToString())
                writer.Close()
                writer.Dispose()
                MessageBox.Show("Server Machine File Created Successfully ", "XBRL", MessageBoxButtons.OK)
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("There is some problum creating Server Machine File", "XBRL", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refresh paints the wait window before FillAllNetworkComputers blocks the UI thread while it
    ''' fills the combo box.
    ''' </summary>
    Private Sub BtnGetComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetComputer.Click
        obj_frm_wait = New frm_wait()
        obj_frm_wait.Show()
        obj_frm_wait.Refresh()
        FillAllNetworkComputers(Cmb_ServerName)
        obj_frm_wait.Close()
    End Sub

End Class
