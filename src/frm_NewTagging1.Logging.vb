Imports System.IO
Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is Public rather than Friend, so code outside this assembly can reach this text
    ''' box and its events.
    ''' </summary>
    Public WithEvents WebTextBox1 As WebControl.WebTextBox

    ''' <summary>
    ''' Appends one message to NotesTag.txt in the application's startup folder, opening and closing
    ''' a new writer on every call.
    ''' </summary>
    Private Sub WriteLog(ByVal MSG As String)
        ' Any exception from opening or writing is caught and dropped, so a logging failure never
        ' reaches the caller.
        Try
            ' Passing True opens the file in append mode and creates it when absent, so earlier
            ' messages are kept.
            Dim logWr As New StreamWriter(Application.StartupPath & "\" & "NotesTag.txt", True)

            ' WriteLine ends the message with a line break, so each call adds one entry unless the
            ' message itself contains line breaks.
            logWr.WriteLine(MSG)

            ' Close flushes the buffered text to the file and releases the handle, so later calls
            ' can open the file again.
            logWr.Close()
            logWr.Dispose()
        Catch ex As Exception

        End Try
    End Sub


End Class
