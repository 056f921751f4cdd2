''' <summary>
''' Pops up one editor for a single tagged value and writes the choice straight into the calling
''' form's Value_frmCtrl, and into Value_frmCtrlPrv for amounts, with the FormType string choosing
''' which caller gets it. The caller runs SetCtrl first. SetCtrl records the caller's current values
''' in OldValue and OldValuePrv, hides all editors, and then shows the combo box, the date picker or
''' the two amount boxes according to the type string. Combo and date changes are written back as
''' they happen, while amounts are written only when Save rounds them through GetRoundOff. Esc and
''' the close icon write the recorded old values back before closing, so an edit can be undone.
''' </summary>
Public Class frm_ShowCtlr
    ''' <summary>
    ''' Hands focus back to the calling form named by FormType, then disposes this form, so this
    ''' instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub frm_ShowCtlr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If FormType = "NewTagging1" Then
            obj_frm_NewTagging1.Focus()
        ElseIf FormType = "FillTuple" Then
            obj_Filltouple.Focus()
        End If
        Me.Dispose(True)
    End Sub

    Private Sub frm_ShowCtlr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set on the form, so Esc and Enter reach this handler even while the combo
        ' box or an amount box has focus. Esc puts back both values saved by SetCtrl, which undoes
        ' any live write-back made by the editors.
        If e.KeyCode = Keys.Escape Then
            If FormType = "NewTagging1" Then
                frm_NewTagging1.Value_frmCtrl = OldValue
                frm_NewTagging1.Value_frmCtrlPrv = OldValuePrv
            ElseIf FormType = "FillTuple" Then
                frm_FillTouple.Value_frmCtrl = OldValue
            ElseIf FormType = "DirectorTuple" Then

            End If
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter And IType <> "monetary" Then
            Me.Close()
        End If
    End Sub

    Private Sub frm_ShowCtlr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Timer1 has a 1000 ms interval, so its single tick re-asserts TopMost one second after
        ' loading.
        Me.Timer1.Enabled = True
        Me.Visible = True
        Me.Focus()
        Me.TopMost = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.WindowState = FormWindowState.Normal
        Me.PictureBox1.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' IType and FormType are set by SetCtrl and read by every handler; until SetCtrl runs,
    ''' FormType matches no caller branch, so nothing is written back.
    ''' </summary>
    Dim IType, FormType As String
    ''' <summary>
    ''' Holds the caller's value as captured by SetCtrl; Esc and the close icon write it back.
    ''' </summary>
    Dim OldValue As String = ""
    Dim OldValuePrv As String = ""
    Dim fg As Boolean = False

    ''' <summary>
    ''' Must run before the user edits, because it records the undo values and chooses the visible
    ''' editor. dt is read only for the country type, and any exception is shown in a message box
    ''' rather than passed to the caller.
    ''' </summary>
    Public Sub SetCtrl(ByVal type As String, ByVal FrmType As String, Optional ByVal dt As DataTable = Nothing)
        Try
            Me.TopMost = True
            FormType = FrmType
            IType = type
            Me.dtp.Visible = False
            Me.cmb.Visible = False
            Me.GroupBox1.Visible = False
            If FormType = "NewTagging1" Then
                OldValue = frm_NewTagging1.Value_frmCtrl
                OldValuePrv = frm_NewTagging1.Value_frmCtrlPrv
            ElseIf FormType = "FillTuple" Then
                OldValue = frm_FillTouple.Value_frmCtrl
            ElseIf FormType = "DirectorTuple" Then

            End If
            ' Each fixed list starts with a placeholder at index 0. cmb_SelectedIndexChanged
            ' ignores index 0, so the placeholder is never written back.
            If type = "contentofreport" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Balance Sheet")
                Me.cmb.Items.Add("Profit and Loss Statement")
            ElseIf type = "typeofcashflowstatement" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Direct Method")
                Me.cmb.Items.Add("Indirect Method")
            ElseIf type = "industrytype" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Commercial and Industrial")
                Me.cmb.Items.Add("Bank")
                Me.cmb.Items.Add("NBFC")
                Me.cmb.Items.Add("Power")
                Me.cmb.Items.Add("Insurance")
            ElseIf type = "typeofincomestatement" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Main")
                Me.cmb.Items.Add("Alternative")
            ElseIf type = "typeofbalancesheet" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Sources and Application of Funds [Vertical Format]")
                Me.cmb.Items.Add("Total assets and liabilities [Horizontal Format]")
            ElseIf type = "date" Then
                ' The picker displays dd/MM/yyyy, the same layout that dtp_ValueChanged writes.
                Me.dtp.Format = DateTimePickerFormat.Custom
                Me.dtp.CustomFormat = "dd/MM/yyyy"
                Me.dtp.Visible = True
                ' With no old value, the picker's current value is written at once as a short date
                ' string, so the caller holds a date even if the user never changes it; that
                ' string uses the same fixed layout as dtp_ValueChanged.
                If OldValue <> "" Then
                    Me.dtp.Text = OldValue
                Else
                    If FormType = "NewTagging1" Then
                        frm_NewTagging1.Value_frmCtrl = Val(dtp.Value.Day).ToString("#00") & "/" & Val(dtp.Value.Month).ToString("#00") & "/" & Val(dtp.Value.Year).ToString("#0000")
                    ElseIf FormType = "FillTuple" Then
                        frm_FillTouple.Value_frmCtrl = Val(dtp.Value.Day).ToString("#00") & "/" & Val(dtp.Value.Month).ToString("#00") & "/" & Val(dtp.Value.Year).ToString("#0000")
                    ElseIf FormType = "DirectorTuple" Then

                    End If
                End If

            ElseIf type = "country" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select  Country-")
                Me.cmb.FormattingEnabled = False
                ' dt must have a CountryName column. If dt is left as Nothing, the loop throws and
                ' the Catch shows the message. The placeholder shifts every country up by one, so
                ' index 36 is the row at position 35. Selecting it fires SelectedIndexChanged,
                ' which writes that country to the caller; with fewer than 36 rows this line
                ' throws into the Catch.
                For i As Integer = 0 To dt.Rows.Count - 1
                    Me.cmb.Items.Add(dt.Rows(i)("CountryName").ToString)
                Next
                Me.cmb.SelectedIndex = 36
            ElseIf type = "natureofrelatedparty" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Holding company")
                Me.cmb.Items.Add("Ultimate Holding company")
                Me.cmb.Items.Add("Subsidiary company")
                Me.cmb.Items.Add("Fellow Subsidiary company")
                Me.cmb.Items.Add("Associate")
                Me.cmb.Items.Add("Joint venture")
                Me.cmb.Items.Add("Key Management Personnel")
                Me.cmb.Items.Add("Relatives of Key management personnel")
                Me.cmb.Items.Add("Enterprises which are owned, or have significant influence of or are partners with Key management personnel and their relatives")
                Me.cmb.Items.Add("Others")
            ElseIf type = "typeofsubsidiary" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Section 4(1)(a)")
                Me.cmb.Items.Add("Section 4(1)(b)")
                Me.cmb.Items.Add("Section 4(1)c")
                Me.cmb.Items.Add("Section 4(6)")
                Me.cmb.Items.Add("Section 4(7)")
            ElseIf type = "boolean" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("true")
                Me.cmb.Items.Add("false")
            ElseIf type = "typeofgoods" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Produced")
                Me.cmb.Items.Add("Traded")
            ElseIf type = "natureofreport" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Standalone")
                Me.cmb.Items.Add("Consolidated")
            ElseIf type = "sharetype" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Equity")
                Me.cmb.Items.Add("Preference")
            ElseIf type = "typeofdebenture" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Fully convertible debentures")
                Me.cmb.Items.Add("Partly convertible debentures")
                Me.cmb.Items.Add("Non-convertible debentures")
            ElseIf type = "monetary" Then
                ' The amounts are not written back here; they reach the caller only through
                ' Button1_Click.
                fg = True
                Me.GroupBox1.Visible = True
                Me.txt_CurrYear.Text = OldValue
                Me.txt_PrvYear.Text = OldValuePrv

                Me.txt_CurrYear.Focus()
            ElseIf type = "natureofinvestment" Then
                Me.cmb.Items.Clear()
                Me.cmb.Items.Add("-Select-")
                Me.cmb.Items.Add("Current Investment")
                Me.cmb.Items.Add("Long-term Investment")
            End If

            ' Resetting to index 0 writes nothing back, since the change handler skips index 0;
            ' the next line then selects the old value when it is in the list.
            If type <> "date" And type <> "monetary" Then
                Me.cmb.Visible = True
                Me.cmb.BringToFront()
                Me.cmb.SelectedIndex = 0
                Me.cmb.DropDownStyle = ComboBoxStyle.DropDownList
            End If
            Me.cmb.SelectedItem = OldValue
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged
        Try
            If FormType = "NewTagging1" Then
                ' Builds the text from its parts with zero padding, so day 5 and month 3 give
                ' 05/03 followed by the four-digit year, whatever the system date format is.
                ' Errors here are swallowed.
                frm_NewTagging1.Value_frmCtrl = Val(dtp.Value.Day).ToString("#00") & "/" & Val(dtp.Value.Month).ToString("#00") & "/" & Val(dtp.Value.Year).ToString("#0000")

            ElseIf FormType = "FillTuple" Then
                frm_FillTouple.Value_frmCtrl = Val(dtp.Value.Day).ToString("#00") & "/" & Val(dtp.Value.Month).ToString("#00") & "/" & Val(dtp.Value.Year).ToString("#0000")
            ElseIf FormType = "DirectorTuple" Then

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb.SelectedIndexChanged

        ' Both branches write cmb.Text only for indexes above 0, so choosing the placeholder
        ' leaves the caller's last value in place.
        If IType = "country" And Me.cmb.SelectedIndex > 0 Then
            If FormType = "NewTagging1" Then
                frm_NewTagging1.Value_frmCtrl = Me.cmb.Text
            ElseIf FormType = "FillTuple" Then
                frm_FillTouple.Value_frmCtrl = Me.cmb.Text
            End If
        Else

            If Me.cmb.SelectedIndex > 0 Then
                If FormType = "NewTagging1" Then
                    frm_NewTagging1.Value_frmCtrl = Me.cmb.Text
                ElseIf FormType = "FillTuple" Then
                    frm_FillTouple.Value_frmCtrl = Me.cmb.Text
                End If
            End If

        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The close icon restores only Value_frmCtrl, not Value_frmCtrlPrv, before closing.
        If FormType = "NewTagging1" Then
            frm_NewTagging1.Value_frmCtrl = OldValue
        ElseIf FormType = "FillTuple" Then
            frm_FillTouple.Value_frmCtrl = OldValue
        ElseIf FormType = "DirectorTuple" Then

        End If
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer fires once, because the tick disables it before re-asserting TopMost.
        Me.Timer1.Enabled = False
        Me.TopMost = True
    End Sub

    Private Sub txt_CurrYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_CurrYear.KeyDown

        If e.KeyCode = Keys.Enter Then

        End If
    End Sub

    ''' <summary>
    ''' Rounds half away from zero by splitting the text at its last dot and reading the part from
    ''' the dot onwards with Val. With mdl_Lvl_of_rounding at 0 or 1 the result is a whole number:
    ''' "12.5" gives .5, so 12 + 1 = 13, while "-7.6" gives -7 - 1 = -8 and "-7.4" stays -7. Text
    ''' without a dot is returned as its Val.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        Dim str1, str2, str3, str4 As String

        If mdl_Lvl_of_rounding = 1 Or mdl_Lvl_of_rounding = 0 Then
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    str3 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(str3) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                Else
                    str4 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(str4) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                End If
            Else
                Return Val(amnt1)
            End If

        Else
            ' Other levels round to two places. The Double times 100 is turned back into text, so
            ' "3.456" becomes "345.6"; its .6 rounds up to 346, and dividing by 100 gives 3.46.
            amnt1 = Val(amnt1) * 100

            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    str1 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(str1) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                Else
                    str2 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(str2) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                End If
            Else
                Return Val(amnt1) / 100
            End If
        End If
    End Function

    Private Sub txt_PrvYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_PrvYear.KeyDown
        If e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Val turns the box text into a Double, which is passed to GetRoundOff as text again. The
        ' box then shows the rounded value, and rounding that text a second time changes nothing.
        ' The amounts go to the calling form named by FormType.
        txt_CurrYear.Text = GetRoundOff(Val(txt_CurrYear.Text)).ToString
        txt_PrvYear.Text = GetRoundOff(Val(txt_PrvYear.Text)).ToString
        If FormType = "NewTagging1" Then
            frm_NewTagging1.Value_frmCtrl = GetRoundOff(Val(txt_CurrYear.Text)).ToString
            frm_NewTagging1.Value_frmCtrlPrv = GetRoundOff(Val(txt_PrvYear.Text)).ToString
        ElseIf FormType = "FillTuple" Then
            frm_FillTouple.Value_frmCtrl = GetRoundOff(Val(txt_CurrYear.Text)).ToString
        End If
        Me.Close()
    End Sub
End Class
