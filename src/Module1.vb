''' <summary>
''' Sorts ListView items by one column, picking text, whole-number or date order from the column's
''' Tag, and reverses the order for descending lists.
''' </summary>
Friend Class ListViewComparer
    Implements IComparer

    ''' <summary>
    ''' Zero-based index used for both the Columns collection and each item's SubItems, so set it
    ''' before sorting.
    ''' </summary>
    Private m_sortColumn As Integer
    Public Property SortColumn() As Integer
        Get
            Return m_sortColumn
        End Get
        Set(ByVal Value As Integer)
            m_sortColumn = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns negative, zero or positive. With Ascending sorting the raw comparison is kept, and
    ''' any other Sorting value negates it.
    ''' </summary>
    Public Function Compare(ByVal objItem1 As Object, ByVal objItem2 As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim lviItem1 As ListViewItem, lviItem2 As ListViewItem, so As SortOrder, iResult As Integer
        Dim iNumber1 As Integer, iNumber2 As Integer, dtDate1 As DateTime, dtDate2 As DateTime

        lviItem1 = CType(objItem1, ListViewItem)
        lviItem2 = CType(objItem2, ListViewItem)

        Dim datatype As String = String.Empty

        ' The typed comparison is used only when both items give the same Tag text for the column.
        ' A missing Tag on either item leaves datatype empty, which forces the text comparison.
        If lviItem1.ListView.Columns(SortColumn).Tag IsNot Nothing AndAlso lviItem2.ListView.Columns(SortColumn).Tag IsNot Nothing Then
            If lviItem1.ListView.Columns(SortColumn).Tag.ToString() = lviItem2.ListView.Columns(SortColumn).Tag.ToString() Then
                datatype = lviItem1.ListView.Columns(SortColumn).Tag.ToString()
            End If
        End If

        Dim sText1 As String = String.Empty
        ' An item with fewer subitems than the column index gets an empty string, which
        ' String.Compare orders before any text.
        If lviItem1.SubItems.Count > Me.SortColumn Then
            sText1 = lviItem1.SubItems(Me.SortColumn).Text
        End If

        Dim sText2 As String = String.Empty
        If lviItem2.SubItems.Count > Me.SortColumn Then
            sText2 = lviItem2.SubItems(Me.SortColumn).Text
        End If

        so = lviItem1.ListView.Sorting

        iResult = -1

        If (so = SortOrder.Ascending) Then
            iResult = 1
        Else
            iResult = -1
        End If

        ' LCase makes the Tag match case-insensitive, so "Number" also selects the numeric branch.
        Select Case LCase(datatype)
            Case "string"
                Return String.Compare(sText1, sText2) * iResult
            Case "number"
                ' The numeric result is returned only when both texts parse as Int32. For example,
                ' "10" against "9" gives 1 when ascending, whereas as text "10" sorts before "9".
                ' Decimals, blanks or out-of-range values fall through to the text comparison.
                If Integer.TryParse(sText1, iNumber1) Then
                    If Integer.TryParse(sText2, iNumber2) Then
                        Return (iNumber1.CompareTo(iNumber2)) * iResult
                    End If
                End If
            Case "date"
                ' If either text fails to parse as a date, the text comparison at the end decides.
                If DateTime.TryParse(sText1, dtDate1) Then
                    If DateTime.TryParse(sText2, dtDate2) Then
                        Return (dtDate1.CompareTo(dtDate2)) * iResult
                    End If
                End If
        End Select

        ' Reached for an unknown or mismatched Tag, or after a failed number or date parse.
        Return String.Compare(sText1, sText2) * iResult

    End Function

End Class


Friend Module mdl_NewMap
    ''' <summary>
    ''' Reads the cell named by a "row,column^sheet" relation, so "3,5^2" reads row 3, column 5 of
    ''' sheet 2. Any failure returns an empty string instead of throwing.
    ''' </summary>
    Function GetCellValue(ByVal Relat As String, ByRef AxSpreadsheet1 As AxOWC11.AxSpreadsheet) As Object
        Dim SheetNo As Integer
        Dim RowNo As Integer
        Dim ColumnNo As Integer
        Try

            SheetNo = GetSheetNo_New(Relat)
            RowNo = GetRowNo_New(Relat)
            ColumnNo = GetColumnNo_New(Relat)

            GetCellValue = AxSpreadsheet1.Sheets(SheetNo).Cells(RowNo, ColumnNo).value
        Catch ex As Exception
            GetCellValue = ""
        End Try

    End Function

    ''' <summary>
    ''' Passes the sheet, row and column to the spreadsheet unparsed, and any error likewise yields
    ''' an empty string.
    ''' </summary>
    Function GetCellValue(ByVal Sheet As String, ByVal rRow As String, ByVal cColumn As String, ByRef AxSpreadsheet1 As AxOWC11.AxSpreadsheet) As Object
        Try
            GetCellValue = AxSpreadsheet1.Sheets(Sheet).Cells(rRow, cColumn).value
        Catch ex As Exception
            GetCellValue = ""
        End Try

    End Function

    ''' <summary>
    ''' Takes the text between the first comma and the last caret. For "3,5^2" the start is 2 and
    ''' the length is 3 - 2 = 1, giving "5". With no caret the length goes negative, which throws
    ''' inside the Try, so the result is 0.
    ''' </summary>
    Public Function GetColumnNo_New(ByVal relation As String) As Integer
        Try
            GetColumnNo_New = Val(relation.Substring(relation.IndexOf(",") + 1, relation.LastIndexOf("^") - (relation.IndexOf(",") + 1)))
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Val reads everything after the last caret. With no caret, LastIndexOf gives -1, so the whole
    ''' string is read and "3,5" gives 3.
    ''' </summary>
    Public Function GetSheetNo_New(ByVal relation As String) As Integer
        Try
            GetSheetNo_New = Val(relation.Substring(relation.LastIndexOf("^") + 1))
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' With no comma the length is -1, which throws and leaves the result at 0.
    ''' </summary>
    Public Function GetRowNo_New(ByVal relation As String) As Integer
        Try
            GetRowNo_New = Val(relation.Substring(0, relation.IndexOf(",")))
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Brings the relation's sheet into view one step at a time, then selects the cell and sets its
    ''' color index to 15.
    ''' </summary>
    Sub FocusColor_New(ByVal Relat As String, ByRef AxSpreadsheet1 As AxOWC11.AxSpreadsheet)
        Dim SheetNo As Integer
        Dim RowNo As Integer
        Dim ColumnNo As Integer

        Try
            SheetNo = GetSheetNo_New(Relat)
            RowNo = GetRowNo_New(Relat)
            ColumnNo = GetColumnNo_New(Relat)
            Try
                While True
                    ' Stepping stops when the active index equals SheetNo. If no next or previous
                    ' sheet exists, the exception is absorbed by the inner Catch and the selection
                    ' and shading are still attempted.
                    If SheetNo > AxSpreadsheet1.ActiveSheet.Index Then
                        AxSpreadsheet1.ActiveSheet.Next.Activate()
                    ElseIf SheetNo < AxSpreadsheet1.ActiveSheet.Index Then
                        AxSpreadsheet1.ActiveSheet.Previous.Activate()
                    Else
                        Exit While
                    End If
                End While
            Catch ex2 As Exception
            End Try
            AxSpreadsheet1.Sheets(SheetNo).Cells(RowNo, ColumnNo).select()
            ' Protection is switched off only for the format change and then switched on again, so
            ' the sheet ends up protected whatever its earlier state.
            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = False
            AxSpreadsheet1.Sheets(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 15
            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Repeats FocusColor_New's parse, unprotect, shade and reprotect steps, without changing the
    ''' active sheet or selection, and uses color index 36.
    ''' </summary>
    Sub SetColor_New(ByVal Relat As String, ByRef AxSpreadsheet1 As AxOWC11.AxSpreadsheet)
        Dim SheetNo As Integer
        Dim RowNo As Integer
        Dim ColumnNo As Integer

        Try
            SheetNo = GetSheetNo_New(Relat)
            RowNo = GetRowNo_New(Relat)
            ColumnNo = GetColumnNo_New(Relat)

            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = False
            AxSpreadsheet1.Sheets(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 36
            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = True


        Catch ex As Exception
            Try
                AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = True
            Catch ex2 As Exception
            End Try
        End Try
    End Sub
    Sub RemoveColor_New(ByVal Relat As String, ByRef AxSpreadsheet1 As AxOWC11.AxSpreadsheet)
        Dim SheetNo As Integer
        Dim RowNo As Integer
        Dim ColumnNo As Integer

        Try
            SheetNo = GetSheetNo_New(Relat)
            RowNo = GetRowNo_New(Relat)
            ColumnNo = GetColumnNo_New(Relat)

            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = False
            AxSpreadsheet1.Sheets(SheetNo).Cells(RowNo, ColumnNo).Interior.ColorIndex = 0
            AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = True
        Catch ex As Exception
            Try
                AxSpreadsheet1.Sheets(SheetNo).Protection.Enabled = True
            Catch ex2 As Exception
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Shared state for every caller in the assembly that lasts for the whole process. Nothing in
    ''' this module clears either collection.
    ''' </summary>
    Public ActiveSheetCountRowHT As Hashtable = New Hashtable
    Public ErrorList As ArrayList = New ArrayList

End Module
