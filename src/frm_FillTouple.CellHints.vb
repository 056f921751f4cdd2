Imports QUATANO.mdl_GlobalFunctions
Imports QUATANO.mdl_GlobalVar
Imports QUATANO.mdl_SaveToDatabase
Imports QUATANO.mdl_FillTouple
Imports QUATANO.mdl_GlobalObjects
Imports QUATANO.MDIParent1
Imports Microsoft.Office.Interop
Imports OWC11
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports QUATANO.mdl_TextBoxManipulation

Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form



    ' for showing values
    Private Function GetToolTipText() As String

        ' Both helper forms are created fresh on every call and disposed in Finally. That holds
        ' even when a branch returns a hint without showing either one.
        fromKey = True
        obj_frm_ShowCt = New frm_ShowCtlr
        obj_Frm_Opacity = New Frm_Opacity

        Try
            Dim RangeStartRow As Integer
            Dim ColumnHead As String

            ' Row 1 holds column captions and is not an entry cell. Exit Function returns Nothing
            ' here, and Finally still disposes the helper forms.
            If ExcelObj.ActiveCell.Row = 1 Then
                Exit Function
            Else
                ' Sheet protection is switched off before any picker result is written to the
                ' cell. Nothing in this method switches it back on.
                If ExcelObj.ActiveSheet.Protection.Enabled = True Then
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If
            End If
            CurrentCellRange = ExcelObj.ActiveCell.Address(ReferenceStyle:=XlReferenceStyle.xlA1).ToString

            ' Splits the absolute address into column and row. For "$C$7", Substring(1) gives
            ' "C$7", the text after the last "$" gives row 7, and the text before the first "$"
            ' gives column "C".
            ColumnHead = ExcelObj.ActiveCell.Address(ReferenceStyle:=XlReferenceStyle.xlA1).ToString.Substring(1)
            RangeStartRow = ColumnHead.Substring(ColumnHead.LastIndexOf("$") + 1)
            ColumnHead = ColumnHead.Substring(0, (ColumnHead.IndexOf("$")))

            Value_frmCtrl = ""
            ' Seeds the shared value with the cell's displayed text so a picker can start from the
            ' current entry. The cell keeps it if the dialog leaves it unchanged.
            Value_frmCtrl = NullCheckString(ExcelObj.ActiveSheet.Range(CurrentCellRange).Text).Trim

            ' Row 4 of each column holds its data type and row 1 its caption. A column counts as a
            ' country column by either test, and the checks run in this order, so an earlier
            ' Contains match wins over later ones.
            If ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("country") Or ExcelObj.ActiveSheet.Range(ColumnHead + "1").Value.ToString.Trim.ToLower.Contains("Nationality Foreign Bank".ToLower) Then
                If fromKey = True Then
                    ' Unlike the other pickers, the country picker receives the country table
                    ' loaded in Load.
                    obj_frm_ShowCt.SetCtrl("country", "FillTuple", DS_country.Tables(0))
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    obj_frm_ShowCt.TopMost = True
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()
                    ' Country results are stored in upper case. The other picker results are
                    ' stored as returned.
                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl.Trim.ToUpper

                    ' For the subsidiaries tuple, a non-empty country also drives
                    ' SetReportingCurrency, using the lower-cased value.
                    If mdl_TuppleName.ToLower = "DetailsOfSubsidiaries".ToLower And (NullCheckString(Value_frmCtrl).Trim <> "") Then
                        SetReportingCurrency(Value_frmCtrl.Trim.ToLower)
                    End If

                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "1").Text.ToString.Trim.Trim.ToLower.Contains("permanent account number") Then
                ' This is the one text hint chosen from the row-1 caption rather than the row-4
                ' type.
                Return "Enter 10 Character PAN Number"

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("string") Then
                ' For plain string columns, the tooltip is the column caption from row 1.
                Return ExcelObj.ActiveSheet.Range(ColumnHead + "1").Value

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("cinnumber") Then
                Return "Enter 21 Characters CIN Number"

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.Contains("NatureOfRelatedParty") Then
                If fromKey = True Then
                    ' This test on the row-4 type has no ToLower, so only that exact casing of
                    ' "NatureOfRelatedParty" reaches this picker.
                    obj_frm_ShowCt.SetCtrl("natureofrelatedparty", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower = "monetary" Or _
                    ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower = "shares" Or _
                    ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower = "num:pershare" Then
                ' Reached only when the row-4 type equals monetary, shares or num:pershare
                ' exactly, unlike the Contains tests around it.
                Return "Enter Positive Numeric Value Only"

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofsubsidiary") Then  'typeofsubsidiary
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofsubsidiary", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("boolean") Then
                ' The boolean picker is seeded from the cell's Text only when its Value is empty.
                ' Otherwise it keeps the Text already stored at the top of the method.
                If NullCheckString(ExcelObj.ActiveSheet.Range(CurrentCellRange).Value).Trim = "" Then
                    Value_frmCtrl = NullCheckString(ExcelObj.ActiveSheet.Range(CurrentCellRange).Text)
                End If
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("boolean", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofgoods".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofgoods", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("natureofreport".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("natureofreport", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("sharetype".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("sharetype", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofdebenture".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofdebenture", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("srnnumber") Then
                Return "Enter 9 Characters SRN Number"

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("date") Then     'date
                ' When the cell text is empty, the shared value is reset to an empty string before
                ' the date picker opens.
                If NullCheckString(ExcelObj.ActiveSheet.Range(CurrentCellRange).Text).Trim = "" Then
                    Value_frmCtrl = NullCheckString(ExcelObj.ActiveSheet.Range(CurrentCellRange).Text).Trim
                End If
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("date", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()
                    ' An empty result leaves the cell untouched, so cancelling the picker keeps
                    ' the old date.
                    If Value_frmCtrl.Trim <> "" Then
                        ExcelObj.ActiveSheet.Range(CurrentCellRange).NumberFormat = "Standard"
                        ' Rebuilds the date from fixed positions: characters 0–1, 3–4 and 6–9
                        ' joined by dots. For example, "25/03/2014" becomes "25.03.2014". A result
                        ' shorter than ten characters throws, and the Catch below swallows it.
                        ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl.Substring(0, 2) & "." & Value_frmCtrl.Substring(3, 2) & "." & Value_frmCtrl.Substring(6, 4).ToString
                    End If
                    Value_frmCtrl = ""
                End If
                Return ""
            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("num:percent") Or _
                   ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("pure") Then
                ' Percent and pure columns share one hint. It asks for a fraction between 0 and 1,
                ' not a whole percentage.
                Return "Enter Percentege Between 0.00 and 1.00."

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("dinnumber") Then
                Return "Enter 8 Digits DIN Number."

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("decimal") Then
                Return "Enter Decimal Value."

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("contentofreport".ToLower) Then  'contentofreport
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("contentofreport", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofcashflowstatement".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofcashflowstatement", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("industrytype".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("industrytype", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofincomestatement".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofincomestatement", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("typeofbalancesheet".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("typeofbalancesheet", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""

            ElseIf ExcelObj.ActiveSheet.Range(ColumnHead + "4").Value.ToString.Trim.ToLower.Contains("natureofinvestment".ToLower) Then
                If fromKey = True Then
                    obj_frm_ShowCt.SetCtrl("natureofinvestment", "FillTuple", Nothing)
                    obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                    Frm_Opacity.FormType = "FillTuple"
                    obj_Frm_Opacity.ShowDialog()

                    ExcelObj.ActiveSheet.Range(CurrentCellRange).Value = Value_frmCtrl
                    Value_frmCtrl = ""
                End If
                Return ""
            End If
        Catch ex As Exception
        Finally
            ' Runs on every exit path, including Exit Function, every Return and a swallowed
            ' exception. It resets the entry flag, disposes both helper forms and clears the
            ' shared form type.
            fromKey = False
            obj_frm_ShowCt.Dispose()
            obj_Frm_Opacity.Dispose()
            Frm_Opacity.FormType = ""
        End Try

    End Function


    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picking a sub-tuple sizes the sheet from its record count, loads its records and then
    ''' applies rounding, in that order. Any failure is silently ignored.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb.SelectedIndexChanged
        Try
            ' A display item not present in hs yields Nothing, and then nothing below runs.
            SubTupleID = hs.Item(cmb.SelectedItem)
            If Not SubTupleID Is Nothing Then
                Dim rec As Double = GetNoOfRecords(SubTupleID)
                mdl_rec = rec
                ' Keeps at least 50 sheet rows, or four more rows than the record count. For
                ' example, 30 records give 50 rows and 60 records give 64. The threshold 46 is
                ' exactly where rec + 4 passes 50.
                If rec > 46 Then
                    mdl_NoOfRows = rec + 4
                Else
                    mdl_NoOfRows = 50
                End If

                ' mdl_NoOfRows is set first. It is the same value Load uses for the sheet's
                ' viewable range.
                LoadData(SubTupleID)
                SetRoundValue()

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes sheet protection before exporting the sheet's contents. Protection is not restored
    ''' here.
    ''' </summary>
    Private Sub Bt_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Export.Click
        If ExcelObj.ActiveSheet.Protection.Enabled = True Then
            ExcelObj.ActiveSheet.Protection.Enabled = False
        End If
        ExcelObj.Export()

    End Sub

    Private Sub frm_FillTouple_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any key press hides the entry tooltip. An error while hiding it is ignored.
            TT_Sheet.Hide(ExcelObj)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_FillTouple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Limits the visible grid to columns A through AZ and to the row count chosen for the
            ' current data.
            ExcelObj.ViewableRange = "$A$1:$AZ$" + mdl_NoOfRows.ToString

            Me.WindowState = FormWindowState.Maximized

            Label2.BackColor = Color.FromArgb(200, 100, 100)

            ' Loads the full country table once per form load. The country picker in
            ' GetToolTipText reads it.
            DS_country = New DataSet
            cmd = New OleDbCommand("Select * from CountryMas", conn1)
            adp = New OleDbDataAdapter(cmd)
            adp.Fill(DS_country)

            cmd = New OleDbCommand
            cmd.CommandText = "select LevelOfRounding From CompanyMas"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            Dim ds As DataSet = New DataSet
            adp = New OleDbDataAdapter(cmd)
            adp.Fill(ds)

            ' Takes the rounding level from the first CompanyMas row. Val turns a non-numeric
            ' value into 0, so it counts as no rounding. If the table has no rows, the exception
            ' skips the rest of Load.
            LvlOfRounding = Val(ds.Tables(0).Rows(0).Item("LevelOfRounding").ToString)
            ' SetFormula is skipped only when SetExcelFor120 is True and SetExcelForDirector is
            ' False.
            If Not SetExcelFor120 Then
                SetFormula()
            Else
                If SetExcelForDirector Then
                    SetFormula()
                End If
            End If
            Me.Text = "QUATANO - " & lbl_Name.Text
            If LvlOfRounding > 1 Then
                ' Column letters come from Chr, starting at 66 ("B"), so column A is never tested
                ' and only single-letter column names are built. The scan stops at the first
                ' column whose row-4 type is exactly "monetary", or after TotalCols passes.
                Dim A As Integer = 66
                Dim BooDone As Boolean = False
                Dim i As Integer
                For i = 1 To TotalCols

                    If A <= 90 AndAlso ExcelObj.ActiveSheet.Range(Chr(A) & "4").Value = "monetary" Then
                        ' The unit text comes from GetMonetoryType for the company's rounding
                        ' level. It is shown together with the mandatory-field note.
                        lbl_Monetory.Text = "Note :- All Monotary Values are in '" & GetMonetoryType(LvlOfRounding) & "'." & Chr(13) & Chr(10) & _
                                            "Fields in Red Fonts are Mandatory."
                        BooDone = True
                        Exit For
                    Else
                        A += 1
                    End If
                Next
                ' No monetary column was found, so only the mandatory-field note is shown.
                If BooDone = False Then
                    lbl_Monetory.Text = "Note :- Fields in Red Fonts are Mandatory."
                End If
            Else
                lbl_Monetory.Text = "Note :- Fields in Red Fonts are Mandatory."
            End If

            ' A5 is the first cell below the four header rows. The fill button is offered only
            ' while that row is still empty.
            If ExcelObj.ActiveSheet.Range("A5").Text = Nothing Then
                Btn_FillDir.Enabled = True
            Else
                Btn_FillDir.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
