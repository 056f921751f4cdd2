Imports OWC11
Imports System.Windows.Forms
Imports System.Math
Imports WebControlCS
Imports System.Collections

Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

#Region "Event"
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Dim X, i As Int32
        Dim y As Double
        Dim colName, str_InWord, str As String
        Dim p As Double
        Dim jj, ii As Int32
        Dim r As Double
        Dim q As String
        Try
            ' ViewableRange ends with the last row after a "$", so "$A$1:$Z$120" gives "120", and
            ' Val turns that into 120. If this fails for any reason, 500 rows are scanned instead.
            mdl_NoOfRows = Val(ExcelObj.ViewableRange.Substring(ExcelObj.ViewableRange.LastIndexOf("$") + 1))
        Catch ex As Exception
            mdl_NoOfRows = 500
        End Try
        ' Index 0 is the unselected entry, 1 is the current year and 2 is the previous year. If
        ' the year box is hidden, yyyy keeps whatever value it held before.
        If grp_year.Visible And cmb_year.SelectedIndex <= 0 Then
            MessageBox.Show("Please Select Year.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmb_year.Select()
            cmb_year.Focus()
            Exit Sub
        ElseIf cmb_year.SelectedIndex = 1 Then
            yyyy = Val(Gbl_CurrentYear)
        ElseIf cmb_year.SelectedIndex = 2 Then
            yyyy = Val(Gbl_PreviousYear)
        End If
        ' The tuple name is matched without regard to case, so currency details are saved before
        ' the grid is checked.
        If mdl_TuppleName.ToLower.Contains("DetailsOfSubsidiaries".ToLower) Then SaveCurrencyInfo()
        Try
            AL_NewTupleIds = New Hashtable
            ' Protection is switched off at the start of every save, and nothing in this method
            ' switches it back on.
            If ExcelObj.ActiveSheet.Protection.Enabled Then
                ExcelObj.ActiveSheet.Protection.Enabled = False
            End If
            ' When the party or subsidiary combo is shown, index 0 blocks the save; which message
            ' appears depends on the label text.
            If GroupBox1.Visible = True Then
                If cmb.SelectedIndex = 0 Then
                    If lbl_Name.Text = "Details of amount and nature of related party transactions" Then
                        MessageBox.Show("Please Select Name of Related Party.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Please Select Name of Subsidiary.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Exit Sub
                End If
            End If
            If SetExcelFor120 Then
                If Check_ILO() = False Then Exit Sub
            End If
            ' Validation pass. Data starts at row 5 because rows 1–4 hold column metadata, and it
            ' skips every row where B is blank, as the save pass does. Blank cells never reach IsValid. Any
            ' failure exits before the database is opened, so nothing is deleted.
            For i = 5 To mdl_NoOfRows
                If ExcelObj.ActiveSheet.Range("B" & i).Text.ToString.Trim.Length > 0 Then
                    For X = 2 To TotalCols + 1
                        ' Turns a column index into a letter: 2 gives "B", 26 gives "Z", 27 gives
                        ' "AA" and 28 gives "AB", which reaches as far as "AZ" at 52.
                        If X > 26 Then
                            jj = X - 27
                            colName = "A" & Chr(jj + 65)
                        Else
                            colName = Chr(X + 64)
                        End If
                        str = ""
                        str = ExcelObj.ActiveSheet.Range(colName & i).Text
                        If str.Trim = "" And ExcelObj.ActiveSheet.Range(colName & "1").Font.Color = "255" Then

                        ElseIf str.Trim <> "" Then
                            If IsValid(str, colName, i) = False Then Exit Sub
                        End If
                    Next
                Else
                    Continue For
                End If
            Next
            ' A new connection is opened for each save, on the file ConnSTR & Global_Comp &
            ' ".mdb".
            conn1 = New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            conn1.Open()
            ' Delete-then-insert: every stored row for this note and year is removed first, so
            ' after the save the table holds exactly what the grid holds.
            DeleteAllData()
            ' As in the validation pass, only column B is tested here, and blank rows are skipped
            ' rather than ending the loop. p numbers the saved rows 1, 2, 3… with no gaps.
            For i = 5 To mdl_NoOfRows
                If ExcelObj.ActiveSheet.Range("B" & i).Text.ToString.Trim.Length > 0 Then
                    p += 1
                    For X = 2 To TotalCols + 1
                        If X > 26 Then
                            ii = X - 27
                            colName = "A" & Chr(ii + 65)
                        Else
                            colName = Chr(X + 64)
                        End If
                        str_InWord = ""
                        ' Row 4 holds each column's type. "date" cells are stored through
                        ' DateToNumber, and "monetary" cells lose their commas, so "1,250,000"
                        ' becomes "1250000".
                        If ExcelObj.ActiveSheet.Range(colName & 4).Text.ToString.ToLower.Contains("date") Then
                            If ExcelObj.ActiveSheet.Range(colName & i).Text.ToString.Trim <> "" Then
                                str_InWord = UtilHelper.DateToNumber(CDate(ExcelObj.ActiveSheet.Range(colName & i).Text))
                            End If
                        Else
                            str_InWord = ExcelObj.ActiveSheet.Range(colName & i).Text
                        End If

                        If str_InWord.Trim = "" Then
                        Else
                            If ExcelObj.ActiveSheet.Range(colName & 4).Text.ToString.Trim = "monetary" Then
                                If str_InWord.Contains(",") Then str_InWord = str_InWord.Replace(",", "")
                            End If
                            ' Rows 2 and 3 carry per-column metadata that goes to SaveTupleData
                            ' along with the row number p. The row 2 text is converted to Double.
                            r = ExcelObj.ActiveSheet.Range(colName & "2").Text
                            q = ExcelObj.ActiveSheet.Range(colName & "3").Text
                            If SaveTupleData(p, r, q, str_InWord) = -1 Then Exit Sub
                            ' Only after column B is inserted does the row's child data get
                            ' re-pointed. Index i − 4 maps sheet row 5 to entry 1 of
                            ' AL_OldTupleIds.
                            If X = 2 Then
                                If AL_OldTupleIds.Count > 0 And ParentNodeIsTuple = False Then
                                    UpdateSubTuple(i - 4)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' Totals are written only after every row is saved, and the tag-notes form is
            ' refreshed if it can take focus.
            If SetExcelFor120 Then
                SaveTotal120(conn1)
                If obj_frm_TagNotes IsNot Nothing Then
                    If obj_frm_TagNotes.CanFocus Then obj_frm_TagNotes.refreshData()
                End If
            End If
            ' After the For loop ends, i equals mdl_NoOfRows + 1, so the message appears whenever
            ' at least row 5 was scanned.
            If i > 5 Then
                MsgBox("Record Saved", MsgBoxStyle.OkOnly, Nothing)
                ' The fill button is enabled only when cell A5 is empty.
                If ExcelObj.ActiveSheet.Range("A5").Text = Nothing Then
                    Btn_FillDir.Enabled = True
                Else
                    Btn_FillDir.Enabled = False
                End If
            End If
            ' Reload sizing: four header rows are added to the record count when it exceeds 46,
            ' otherwise 50 rows are used. For example, 60 records gives 64 rows, and 46 records
            ' gives 50.
            If ParentNodeIsTuple = True And GroupBox1.Visible = True Then 'for Sub part
                SubTupleID = hs.Item(cmb.SelectedItem)
                y = GetNoOfRecords(SubTupleID)
                mdl_rec = y
                If y > 46 Then
                    mdl_NoOfRows = y + 4
                Else
                    mdl_NoOfRows = 50
                End If
                If SetExcelFor120 Then SetFormula()
                LoadData(SubTupleID)
                SetRoundValue()
            Else
                Dim d As Double
                d = GetNoOfRecords(Val(lbl_ID.Text))
                mdl_rec = d
                If d > 46 Then
                    mdl_NoOfRows = d + 4
                Else
                    mdl_NoOfRows = 50
                End If
                If SetExcelFor120 Then SetFormula()
                LoadData(lbl_ID.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            conn1.Close()

        End Try
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Runs on the already-open conn1. Errors are raised, so btn_Save_Click stops before
    ''' inserting.
    ''' </summary>
    Private Function DeleteAllData()
        Try
            cmd = New OleDb.OleDbCommand
            ' OLE DB binds "?" parameters by position, so the AddWithValue calls must follow the
            ' placeholder order; the "@" names are not used for matching.
            If ParentNodeIsTuple = True And SubTupleID IsNot Nothing Then
                cmd.CommandText = "Delete From NotesToAccount where SubTupleID=? and ParentTupleID=? and Flag1=?"
                cmd.Parameters.AddWithValue("@SubTupleID", Val(SubTupleID))
                cmd.Parameters.AddWithValue("@ParentTupleID", Val(lbl_ID.Text))
                cmd.Parameters.AddWithValue("@Flag1", yyyy)
            Else
                cmd.CommandText = "Delete From NotesToAccount where ParentTupleID=? and Flag1=?"
                cmd.Parameters.AddWithValue("@ParentTupleID", Val(lbl_ID.Text))
                cmd.Parameters.AddWithValue("@Flag1", yyyy)
            End If
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Text without a comma goes to UtilHelper.IsNumeric. Text with a comma is valid only when
    ''' every piece is a signed integer, so "+1,-2" passes and "1,2" fails. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Function IsNumeric(ByVal inputString As String) As Boolean
        Try
            Dim strAry() As String
            Dim rx As Text.RegularExpressions.Regex
            rx = New Text.RegularExpressions.Regex("^[-+]\d+$")
            If inputString.Contains(",") Then
                strAry = inputString.Split(","c)
            Else
                Return UtilHelper.IsNumeric(inputString)
            End If
            If strAry.Length > 0 Then
                For i As Integer = 0 To strAry.Length - 1
                    If Not rx.Match(strAry(i)).Success Then
                        Return False
                    End If
                Next
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The first alternative allows an optional sign, digits with comma groups, an optional
    ''' fraction and an exponent that only takes "+", so "1,234.50" passes but "1e-5" fails. The
    ''' second alternative accepts a leading point, as in ".5" or "-.25".
    ''' </summary>
    Private Function IsDecimal(ByVal inputString As String) As Boolean
        Dim rx As Text.RegularExpressions.Regex = New Text.RegularExpressions.Regex("(^[-+]?\d+(,\d*)*\.?\d*([Ee][+]\d*)?$)|(^[-+]?\d*(,\d*)*\.\d+([Ee][+]\d*)?$)")
        Return rx.Match(inputString).Success
    End Function

    ''' <summary>
    ''' Max(ID) is read right after the column-B insert, so it returns the highest ID at that
    ''' moment. Rows of the same year whose SubTupleId equals the row's old ID are then re-pointed
    ''' to it.
    ''' </summary>
    Private Sub UpdateSubTuple(ByVal Index As Integer)
        Dim oldSB, autoId As Double
        oldSB = Val(AL_OldTupleIds(Index))
        Try
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "Select Max(ID) From NotesToAccount"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            autoId = cmd.ExecuteScalar
            cmd = New OleDb.OleDbCommand
            cmd.CommandText = "Update NotesToAccount Set SubTupleId=" & autoId & " where SubTupleId=" & oldSB & " and Flag1=" & yyyy
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Note 120"
    Private Sub SaveTotal120(ByVal con As OleDb.OleDbConnection)
        cmd = New OleDb.OleDbCommand
        Dim i As Int32
        Dim str As String
        Dim Equity, Preference, Total As Double
        Equity = 0.0
        Preference = 0.0
        Dim E1, P1, T1 As Double
        E1 = 0.0
        P1 = 0.0
        Total = 0.0
        Dim tb As String = ""
        Try
            ' The previous year selects PreviousLinkedAmount and the current year LinkedAmount.
            If yyyy = Val(Gbl_PreviousYear) Then
                tb = "PreviousLinkedAmount"
            ElseIf yyyy = Val(Gbl_CurrentYear) Then
                tb = "LinkedAmount"
            End If
            str = "Delete From " & tb & " Where " & " LinkId in(153,154,155,157,158,159,161,162,163)"
            cmd.CommandText = str
            cmd.Connection = con
            cmd.ExecuteNonQuery()
            For i = 5 To mdl_NoOfRows
                If NullCheckString(ExcelObj.ActiveSheet.Range("B" & i).Text).Trim = "" Then
                    Exit For
                ElseIf NullCheckString(ExcelObj.ActiveSheet.Range("B" & i).Text).Trim = "Equity" Then
                    Equity += Val(NullCheckString(ExcelObj.ActiveSheet.Range("F" & i).Text))
                    E1 += Val(NullCheckString(ExcelObj.ActiveSheet.Range("I" & i).Text))
                    T1 += Val(NullCheckString(ExcelObj.ActiveSheet.Range("L" & i).Text))
                ElseIf NullCheckString(ExcelObj.ActiveSheet.Range("B" & i).Text).Trim = "Preference" Then
                    Preference += Val(NullCheckString(ExcelObj.ActiveSheet.Range("F" & i).Text))
                    P1 += Val(NullCheckString(ExcelObj.ActiveSheet.Range("I" & i).Text))
                    Total += Val(NullCheckString(ExcelObj.ActiveSheet.Range("L" & i).Text))
                End If
            Next
            Try
                cmd = New OleDb.OleDbCommand
                cmd.Connection = con
                ' The amount is placed in the SQL text as it converts to a string, not passed as a
                ' parameter.
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(163," & Equity & ")"
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.Connection = con
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(159," & E1 & ")"
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(155," & T1 & ")"
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(162," & Preference & ")"
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(158," & P1 & ")"
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.Connection = con
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(154," & Total & ")"
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()


                'Applicable for 120
                cmd = New OleDb.OleDbCommand
                ' In VB, + binds tighter than &, so the two sums are added before the text is
                ' joined. Equity F values of 100 and 50 plus a Preference F value of 20 store 170
                ' under 161.
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(161," & Equity + Preference & ")"
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(157," & E1 + P1 & ")"
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                cmd.ExecuteNonQuery()

                cmd = New OleDb.OleDbCommand
                cmd.CommandText = "insert into " & tb & " (LinkId,Amount1) values(153," & T1 + Total & ")"
                cmd.CommandType = CommandType.Text
                cmd.Connection = con
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Common"
    ''' <summary>
    ''' Strips every single and double quote; empty input returns "" straight away.
    ''' </summary>
    Public Function FILTER_Part(ByVal OldString As String) As String
        If OldString = "" Then Return ""
        Dim NewString As String = OldString.Replace("'", "")
        NewString = NewString.Replace("""", "")
        Return NewString
    End Function

    ''' <summary>
    ''' Puts the text in proper case, removes quotes and spaces, then commas. " 1,500 " becomes
    ''' "1500", and blank text becomes "0".
    ''' </summary>
    Private Function GetValue(ByVal str As String) As String
        Dim st As String
        st = FILTER_Part(StrConv(str, VbStrConv.ProperCase)).Trim
        If st = "" Then
            Return "0"
        Else
            Return st.Replace(",", "")
        End If
    End Function
#End Region
End Class
