Imports System.Data
Imports System.Data.SqlClient
Imports QUATANO.clsMenuHelper
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports AdvancedDataGridView

Partial Module mdl_MainNew

#Region "Variables Declaration"
#End Region

#Region "functions"
    ''' <summary>
    ''' Returns the trimmed ActualName of the first row whose Id matches; a missing row or any other
    ''' exception gives an empty string instead of an error.
    ''' </summary>
    Private Function GetActualNameById(ByVal Id As Integer) As String
        Try
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & Id.ToString)(0)("ActualName")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as above but on the Name column, with the same empty-string fallback.
    ''' </summary>
    Private Function GetNameById(ByVal Id As Integer) As String
        Try
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & Id.ToString)(0)("Name")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same lookup on the DataType column; for example, an Id with no row returns an empty string.
    ''' </summary>
    Private Function GetDataTypeById(ByVal Id As Integer) As String
        Try
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & Id.ToString)(0)("DataType")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A node counts when cell 2 or cell 3 holds non-blank text or its Tag(1) is "1"; otherwise its
    ''' descendants are searched depth-first and the first match returns True, so a branch whose
    ''' only filled node is a grandchild is still valid.
    ''' </summary>
    Private Function CheckIfValid(ByVal node As TreeGridNode) As Boolean
        Dim flg As Boolean = ((NullCheckString(node.Cells(2).Value).Trim <> "") Or (NullCheckString(node.Cells(3).Value).Trim <> "")) Or _
                                (node.Tag(1) = "1")

        If flg = True Then Return True

        If node.HasChildren = False Then
            Return False
        End If

        For Each nde As TreeGridNode In node.Nodes
            If nde.HasChildren = False Then
                If ((NullCheckString(nde.Cells(2).Value).Trim <> "") Or (NullCheckString(nde.Cells(3).Value).Trim <> "")) Or _
                    (nde.Tag(1) = "1") Then
                    Return True
                End If
            Else
                Dim flg1 As Boolean = ((NullCheckString(nde.Cells(2).Value).Trim <> "") Or (NullCheckString(nde.Cells(3).Value).Trim <> "")) Or _
                   (nde.Tag(1) = "1")
                If flg1 = True Then Return True
                flg = CheckIfValid(nde)
                If flg = True Then Return True
            End If
        Next

        Return False
    End Function

#End Region


End Module
