Imports System.Data.OleDb
Imports System.Collections


''' <summary>
''' Shows each entry of ErrorList as a colour-coded, checkable row, lets the user check rows by
''' change type, and on Apply writes the checked corrections into LinkedAmount and
''' PreviousLinkedAmount in one transaction. The zero-width columns carry everything Apply needs, so
''' FillLV and Btn_Apply_Click must agree on subitem positions: 5, 7 and 9 hold the values to write,
''' 11 the type text, 12 the U_ID used as LinkId, 14 the DiffType, 15 to 20 the six relation strings
''' and 21 the ErrorList index.
''' </summary>
Public Class Frm_ErrorDescription

    Dim constr1 As String = ""
    Dim conn As OleDbConnection
    Dim cmd As OleDbCommand

    ''' <summary>
    ''' Relation strings touched by the last Apply, keyed 1, 2, 3 and so on in the order they were
    ''' written. After commit they are replayed in that order to SetColor_New, and a non-empty table
    ''' is what makes FormClosing export the backup file.
    ''' </summary>
    Dim RelatHT As New Hashtable
    ''' <summary>
    ''' Column index compared with the clicked column in ListView1_ColumnClick to decide whether the
    ''' sort direction starts over; it starts at 0.
    ''' </summary>
    Dim _previouslySortedColumn2 As Integer

    ''' <summary>
    ''' Passes this form to WebControlCS.FormResizer.ResizeForm together with the values 600 and
    ''' 800.
    ''' </summary>
    Sub SendOption()
        Dim Aspect As New WebControlCS.FormResizer()
        Aspect.ResizeForm(Me, 600, 800)
    End Sub

    ''' <summary>
    ''' The backup is written only when RelatHT holds entries, that is after an Apply in this
    ''' session recorded at least one relation; closing without such an Apply leaves any earlier
    ''' backup file as it was.
    ''' </summary>
    Private Sub Frm_ErrorDescription_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If RelatHT.Count <> 0 Then ' create backup file
            Try
                ' Creates the per-company folder under the startup folder on first use, so Export
                ' has a directory to write into.
                If Not System.IO.Directory.Exists(Application.StartupPath + "\Backup\" + Global_Comp) Then
                    System.IO.Directory.CreateDirectory(Application.StartupPath + "\Backup\" + Global_Comp)
                End If
                ' A backup left by an earlier close is deleted before the current sheet is
                ' exported under the same name.
                If System.IO.File.Exists(Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll") Then
                    System.IO.File.Delete(Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll")
                End If
                ' Exports the spreadsheet of obj_Frm_TagMapNodes, the same control that
                ' Btn_Apply_Click passes to SetColor_New after each commit.
                obj_Frm_TagMapNodes.AxSpreadsheet2.Export(System.Windows.Forms.Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll")
            Catch ex As Exception
                ' A failure in the folder, delete or export step lands here; the message is shown
                ' and the form still closes, because the closing event is never cancelled.
                MessageBox.Show("Error in Creating Backup File")
            End Try
        End If
    End Sub

    Private Sub Frm_ErrorDescription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps the list at exactly eight entries even if Load finds items already
        ' present.
        If CBoxTypeChange.Items.Count > 0 Then
            CBoxTypeChange.Items.Clear()
        End If
        ' The order of these inserts is the contract with CBoxTypeChange_SelectedIndexChanged,
        ' which branches on SelectedIndex 0 to 7 and not on item text, so "Pos & Amount" here need
        ' not match the "Pos. & Amount" text in the rows. No item is selected, so no row starts
        ' checked.
        CBoxTypeChange.Items.Insert(0, "All")
        CBoxTypeChange.Items.Insert(1, "CY Amount")
        CBoxTypeChange.Items.Insert(2, "PY Amount")
        CBoxTypeChange.Items.Insert(3, "Both Amount")
        CBoxTypeChange.Items.Insert(4, "Label")
        CBoxTypeChange.Items.Insert(5, "Position")
        CBoxTypeChange.Items.Insert(6, "Pos & Amount")
        CBoxTypeChange.Items.Insert(7, "Pos & Label")
        ' Rows are built only after the type list exists, though nothing is checked until the user
        ' picks a type.
        FillLV()
    End Sub

    ''' <summary>
    ''' Builds one ListView row per ErrorList entry, in list order, then runs ListVUIDCnt to mark
    ''' neighbouring rows that share a LinkId. Relation strings have the shape "a,b^c": the part
    ''' before "^" is split on commas and its first field is used as a row number, while the part
    ''' after "^" is the sheet number used for the sheet lookup and the fallback sheet text.
    ''' </summary>
    Private Sub FillLV()

        Try
            Dim intCYR, intPYR As Integer
            Dim StrCYAT, StrPYAT, strCYAS, StrLT, strCYLS As String
            Dim intValueCY As Integer
            Dim intValuePY As Integer
            Dim intValueLT As Integer
            Dim diff As cls_Diff
            Dim intValueLTS As Integer
            Dim intValueAS As Integer

            Dim cntr As Integer = 0
            Dim fd As SheetInfo
            ' Clearing first keeps ListView1.Items(cntr) equal to the row added in the same pass,
            ' which the BackColor lines rely on.
            ListView1.Items.Clear()


            For cntr = 0 To ErrorList.Count - 1


                diff = ErrorList.Item(cntr)
                StrCYAT = diff.Relation_CYAT
                StrPYAT = diff.Relation_PYAT
                'Supports 03 Relations in One Row
                StrLT = diff.Relation_CYLT


                ' Only types 5 and above read the suggested relations; intValueLTS fills the N. R.
                ' No. column for types 5 and 6, and intValueAS fills it for type 7.
                If diff.DiffType >= 5 Then
                    strCYAS = diff.Relation_CYAS
                    strCYLS = diff.Relation_CYLS

                    If strCYAS <> "" Then

                        ' For "14,2^3" the row number 14 becomes intValueAS; the other fields of
                        ' the suggested amount relation are not used here.
                        Dim Currentyear2() As String = strCYAS.Split("^")
                        Dim Currentr2() As String = Currentyear2(0).Split(",")
                        intValueAS = CType(Currentr2(0), Integer)

                    End If

                    If strCYLS <> "" Then

                        ' Same parsing for the suggested label relation; only its first comma
                        ' field, the row number, is kept in intValueLTS.
                        Dim Currentyear() As String = strCYLS.Split("^")
                        Dim Currentr() As String = Currentyear(0).Split(",")
                        intValueLTS = CType(Currentr(0), Integer)

                    End If

                End If


                ' Example: StrCYAT "12,3^2" gives intCYR 12, intValueCY 3 and intValuePY 2. An
                ' empty relation string leaves these variables unchanged.
                If StrCYAT <> "" Then

                    Dim Currentyear() As String = StrCYAT.Split("^")
                    Dim Currentr() As String = Currentyear(0).Split(",")
                    intCYR = CType(Currentr(0), Integer)

                    intValueCY = CType(Currentr(1), Integer)
                    intValuePY = CType(Currentyear(1), Integer)

                End If


                ' Supports 03 Relations in One Row
                If StrLT <> "" Then

                    ' The label relation is parsed after the amount relation, so when both are
                    ' present its sheet number replaces the one taken from StrCYAT. For "20,5^1",
                    ' intValueLT is 20 (shown as O. R. No.), intPYR is 5 and the sheet number is
                    ' 1.
                    Dim TagNameYear() As String = StrLT.Split("^")
                    Dim TagNameR() As String = TagNameYear(0).Split(",")
                    intValueLT = CType(TagNameR(0), Integer)
                    intPYR = CType(TagNameR(1), Integer)
                    intValuePY = CType(TagNameYear(1), Integer)
                End If

                ' Sheet lookup keyed by the number after "^"; when it yields Nothing the row is
                ' still listed, under "Sheet No. - n" instead of a sheet name.
                fd = ActiveSheetCountRowHT.Item(intValuePY)

                Dim li As New ListViewItem

                If Not fd Is Nothing Then

                    ' Items.Add returns the new item, so li and ListView1.Items(cntr) refer to the
                    ' same row.
                    li = ListView1.Items.Add(fd.SheetName)

                    ' Every branch adds the same nine subitems at positions 1 to 9: O. R. No., N.
                    ' R. No., the hidden Column, the four amounts and the two labels. Branches
                    ' differ only in back colour and in what goes into N. R. No.; the colours
                    ' match the legend in Panel1: yellow amount, sky blue label, lime green
                    ' position, orange position and amount, alice blue position and label, red not
                    ' found.
                    If diff.DiffType = 1 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 2 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 3 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 4 Then

                        ListView1.Items(cntr).BackColor = Color.SkyBlue
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 5 Then

                        ' Types 5 and 6 show the suggested label-relation row number in N. R. No.;
                        ' type 7 below shows the suggested amount-relation row number instead.
                        ListView1.Items(cntr).BackColor = Color.LimeGreen
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueLTS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 6 Then

                        ListView1.Items(cntr).BackColor = Color.Orange
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueLTS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 7 Then

                        ListView1.Items(cntr).BackColor = Color.AliceBlue
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueAS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    ElseIf diff.DiffType = 8 Then

                        ListView1.Items(cntr).BackColor = Color.Red
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(diff.Label_T)
                        li.SubItems.Add(diff.Label_S)

                    End If

                    ' Positions 10 to 21 must keep this order: Btn_Apply_Click reads 12 as LinkId,
                    ' 14 as type and 15 to 20 as current and suggested relations, and the type
                    ' filter compares position 11 with ErrorType's text.
                    li.SubItems.Add(YearPC(diff.Year))
                    li.SubItems.Add(ErrorType(diff.DiffType))
                    li.SubItems.Add(CStr(diff.U_ID))
                    li.SubItems.Add(CStr(diff.Year))
                    li.SubItems.Add(CStr(diff.DiffType))
                    li.SubItems.Add(diff.Relation_CYAT)
                    li.SubItems.Add(diff.Relation_CYAS)
                    li.SubItems.Add(diff.Relation_PYAT)
                    li.SubItems.Add(diff.Relation_PYAS)
                    li.SubItems.Add(diff.Relation_CYLT)
                    li.SubItems.Add(diff.Relation_CYLS)
                    li.SubItems.Add(CStr(cntr))
                Else

                    ' Fallback for a sheet number with no entry in ActiveSheetCountRowHT; the
                    ' branches mirror the ones above and only the first column's text differs.
                    li = ListView1.Items.Add("Sheet No. - " & CStr(intValuePY))

                    If diff.DiffType = 1 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow

                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 2 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 3 Then

                        ListView1.Items(cntr).BackColor = Color.Yellow
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 4 Then

                        ListView1.Items(cntr).BackColor = Color.SkyBlue
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 5 Then

                        ListView1.Items(cntr).BackColor = Color.LimeGreen
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueLTS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 6 Then

                        ListView1.Items(cntr).BackColor = Color.Orange
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueLTS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 7 Then

                        ListView1.Items(cntr).BackColor = Color.AliceBlue
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add(CStr(intValueAS))
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    ElseIf diff.DiffType = 8 Then

                        ListView1.Items(cntr).BackColor = Color.Red
                        li.SubItems.Add(CStr(intValueLT))
                        li.SubItems.Add("")
                        li.SubItems.Add("")
                        li.SubItems.Add(CStr(diff.Amount_CYT))
                        li.SubItems.Add(CStr(diff.Amount_CYS))
                        li.SubItems.Add(CStr(diff.Amount_PYT))
                        li.SubItems.Add(CStr(diff.Amount_PYS))
                        li.SubItems.Add(CStr(diff.Label_T))
                        li.SubItems.Add(CStr(diff.Label_S))

                    End If


                    li.SubItems.Add(YearPC(diff.Year))
                    li.SubItems.Add(ErrorType(diff.DiffType))
                    li.SubItems.Add(CStr(diff.U_ID))
                    li.SubItems.Add(CStr(diff.Year))
                    li.SubItems.Add(CStr(diff.DiffType))
                    li.SubItems.Add(diff.Relation_CYAT)
                    li.SubItems.Add(diff.Relation_CYAS)
                    li.SubItems.Add(diff.Relation_PYAT)
                    li.SubItems.Add(diff.Relation_PYAS)
                    li.SubItems.Add(diff.Relation_CYLT)
                    li.SubItems.Add(diff.Relation_CYLS)
                    li.SubItems.Add(CStr(cntr))

                End If

            Next

            ' ListVUIDCnt compares each row with the one before it, so it runs here while rows are
            ' still in ErrorList order, before any user sort.
            Call ListVUIDCnt()

        Catch ex As Exception
            ' An exception stops the fill; rows already added stay in the list and ListVUIDCnt is
            ' not run.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps diff.Year 1 to "Current" and 2 to "Previous"; any other value gives an empty string.
    ''' The text goes to the zero-width Year column.
    ''' </summary>
    Private Function YearPC(ByVal Yr As Integer) As String
        Dim StrYr As String = ""

        Try

            If Yr = 1 Then
                StrYr = "Current"
            ElseIf Yr = 2 Then
                StrYr = "Previous"
            End If

            Return StrYr

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Text for a DiffType, shown in Type of Change. CBoxTypeChange_SelectedIndexChanged filters by
    ''' comparing with these exact strings, so changing one here needs the same change there. Values
    ''' outside 1 to 8 give an empty string.
    ''' </summary>
    Private Function ErrorType(ByVal sno As Integer) As String
        Dim str As String = ""
        Try
            If sno = 1 Then
                str = "CY Amount"
            ElseIf sno = 2 Then
                str = "PY Amount"
            ElseIf sno = 3 Then
                str = "Both Amount"
            ElseIf sno = 4 Then
                str = "Label"
            ElseIf sno = 5 Then
                str = "Position"
            ElseIf sno = 6 Then
                str = "Pos. & Amount"
            ElseIf sno = 7 Then
                str = "Pos. & Label"
            ElseIf sno = 8 Then
                str = "Not Found"
            End If

            Return str

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Maps 1 to 26 onto "A" to "Z"; any other number returns Nothing rather than an empty string,
    ''' because strColumn starts as Nothing. For example 3 gives "C" and 27 gives Nothing.
    ''' </summary>
    Private Function ColumnName(ByVal cno As Integer) As String
        Dim strColumn As String = Nothing
        Try
            If cno = 1 Then
                strColumn = "A"
            ElseIf cno = 2 Then
                strColumn = "B"
            ElseIf cno = 3 Then
                strColumn = "C"
            ElseIf cno = 4 Then
                strColumn = "D"
            ElseIf cno = 5 Then
                strColumn = "E"
            ElseIf cno = 6 Then
                strColumn = "F"
            ElseIf cno = 7 Then
                strColumn = "G"
            ElseIf cno = 8 Then
                strColumn = "H"
            ElseIf cno = 9 Then
                strColumn = "I"
            ElseIf cno = 10 Then
                strColumn = "J"
            ElseIf cno = 11 Then
                strColumn = "K"
            ElseIf cno = 12 Then
                strColumn = "L"
            ElseIf cno = 13 Then
                strColumn = "M"
            ElseIf cno = 14 Then
                strColumn = "N"
            ElseIf cno = 15 Then
                strColumn = "O"
            ElseIf cno = 16 Then
                strColumn = "P"
            ElseIf cno = 17 Then
                strColumn = "Q"
            ElseIf cno = 18 Then
                strColumn = "R"
            ElseIf cno = 19 Then
                strColumn = "S"
            ElseIf cno = 20 Then
                strColumn = "T"
            ElseIf cno = 21 Then
                strColumn = "U"
            ElseIf cno = 22 Then
                strColumn = "V"
            ElseIf cno = 23 Then
                strColumn = "W"
            ElseIf cno = 24 Then
                strColumn = "X"
            ElseIf cno = 25 Then
                strColumn = "Y"
            ElseIf cno = 26 Then
                strColumn = "Z"
            End If

            Return strColumn

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick


        ' Reuses the sorter already set so it persists between clicks; the DirectCast assumes any
        ' sorter on ListView1 is a ListViewComparer.
        Dim sorter As ListViewComparer
        If (ListView1.ListViewItemSorter Is Nothing) Then
            '  Initialize the ListViewItemSorter property with a new instance of ListViewComparer.
            sorter = New ListViewComparer
        Else

            sorter = DirectCast(ListView1.ListViewItemSorter, ListViewComparer)
        End If

        ' Clicking a column other than _previouslySortedColumn2 resets the order, so the toggle
        ' below makes the first click on that column ascending and a repeat click descending.
        If e.Column <> Me._previouslySortedColumn2 Then

            ListView1.Sorting = SortOrder.None
        End If

        If ListView1.Sorting = SortOrder.Ascending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' SetSortIcons receives the previous and the newly clicked column before SortColumn is
        ' changed and the sorter is assigned, which re-sorts the rows.
        LVSort.SetSortIcons(ListView1, Me._previouslySortedColumn2, e.Column)
        '  Set the column number that is to be sorted.
        sorter.SortColumn = e.Column

        '  Assign the new instance of the ListViewComparer to the ListView's ListViewItemSorter
        ListView1.ListViewItemSorter = sorter

    End Sub

    Private Sub Btn_Discard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Discard.Click
        ' Closing runs FormClosing, which writes the backup when an Apply recorded relations.
        Close()
    End Sub

    Private Sub Btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Apply.Click
        ' Apply needs at least one checked row; once past this check, every type 8 row is deleted
        ' from the database whether it is checked or not.
        If ListView1.CheckedItems.Count = 0 Then
            MessageBox.Show("Please select Items", "XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Next free key in RelatHT. Starting at 1 means it ends one past the number of relations
        ' recorded, which both the replay loop and the success message rely on.
        Dim updateRowCountI As Integer = 1
        Dim strRelation1, strRelation As String
        strRelation1 = ""
        strRelation = ""
        Dim intType As Integer = 0
        ' A fresh table per Apply, so the recolouring and the close-time backup reflect only the
        ' latest Apply.
        RelatHT = New Hashtable

        ' Demo and normal mode use different base connection strings; Global_Comp plus ".mdb" is
        ' appended, so each company has its own Access file.
        If IsDemo <> True Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If


        constr1 = constr1 & Global_Comp & ".mdb"
        Dim cnInfo As OleDbConnection
        Dim trn As OleDbTransaction
        Try
            cnInfo = New OleDbConnection(constr1)
            cnInfo.Open()
            ' Every delete and update below shares this one transaction, which is committed only
            ' after both passes finish without an exception.
            trn = cnInfo.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' First pass over all rows, checked or not: each type 8 ("Not Found") row deletes
            ' every row with its LinkId from both tables. It runs before the updates inside the
            ' same transaction.
            For Each lvi As ListViewItem In ListView1.Items

                Dim logCmd As New OleDbCommand
                logCmd.Connection = cnInfo
                logCmd.Transaction = trn
                logCmd.CommandType = CommandType.Text
                If Val(lvi.SubItems(14).Text) = 8 Then

                    ' LinkId comes from column 12 through Val, which turns the text into a number
                    ' before it is placed in the SQL text; non-numeric text gives 0.
                    logCmd.CommandText = "Delete from  LinkedAmount where LinkId=" & Val(lvi.SubItems(12).Text) & ""
                    logCmd.ExecuteNonQuery()

                    logCmd.CommandText = "Delete from PreviousLinkedAmount where LinkId=" & Val(lvi.SubItems(12).Text) & ""
                    logCmd.ExecuteNonQuery()
                End If

            Next

            ' Second pass over checked rows only, branching on DiffType in column 14. Each branch
            ' writes a suggested value from columns 5, 7, 9, 16, 18 or 20 over the row found by
            ' LinkId and the current relation in columns 15, 17 or 19; current-year rows live in
            ' LinkedAmount and previous-year rows in PreviousLinkedAmount.
            For Each lvix As ListViewItem In ListView1.CheckedItems

                Dim logCmd As New OleDbCommand
                logCmd.Connection = cnInfo
                logCmd.Transaction = trn
                logCmd.CommandType = CommandType.Text

                If Val(lvix.SubItems(14).Text) = 1 Then

                    ' Sets the current-year amount to the CY S value in column 5. OLE DB
                    ' parameters bind by position, so values must be added in the same order as
                    ' the "?" marks appear in the text.
                    logCmd.CommandText = "update LinkedAmount set Amount1= " & Val(lvix.SubItems(5).Text) & " where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    ' Type 1 records both the current and the previous amount relation for
                    ' recolouring, although only LinkedAmount is updated.
                    RelatHT.Add(updateRowCountI, lvix.SubItems(15).Text)
                    updateRowCountI += 1
                    RelatHT.Add(updateRowCountI, lvix.SubItems(17).Text)
                    updateRowCountI += 1
                    logCmd.ExecuteNonQuery()


                ElseIf Val(lvix.SubItems(14).Text) = 2 Then

                    ' Previous-year amount from column 7, matched on the PY relation in column 17.
                    logCmd.CommandText = "update PreviousLinkedAmount  set Amount1= " & Val(lvix.SubItems(7).Text) & " where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(15).Text)
                    updateRowCountI += 1
                    RelatHT.Add(updateRowCountI, lvix.SubItems(17).Text)
                    updateRowCountI += 1

                ElseIf Val(lvix.SubItems(14).Text) = 3 Then

                    logCmd.CommandText = "update LinkedAmount set Amount1= " & Val(lvix.SubItems(5).Text) & " where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(15).Text)
                    updateRowCountI += 1

                    ' The same command object is reused, so its parameters are cleared before the
                    ' second statement; otherwise the old values would bind to its placeholders
                    ' first.
                    logCmd.Parameters.Clear()
                    logCmd.CommandText = "update PreviousLinkedAmount  set Amount1= " & Val(lvix.SubItems(7).Text) & " where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(17).Text)
                    updateRowCountI += 1


                ElseIf Val(lvix.SubItems(14).Text) = 4 Then

                    ' The sheet label in column 9 binds to the first "?" and the trimmed CY
                    ' relation to the second; the previous-year statement repeats this with the PY
                    ' relation.
                    logCmd.CommandText = "update LinkedAmount set LabelName= ? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(9).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(15).Text)
                    updateRowCountI += 1

                    logCmd.Parameters.Clear()
                    logCmd.CommandText = "update PreviousLinkedAmount  set LabelName= ? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(9).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(17).Text)
                    updateRowCountI += 1


                ElseIf Val(lvix.SubItems(14).Text) = 5 Then

                    ' Moves the link to its suggested position: Relation1 becomes column 16 and
                    ' LabelRelation column 20, but only on a row whose Relation1 and LabelRelation
                    ' still equal columns 15 and 19. Only the new relation is recorded in RelatHT.
                    logCmd.CommandText = "update LinkedAmount set Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=? "
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(16).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(16).Text)
                    updateRowCountI += 1

                    logCmd.Parameters.Clear()
                    ' The previous-year row takes the suggested PY relation from column 18 but
                    ' uses the same label relations, columns 20 and 19, as the current-year
                    ' statement.
                    logCmd.CommandText = "update PreviousLinkedAmount set Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=? "
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(18).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(18).Text)
                    updateRowCountI += 1

                ElseIf Val(lvix.SubItems(14).Text) = 6 Then

                    ' Type 6 is the type 5 move plus the CY S amount from column 5, written in the
                    ' same statement.
                    logCmd.CommandText = "update LinkedAmount set Amount1= " & Val(lvix.SubItems(5).Text) & ", Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=? "
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(16).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(16).Text)
                    updateRowCountI += 1

                    logCmd.Parameters.Clear()
                    logCmd.CommandText = "update PreviousLinkedAmount set Amount1= " & Val(lvix.SubItems(7).Text) & ", Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=? "
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(18).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(18).Text)
                    updateRowCountI += 1
                    ' After a checked type 6 row is applied, unchecked rows with the same LinkId
                    ' are removed from the list; nothing is written to the database for them.
                    For Each lvi As ListViewItem In ListView1.Items
                        If Not lvi.Checked Then
                            If Val(lvix.SubItems(12).Text) = Val(lvi.SubItems(12).Text) Then
                                lvi.Remove()
                            End If
                        End If
                    Next

                ElseIf Val(lvix.SubItems(14).Text) = 7 Then

                    ' Type 7 is the type 5 move plus the sheet label from column 9; the parameter
                    ' order is label, new relation, new label relation, old relation, old label
                    ' relation.
                    logCmd.CommandText = "update LinkedAmount set LabelName= ?, Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(9).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(16).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(15).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(16).Text)
                    updateRowCountI += 1

                    logCmd.Parameters.Clear()
                    logCmd.CommandText = "update PreviousLinkedAmount set LabelName= ?, Relation1=?, LabelRelation=? where LinkId=" & Val(lvix.SubItems(12).Text) & " and Relation1=? and LabelRelation=?"
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(9).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(18).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(20).Text)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(17).Text.Trim)
                    logCmd.Parameters.AddWithValue("?", lvix.SubItems(19).Text.Trim)
                    logCmd.ExecuteNonQuery()
                    RelatHT.Add(updateRowCountI, lvix.SubItems(18).Text)
                    updateRowCountI += 1

                    ' As for type 6, unchecked rows sharing this LinkId leave the list without any
                    ' database change.
                    For Each lvi As ListViewItem In ListView1.Items
                        If Not lvi.Checked Then
                            If Val(lvix.SubItems(12).Text) = Val(lvi.SubItems(12).Text) Then
                                lvi.Remove()
                            End If
                        End If
                    Next

                End If

            Next


            ' The spreadsheet is recoloured only after the commit, so a failure anywhere above
            ' leaves it untouched.
            trn.Commit()
            Dim i As Integer
            ' Replays keys 1 to updateRowCountI - 1 in insertion order. Example: one checked type
            ' 3 row and one checked type 5 row record keys 1 to 4 (the CY and PY amount relations,
            ' then the suggested CY and PY relations), and updateRowCountI ends at 5.
            For i = 1 To updateRowCountI - 1
                If RelatHT.Contains(i) Then
                    SetColor_New(CStr(RelatHT.Item(i)), obj_Frm_TagMapNodes.AxSpreadsheet2)
                End If
            Next i


            For Each lvi As ListViewItem In ListView1.Items
                ' Applied rows and all type 8 rows leave the list, since the database now holds
                ' their result.
                If lvi.Checked = True Or Val(lvi.SubItems(14).Text) = 8 Then
                    lvi.Remove()


                End If
            Next

            ' The message appears only when at least one relation was recorded; an Apply whose
            ' checked rows are all type 8 finishes without a message.
            If updateRowCountI <> 1 Then
                MessageBox.Show("Apply has been Changed Successfully", "XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            cnInfo.Close()
            cnInfo = Nothing

        Catch Ex As Exception
            ' The transaction is rolled back, so none of this Apply's deletes or updates persist,
            ' the spreadsheet is not recoloured and the error is shown. RelatHT keeps whatever
            ' was recorded before the failure, which still makes FormClosing write the backup.
            If cnInfo.State = ConnectionState.Open Then
                trn.Rollback()
                cnInfo.Close()
                cnInfo = Nothing
            End If
            MessageBox.Show(Ex.Message, "XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub CBoxTypeChange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxTypeChange.SelectedIndexChanged
        ' Each selection first unchecks every row, then checks the rows whose column 11 text
        ' equals ErrorType's text for that index; index 0 checks every row. Rows relabelled
        ' "Suspicious Amount" or "Suspicious Label" by ListVUIDCnt match only "All", and no entry
        ' selects type 8 rows alone.
        If CBoxTypeChange.SelectedIndex = 0 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If Not lvi.Checked Then
                    lvi.Checked = True
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 1 Then

            LVCBClear()
            Dim strType As String
            For Each lvi As ListViewItem In ListView1.Items
                strType = lvi.SubItems(11).Text
                If lvi.SubItems(11).Text = "CY Amount" Then

                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 2 Then

            LVCBClear()
            Dim strType As String

            For Each lvi As ListViewItem In ListView1.Items
                strType = lvi.SubItems(11).Text
                If lvi.SubItems(11).Text = "PY Amount" Then

                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 3 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If lvi.SubItems(11).Text = "Both Amount" Then
                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 4 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If lvi.SubItems(11).Text = "Label" Then
                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 5 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If lvi.SubItems(11).Text = "Position" Then
                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 6 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If lvi.SubItems(11).Text = "Pos. & Amount" Then
                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        ElseIf CBoxTypeChange.SelectedIndex = 7 Then
            LVCBClear()
            For Each lvi As ListViewItem In ListView1.Items
                If lvi.SubItems(11).Text = "Pos. & Label" Then
                    If Not lvi.Checked Then
                        lvi.Checked = True

                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unchecks every row so a new type selection replaces the previous one instead of adding to
    ''' it.
    ''' </summary>
    Private Sub LVCBClear()
        For Each lvi As ListViewItem In ListView1.Items
            If lvi.Checked Then
                lvi.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks rows in view order and compares each LinkId in column 12 with the previous row's. A
    ''' match colours both rows pink, matching the "Suspicious" legend, and for a type 6 or 7 row
    ''' also rewrites both rows' type text. Example: LinkIds 40, 40, 41 make the first two rows
    ''' pink; if the second is type 6 both read "Suspicious Amount".
    ''' </summary>
    Private Sub ListVUIDCnt()
        Dim UIDF As Integer = 0
        Dim UIDT As Integer = 0
        Dim StrTy As Integer = 0
        For i As Integer = 0 To ListView1.Items.Count - 1

            UIDT = Val(ListView1.Items(i).SubItems(12).Text)
            StrTy = Val(ListView1.Items(i).SubItems(14).Text)
            If UIDF = UIDT Then
                If StrTy = 6 Then
                    ListView1.Items(i).SubItems(11).Text = "Suspicious Amount"
                    ListView1.Items((i - 1)).SubItems(11).Text = "Suspicious Amount"
                ElseIf StrTy = 7 Then
                    ListView1.Items(i).SubItems(11).Text = "Suspicious Label"
                    ListView1.Items((i - 1)).SubItems(11).Text = "Suspicious Label"
                End If
                ListView1.Items(i).BackColor = Color.Pink
                ListView1.Items((i - 1)).BackColor = Color.Pink

            End If
            ' Only adjacent rows are compared, so two rows with the same LinkId separated by
            ' another row are not marked.
            UIDF = UIDT

        Next

    End Sub

    ''' <summary>
    ''' Empty handler: checking or unchecking a row has no effect beyond its check state until Apply
    ''' reads CheckedItems.
    ''' </summary>
    Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
    End Sub
End Class
