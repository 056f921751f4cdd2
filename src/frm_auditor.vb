Imports mshtml
Imports System.Threading
''' <summary>
''' Button1 stores the number and enables Timer1, whose tick runs Process; Process shows the wait
''' form, navigates the browser and calls Login, which submits the number and writes the name into
''' TextBox2.
''' </summary>
Public Class frm_auditor
    ''' <summary>
    ''' Set from TextBox1 through Val, so input with no leading digits becomes 0, and Login pads the
    ''' value to six digits.
    ''' </summary>
    Public global_membershipno As Double = 0
    Public mdl_wait As frm_wait
    ''' <summary>
    ''' A Thread can be started only once, so internetchecking must not run a second time on this
    ''' form.
    ''' </summary>
    Dim Th_internet As New Thread(AddressOf chkinternet)
    Private Sub frm_auditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    Private Sub frm_auditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TH As New FormResizer.SetTheem
        TH.ApplyTheme(Me, FormResizer.ThemeType.SystemStyle)

        Me.FormCaption1.CaptionLabel.Text = "Find Auditor's Name"

        ' The ping runs on Th_internet, so Load returns without waiting for it.
        internetchecking()
    End Sub
    Private Sub Getmembershipnumber()
        ' Running the lookup from Timer1's tick lets the click handler return before the blocking
        ' browser work begins.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so each click gives one lookup.
        Me.Timer1.Enabled = False
        Process()
    End Sub
    Private Function Process() As Boolean
        Try
            mdl_wait = New frm_wait
            mdl_wait.Show()

            LoadSite()
            Login()
            Return True
        Catch ex As Exception
            ' Shown for any exception from LoadSite or Login.
            MsgBox("There is no data")
            mdl_wait.Close()
            Return False
        End Try
    End Function
    Private Sub LoadSite()
        Try
            Me.AxWebBrowser1.Navigate(My.Settings.ICAIMemberPage)
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub
    Private Function Login() As Boolean
        ' Pumps messages until the browser is idle with ReadyState 4, then sleeps 2000 ms before
        ' reading the document.
        WaitForComplete(True, 2000)
        Dim handler As HTMLDocument
        handler = AxWebBrowser1.Document
        For Each inputElement As IHTMLInputElement In handler.getElementsByTagName("input")
            ' Fills the mrn field of the first input's form and submits once; for example 1234
            ' becomes "001234".
            inputElement.form.item("mrn").value = Val(Me.global_membershipno).ToString("#000000")
            inputElement.form.submit()
            Exit For
        Next
        WaitForComplete(True, 2000)

        Do
            Loop Until AxWebBrowser1.Busy = False
        Dim Auditors_name As String = ""
        Dim read As Boolean = False
        Dim counter As Integer = 0
        Do
            counter += 1
            If counter > 20 Then Exit Do
            System.Threading.Thread.Sleep(1000)
            handler = AxWebBrowser1.Document

            ' Only the first element is examined, and both branches leave the Do loop, so the
            ' 20-try cap of one-second sleeps applies only when handler.all is empty.
            For Each element As IHTMLElement In handler.all
                If element.all(64) Is Nothing Then
                    ' the query is invalid 
                    MsgBox("There is no data of this membership no")
                    Exit Do
                Else
                    Auditors_name = element.all(64).innerText
                    ' Keeps the text before the first comma, for example "A B, Partner" gives "A
                    ' B".
                    Me.TextBox2.Text = Auditors_name.Split(",")(0).ToString.Trim
                    Exit Do
                End If


            Next
        Loop Until read = True
        Try
            mdl_wait.Close()
        Catch ex As Exception

        End Try


        ' Checked after the name step, so a failed page can show both messages.
        If LCase(handler.title) = "error" Then
            MsgBox("Login Failed .", MsgBoxStyle.Critical, "WEB-e-TAX")
            Return False
        Else

            Return True
        End If
    End Function
    Private Sub WaitForComplete(ByVal isSleepRequired As Boolean, Optional ByVal SleepTime As Integer = 500)
        Try
            Do
                Application.DoEvents()
            Loop While Not (AxWebBrowser1.Busy = False And AxWebBrowser1.ReadyState = 4)
            If isSleepRequired = True Then Thread.Sleep(SleepTime)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.TextBox2.Text = ""
        If Me.TextBox1.Text = "" Then
            MsgBox("Please enter membership no")
            Exit Sub
        End If
        ' Val reads leading digits, so " 12a" gives 12.
        global_membershipno = Val(Me.TextBox1.Text.Trim)
        Getmembershipnumber()
    End Sub
    Private Sub internetchecking()
        Th_internet.Start()
    End Sub
    Private Sub chkinternet()
        If connectionAvailable() = False Then
            ' Timer2 ticks after 10000 ms and its End stops the application whether or not this
            ' message is dismissed.
            Me.Invoke(New MethodInvoker(AddressOf EnableTimer2))
            MsgBox("internet connection is not available")
        Else

        End If


    End Sub
    Private Sub EnableTimer2()
        Me.Timer2.Enabled = True
    End Sub
    Public Shared Function connectionAvailable() As Boolean

        ' Only PingException is caught; other exceptions from Send reach the caller.
        connectionAvailable = True
        Using myPing As New System.Net.NetworkInformation.Ping
        Try
            Dim pingReply = myPing.Send(New Uri(My.Settings.ICAIMemberPage).Host)
            If pingReply.Status = Net.NetworkInformation.IPStatus.Success Then
                connectionAvailable = True
            Else
                connectionAvailable = False
            End If
        Catch ex As Net.NetworkInformation.PingException
            connectionAvailable = False
        End Try
        End Using

    End Function

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clipboard.SetText throws when the trimmed name is empty.
        If Me.TextBox2.Text.Trim <> "" Then Clipboard.SetText(Me.TextBox2.Text.Trim)
    End Sub
End Class
