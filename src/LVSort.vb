''' <summary>
''' Marks the sorted column of a details ListView: the previously sorted column loses its arrow
''' and the new one gets an up or down arrow after its caption, following the list's Sorting.
''' </summary>
Public Class LVSort
    Private Shared ReadOnly UpArrow As String = " " & ChrW(&H25B2)
    Private Shared ReadOnly DownArrow As String = " " & ChrW(&H25BC)

    ''' <summary>
    ''' PreviousColumn is set to NewColumn, so the caller's field always names the column that
    ''' carries the arrow.
    ''' </summary>
    Public Shared Sub SetSortIcons(ByVal lv As ListView, ByRef PreviousColumn As Integer, ByVal NewColumn As Integer)
        If PreviousColumn >= 0 And PreviousColumn < lv.Columns.Count Then
            lv.Columns(PreviousColumn).Text = WithoutArrow(lv.Columns(PreviousColumn).Text)
        End If
        If NewColumn >= 0 And NewColumn < lv.Columns.Count Then
            lv.Columns(NewColumn).Text = WithoutArrow(lv.Columns(NewColumn).Text) & IIf(lv.Sorting = SortOrder.Descending, DownArrow, UpArrow)
        End If
        PreviousColumn = NewColumn
    End Sub

    Private Shared Function WithoutArrow(ByVal Caption As String) As String
        If Caption.EndsWith(UpArrow) Or Caption.EndsWith(DownArrow) Then Return Caption.Substring(0, Caption.Length - UpArrow.Length)
        Return Caption
    End Function
End Class
