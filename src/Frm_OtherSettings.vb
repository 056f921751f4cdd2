''' <summary>
''' Shows four yes/no settings as radio-button pairs and writes them back. On load, the theme and
''' caption are set, then LoadData copies the current codes from mdl_GlobalVar into the buttons.
''' Save maps each pair to an integer code and writes all four to the CompanyMas table in the
''' company's database file. Only after that write succeeds are the same codes copied back into
''' mdl_GlobalVar. Call sendoption before showing the form to choose whether Save also closes it.
''' </summary>
Public Class Frm_OtherSettings
    ''' <summary>
    ''' Zero, the default, keeps the form open after Save; any other value closes it once the save
    ''' attempt ends.
    ''' </summary>
    Dim opentyp As Integer = 0
    Public Sub sendoption(ByVal ot As Integer)
        opentyp = ot
    End Sub
    ''' <summary>
    ''' Setting the partner to False raises its own CheckedChanged, which does nothing because that
    ''' button is no longer checked, so a pair cannot loop.
    ''' </summary>
    Private Sub RadBtn_Yes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_Yes.CheckedChanged
        If RadBtn_Yes.Checked = True Then
            RadBtn_No.Checked = False
        End If
    End Sub

    Private Sub RadBtn_No_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_No.CheckedChanged
        If RadBtn_No.Checked = True Then
            RadBtn_Yes.Checked = False
        End If
    End Sub

    Private Sub RadBtn_FYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radbtn_FYes.CheckedChanged
        If Radbtn_FYes.Checked = True Then
            Radbtn_FNo.Checked = False
        End If
    End Sub

    Private Sub RadBtn_FNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radbtn_FNo.CheckedChanged
        If Radbtn_FNo.Checked = True Then
            Radbtn_FYes.Checked = False
        End If
    End Sub

    Private Sub RadBtn_IYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_IYes.CheckedChanged
        If RadBtn_IYes.Checked = True Then
            RadBtn_INo.Checked = False
        End If
    End Sub

    Private Sub RadBtn_INo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_INo.CheckedChanged
        If RadBtn_INo.Checked = True Then
            RadBtn_IYes.Checked = False
        End If
    End Sub

    Private Sub RadBtn_HYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_HYes.CheckedChanged
        If RadBtn_HYes.Checked = True Then
            RadBtn_HNo.Checked = False
        End If
    End Sub

    Private Sub RadBtn_HNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadBtn_HNo.CheckedChanged
        If RadBtn_HNo.Checked = True Then
            RadBtn_HYes.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' A code other than the ones tested leaves the designer default, where every No button starts
    ''' checked.
    ''' </summary>
    Private Sub LoadData()
        ''Number of Shares / Share Holding Data
        If mdl_GlobalVar.mdl_ShareType = 1 Then
            RadBtn_Yes.Checked = True
        ElseIf mdl_GlobalVar.mdl_ShareType = 0 Then
            RadBtn_No.Checked = True
        End If

        ''Fixed Asset Details
        If mdl_GlobalVar.mdl_FAType = 1 Then
            Radbtn_FYes.Checked = True
        ElseIf mdl_GlobalVar.mdl_FAType = 0 Then
            Radbtn_FNo.Checked = True
        End If

        If mdl_GlobalVar.mdl_InstanceType = 1 Then
            RadBtn_IYes.Checked = True
        ElseIf mdl_GlobalVar.mdl_FAType = 0 Then
            RadBtn_INo.Checked = True
        End If

        ' This pair uses 2 for Yes and 1 or 0 for No, so a stored 0 shows No and is saved back as
        ' 1.
        If mdl_GlobalVar.mdl_HtmlType = 2 Then
            RadBtn_HYes.Checked = True
        ElseIf mdl_GlobalVar.mdl_HtmlType = 1 Or mdl_GlobalVar.mdl_HtmlType = 0 Then
            RadBtn_HNo.Checked = True
        End If
    End Sub
    Private Sub SaveData()
        Dim ocn As System.Data.OleDb.OleDbConnection
        Dim ocm As System.Data.OleDb.OleDbCommand
        ' Each code stays 0 if neither button of its pair is checked; for Ty3 that value is one
        ' that SaveData never writes from a checked button.
        Dim Ty As Integer = 0, Ty1 As Integer = 0, Ty2 As Integer = 0, Ty3 As Integer = 0

        If RadBtn_No.Checked = True Then
            Ty = 0
        ElseIf RadBtn_Yes.Checked = True Then
            Ty = 1
        End If

        If Radbtn_FNo.Checked = True Then
            Ty1 = 0
        ElseIf Radbtn_FYes.Checked = True Then
            Ty1 = 1
        End If

        If RadBtn_INo.Checked = True Then
            Ty2 = 0
        ElseIf RadBtn_IYes.Checked = True Then
            Ty2 = 1
        End If

        If RadBtn_HNo.Checked = True Then
            Ty3 = 1
        ElseIf RadBtn_HYes.Checked = True Then
            Ty3 = 2
        End If

        ' The file name is ConnSTR followed by Global_Comp and ".mdb", so each company has its own
        ' database file.
        ocn = New System.Data.OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            ocn.Open()
            ' With no WHERE clause, every row of CompanyMas gets the four flags, passed as quoted
            ' text: N5 shares, N4 fixed assets, N3 opening the document, N2 formatting.
            ocm = New System.Data.OleDb.OleDbCommand("update CompanyMas Set Flag_N5 = '" & Ty.ToString & "',Flag_N4 = '" & Ty1.ToString & "',Flag_N3 = '" & Ty2.ToString & "',Flag_N2 = '" & Ty3.ToString & "'", ocn)
            ocm.CommandType = System.Data.CommandType.Text
            ocm.ExecuteNonQuery()
            ' These run only if ExecuteNonQuery did not throw, so a failed save leaves the globals
            ' unchanged.
            mdl_GlobalVar.mdl_ShareType = Ty
            mdl_GlobalVar.mdl_FAType = Ty1
            mdl_GlobalVar.mdl_InstanceType = Ty2
            mdl_GlobalVar.mdl_HtmlType = Ty3
            ocn.Close()
            MessageBox.Show("Settings Saved Successfully.")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ocn.Dispose()
        End Try
        ' This runs after either the success or the error message, so a nonzero opentyp closes the
        ' form even when saving failed.
        If opentyp <> 0 Then
            Me.Close()
        End If
    End Sub
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' The form is disposed as it closes, so this instance cannot be shown again.
    ''' </summary>
    Private Sub Frm_OtherSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    Private Sub Frm_OtherSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Obj As New FormResizer.SetTheem
        Obj.ApplyTheme(Me, FormResizer.ThemeType.ExpressionBlue)
        FormCaption1.CaptionLabel.Text = "Other Settings"
        LoadData()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
