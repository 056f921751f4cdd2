''' <summary>
''' Displays report HTML in the embedded browser and opens the print dialog once it has loaded. It keeps the
''' last HTML passed in, so the Print button can write that text to Backup\Report.html under the
''' startup folder before printing the page.
''' </summary>
Public Class frm_ShowReport


    Private Sub frm_ShowReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Holds the HTML from the latest ShowReport call and stays Nothing until then. Writing Nothing
    ''' leaves the backup file empty.
    ''' </summary>
    Dim strHtml As String
    Public Sub ShowReport(ByVal str As String)

        strHtml = str
        WebBrowser1.DocumentText = str


    End Sub

    ' The print dialog waits for the page, so it prints the report just assigned.
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Try
            WebBrowser1.ShowPrintDialog()
        Catch ex As NotImplementedException
            ' Mono's WebBrowser has no print dialog; the form still keeps the report for its Print button.
        End Try
    End Sub

    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click

        If IO.File.Exists(Application.StartupPath & "\Backup\Report.html") Then

            System.IO.File.Delete(Application.StartupPath & "\Backup\Report.html")
        End If

        ' Passing False overwrites the file. The Backup folder must already exist, or the
        ' constructor throws, and nothing here catches it.
        Dim sw As New System.IO.StreamWriter(Application.StartupPath & "\Backup\Report.html", False)
        sw.Write(strHtml)
        sw.Close()
        sw.Dispose()

        WebBrowser1.Print()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


    End Sub
End Class
