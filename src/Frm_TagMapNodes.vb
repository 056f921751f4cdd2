Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
''' <summary>
''' Loads a workbook the user picks into the embedded spreadsheet, checks every stored current- and
''' previous-year link against it, and builds the statement trees from the company database. The
''' load button runs FillExcelN, which fills AxSpreadsheet2 and records each sheet's row count in
''' ActiveSheetCountRowHT under 1-based sheet keys. MatchData then reads the linked pairs from the
''' .mdb, and DataComparePCYear compares each pair with the sheet, adding one cls_Diff per mismatch
''' to ErrorList through FillClass. With no mismatches the sheet is exported as a backup; otherwise
''' Frm_ErrorDescription is shown. FillTreeN loads the tree tables into ds, builds trv_Cal and
''' trv_Calculation through the recursive PopulateTreeN, and then LoadSettings reads the AutoFill
''' settings; Createtable must have run first, because every tree node clones dt and Prevdt.
''' </summary>
Public Class Frm_TagMapNodes
    ''' <summary>
    ''' FillExcelN sets this to True once the user picks a file and to False on cancel;
    ''' btn_Load_Click goes on to matching only when it is True.
    ''' </summary>
    Dim LoadTree As Boolean = False
    ''' <summary>
    ''' MatchData and FillTreeN create new objects for these on every call rather than reusing
    ''' earlier ones.
    ''' </summary>
    Dim conn As OleDbConnection
    Dim cmd As OleDbCommand
    Dim da As OleDbDataAdapter
    Dim ViewedCell As New ArrayList
    ''' <summary>
    ''' FillTreeN fills these tables in this order: 0 MasterTreeCalNew, 1 LinkedAmount, 2
    ''' PreviousLinkedAmount, 3 MasterTree, 4 CalculationTree, 5 FixedAssets. The tree code reads
    ''' them by index, so the fill order must not change.
    ''' </summary>
    Public ds As System.Data.DataSet
    ''' <summary>
    ''' dtAuto holds the AutoFill table and dtCompData the levelofrounding column of CompanyMas.
    ''' LoadSettings reads only their first rows, and ActDeactAutoFill reloads both after it writes.
    ''' </summary>
    Dim dtAuto As DataTable
    Dim dtCompData As DataTable
    ''' <summary>
    ''' Createtable builds dt and Prevdt as empty seven-column templates; each tree node clones them
    ''' for its current-year and previous-year link rows.
    ''' </summary>
    Dim dt As DataTable
    Dim Prevdt As DataTable
    Dim constr1 As String = ""
    ''' <summary>
    ''' FillTreeN sets this to 0 when it fails to read the database.
    ''' </summary>
    Dim Success As Integer = 0
    ''' <summary>
    ''' LoadSettings fills AfRw, AfCl and LabelCol from the first AutoFill row and LvlOfRounding
    ''' from CompanyMas; ActDeactAutoFill writes them back.
    ''' </summary>
    Dim AfRw As Integer = 0
    Dim AfCl As Integer = 0
    Dim LabelCol As Integer = 0
    Dim LvlOfRounding As Integer = 0
    ''' <summary>
    ''' LoadSettings sets AutoFill to True only when the stored flag is 1 and the rounding level is
    ''' not zero.
    ''' </summary>
    Dim AutoFill As Boolean = False
    Dim AutoFillEnabled As Boolean = True
    ''' <summary>
    ''' LoadSettings resets this to 0 when no label column is stored.
    ''' </summary>
    Dim ClickCount As Integer = 1
    ''' <summary>
    ''' DtDel and PrevDtDel are two-column Id/Relation schemas built by Createtable; PrevDtDel is a
    ''' clone of DtDel.
    ''' </summary>
    Dim DtDel As DataTable
    Dim PrevDtDel As DataTable

    Public Delegate Sub DoProcess()

    ''' <summary>
    ''' Createtable runs first because FillTreeN and PopulateTreeN clone dt and Prevdt, which would
    ''' otherwise still be Nothing. The first five tree columns switch to Programmatic sort, so
    ''' clicking a header no longer sorts rows by itself. Any exception here is ignored and the form
    ''' stays open.
    ''' </summary>
    Private Sub Frm_TagMapNodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        obj_Frm_TagMapNodes = Me
        Try
            Createtable()
            trv_Cal.Columns(0).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(1).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(3).SortMode = DataGridViewColumnSortMode.Programmatic
            trv_Cal.Columns(4).SortMode = DataGridViewColumnSortMode.Programmatic
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Loading runs in a fixed order. FillExcelN fills the spreadsheet and opens the wait form; the
    ''' statement combo is enabled and set to Balance Sheet; MatchData compares the stored links
    ''' with the sheet; only then does the wait form close. If the user cancels the file dialog,
    ''' LoadTree is False, no wait form was opened, and nothing else runs.
    ''' </summary>
    Private Sub btn_Load_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Load.Click
        Try
            FillExcelN()
        Catch ex As Exception
            LoadTree = False
        End Try
        If LoadTree = False Then
        Else
            WebCombo2.Enabled = True
            ' Setting the index here does not build a tree, because FillTreeN is a separate call.
            WebCombo2.SelectedIndex = 0
            MatchData()
            obj_frm_wait.Close()
        End If
    End Sub
    ''' <summary>
    ''' Compares the stored links with the loaded sheet and reports the result. The connection
    ''' string is ConnSTR or ConnSTRDemo, depending on IsDemo, followed by Global_Comp and .mdb.
    ''' </summary>
    Private Sub MatchData()
        Dim DT As DataSet = New DataSet
        ' ErrorList gets a new list on every run, so mismatches from an earlier load are not shown
        ' again.
        ErrorList = New ArrayList
        Dim Flag As Boolean = False
        If IsDemo = False Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If
        constr1 = constr1 & Global_Comp & ".mdb"
        Try
            conn = New OleDbConnection(constr1)
            ' Only LinkIds found in both LinkedAmount and PreviousLinkedAmount are compared, and
            ' only when both years have non-empty cell and label references. The two tables share
            ' column names, so the rows are read back by the qualified names T1.* and T2.*, and
            ' LinkId by its bare name.
            cmd = New OleDbCommand("SELECT T1.LinkId, T1.Amount1, T1.Relation1, T1.LabelName, T1.LabelRelation, T2.Amount1, T2.Relation1, T2.LabelName, T2.LabelRelation from LinkedAmount T1 inner join PreviousLinkedAmount T2 on T1.LinkId=T2.LinkId where T1.Relation1 <> '' and T1.LabelRelation <> '' and T2.Relation1 <> '' and T2.LabelRelation <> ''")
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            conn.Open()
            da = New OleDbDataAdapter(cmd.CommandText, conn)
            da.Fill(DT, "LinkedAmountDataMap")
            conn.Close()
            ' DataComparePCYear returns False only when an exception stopped it part way; the
            ' partial list is then thrown away.
            Flag = DataComparePCYear(DT.Tables(0))
            If Flag = True Then
            Else
                ErrorList = New ArrayList

                MessageBox.Show("There is some problum in matching data", "XBRL", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
            Exit Sub
        End Try
        ' Any entry means at least one mismatch, so the error form opens and no backup is taken.
        If ErrorList.Count > 0 Then
            Dim obj As New Frm_ErrorDescription
            obj.SendOption()
            obj.Show()
        Else
            MessageBox.Show("All data matched successfully", "XBRL", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Try
                ' The backup is written only after a clean match, to Backup under the application
                ' folder in a subfolder named by Global_Comp, and it replaces any earlier file of
                ' that name. The export uses the XML spreadsheet format whatever the file
                ' extension.
                If System.IO.Directory.Exists(Application.StartupPath + "\Backup\" + Global_Comp) = False Then
                    System.IO.Directory.CreateDirectory(Application.StartupPath + "\Backup\" + Global_Comp)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\Backup\" + Global_Comp + "\" + "FT.dll") Then
                    System.IO.File.Delete(Application.StartupPath + "\Backup\" + Global_Comp + "\" + "FT.dll")
                End If
                AxSpreadsheet2.Export(Application.StartupPath + "\Backup\" + Global_Comp + "\" + "FT.dll", OWC11.SheetExportActionEnum.ssExportActionNone, OWC11.SheetExportFormat.ssExportXMLSpreadsheet)
            Catch ex As Exception
                MessageBox.Show("Error in Creating Backup File")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Compares each linked row's stored amounts and label with the cells they point at, and
    ''' records each kind of mismatch through FillClass with a DiffType from 1 to 8. When the label
    ''' and amounts do not fit the stored cells, it scans the rows of the same sheet to find where
    ''' they moved. A row with the label and both amounts gives 5, rows with the label only give 6,
    ''' rows with both amounts only give 7, and no row at all gives 8. Returns True unless an
    ''' exception occurs.
    ''' </summary>
    Private Function DataComparePCYear(ByVal DT As DataTable) As Boolean
        Dim _flag As Boolean = True
        Dim IDNO As Integer = 0
        Dim Relation1 As String = ""
        Dim LabelByUser As String = ""
        Dim PRelation As String = ""
        Dim RelationByUser As String = ""
        Dim HTMLCODE As String = ""
        Dim FootNote As String = ""
        Dim Relation2 As String = ""
        Dim PCAmount As Double = 0
        Dim DataAmount1 As Double = 0
        Dim PLAmount As Double = 0
        Dim DataAmount2 As Double = 0
        Dim Label1 As String = ""
        Dim Label2 As String = ""
        Dim CodeOnReport As String = ""
        Dim Row1 As Integer = -1
        Dim Column1 As Integer = -1
        Dim Worksheet1 As Integer = -1
        Dim Row2 As Integer = -1
        Dim Column2 As Integer = -1
        Dim RowP As Integer = -1
        Dim ColumnP As Integer = -1
        Dim PrevDataAmount As Double = 0
        Dim CurDataAmount As Double = 0
        Dim PrevYearCellValue As String = ""
        Try
            Dim LinkedAmountRow As DataRow
            ' Every working value is reset at the top of each row, so nothing carries over from
            ' the previous link.
            For Each LinkedAmountRow In DT.Rows
                'Variable Initialization====================================================
                IDNO = 0
                Relation1 = ""
                LabelByUser = ""
                PRelation = ""
                RelationByUser = ""
                HTMLCODE = ""
                FootNote = ""
                Relation2 = ""
                PCAmount = 0.0
                PLAmount = 0.0
                DataAmount1 = 0.0
                DataAmount2 = 0.0
                Label1 = ""
                Label2 = ""
                CodeOnReport = ""
                Row1 = -1
                Column1 = -1
                Worksheet1 = -1
                Row2 = -1
                Column2 = -1
                RowP = -1
                ColumnP = -1
                PrevDataAmount = 0.0
                CurDataAmount = 0.0
                PrevYearCellValue = ""
                '===========================================================================
                IDNO = CInt(LinkedAmountRow("LinkId"))

                'Val() does not rounds up any decimal so we wont be using val()
                PCAmount = Math.Round(LinkedAmountRow("T1.Amount1"), 0)
                ' Relation1 names the sheet cell compared with the stored current-year amount.
                ' LabelByUser names the cell whose text, CodeOnReport, is compared with the stored
                ' label.
                Relation1 = LinkedAmountRow("T1.Relation1").ToString()
                Label1 = LinkedAmountRow("T1.LabelName").ToString()
                LabelByUser = LinkedAmountRow("T1.LabelRelation").ToString()
                If mdl_NewMap.GetCellValue(Relation1, AxSpreadsheet2) <> Nothing Then
                    If IsNumeric(mdl_NewMap.GetCellValue(Relation1, AxSpreadsheet2)) Then
                        ' Both sides are rounded to whole units before comparing, so stored 1234.4
                        ' and sheet 1234.2 both give 1234 and match. Math.Round rounds halves to
                        ' even: 1234.5 gives 1234, while 1235.5 gives 1236. An empty or
                        ' non-numeric cell leaves the sheet amount at 0.
                        DataAmount1 = Math.Round(mdl_NewMap.GetCellValue(Relation1, AxSpreadsheet2), 0)
                    End If

                End If
                If mdl_NewMap.GetCellValue(LabelByUser, AxSpreadsheet2) IsNot Nothing Then
                    ' If the label cell is missing, CodeOnReport stays empty.
                    CodeOnReport = mdl_NewMap.GetCellValue(LabelByUser, AxSpreadsheet2)
                End If

                ' The previous-year half works the same way from T2: the PRelation cell gives
                ' DataAmount2, which is compared with the stored PLAmount.
                PLAmount = Math.Round(LinkedAmountRow("T2.Amount1"), 0)
                PRelation = LinkedAmountRow("T2.Relation1").ToString()
                Label2 = LinkedAmountRow("T2.LabelName").ToString()
                RelationByUser = LinkedAmountRow("T2.LabelRelation").ToString()
                If mdl_NewMap.GetCellValue(PRelation, AxSpreadsheet2) <> Nothing Then
                    If IsNumeric(mdl_NewMap.GetCellValue(PRelation, AxSpreadsheet2)) Then
                        DataAmount2 = Math.Round(mdl_NewMap.GetCellValue(PRelation, AxSpreadsheet2), 0)
                    End If
                End If

                ' _Key is True when the stored label appears anywhere in the label column of
                ' LabelByUser's sheet. It is worked out only for a zero current-year amount, and
                ' when True it blocks the label-only entry of type 4.
                Dim _Key As Boolean = False
                If PCAmount = 0.0 And PCAmount = 0.0 Then
                    _Key = CheckLabelAmountZero(Label1, LabelByUser)

                End If

                ' Nothing is recorded when the stored current and previous labels differ after
                ' trimming and upper-casing.
                If Label1.Trim.ToUpper() = Label2.Trim.ToUpper() Then
                    ' When the label and both amounts agree at the stored cells, both amount cells
                    ' are marked through SetColor_New and no entry is added.
                    If Label1.Trim.ToUpper() = CodeOnReport.Trim.ToUpper And PCAmount = DataAmount1 And PLAmount = DataAmount2 Then
                        mdl_NewMap.SetColor_New(Relation1, AxSpreadsheet2)
                        mdl_NewMap.SetColor_New(PRelation, AxSpreadsheet2)
                    ElseIf Label1.Trim.ToUpper() = CodeOnReport.Trim.ToUpper And PLAmount = DataAmount2 And PCAmount <> DataAmount1 Then
                        ' Year 1, DiffType 1: only the current-year amount differs, for example
                        ' stored 500 against 480 on the sheet while the previous-year amounts are
                        ' equal.
                        FillClass(1, 1, IDNO, PCAmount, DataAmount1, PLAmount, DataAmount2, Label1, CodeOnReport, Relation1, LabelByUser, PRelation, HTMLCODE, FootNote, Relation2)
                    ElseIf Label1.Trim.ToUpper() = CodeOnReport.Trim.ToUpper And PCAmount = DataAmount1 And PLAmount <> DataAmount2 Then
                        ' Year 2, DiffType 2: only the previous-year amount differs.
                        FillClass(2, 2, IDNO, PCAmount, DataAmount1, PLAmount, DataAmount2, Label1, CodeOnReport, Relation1, LabelByUser, PRelation, HTMLCODE, FootNote, Relation2)
                    ElseIf Label1.Trim.ToUpper() = CodeOnReport.Trim.ToUpper And PCAmount <> DataAmount1 And PLAmount <> DataAmount2 Then
                        ' Both amounts differ, so Year is 0 and DiffType is 3.
                        FillClass(0, 3, IDNO, PCAmount, DataAmount1, PLAmount, DataAmount2, Label1, CodeOnReport, Relation1, LabelByUser, PRelation, HTMLCODE, FootNote, Relation2)
                    ElseIf PCAmount = DataAmount1 And PLAmount = DataAmount2 And Label1.Trim.ToUpper() <> CodeOnReport.Trim.ToUpper And CodeOnReport <> " " And CodeOnReport <> "" And _Key = False Then
                        ' Both amounts agree, but the label cell holds different, non-blank text;
                        ' this is skipped when a zero-amount label was found elsewhere in the
                        ' label column.
                        FillClass(0, 4, IDNO, PCAmount, DataAmount1, PLAmount, DataAmount2, Label1, CodeOnReport, Relation1, LabelByUser, PRelation, HTMLCODE, FootNote, Relation2)
                    Else

                        ' Reached when the stored cells do not fit, for example when the label
                        ' cell is empty, so the sheet of Relation1 is searched row by row. The
                        ' column numbers come from the three references, but every cell in the
                        ' scan is read from Worksheet1.
                        Row1 = mdl_NewMap.GetRowNo_New(Relation1)
                        Column1 = mdl_NewMap.GetColumnNo_New(Relation1)
                        Worksheet1 = mdl_NewMap.GetSheetNo_New(Relation1)

                        Row2 = mdl_NewMap.GetRowNo_New(PRelation)
                        Column2 = mdl_NewMap.GetColumnNo_New(PRelation)
                        RowP = mdl_NewMap.GetRowNo_New(LabelByUser)
                        ColumnP = mdl_NewMap.GetColumnNo_New(LabelByUser)
                        Dim RowCount As Integer
                        Dim SheetInfo As SheetInfo
                        ' FillExcelN filled ActiveSheetCountRowHT with 1-based sheet keys. When
                        ' the sheet is not in it, RowCount stays 0 and the scans cover only row 0.
                        If mdl_NewMap.ActiveSheetCountRowHT.Contains(Worksheet1) Then
                            SheetInfo = mdl_NewMap.ActiveSheetCountRowHT.Item(Worksheet1)
                            RowCount = SheetInfo.SheetRow
                        End If
                        Dim Identification As Boolean = False
                        Dim j As Integer = 0
                        ' Rows run from 0 up to and including RowCount. Despite their names,
                        ' PrevDataAmount is read from Column1, the current-year column, and
                        ' compared with PCAmount; CurDataAmount is read from Column2 and compared
                        ' with PLAmount.
                        For j = 0 To RowCount
                            Identification = False
                            PrevDataAmount = 0.0
                            CurDataAmount = 0.0
                            PrevYearCellValue = ""
                            If mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2) <> Nothing Then
                                If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2)) Then
                                    PrevDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2), 0)
                                End If
                            End If
                            If mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2) <> Nothing Then
                                If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2)) Then
                                    CurDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2), 0)
                                End If
                            End If
                            If mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2) IsNot Nothing Then
                                PrevYearCellValue = mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2)
                            End If
                            ' The first row whose label and both amounts match ends the scan and
                            ' leaves j on that row.
                            If Label1.Trim.ToUpper() = PrevYearCellValue.Trim.ToUpper = True _
                                And PCAmount = PrevDataAmount And PLAmount = CurDataAmount Then
                                Identification = True
                                Exit For
                            End If
                        Next
                        If Identification = True Then
                            ' The last three arguments are found cells written as
                            ' row,column^sheet; for example, j 12, Column1 3 and Worksheet1 2 give
                            ' 12,3^2 for the amount cell.
                            FillClass(0, 5, IDNO, PCAmount, PrevDataAmount, PLAmount, CurDataAmount _
                                      , Label1, PrevYearCellValue, Relation1, LabelByUser, PRelation _
                                      , CStr(j) & "," & CStr(Column1) & "^" & CStr(Worksheet1), CStr(j) & "," & CStr(ColumnP) & "^" & CStr(Worksheet1) _
                                      , CStr(j) & "," & CStr(Column2) & "^" & CStr(Worksheet1))
                        Else
                            ' With no full match, every row holding the label is recorded as type
                            ' 6 and counted in StartPAmt, so one link can produce several entries.
                            Dim StartPAmt As Integer = 0
                            Dim StartCAmt As Integer = 0
                            For j = 0 To RowCount
                                PrevDataAmount = 0.0
                                CurDataAmount = 0.0
                                PrevYearCellValue = ""
                                If mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2) <> Nothing Then
                                    If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2)) Then
                                        PrevDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2), 0)
                                    End If
                                End If
                                If mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2) <> Nothing Then
                                    If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2)) Then
                                        CurDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2), 0)
                                    End If
                                End If
                                If mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2) IsNot Nothing Then
                                    PrevYearCellValue = mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2)
                                End If
                                If Label1.Trim.ToUpper() = PrevYearCellValue.Trim.ToUpper Then
                                    FillClass(0, 6, IDNO, PCAmount, PrevDataAmount, PLAmount, CurDataAmount _
                                , Label1, PrevYearCellValue, Relation1, LabelByUser, PRelation _
                                , CStr(j) & "," & CStr(Column1) & "^" & CStr(Worksheet1), CStr(j) & "," & CStr(ColumnP) & "^" & CStr(Worksheet1) _
                                , CStr(j) & "," & CStr(Column2) & "^" & CStr(Worksheet1))
                                    StartPAmt = StartPAmt + 1
                                End If
                            Next
                            ' Only when no row had the label are rows matched on both amounts
                            ' alone; each such row is recorded as type 7.
                            If StartPAmt = 0 Then
                                For j = 0 To RowCount
                                    PrevDataAmount = 0.0
                                    CurDataAmount = 0.0
                                    PrevYearCellValue = ""
                                    If mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2) <> Nothing Then
                                        If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2)) Then
                                            PrevDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2), 0)
                                        End If
                                    End If
                                    If mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2) <> Nothing Then
                                        If IsNumeric(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2)) Then
                                            CurDataAmount = Math.Round(mdl_NewMap.GetCellValue(Worksheet1, j, Column2, AxSpreadsheet2), 0)
                                        End If
                                    End If
                                    If mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2) IsNot Nothing Then
                                        PrevYearCellValue = mdl_NewMap.GetCellValue(Worksheet1, j, ColumnP, AxSpreadsheet2)
                                    End If
                                    If PCAmount = PrevDataAmount And PLAmount = CurDataAmount Then
                                        FillClass(0, 7, IDNO, PCAmount, PrevDataAmount, PLAmount, CurDataAmount _
                                    , Label1, PrevYearCellValue, Relation1, LabelByUser, PRelation _
                                    , CStr(j) & "," & CStr(Column1) & "^" & CStr(Worksheet1), CStr(j) & "," & CStr(ColumnP) & "^" & CStr(Worksheet1) _
                                    , CStr(j) & "," & CStr(Column2) & "^" & CStr(Worksheet1))
                                        StartCAmt = StartCAmt + 1
                                    End If
                                Next
                                ' Neither scan found anything, so the type 8 entry keeps the
                                ' original cell values and leaves the found locations empty.
                                If StartPAmt = 0 And StartCAmt = 0 Then
                                    FillClass(0, 8, IDNO, PCAmount, DataAmount1, PLAmount, DataAmount2, Label1, CodeOnReport, Relation1, LabelByUser, PRelation, "", "", "")
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any exception ends the whole pass. The entries added so far stay in ErrorList, and
            ' False goes back to MatchData.
            _flag = False

        End Try

        Return _flag
    End Function
    ''' <summary>
    ''' Copies one comparison result into a new cls_Diff and appends it to ErrorList. Callers pass
    ''' the stored amounts and label as Amount_CYT, Amount_PYT and LableName_CYT, and the sheet
    ''' values as Amount_CYS, Amount_PYS and LableName_S. The stored cell references come next, and
    ''' the found locations (or empty strings) come last.
    ''' </summary>
    Private Sub FillClass(ByVal Year1 As Integer, ByVal DType As Integer, ByVal UID As Integer, ByVal Amount_CYT As Double _
        , ByVal Amount_CYS As Double, ByVal Amount_PYT As Double, ByVal Amount_PYS As Double, ByVal LableName_CYT As String, _
                           ByVal LableName_S As String, ByVal Relation_CYAT As String, ByVal Relation_CYLT As String, _
                           ByVal Relation_PYAT As String, ByVal Relation_CYAS As String, ByVal Relation_CYLS As String, ByVal Relation_PYAS As String)
        Dim DiffClass As New cls_Diff
        ' Year is 1 or 2 when only one year's amount differs, and 0 in every other case.
        DiffClass.Year = Year1
        DiffClass.DiffType = DType
        DiffClass.U_ID = UID
        DiffClass.Amount_CYT = Amount_CYT
        DiffClass.Amount_CYS = Amount_CYS
        DiffClass.Amount_PYT = Amount_PYT
        DiffClass.Amount_PYS = Amount_PYS
        DiffClass.Label_T = LableName_CYT
        DiffClass.Label_S = LableName_S
        DiffClass.Relation_CYAT = Relation_CYAT
        DiffClass.Relation_CYLT = Relation_CYLT
        DiffClass.Relation_PYAT = Relation_PYAT
        DiffClass.Relation_CYAS = Relation_CYAS
        DiffClass.Relation_CYLS = Relation_CYLS
        DiffClass.Relation_PYAS = Relation_PYAS
        ErrorList.Add(DiffClass)
    End Sub
    ''' <summary>
    ''' Returns True when any row of the column named by Relation_CYLT, on that cell's sheet, holds
    ''' text equal to LableName_CYT after trimming and upper-casing. It scans rows 0 to the sheet's
    ''' recorded row count, or only row 0 when the sheet is not in ActiveSheetCountRowHT.
    ''' </summary>
    Private Function CheckLabelAmountZero(ByVal LableName_CYT As String, ByVal Relation_CYLT As String) As Boolean
        Dim Row1 As Integer = -1
        Dim Column1 As Integer = -1
        Dim Worksheet1 As Integer = -1
        Dim PrevYearCellValue As String = ""
        Row1 = mdl_NewMap.GetRowNo_New(Relation_CYLT)
        Column1 = mdl_NewMap.GetColumnNo_New(Relation_CYLT)
        Worksheet1 = mdl_NewMap.GetSheetNo_New(Relation_CYLT)
        Dim RowCount As Integer
        Dim SheetInfo As SheetInfo
        If mdl_NewMap.ActiveSheetCountRowHT.Contains(Worksheet1) Then
            SheetInfo = mdl_NewMap.ActiveSheetCountRowHT.Item(Worksheet1)
            RowCount = SheetInfo.SheetRow
        End If
        Dim Identification As Boolean = False
        Dim j As Integer = 0
        For j = 0 To RowCount
            Identification = False
            PrevYearCellValue = ""
            If mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2) IsNot Nothing Then
                PrevYearCellValue = mdl_NewMap.GetCellValue(Worksheet1, j, Column1, AxSpreadsheet2)
            End If
            If LableName_CYT.Trim.ToUpper() = PrevYearCellValue.Trim.ToUpper = True Then
                Identification = True
                Exit For
            End If
        Next
        Return Identification
    End Function
    ''' <summary>
    ''' Lets the user pick a workbook and loads it into AxSpreadsheet2, recording each sheet's name
    ''' and used-row count in ActiveSheetCountRowHT under keys 1, 2, 3 in workbook order. The first
    ''' path has Excel save the workbook as an XML spreadsheet in Temp.xml and hands that text to
    ''' the control's XMLData. If anything in that path throws, a second path reopens the file in a
    ''' new Excel instance and copies each sheet through the clipboard.
    ''' </summary>
    Private Sub FillExcelN()
        Dim xlApp As Excel.Application = New Excel.ApplicationClass
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheets As Excel.Sheets
        Dim xlWorkSheet As Excel.Worksheet
        Dim xlRange As Excel.Range
        Dim FileName As String = ""
        Dim collNo As Integer
        Dim SheetName As String
        Dim worksheet As Excel.Worksheet
        Dim SheetInfo As SheetInfo
        Try
            Dim obj_ofd As OpenFileDialog = New OpenFileDialog()
            obj_ofd.Title = "Select Excel File To Import"
            obj_ofd.Filter = "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx"

            Dim filename1 As String = ""
            If obj_ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                filename1 = obj_ofd.FileName
                FileName = filename1
                ' LoadTree becomes True as soon as a file is chosen. On cancel it is False, and
                ' the method returns before the wait form opens.
                LoadTree = True
            Else
                LoadTree = False
                xlApp.Quit()
                If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)
                xlApp = Nothing
                Exit Sub
            End If

            ' The wait form stays open after this method returns; btn_Load_Click closes it after
            ' MatchData.
            obj_frm_wait = New frm_wait
            obj_frm_wait.Show()
            obj_frm_wait.Refresh()
            ' DoEvents lets the wait form paint before the long Excel work blocks the UI thread.
            Application.DoEvents()
            ' Protection is lifted so the loaded content can be written into the control; it is
            ' turned back on at the end of the method.
            AxSpreadsheet2.ActiveSheet.Protection.Enabled = False

            'Open the Excel File Chosen by User
            xlWorkBook = xlApp.Workbooks.Open(filename1)

            xlWorkSheets = xlWorkBook.Worksheets

            ' A new table replaces the sheet data from the previous load.
            ActiveSheetCountRowHT = New Hashtable()
            collNo = 1
            For Each xlWorkSheet In xlWorkSheets
                xlWorkSheet = xlWorkSheet
                xlRange = xlWorkSheet.UsedRange
                SheetInfo = New SheetInfo()
                SheetInfo.SheetName = xlWorkSheet.Name
                SheetInfo.SheetRow = xlRange.Rows.Count
                ActiveSheetCountRowHT.Add(collNo, SheetInfo)
                collNo = collNo + 1
            Next

            Try
                ' Any old Temp.xml is removed first; a failure to delete it is ignored.
                If System.IO.File.Exists(Application.StartupPath + "\" + "Temp.xml") Then
                    System.IO.File.Delete(Application.StartupPath + "\" + "Temp.xml")
                End If
            Catch ex As Exception

            End Try
            ' The xlXMLSpreadsheet format produces text the spreadsheet control takes whole
            ' through XMLData, so all sheets arrive in one step.
            xlWorkBook.SaveAs(Application.StartupPath + "\" + "Temp.xml", Excel.XlFileFormat.xlXMLSpreadsheet, _
               , , , , Excel.XlSaveAsAccessMode.xlNoChange)

            xlWorkBook.Close()
            xlApp.Quit()
            ' The COM objects are released and set to Nothing so the Excel process can end; the
            ' GC.Collect at the end of the method serves the same purpose.
            If Marshal.IsComObject(xlWorkBook) Then Marshal.ReleaseComObject(xlWorkBook)
            If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)

            xlWorkBook = Nothing
            xlApp = Nothing
            Dim FinalFile1 As String = File.ReadAllText(Application.StartupPath + "\" + "Temp.xml")


            AxSpreadsheet2.XMLData = FinalFile1
            Try

                ' The temporary file is deleted once read; a failure only shows a message prefixed
                ' with 1.
                System.IO.File.Delete(Application.StartupPath + "\" + "Temp.xml")

            Catch ex As Exception
                MessageBox.Show("1." + ex.Message)
            End Try

        Catch ex As Exception
            ' Fallback path: the first Excel instance is closed and released where possible,
            ' ignoring errors, before a fresh instance opens the same file.
            Try
                Try
                    xlWorkBook.Close()
                    xlApp.Quit()
                    If Marshal.IsComObject(xlWorkBook) Then Marshal.ReleaseComObject(xlWorkBook)
                    If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)
                    xlWorkBook = Nothing
                    xlApp = Nothing
                Catch ex2 As Exception
                End Try
                System.Diagnostics.Debug.Write("MeB" + ex.Message)
                xlApp = New Excel.ApplicationClass
                Try
                    xlWorkBook = xlApp.Workbooks.Open(FileName)
                Catch ex1 As Exception
                    MessageBox.Show("Problem in Opening Excel File")
                    xlApp.Quit()
                    If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)
                    xlApp = Nothing
                    LoadTree = False
                    obj_frm_wait.Close()
                    AxSpreadsheet2.ActiveSheet.Protection.Enabled = True
                    Exit Sub
                End Try
                xlWorkSheets = xlWorkBook.Worksheets
                SheetName = ""
                collNo = 1
                ActiveSheetCountRowHT = New Hashtable()
                ' Each sheet's used range is pasted at A1 of the control sheet with the same
                ' index. From the second sheet on, a new control sheet is added after the previous
                ' one, so the sheet order matches the workbook.
                For Each worksheet In xlWorkSheets

                    Try
                        xlApp.Visible = False
                        xlApp.Parent.Windows(1).Visible = False
                    Catch ex1 As Exception
                        MessageBox.Show(ex1.Message)
                    End Try
                    xlRange = worksheet.UsedRange
                    ' The copy goes through the system clipboard and replaces whatever it held.
                    xlRange.Cells.Copy()
                    If collNo > 1 Then
                        AxSpreadsheet2.Sheets.Add(, AxSpreadsheet2.Sheets(collNo - 1))
                    End If
                    Try
                        AxSpreadsheet2.Sheets(collNo).Name = worksheet.Name
                        AxSpreadsheet2.Sheets(collNo).Cells(1, 1).Select()
                        AxSpreadsheet2.Sheets(collNo).Cells(1, 1).Paste()
                        AxSpreadsheet2.Sheets(collNo).Cells(1, 1).Select()
                        AxSpreadsheet2.Sheets(collNo).Protection.Enabled = False
                        Dim intColLoop As Integer
                        Dim intColCount As Integer
                        intColCount = xlRange.Columns.Count
                        ' Column widths are copied across for each column of the used range.
                        For intColLoop = 1 To intColCount
                            AxSpreadsheet2.Sheets(collNo).Columns(intColLoop).ColumnWidth = xlRange.Columns(intColLoop).ColumnWidth
                        Next intColLoop
                    Catch ex3 As Exception
                        System.Diagnostics.Debug.Write("MeC" + ex3.Message)
                    End Try
                    SheetInfo = New SheetInfo()
                    SheetInfo.SheetName = worksheet.Name
                    SheetInfo.SheetRow = xlRange.Rows.Count
                    ActiveSheetCountRowHT.Add(collNo, SheetInfo)
                    ' Each sheet is protected again once its content is pasted.
                    AxSpreadsheet2.Sheets(collNo).Protection.Enabled = True
                    collNo = collNo + 1
                    If Marshal.IsComObject(worksheet) Then Marshal.ReleaseComObject(worksheet)
                Next

                xlWorkBook.Close(False)
                xlApp.Quit()
                If Marshal.IsComObject(xlWorkSheets) Then Marshal.ReleaseComObject(xlWorkSheets)
                If Marshal.IsComObject(xlWorkBook) Then Marshal.ReleaseComObject(xlWorkBook)
                If Marshal.IsComObject(xlApp) Then Marshal.ReleaseComObject(xlApp)
                xlWorkBook = Nothing
                xlApp = Nothing


            Catch ex1 As Exception
                System.Diagnostics.Debug.Write("MeE" + ex1.Message)
                Dim myProcess As Process
                ' If the fallback also fails, every process named EXCEL is ended, including
                ' instances the user opened.
                For Each myProcess In Process.GetProcessesByName("EXCEL")
                    myProcess.Kill()
                Next
                xlWorkBook = Nothing
                xlApp = Nothing
            End Try

        End Try

        ' Runs on every path except cancel and a failed reopen, and leaves the active sheet
        ' protected again.
        AxSpreadsheet2.ActiveSheet.Protection.Enabled = True
        GC.Collect()

    End Sub
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, where InvokeRequired is True, so the handler returns at
    ''' once and does no work.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        If Me.InvokeRequired = True Then
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' The handler is empty, so changing the statement type does not rebuild the trees; FillTreeN
    ''' reads WebCombo2.Text each time it runs.
    ''' </summary>
    Private Sub WebCombo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebCombo2.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Rebuilds both trees for the statement chosen in WebCombo2. trv_Cal comes from
    ''' MasterTreeCalNew, with amounts and labels from the linked tables; trv_Calculation comes from
    ''' CalculationTree without amounts. It then shows a balance check in lbl_Message and runs
    ''' LoadSettings.
    ''' </summary>
    Public Sub FillTreeN()
        obj_frm_wait = New frm_wait
        obj_frm_wait.Show()
        obj_frm_wait.Refresh()
        Application.DoEvents()
        ' Clearing dt does not affect the later clones, which copy only its columns.
        dt.Rows.Clear()
        trv_Cal.Nodes.Clear()
        trv_Calculation.Nodes.Clear()
        If IsDemo = False Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If
        constr1 = constr1 & Global_Comp & ".mdb"
        Try
            conn = New OleDbConnection(constr1)
            cmd = New OleDbCommand("select * from MasterTreeCalNew")
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            conn.Open()
            da = New OleDbDataAdapter(cmd.CommandText, conn)
            ds = New DataSet
            ' The fills must keep this order, because the loops below read ds.Tables by index.
            da.Fill(ds, "MasterTreeCalNew")

            da.SelectCommand.CommandText = "Select * from LinkedAmount"
            da.Fill(ds, "LinkedAmount")
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")

            da.SelectCommand.CommandText = "select * from MasterTree"
            da.Fill(ds, "MasterTree")
            da.SelectCommand.CommandText = "select * from CalculationTree"
            da.Fill(ds, "CalculationTree")
            da.SelectCommand.CommandText = "select * from AutoFill"
            dtAuto = New DataTable
            da.Fill(dtAuto)
            ' dtAuto and dtCompData are filled as separate tables rather than into ds, and
            ' LoadSettings reads their first rows.
            da.SelectCommand.CommandText = "select levelofrounding from CompanyMas"
            dtCompData = New DataTable
            da.Fill(dtCompData)
            da.SelectCommand.CommandText = "select * from FixedAssets"
            da.Fill(ds, "FixedAssets")
            conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
        Catch ex As Exception
            ' On a read failure the message is kept in errorMessage, the wait form is closed and
            ' no tree is built.
            Success = 0
            If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
            errorMessage = ex.Message.ToString()
            obj_frm_wait.Close()
            Exit Sub
        End Try

        ' Root rows have PatentID 0. Each one adds an empty top-level node, and trn is taken as
        ' the node just added, the last top-level node.
        For Each dr As System.Data.DataRow In ds.Tables(0).Select("PatentID = 0")
            Try


                Dim trn As AdvancedDataGridView.TreeGridNode
                trv_Cal.Nodes.Add("")
                trn = trv_Cal.Nodes(trv_Cal.Nodes.Count - 1)
                Dim tn As New TreeNode
                tn.Text = GetActualName1(dr.Item("ActualName").ToString)
                tn.ToolTipText = tn.Text
                ' The Tag of every node uses the same positions: 0 Id, 1 current-year link table,
                ' 2 TagWeitht, 3 PatentID, 4 previous-year link table, and, for child nodes, 5
                ' TagType.
                trn.Tag = New ArrayList
                trn.Tag.Add(dr.Item("Id").ToString)
                tn.Name = dr.Item("Id").ToString
                'FootnotesTable
                Dim dtAddedNotes As New DataTable
                dtAddedNotes = dt.Clone
                Dim dtFixedAssets As New DataTable
                dtFixedAssets = Prevdt.Clone
                For Each drNote As DataRow In ds.Tables(1).Select("LinkId = " & dr.Item("Id").ToString)
                    ' Rows are added by position, so the source columns Amount1 and Relation1 land
                    ' in dt's Amount and Relation. Only six values are given, so FootNote stays
                    ' empty for the root.
                    dtAddedNotes.Rows.Add(Val(drNote.Item("Id")), Val(drNote.Item("LinkId")), Val(drNote.Item("Amount1")), drNote.Item("Relation1"), drNote.Item("LabelName"), drNote.Item("LabelRelation"))
                Next
                ' Despite its name, dtFixedAssets holds rows from ds.Tables(2),
                ' PreviousLinkedAmount, in Prevdt's schema.
                For Each dfa As DataRow In ds.Tables(2).Select("LinkId = " & dr.Item("Id").ToString)
                    dtFixedAssets.Rows.Add(Val(dfa.Item("Id")), Val(dfa.Item("LinkId")), Val(dfa.Item("Amount1")), dfa.Item("Relation1"), dfa.Item("LabelName"), dfa.Item("LabelRelation"))
                Next
                CType(trn.Tag, ArrayList).Add(dtAddedNotes)
                trn.Tag.Add(dr.Item("TagWeitht").ToString)
                trn.Tag.Add(dr.Item("PatentID").ToString)
                CType(trn.Tag, ArrayList).Add(dtFixedAssets)

                Try
                    trn.Cells(0).Value = tn.Text
                Catch ex As Exception

                End Try
                trn.ImageIndex = 0

                If WebCombo2.Text = "Balance Sheet" Then
                    PopulateTreeN(dr, trn, ds.Tables(0), "B")
                ElseIf WebCombo2.Text = "Income Statement" Then
                    PopulateTreeN(dr, trn, ds.Tables(0), "I")
                ElseIf WebCombo2.Text = "Cash Flow" Then
                    PopulateTreeN(dr, trn, ds.Tables(0), "C")
                End If
            Catch ex As Exception
            End Try
        Next
        ' The calculation tree is built the same way from CalculationTree. PopulateTreeN fills
        ' amounts only for MasterTreeCalNew, so these nodes show no amounts.
        For Each dr As System.Data.DataRow In ds.Tables(4).Select("PatentID = 0")
            Try


                Dim trn As AdvancedDataGridView.TreeGridNode
                trv_Calculation.Nodes.Add("")
                trn = trv_Calculation.Nodes(trv_Calculation.Nodes.Count - 1)
                Dim tn As New TreeNode
                tn.Text = GetActualName1(dr.Item("ActualName").ToString)
                tn.ToolTipText = tn.Text
                trn.Tag = New ArrayList
                trn.Tag.Add(dr.Item("Id").ToString)
                tn.Name = dr.Item("Id").ToString
                'FootnotesTable
                Dim dtAddedNotes As New DataTable
                dtAddedNotes = dt.Clone
                Dim dtFixedAssets As New DataTable
                dtFixedAssets = Prevdt.Clone
                For Each drNote As DataRow In ds.Tables(1).Select("LinkId = " & dr.Item("Id").ToString)
                    dtAddedNotes.Rows.Add(Val(drNote.Item("Id")), Val(drNote.Item("LinkId")), Val(drNote.Item("Amount1")), drNote.Item("Relation1"), drNote.Item("LabelName"), drNote.Item("LabelRelation"))
                Next
                For Each dfa As DataRow In ds.Tables(2).Select("LinkId = " & dr.Item("Id").ToString)
                    dtFixedAssets.Rows.Add(Val(dfa.Item("Id")), Val(dfa.Item("LinkId")), Val(dfa.Item("Amount1")), dfa.Item("Relation1"), dfa.Item("LabelName"), dfa.Item("LabelRelation"))
                Next
                CType(trn.Tag, ArrayList).Add(dtAddedNotes)
                trn.Tag.Add(dr.Item("TagWeitht").ToString)
                trn.Tag.Add(dr.Item("PatentID").ToString)
                CType(trn.Tag, ArrayList).Add(dtFixedAssets)

                Try
                    trn.Cells(0).Value = tn.Text
                Catch ex As Exception

                End Try
                trn.ImageIndex = 0

                If WebCombo2.Text = "Balance Sheet" Then
                    PopulateTreeN(dr, trn, ds.Tables(4), "B")
                ElseIf WebCombo2.Text = "Income Statement" Then
                    PopulateTreeN(dr, trn, ds.Tables(4), "I")
                ElseIf WebCombo2.Text = "Cash Flow" Then
                    PopulateTreeN(dr, trn, ds.Tables(4), "C")
                End If
            Catch ex As Exception
            End Try
        Next
        ' Sources minus application for each year, from cells 2 and 3 of nodes found by their
        ' hidden lower-case names. For example, sources 1000 and application 990 show 10 for that
        ' year. Val reads an empty cell as 0.
        If WebCombo2.Text = "Balance Sheet" Then
            Try
                Dim S_A As AdvancedDataGridView.TreeGridNode
                Dim sou_Row As AdvancedDataGridView.TreeGridNode
                Dim App_Row As AdvancedDataGridView.TreeGridNode
                S_A = GetNodeByNameN("SourcesAndApplicationOfFunds")
                sou_Row = GetNodeByNameN("SourcesofFunds", S_A)
                App_Row = GetNodeByNameN("ApplicationofFunds", S_A)
                'Getting the Difference of Sources and Application of funds for Balance Sheet
                lbl_Message.Text = "Difference in Balance Sheet , Current Year : " & (Val(sou_Row.Cells(2).Value) - Val(App_Row.Cells(2).Value)).ToString & " , Previous Year : " & (Val(sou_Row.Cells(3).Value) - Val(App_Row.Cells(3).Value)).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try
        ElseIf WebCombo2.Text = "Income Statement" Then
            Try
                Dim NetProf As AdvancedDataGridView.TreeGridNode
                Dim Inc_Row As AdvancedDataGridView.TreeGridNode
                ' The NetProfitLoss node under IncomeStatementMain gives both years' figures. If a
                ' node is missing, the handler blanks the label.
                Inc_Row = GetNodeByNameN("IncomeStatementMain")
                NetProf = GetNodeByNameN("NetProfitLoss", Inc_Row)
                'Getting the Net Profit Loss for the Income Statement
                lbl_Message.Text = "Net Profit Loss for Current Year : " & Val(NetProf.Cells(2).Value).ToString & " , Previous Year : " & Val(NetProf.Cells(3).Value).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try
        End If

        ' LoadSettings may open the modal AutoFill dialog before the root is expanded and the wait
        ' form is closed.
        LoadSettings()
        trv_Cal.Nodes(0).Expand()
        obj_frm_wait.Close()
    End Sub

    '''' LoadSettings ''''-------------------------------------------------------------------
    '''' Reads the autofill columns and rows and the level of rounding from the database.
    '''' If AutoFill is not active or the level of rounding is zero, it opens the
    '''' AutoFill dialog and, if the user activates it, saves the AutoFill settings.
    '''' The Database Column for AutoFill is AutoFillFlag.
    ''''-------------------------------------------------------------------------------------

    Private Sub LoadSettings()
        ' Both tables must have at least one row, because Rows(0) is read directly. Val gives 0
        ' for empty or non-numeric text, and a rounding level of 0 keeps AutoFill off.
        Dim dr As DataRow = dtAuto.Rows(0)
        AfCl = Val(dr.Item("AfterCol"))
        AfRw = Val(dr.Item("AfterRow"))
        LabelCol = Val(dr.Item("LabelCol"))
        LvlOfRounding = Val(NullCheckString(dtCompData.Rows(0).Item("levelofrounding").ToString))
        Dim AutoFilFlrm As Frm_AutoFilDetaill
        If Val(dr.Item("AutoFillFlag")) = 1 And LvlOfRounding <> 0 Then
            AutoFill = True
            btn_Act.Text = "DeActivate AutoFill"
        Else
            AutoFill = False
            btn_Act.Text = "Activate AutoFill"
            AutoFillEnabled = True
            AutoFilFlrm = New Frm_AutoFilDetaill
            AutoFilFlrm.ShowDialog()
            ' The settings are written only if AutoFill is True once the modal dialog has closed.
            If AutoFill = True Then
                ActDeactAutoFill(1)
                btn_Act.Text = "DeActivate AutoFill"
            End If
        End If
        ' LabelCol 0 means no label column is stored, so ClickCount goes to 0 and the user is
        ' asked to click one.
        If LabelCol = 0 Then
            ClickCount = 0
            MessageBox.Show("Please Click the default Label Name Column")
        End If
    End Sub
    '''' ActDeactAutoFill ''''---------------------------------------------------------------
    '''' This function will activate the Auto Fill by updating the Autofill Table with the 
    '''' values for Row,Column and AutoFlagValue as 1 after Activating it.
    '''' This Function will also set the value of AutoFill Flag as 0 after Deactivating it
    '''' along with Initiating the dataTable dtAuto again to get updated table data
    ''''-------------------------------------------------------------------------------------

    Private Sub ActDeactAutoFill(ByVal flg As Integer)
        ' The updates have no WHERE clause, so they change every row of AutoFill and CompanyMas.
        ' The values come from the current fields: for example, LabelCol 2, AfRw 5 and AfCl 3
        ' write LabelCol = 2, AfterRow = 5, AfterCol = 3. Any error is swallowed.
        Try
            If IsDemo = False Then
                constr1 = ConnSTR
            Else
                constr1 = ConnSTRDemo
            End If
            Dim conn As New OleDb.OleDbConnection(constr1 & Global_Comp & ".mdb")
            Dim dtAdapt As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            Dim cmdStd As OleDbCommand = New OleDbCommand("", conn)
            conn.Open()
            If flg = 1 Then
                cmdStd.CommandText = "Update AutoFill set LabelCol = " & LabelCol.ToString & " , AfterRow = " & AfRw.ToString & " , AfterCol =  " & AfCl.ToString & ", AutoFillFlag = 1"
                cmdStd.CommandType = CommandType.Text
                cmdStd.ExecuteNonQuery()
                cmdStd.CommandText = "Update CompanyMas set levelofrounding = " & LvlOfRounding.ToString
                cmdStd.CommandType = CommandType.Text
                cmdStd.ExecuteNonQuery()
            Else
                cmdStd.CommandText = "Update AutoFill set AutoFillFlag = 0"
                cmdStd.CommandType = CommandType.Text
                cmdStd.ExecuteNonQuery()
            End If
            cmdStd.CommandText = "Select * from AutoFill"
            dtAdapt = New OleDb.OleDbDataAdapter(cmdStd.CommandText, conn)
            dtAuto = New DataTable()
            dtAdapt.Fill(dtAuto)
            dtAdapt.SelectCommand.CommandText = "Select levelofrounding from companymas"
            dtCompData = New DataTable()
            dtAdapt.Fill(dtCompData)
            conn.Close()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Depth-first search for the first node whose hidden column 5 equals Nme, ignoring case and
    ''' surrounding spaces. It searches below nde, or below the first top-level node of trv_Cal when
    ''' nde is not given. Each node is tested before its children, the start node itself is never
    ''' tested, and Nothing is returned when no node matches.
    ''' </summary>
    Public Function GetNodeByNameN(ByVal Nme As String, Optional ByVal nde As AdvancedDataGridView.TreeGridNode = Nothing) As AdvancedDataGridView.TreeGridNode
        If nde Is Nothing Then
            nde = trv_Cal.Nodes(0)
        End If
        Dim result As AdvancedDataGridView.TreeGridNode
        result = Nothing
        For Each cNode As AdvancedDataGridView.TreeGridNode In nde.Nodes
            If cNode.Cells(5).Value.ToString().Trim().ToLower() = Nme.Trim().ToLower() Then
                Return cNode
            End If
            If cNode.HasChildren Then
                result = GetNodeByNameN(Nme, cNode)
                If Not result Is Nothing Then
                    Return result
                End If
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Recursively adds, in TagOrder, the rows of datatabTree whose PatentId equals dr's Id and
    ''' whose Extra3 equals Typ. The first call passes the statement code and every deeper call
    ''' passes SubItem, so only the first level is filtered by statement type. An exception in one
    ''' row is swallowed, leaving that node partly filled while its siblings continue.
    ''' </summary>
    Public Sub PopulateTreeN(ByVal dr As DataRow, ByVal pNode As AdvancedDataGridView.TreeGridNode, ByVal datatabTree As DataTable, Optional ByVal Typ As String = "SubItem")

        For Each _dr As System.Data.DataRow In datatabTree.Select("Extra3 = '" & Typ & "' And PatentId = " & dr.Item("Id").ToString, "TagOrder Asc")
            Try


                Dim cNode As AdvancedDataGridView.TreeGridNode
                pNode.Nodes.Add("")
                ' The new node is the last child just added, so children appear in the order
                ' returned by the Select.
                cNode = pNode.Nodes(pNode.Nodes.Count - 1)
                Dim tn As New TreeNode

                Dim ACtualNme1 As String = GetActualName1(_dr.Item("ActualName").ToString).Trim

                cNode.Tag = New ArrayList
                cNode.Tag.Add(_dr.Item("Id").ToString)

                'FootnotesTable
                Dim dtAddedNotes As New DataTable
                dtAddedNotes = dt.Clone
                Dim dtFixedAssets As New DataTable
                dtFixedAssets = Prevdt.Clone
                ' Amounts and labels are attached only when building from MasterTreeCalNew. When
                ' several link rows share one LinkId, the cells show the last row read, while
                ' every row goes into the node's tables.
                If datatabTree.TableName = "MasterTreeCalNew" Then
                    For Each drNote As DataRow In ds.Tables(1).Select("LinkId = " & _dr.Item("Id").ToString)
                        cNode.Cells(2).Value = Val(drNote.Item("Amount1"))
                        cNode.Cells(4).Value = drNote.Item("LabelName")
                        ' A non-empty FlagN1 makes the amount cell blue and underlined. The flag
                        ' is also kept as the seventh value, FootNote, of the stored row.
                        If NullCheckString(drNote.Item("FlagN1")).Trim <> "" Then SetModifiedFont(cNode, 2)
                        dtAddedNotes.Rows.Add(Val(drNote.Item("Id")), Val(drNote.Item("LinkId")), Val(drNote.Item("Amount1")), drNote.Item("Relation1"), drNote.Item("LabelName"), drNote.Item("LabelRelation"), drNote.Item("FlagN1"))

                    Next

                    For Each drPA As DataRow In ds.Tables(2).Select("LinkId = " & _dr.Item("Id").ToString)
                        cNode.Cells(3).Value = Val(drPA.Item("Amount1"))
                        If NullCheckString(drPA.Item("FlagN1")).Trim <> "" Then SetModifiedFont(cNode, 3)
                        dtFixedAssets.Rows.Add(Val(drPA.Item("Id")), Val(drPA.Item("LinkId")), Val(drPA.Item("Amount1")), drPA.Item("Relation1"), drPA.Item("LabelName"), drPA.Item("LabelRelation"), drPA.Item("FlagN1"))
                    Next

                End If

                CType(cNode.Tag, ArrayList).Add(dtAddedNotes)

                ' An empty TagWeitht is stored as an empty string, so position 2 of the Tag always
                ' holds text.
                If NullCheckString(_dr.Item("TagWeitht")).Trim = "" Then
                    cNode.Tag.Add("")
                Else
                    cNode.Tag.Add(_dr.Item("TagWeitht").ToString)
                End If
                cNode.Tag.Add(_dr.Item("PatentID").ToString)
                CType(cNode.Tag, ArrayList).Add(dtFixedAssets)
                CType(cNode.Tag, ArrayList).Add(NullCheckString(_dr.Item("TagType").ToString))


                Try
                    cNode.Cells(0).Value = ACtualNme1
                    ' Column 5 holds the lower-cased Name that GetNodeByNameN searches; column 1
                    ' holds the Extra2 text shown under Schedule.
                    cNode.Cells(5).Value = _dr.Item("Name").ToString().Trim().ToLower
                    cNode.Cells(1).Value = _dr.Item("Extra2").ToString().Trim
                Catch ex As Exception

                End Try

                ' Image 1 is used for names containing abstract and for nodes whose Tag(3), the
                ' PatentID, is 1; every other node gets image 2.
                If cNode.Cells(5).Value.ToString().Contains("abstract") Then
                    cNode.ImageIndex = 1
                ElseIf Val(cNode.Tag(3)) = 1 Then
                    cNode.ImageIndex = 1
                Else
                    cNode.ImageIndex = 2
                End If

                ' Recursion depth equals the tree depth, and every level's children come from the
                ' same table.
                PopulateTreeN(_dr, cNode, datatabTree, "SubItem")

            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' In trv_Cal, column i is 2 for the current-year amount and 3 for the previous-year amount.
    ''' </summary>
    Private Sub SetModifiedFont(ByVal node As AdvancedDataGridView.TreeGridNode, ByVal i As Integer)
        node.Cells(i).Style.ForeColor = Color.Blue
        node.Cells(i).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Underline)
    End Sub
    Private Function GetActualName1(ByVal nme As String) As String
        If nme.Contains("http://") Then
            Return nme.Substring(nme.LastIndexOf("/") + 1)
        Else
            Return nme
        End If
    End Function
    ''' <summary>
    ''' Builds the empty schemas every tree node clones. The seven columns of dt and Prevdt are
    ''' filled by position, Id to FootNote, so their order must match the value lists in FillTreeN
    ''' and PopulateTreeN.
    ''' </summary>
    Private Sub Createtable()
        '' Dataview
        dt = New DataTable
        dt.Columns.Add("Id", System.Type.GetType("System.Double"))
        dt.Columns.Add("LinkId", System.Type.GetType("System.Double"))
        dt.Columns.Add("Amount", System.Type.GetType("System.Double"))
        dt.Columns.Add("Relation", System.Type.GetType("System.String"))
        dt.Columns.Add("LabelName", System.Type.GetType("System.String"))
        dt.Columns.Add("LabelRelation", System.Type.GetType("System.String"))
        dt.Columns.Add("FootNote", System.Type.GetType("System.String"))
        dt.AcceptChanges()
        Prevdt = dt.Clone
        Prevdt.AcceptChanges()
        DtDel = New DataTable
        DtDel.Columns.Add("Id", System.Type.GetType("System.Double"))
        DtDel.Columns.Add("Relation", System.Type.GetType("System.String"))
        DtDel.AcceptChanges()
        PrevDtDel = DtDel.Clone
        PrevDtDel.AcceptChanges()
    End Sub



    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub


End Class
