Imports System.Data.OleDb
Imports System.Web
Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

#Region "Save Data"
    Private Function SaveTupleData(ByVal GroupId As Integer, ByVal LinkId As String, ByVal Tagname As String, ByVal Tdata As String) As Integer
        If mdl_TuppleName.ToLower = "DetailsofDirectors".ToLower Then
            ' For the DetailsofDirectors tuple, a DirectorRemuneration value that Val reads as 0
            ' is not saved. This covers "0.00", blank or non-numeric text such as "abc".
            If Tagname.Trim.ToLower = "DirectorRemuneration".ToLower And Val(NullCheckString(Tdata).Trim) = 0 Then
                GoTo updateEnd
            End If
        End If
        Try
            cmd = New OleDbCommand
            ' When GroupBox1 is visible, the SubTupleID field is written too; otherwise that
            ' column is left out of the insert.
            If GroupBox1.Visible Then
                ' OLE DB binds "?" markers by position, so the AddWithValue calls must stay in the
                ' same order as the placeholders. Val turns a non-numeric lbl_ID into 0.
                cmd.CommandText = "insert into NotesToAccount(ParentTupleID,GroupId,LinkId,SubTupleID,TagName,Data,Flag1) values(" & Val(lbl_ID.Text) & "," & GroupId & ", ?, ?, ?, ?," & yyyy & ")"
                cmd.Parameters.AddWithValue("@LinkId", LinkId)
                cmd.Parameters.AddWithValue("@SubTupleID", SubTupleID)
                cmd.Parameters.AddWithValue("@TagName", Tagname)
                ' A Nothing value is stored as an empty string.
                cmd.Parameters.AddWithValue("@Data", If(Tdata, String.Empty))
            Else
                cmd.CommandText = "insert into NotesToAccount(ParentTupleID,GroupId,LinkId,TagName,Data,Flag1) values(" & Val(lbl_ID.Text) & "," & GroupId & ", ?, ?, ?," & yyyy & ")"
                cmd.Parameters.AddWithValue("@LinkId", LinkId)
                cmd.Parameters.AddWithValue("@TagName", Tagname)
                cmd.Parameters.AddWithValue("@Data", If(Tdata, String.Empty))
            End If
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            cmd.ExecuteNonQuery()
        Catch objError As Exception
            ' Insert errors are shown in a message box and the function returns -1 to the caller.
            MsgBox(objError.Message)
            SaveTupleData = -1
        End Try
updateEnd:
    End Function
