Imports System.IO

''' <summary>
''' Plays one of three help videos from the helpdoc folder under the startup path, chosen by button.
''' Each button handler retitles the window and checks that the file exists, then points the player
''' at it and starts playback. A missing file is reported in a message box, and any other exception
''' is swallowed. Escape stops playback and leaves full screen; the form sees the key first because
''' KeyPreview is on. Close disposes the player before closing the form.
''' </summary>
Public Class frm_Vedio

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.Text = "QUATANO Financial Tagging"
            ' This existence check produces the File Not Found message, while the Catch below
            ' silently hides any error the player raises.
            If System.IO.File.Exists(Application.StartupPath & "\helpdoc\financial.wmv") Then

                player.URL = Application.StartupPath & "\helpdoc\financial.wmv"
                ' Only this video turns off full screen and stretching, so the other two keep
                ' whatever settings the player already had.
                player.fullScreen = False
                player.stretchToFit = False
                player.Ctlcontrols.play()
            Else

                MessageBox.Show("File Not Found")
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If player.fullScreen = False Then

                player.fullScreen = True
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_Vedio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            player.fullScreen = False
            player.Ctlcontrols.stop()
        End If
    End Sub

    Private Sub frm_Vedio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Me.Text = "QUATANO Notes Tagging"
            If System.IO.File.Exists(Application.StartupPath & "\helpdoc\notes.wmv") Then

                player.URL = Application.StartupPath & "\helpdoc\notes.wmv"
                player.Ctlcontrols.play()
            Else

                MessageBox.Show("File Not Found")
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btn_instant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_instant.Click
        Try
            Me.Text = "Generate Instance "
            If System.IO.File.Exists(Application.StartupPath & "\helpdoc\instance.wmv") Then

                player.URL = Application.StartupPath & "\helpdoc\instance.wmv"
                player.Ctlcontrols.play()
            Else

                MessageBox.Show("File Not Found")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        player.URL = "'"
        ' After this line the player is disposed, so nothing on the form may touch it again.
        player.Dispose()
        Me.Close()
    End Sub
End Class
