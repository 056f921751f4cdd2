Option Explicit On

''' <summary>
''' Edits the label amounts of one tagged link and writes them back to the tagging form's tables.
''' Grid cells 0 to 2 are what the user sees and edits. Hidden cells 3 to 10 hold the values as
''' loaded, so a save can tell edited values from unchanged ones.
''' </summary>
Public Class Frm_ShowDetails
    ''' <summary>
    ''' mdl_CurrDt and mdl_PrvDt hold the same table objects passed to SendOption, so clearing and
    ''' refilling them changes the caller's tables directly. mdl_LinkId is stamped on every rebuilt
    ''' row and is the Id checked in the tag form's delete tables.
    ''' </summary>
    Dim mdl_LblName As String, mdl_CurrDt As DataTable, mdl_PrvDt As DataTable, mdl_LinkId As Integer = 0

    ''' <summary>
    ''' Call this before showing the form. Without it both table fields stay Nothing, FillGridView's
    ''' Try swallows the failure, and the grid stays empty.
    ''' </summary>
    Public Sub SendOption(ByRef CurrDt As DataTable, ByRef PrvDt As DataTable, ByVal LinkId As Integer)

        mdl_CurrDt = CurrDt
        mdl_LinkId = LinkId
        mdl_PrvDt = PrvDt

        FillGridView()

    End Sub

    ''' <summary>
    ''' Rounds an amount string by splitting at the last decimal point and comparing the fraction
    ''' part with 0.5, away from zero for negatives. Level 0 or 1 gives whole units and any other
    ''' level gives two decimals. The result is always a Double.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double

        Dim pre_amnt As String
        If mdl_Lvl_of_rounding = 1 Or mdl_Lvl_of_rounding = 0 Then
            If amnt1.Contains(".") Then
                ' "12.5" splits into "12" and ".5"; 0.5 is at least 0.5, so the result is 13.
                ' "12.4" gives 12.
                If Val(amnt1) >= 0 Then
                    pre_amnt = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(pre_amnt) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                Else
                    ' For "-2.7" the integer part is "-2" and Val(".7") is 0.7, so the result is
                    ' -3. "-2.3" stays -2.
                    Dim neg_amnt As String
                    neg_amnt = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(neg_amnt) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                End If
            Else
                ' With no decimal point the value is already whole and is returned as Val reads
                ' it.
                Return Val(amnt1)
            End If
        Else
            Dim pre_amnt1 As String
            ' The two-decimal case shifts the value two places, rounds that as whole units, then
            ' divides back. "12.345" becomes 1234.5, rounds up to 1235, and returns 12.35.
            amnt1 = Val(amnt1) * 100
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    pre_amnt = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(pre_amnt) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                Else
                    pre_amnt1 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(pre_amnt1) >= 0.5 Then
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

    ''' <summary>
    ''' Fills one grid row per label and year pair. Current-year labels come first, then
    ''' previous-year labels that have no current match, so a label found in both tables appears
    ''' only once. Any exception ends the fill, leaving the rows added so far and turning off both
    ''' save buttons so the partial grid cannot replace the tables.
    ''' </summary>
    Private Sub FillGridView()
        Try
            Dim row As DataRow

            ' Clearing first keeps Cnt equal to the index of each row that Rows.Add appends.
            dgv_Detail.Rows.Clear()
            Dim Cnt As Integer = 0

            For Each row In mdl_CurrDt.Rows
                dgv_Detail.Rows.Add()
                dgv_Detail.Rows(Cnt).Cells(0).Value = row.Item("LabelName")

                dgv_Detail.Rows(Cnt).Cells(1).Value = GetRoundOff(CStr(row.Item("Amount"))).ToString

                ' The previous-year amount is looked up by the same LabelName and LabelRelation
                ' pair. It is "0" when no previous row exists.
                dgv_Detail.Rows(Cnt).Cells(2).Value = GetPrvAmnt(row.Item("LabelName").ToString, row.Item("LabelRelation").ToString)


                ' Cells 3 and 5 snapshot the displayed amounts. A save compares the edited text
                ' against these to decide whether the spreadsheet link in cells 4 and 6 is kept.
                dgv_Detail.Rows(Cnt).Cells(3).Value = GetRoundOff(CStr(row.Item("Amount"))).ToString
                dgv_Detail.Rows(Cnt).Cells(4).Value = row.Item("Relation")

                dgv_Detail.Rows(Cnt).Cells(5).Value = dgv_Detail.Rows(Cnt).Cells(2).Value
                dgv_Detail.Rows(Cnt).Cells(6).Value = GetPrvRelation(row.Item("LabelName").ToString, row.Item("LabelRelation").ToString)
                dgv_Detail.Rows(Cnt).Cells(7).Value = row.Item("LabelName")
                dgv_Detail.Rows(Cnt).Cells(8).Value = row.Item("LabelRelation")
                ' Cell 9 holds the current-year FootNote and cell 10 the matching previous-year
                ' FootNote, if any. Previous-only rows fill cell 10 further down.
                dgv_Detail.Rows(Cnt).Cells(9).Value = row.Item("FootNote")
                dgv_Detail.Rows(Cnt).Cells(10).Value = GetPrvFootNote(row.Item("LabelName").ToString, row.Item("LabelRelation").ToString)
                Cnt += 1
            Next
            ' Previous-year rows run second, and their missing current-year side is looked up the
            ' same way.
            For Each PrvRow As DataRow In mdl_PrvDt.Rows
                If CheckIfExist(PrvRow.Item("LabelName").ToString, PrvRow.Item("LabelRelation").ToString) = False Then
                    dgv_Detail.Rows.Add()
                    dgv_Detail.Rows(Cnt).Cells(0).Value = PrvRow.Item("LabelName")
                    dgv_Detail.Rows(Cnt).Cells(1).Value = GetCurrAmnt(PrvRow.Item("LabelName").ToString, PrvRow.Item("LabelRelation").ToString)
                    dgv_Detail.Rows(Cnt).Cells(2).Value = GetRoundOff(CStr(PrvRow.Item("Amount"))).ToString
                    ' Copies the current amount as its baseline, "0" when the label has no current
                    ' row.
                    dgv_Detail.Rows(Cnt).Cells(3).Value = dgv_Detail.Rows(Cnt).Cells(1).Value
                    dgv_Detail.Rows(Cnt).Cells(4).Value = GetCurrRelation(PrvRow.Item("LabelName").ToString, PrvRow.Item("LabelRelation").ToString)
                    dgv_Detail.Rows(Cnt).Cells(5).Value = GetRoundOff(CStr(PrvRow.Item("Amount"))).ToString
                    dgv_Detail.Rows(Cnt).Cells(6).Value = PrvRow.Item("Relation")
                    dgv_Detail.Rows(Cnt).Cells(7).Value = PrvRow.Item("LabelName")
                    dgv_Detail.Rows(Cnt).Cells(8).Value = PrvRow.Item("LabelRelation")
                    dgv_Detail.Rows(Cnt).Cells(10).Value = PrvRow.Item("FootNote")
                    Cnt += 1
                End If
            Next

        Catch ex As Exception
            btn_Save.Enabled = False
            Button1.Enabled = False
        End Try
    End Sub

    Private Function GetPrvFootNote(ByVal Name As String, ByVal Relation As String) As String
        Dim rows() As DataRow = mdl_PrvDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'")
        If rows.Length > 0 Then
            Return rows(0).Item("FootNote").ToString
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Matches on the LabelName and LabelRelation pair. Each value passes through
    ''' AssignDatabasepChar before it is quoted into the Select filter, so duplicates in the table
    ''' still just give True.
    ''' </summary>
    Private Function CheckIfExist(ByVal Name As String, ByVal Relation As String) As Boolean
        If mdl_CurrDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'").Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the rounded amount of the first matching current-year row, as text. It returns "0"
    ''' when there is no match.
    ''' </summary>
    Private Function GetCurrAmnt(ByVal Name As String, ByVal Relation As String) As String

        Dim pre_amnt As Double = 0

        If mdl_CurrDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'").Length > 0 Then
            Return GetRoundOff(mdl_CurrDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'")(0).Item("Amount").ToString).ToString
        Else
            Return "0"
        End If

    End Function

    ''' <summary>
    ''' Returns the Relation of the first matching current-year row, or "" when there is none. With
    ''' "", a later SetColor call fails to parse and highlights nothing.
    ''' </summary>
    Private Function GetCurrRelation(ByVal Name As String, ByVal Relation As String) As String

        Dim pre_amnt As Double = 0

        If mdl_CurrDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'").Length > 0 Then
            Return mdl_CurrDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'")(0).Item("Relation").ToString
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Same lookup as GetCurrAmnt, run against the previous-year table.
    ''' </summary>
    Private Function GetPrvAmnt(ByVal Name As String, ByVal Relation As String) As String
        Dim pre_amnt As Double = 0
        If mdl_PrvDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'").Length > 0 Then
            Return GetRoundOff(mdl_PrvDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'")(0).Item("Amount").ToString).ToString
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Same lookup as GetCurrRelation, run against the previous-year table. Labels with no previous
    ''' row get "".
    ''' </summary>
    Private Function GetPrvRelation(ByVal Name As String, ByVal Relation As String) As String
        Dim pre_amnt As Double = 0
        If mdl_PrvDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'").Length > 0 Then
            Return mdl_PrvDt.Select("LabelName = '" & AssignDatabasepChar(Name) & "' and LabelRelation = '" & AssignDatabasepChar(Relation) & "'")(0).Item("Relation").ToString
        Else
            Return ""
        End If
    End Function


    Private Sub dgv_Detail_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Detail.CellValueChanged
        If e.ColumnIndex = 1 Then
        End If
    End Sub

    ''' <summary>
    ''' Resets the spreadsheet cell named by every row's Relation in both tables to colour index 0,
    ''' then empties both tables. Each row has its own Try, so a Relation that fails to parse only
    ''' skips that row.
    ''' </summary>
    Private Sub RemoveAllLinkage()
        Dim obj_frm_Tag As frm_TagNotes, row As DataRow
        Try
            obj_frm_Tag = mdl_GlobalObjects.obj_frm_TagNotes

            For Each row In mdl_CurrDt.Rows
                Try
                    Dim TgMark As String = NullCheckString(row.Item("Relation"))
                    ' Relation has the form "row,col^sheet". "5,3^2" gives sheet 2, row 5 and
                    ' column 3, with the column taken from the text between the first comma and
                    ' the last caret.
                    Dim SheetName As Integer = CInt(Val(TgMark.Substring(TgMark.LastIndexOf("^") + 1)))
                    Dim Rowno As Integer = CInt(Val(TgMark.Substring(0, TgMark.IndexOf(","))))
                    Dim ColNo As Integer = CInt(Val(TgMark.Substring(TgMark.IndexOf(",") + 1, TgMark.LastIndexOf("^") - (TgMark.IndexOf(",") + 1))))

                    ' Protection is lifted just for the format change and turned back on
                    ' afterwards.
                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = False
                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Cells(Rowno, ColNo).Interior.ColorIndex = 0
                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = True
                Catch ex As Exception

                End Try
            Next
            For Each row In mdl_PrvDt.Rows
                Try
                    Dim TgMark As String = NullCheckString(row.Item("Relation"))
                    Dim SheetName As Integer = CInt(Val(TgMark.Substring(TgMark.LastIndexOf("^") + 1)))
                    Dim Rowno As Integer = CInt(Val(TgMark.Substring(0, TgMark.IndexOf(","))))
                    Dim ColNo As Integer = CInt(Val(TgMark.Substring(TgMark.IndexOf(",") + 1, TgMark.LastIndexOf("^") - (TgMark.IndexOf(",") + 1))))

                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = False
                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Cells(Rowno, ColNo).Interior.ColorIndex = 0
                    obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = True
                Catch ex As Exception

                End Try
            Next
            ' Clearing here is safe because the grid already holds every value needed to rebuild
            ' both tables.
            mdl_CurrDt.Rows.Clear()
            mdl_PrvDt.Rows.Clear()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds both tables from the grid and hands them to the tag form, then closes.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Dim CurrLblname As String = "", PrvLblName As String = "", CurrRelation As String = "", PrvRelation As String = "", CurrLblAmnt As Double = 0, PrvLblAmnt As Double = 0, CurrPre As String = "", CurrFootNote As String = ""
        Dim PrvPre As String = "", PrvlabelRel As String = "", PrvFootNote As String = ""
        ' This must run before the loop, because it reads the old Relation values before the
        ' tables are emptied. Links kept by the loop are highlighted again afterwards.
        RemoveAllLinkage()
        Try
            Dim row As DataGridViewRow

            For Each row In dgv_Detail.Rows

                Try

                    ' A renamed label keeps its new text and gets a blank CurrFootNote value. An
                    ' unchanged label keeps the loaded name and carries cell 8, the loaded
                    ' LabelRelation, in CurrFootNote.
                    If NullCheckString(row.Cells(0).Value).Trim.ToString <> NullCheckString(row.Cells(7).Value).Trim.ToString Then
                        CurrLblname = NullCheckString(row.Cells(0).Value).Trim.ToString
                        CurrFootNote = ""
                    Else
                        CurrLblname = NullCheckString(row.Cells(7).Value).Trim.ToString
                        CurrFootNote = row.Cells(8).Value.ToString
                    End If

                    ' An edited amount drops its spreadsheet link, because CurrPre is blank. An
                    ' unchanged amount keeps the loaded value and Relation, and its cell is
                    ' highlighted again.
                    If NullCheckString(row.Cells(1).Value).Trim.ToString <> NullCheckString(row.Cells(3).Value).Trim.ToString Then
                        CurrLblAmnt = Val(NullCheckString(row.Cells(1).Value).Trim.ToString)
                        CurrPre = ""
                    Else
                        CurrLblAmnt = Val(NullCheckString(row.Cells(3).Value).Trim.ToString)
                        CurrPre = row.Cells(4).Value.ToString

                        SetColor(row.Cells(4).Value.ToString)
                    End If


                    ' CurrRelation takes cell 9 and PrvlabelRel takes cell 10. These are the
                    ' FootNote values loaded for current-year and previous-only rows.
                    CurrRelation = NullCheckString(row.Cells(9).Value).Trim

                    PrvlabelRel = NullCheckString(row.Cells(10).Value).Trim

                    ' Values are added by position, so their order must match the column order of
                    ' the caller's table.
                    mdl_CurrDt.Rows.Add(0, mdl_LinkId, CurrLblAmnt, CurrPre, CurrLblname, CurrFootNote, CurrRelation)

                    ' The previous-year side follows the same rule, using cells 2, 5 and 6.
                    If NullCheckString(row.Cells(2).Value).Trim.ToString <> NullCheckString(row.Cells(5).Value).Trim.ToString Then
                        PrvLblAmnt = Val(NullCheckString(row.Cells(2).Value).Trim.ToString)
                        PrvPre = ""
                    Else
                        PrvLblAmnt = Val(NullCheckString(row.Cells(5).Value).Trim.ToString)
                        PrvPre = row.Cells(6).Value.ToString
                        SetColor(row.Cells(6).Value.ToString)

                    End If

                    ' The previous-year row reuses the current label name and CurrFootNote, so
                    ' both tables stay paired by label.
                    mdl_PrvDt.Rows.Add(0, mdl_LinkId, PrvLblAmnt, PrvPre, CurrLblname, CurrFootNote, PrvlabelRel)

                Catch ex As Exception

                End Try

            Next

            ' Sets the tag form's update flag and points both table property pairs at the rebuilt
            ' tables.
            With mdl_GlobalObjects.obj_frm_TagNotes
                .chkflgforupdate = True

                .PrevDataTable = mdl_PrvDt
                .CurDataTable = mdl_CurrDt

                .Prevdt = mdl_PrvDt
                .dt = mdl_CurrDt

                ' LinkId is added to PrevDtDel and DtDel only if it is missing, so saving twice
                ' never adds a duplicate Id.
                If .PrevDtDel.Select("Id = " & mdl_LinkId).Length = 0 Then _
                      .PrevDtDel.Rows.Add(mdl_LinkId, "")


                If .DtDel.Select("Id = " & mdl_LinkId).Length = 0 Then _
                     .DtDel.Rows.Add(mdl_LinkId, "")
            End With

            Me.Close()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Parses Relation the same way RemoveAllLinkage does and sets that cell to colour index 36. An
    ''' empty or malformed Relation throws inside the Try and changes nothing.
    ''' </summary>
    Private Sub SetColor(ByVal Relation As String)
        Try
            Dim obj_frm_Tag As frm_TagNotes
            obj_frm_Tag = mdl_GlobalObjects.obj_frm_TagNotes

            Dim TgMark As String = Relation
            Dim SheetName As Integer = CInt(Val(TgMark.Substring(TgMark.LastIndexOf("^") + 1)))
            Dim Rowno As Integer = CInt(Val(TgMark.Substring(0, TgMark.IndexOf(","))))
            Dim ColNo As Integer = CInt(Val(TgMark.Substring(TgMark.IndexOf(",") + 1, TgMark.LastIndexOf("^") - (TgMark.IndexOf(",") + 1))))

            obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = False
            obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Cells(Rowno, ColNo).Interior.ColorIndex = 36
            obj_frm_Tag.AxSpreadsheet1.Sheets(SheetName).Protection.Enabled = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every close path disposes the form, so an instance cannot be shown again after closing.
    ''' </summary>
    Private Sub Frm_ShowDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even while the grid has focus.
    ''' </summary>
    Private Sub Frm_ShowDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub


    ''' <summary>
    ''' Saves like btn_Save, except that each row's Relation values become a text listing every grid
    ''' row with its amount.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CurrLblname As String = "", PrvLblName As String = "", CurrRelation As String = "", PrvRelation As String = "", CurrLblAmnt As Double = 0, PrvLblAmnt As Double = 0, CurrPre As String = "", CurrFootNote As String = ""
        Dim PrvPre As String = "", PrvlabelRel As String = "", PrvFootNote As String = ""
        RemoveAllLinkage()
        Try
            Dim row As DataGridViewRow
            For Each row In dgv_Detail.Rows

                Try

                    If NullCheckString(row.Cells(0).Value).Trim.ToString <> NullCheckString(row.Cells(7).Value).Trim.ToString Then
                        CurrLblname = NullCheckString(row.Cells(0).Value).Trim.ToString
                        CurrFootNote = ""
                    Else
                        CurrLblname = NullCheckString(row.Cells(7).Value).Trim.ToString
                        CurrFootNote = row.Cells(8).Value.ToString
                    End If

                    If NullCheckString(row.Cells(1).Value).Trim.ToString <> NullCheckString(row.Cells(3).Value).Trim.ToString Then
                        CurrLblAmnt = Val(NullCheckString(row.Cells(1).Value).Trim.ToString)
                        CurrPre = ""
                    Else
                        CurrLblAmnt = Val(NullCheckString(row.Cells(3).Value).Trim.ToString)
                        CurrPre = row.Cells(4).Value.ToString
                        SetColor(row.Cells(4).Value.ToString)

                    End If
                    Dim footnoteCurr As String = "", footnotePrv As String = ""
                    ' The text is rebuilt in full for every outer row, so all rows get the same
                    ' text. With rows Cash 100/80 and Bank 50/40, the current text is "Cash  :
                    ' 100", a line break, then "Bank  :  50".
                    For Each row1 As DataGridViewRow In dgv_Detail.Rows
                        ' The last grid index is skipped, and a line break is added before every
                        ' row after index 0.
                        If row1.Index = dgv_Detail.Rows.Count - 1 Then

                        Else
                            If row1.Index > 0 Then
                                footnoteCurr = footnoteCurr & vbCrLf
                                footnotePrv = footnotePrv & vbCrLf
                            End If
                            footnoteCurr = footnoteCurr & row1.Cells(0).Value.ToString & "  :  " & Val(row1.Cells(1).Value.ToString)
                            footnotePrv = footnotePrv & row1.Cells(0).Value.ToString & "  :  " & Val(row1.Cells(2).Value.ToString)
                        End If


                    Next
                    ' The built texts take the place of cells 9 and 10, which btn_Save would have
                    ' used.
                    CurrRelation = footnoteCurr

                    PrvlabelRel = footnotePrv

                    mdl_CurrDt.Rows.Add(0, mdl_LinkId, CurrLblAmnt, CurrPre, CurrLblname, CurrFootNote, CurrRelation)

                    If NullCheckString(row.Cells(2).Value).Trim.ToString <> NullCheckString(row.Cells(5).Value).Trim.ToString Then
                        PrvLblAmnt = Val(NullCheckString(row.Cells(2).Value).Trim.ToString)
                        PrvPre = ""
                    Else
                        PrvLblAmnt = Val(NullCheckString(row.Cells(5).Value).Trim.ToString)
                        PrvPre = row.Cells(6).Value.ToString
                        SetColor(row.Cells(6).Value.ToString)

                    End If

                    mdl_PrvDt.Rows.Add(0, mdl_LinkId, PrvLblAmnt, PrvPre, CurrLblname, CurrFootNote, PrvlabelRel)

                Catch ex As Exception

                End Try

            Next

            With mdl_GlobalObjects.obj_frm_TagNotes
                .chkflgforupdate = True

                .PrevDataTable = mdl_PrvDt
                .CurDataTable = mdl_CurrDt

                .Prevdt = mdl_PrvDt
                .dt = mdl_CurrDt

                ' The tag form's current tree node is marked through SetModifiedFont with 2 and
                ' then 3. These calls are made only by this save option.
                .SetModifiedFont(.trv_Cal.CurrentNode, 2)
                .SetModifiedFont(.trv_Cal.CurrentNode, 3)

                If .PrevDtDel.Select("Id = " & mdl_LinkId).Length = 0 Then _
                      .PrevDtDel.Rows.Add(mdl_LinkId, "")


                If .DtDel.Select("Id = " & mdl_LinkId).Length = 0 Then _
                     .DtDel.Rows.Add(mdl_LinkId, "")
            End With

            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