#End Region

    Private Sub ExcelObj_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelObj.ClickEvent
        Try
            Label2.BackColor = Color.FromArgb(178, 212, 255)
            Label2.Text = ""
            Label2.Visible = False
            Label2.SendToBack()
            If sender.ToString = "AxOWC11.AxSpreadsheet" Then

                ' Row 1 holds the headers. Its text is split on spaces and shown in Label2 at the
                ' mouse position.
                If ExcelObj.ActiveCell.Row = 1 Then
                    Try
                        Dim str As String = ExcelObj.ActiveCell.Value.ToString
                        Dim strarr() As String = str.Split(" ")
                        Dim j As Integer
                        For j = 0 To strarr.Length - 1
                            Label2.Text += " " & strarr(j).ToString
                            ' A line break follows every third word. "Name of the Director"
                            ' becomes " Name of the" then " Director".
                            If (j + 1) Mod 3 = 0 Then
                                Label2.Text += vbCrLf
                            End If
                        Next
                        Label2.Visible = True
                        Label2.BringToFront()
                        Label2.Location = New Point(MousePosition.X, MousePosition.Y)

                    Catch ex As Exception

                    End Try
                End If
                If SetExcelFor120 Then
                    SetFormula()
                    ' Locking works by enabling sheet protection and sending Enter to move off the
                    ' cell. The sleep gives the control time before the key is sent. An Exit Sub
                    ' inside this Try also skips the SetSNo call at the end.
                    If ExcelObj.ActiveCell.Column = 6 Or ExcelObj.ActiveCell.Column = 9 Or ExcelObj.ActiveCell.Column = 12 Or ExcelObj.ActiveCell.Column = 15 Or ExcelObj.ActiveCell.Row = 1 Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(100)
                        SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If
                ElseIf SetExcelForDirector Then
                    SetFormula()
                    If ExcelObj.ActiveCell.Column = 17 Or ExcelObj.ActiveCell.Row = 1 Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(100)
                        SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If
                ElseIf SetExcelForDebenture Then
                    SetFormulaForDebenture()
                    If ExcelObj.ActiveCell.Column = 5 Or ExcelObj.ActiveCell.Row = 1 Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(100)
                        SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If
                End If
                ' This holds for every layout: row 1 is always locked, and any other cell is
                ' unprotected so it can be edited.
                If ExcelObj.ActiveCell.Row = 1 Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    System.Threading.Thread.Sleep(100)
                    SendKeys.Send("{Enter}")
                    Exit Sub
                Else
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If

                Dim TooltipTitle As String
                ' An address such as "$C$7" becomes "C$7" and then "C". The tooltip title is then
                ' read from cell C4.
                TooltipTitle = ExcelObj.ActiveCell.Address.Substring(1)
                TooltipTitle = TooltipTitle.Substring(0, TooltipTitle.IndexOf("$"))
                Dim TooltipLocation As New Point(MousePosition.X, MousePosition.Y)
                Dim TooltipMessage As String
                TooltipMessage = GetToolTipText()

                ' No tooltip is shown when GetToolTipText returns nothing to display.
                If TooltipMessage = "" Then
                    Exit Sub
                End If

                TT_Sheet.Active = True
                TT_Sheet.IsBalloon = False
                TT_Sheet.ToolTipIcon = ToolTipIcon.Info
                TT_Sheet.ToolTipTitle = CType(ExcelObj.ActiveSheet.Range(TooltipTitle & "4").Value, String)
                TT_Sheet.SetToolTip(ExcelObj, TooltipMessage)
                TT_Sheet.Show(TooltipMessage, ExcelObj, ExcelObj.PointToClient(TooltipLocation))
            End If
        Catch ex As Exception

        End Try
        ' Runs after an exception or a normal finish, but not after the Exit Sub branches above.
        SetSNo()
    End Sub
    ''' <summary>
    ''' Writes a serial number into column A equal to the row minus 4, so row 5 gets 1.
    ''' </summary>
    Private Sub SetSNo()
        Try
            Dim s As String = ExcelObj.ActiveCell.Address
            ' Skips any address containing "A", which covers column A and columns such as "AB".
            If s.Contains("A") = False Then
                ' The row number is taken after the last "$", so "$C$9" gives 9.
                Dim crntRow As String = s.Trim.Substring(s.LastIndexOf("$") + 1)
                Dim cRow As Integer = Val(crntRow)
                If cRow >= 5 Then
                    ' A row is left unnumbered only when the row above has no serial and this
                    ' row's column B is empty. Clicking C9 when A8 holds 4 writes 5 into A9.
                    If ExcelObj.ActiveSheet.Range("A" & cRow - 1).Text.ToString.Trim = "" And ExcelObj.ActiveSheet.Range("B" & cRow).Text.ToString.Trim = "" Then
                    Else
                        ExcelObj.ActiveSheet.Range("A" & cRow).Value = cRow - 4
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetReportingCurrency(ByVal country As String)
        Try
            ' Scans row-1 header cells from column 5 up to mdl_NoOfRows for the currency header.
            ' The value is written into that column of the active row.
            For i As Integer = 5 To mdl_NoOfRows
                If NullCheckString(ExcelObj.Cells(1, i).Text).Trim.ToLower = "Reporting Currency Of Subsidiary".ToLower Then
                    ' A country that is missing from ht_Country or maps to blank falls back to
                    ' "INR". Any found code is upper-cased.
                    If NullCheckString(ht_Country(country)).Trim <> "" Then

                        ExcelObj.Cells(ExcelObj.ActiveCell.Row, i).Value = NullCheckString(ht_Country(country)).Trim.ToUpper
                    Else
                        ExcelObj.Cells(ExcelObj.ActiveCell.Row, i).Value = "INR"

                    End If
                    ' Only the first matching header column is filled.
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
