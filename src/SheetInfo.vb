Public Class SheetInfo
    ''' <summary>シート情報</summary>
    Private mblSheetRow As Integer
    ''' <summary>
    ''' Neither field has an initializer, so SheetRow starts at 0 and SheetName at Nothing, unlike
    ''' the empty-string defaults in cls_Diff; callers reading SheetName must allow for Nothing.
    ''' </summary>
    Public Property SheetRow() As Integer
        Get
            Return mblSheetRow
        End Get
        Set(ByVal value As Integer)
            mblSheetRow = value
        End Set
    End Property

    ''' <summary>Excelの変更箇所シート名</summary>
    Private mblSheetName As String
    Public Property SheetName() As String
        Get
            Return mblSheetName
        End Get
        Set(ByVal value As String)
            mblSheetName = value
        End Set
    End Property

End Class
