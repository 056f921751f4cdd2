Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the four director header columns in row 1, queries the directors and writes one row
    ''' per director from row 5 down; if there are none, it offers to open director entry instead.
    ''' </summary>
    Private Sub Btn_FillDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FillDir.Click
        Try
            Dim strName As String = "Name Of Director"
            Dim strDIN As String = "Director Identification Number Of Director"
            Dim strBirthDate As String = "Date Of Birth Of Director"
            Dim strDesignation As String = "Designation Of Director"
            Dim cNameCol As Integer
            Dim cDINCol As Integer
            Dim cBirthDateCol As Integer
            Dim cDesignationCol As Integer
            ' Starts scanning at column B, because 66 is Asc("B"). Column A is kept for the serial
            ' number written below.
            Dim cColHeader As Integer = 66
            Dim intHeaderRowIndex As Integer
            ' The loop variable is never read. It only caps how many columns, one per pass, are
            ' tried at mdl_NoOfRows.
            For intHeaderRowIndex = 1 To mdl_NoOfRows
                ' Spaces are removed and both sides are upper-cased before comparing, so a header
                ' reading "NAME OF DIRECTOR" still matches.
                If strName.Replace(" ", "").ToUpper = ExcelObj.ActiveSheet.Range(Chr(cColHeader) & 1).Text.ToString.Replace(" ", "").ToUpper Then
                    cNameCol = cColHeader
                Else
                    If strDIN.Replace(" ", "").ToUpper = ExcelObj.ActiveSheet.Range(Chr(cColHeader) & 1).Text.ToString.Replace(" ", "").ToUpper Then
                        cDINCol = cColHeader
                    Else
                        If strBirthDate.Replace(" ", "").ToUpper = ExcelObj.ActiveSheet.Range(Chr(cColHeader) & 1).Text.ToString.Replace(" ", "").ToUpper Then
                            cBirthDateCol = cColHeader
                        Else
                            If strDesignation.Replace(" ", "").ToUpper = ExcelObj.ActiveSheet.Range(Chr(cColHeader) & 1).Text.ToString.Replace(" ", "").ToUpper Then
                                cDesignationCol = cColHeader
                            End If
                        End If
                    End If
                End If
                ' An unfound column stays 0, and every found one is at least 66, so comparing with
                ' Asc("A") (65) tests that all four headers were found; the scan then stops early.
                If cNameCol > Asc("A") And cDINCol > Asc("A") And cBirthDateCol > Asc("A") And cDesignationCol > Asc("A") Then
                    Exit For
                End If

                cColHeader = cColHeader + 1
            Next
            cmd = New OleDb.OleDbCommand
            cmd.Connection = conn1

            ' Returns columns in the order DIN, FName, MName, LName, DOB and Designation, which
            ' the row(0) to row(5) indexes below rely on. Rows with Flag4 = 1 and any designation
            ' containing "Company Secretary" are left out.
            cmd.CommandText = "select T1.DIN, T1.FName, T1.MName, T1.LName, T1.DOB, T2.Designation from DirectorMas T1 inner join DesignationMas T2 " & _
                              "on T1.Designation=T2.DesignationCode where T1.Flag4 <> 1 and T2.Designation not like '%Company Secretary%' "
            cmd.CommandType = CommandType.Text

            adp = New OleDb.OleDbDataAdapter
            adp.SelectCommand = cmd
            Dim ds As New DataSet
            adp.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Director rows start at sheet row 5. Column A gets iRow - 4, so the first
                ' director is numbered 1, the second 2, and so on.
                Dim iRow As Int32 = 5
                For Each row As DataRow In ds.Tables(0).Rows
                    ExcelObj.ActiveSheet.Range("A" & iRow).Value = iRow - 4
                    ' The middle name is added only when it is non-empty, so first name "A" with
                    ' last name "B" gives "A B" rather than two spaces.
                    If row(2).ToString.Length > 0 Then
                        ExcelObj.ActiveSheet.Range(Chr(cNameCol) & iRow).Value = row(1) & " " & row(2) & " " & row(3)
                    Else
                        ExcelObj.ActiveSheet.Range(Chr(cNameCol) & iRow).Value = row(1) & " " & row(3)
                    End If
                    ExcelObj.ActiveSheet.Range(Chr(cDINCol) & iRow).Value = row(0)
                    ExcelObj.ActiveSheet.Range(Chr(cBirthDateCol) & iRow).Value = StrToDate(row(4))
                    ExcelObj.ActiveSheet.Range(Chr(cDesignationCol) & iRow).Value = row(5)

                    iRow = iRow + 1
                Next
            Else
                If MsgBox("No Director's Details are Available, Please Fill the Director's Details First. " & vbCrLf & "Do You Want to Fill the Director's Details?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "QUATANO") = vbYes Then
                    ' Reuses the open director form if one exists and is not disposed. Otherwise
                    ' it creates a new one as an MDI child of obj_frm_main.
                    If Obj_Frm_DirectorMas Is Nothing Then
                        Obj_Frm_DirectorMas = New Frm_DirectorMas
                        Obj_Frm_DirectorMas.MdiParent = obj_frm_main
                        Obj_Frm_DirectorMas.Show()
                    Else
                        If Obj_Frm_DirectorMas.IsDisposed Then
                            Obj_Frm_DirectorMas = New Frm_DirectorMas
                            Obj_Frm_DirectorMas.MdiParent = obj_frm_main
                            Obj_Frm_DirectorMas.Show()
                        Else
                            Obj_Frm_DirectorMas.Focus()
                        End If
                    End If
                Else
                    ' Declining leaves before the button-state check, so the button keeps its
                    ' current state.
                    Exit Sub
                End If

            End If
            ' A5 holds the first serial number only after a fill, so the button is disabled once
            ' the table has data and stays enabled while A5 is empty.
            If ExcelObj.ActiveSheet.Range("A5").Text = Nothing Then
                Btn_FillDir.Enabled = True
            Else
                Btn_FillDir.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "QUATANO")
        End Try
    End Sub
    ''' <summary>
    ''' Reads characters 1–4 as the year, 5–6 as the month and 7–8 as the day, and returns
    ''' "dd.mm.yyyy". Any characters after the eighth are ignored. With no As clause, the result is
    ''' typed Object.
    ''' </summary>
    Private Function StrToDate(ByVal str As String)
        Dim strMyDate As String = ""
        Try
            ' A string shorter than 8 characters yields the empty string and no date.
            If str.Length >= 8 Then
                strMyDate = Mid(str, 7, 2) & "." & Mid(str, 5, 2) & "." & Strings.Left(str, 4)
            End If
        Catch ex As Exception

        End Try

        Return strMyDate
    End Function
End Class
