Imports System.Data.OleDb
Imports QUATANO.modGlobal
Imports System.Data.SqlClient
Imports mshtml
Imports System.Web.Mail
Imports System.Windows.Forms.Design
Imports Microsoft.Win32

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    Public Sub GetAmnt1(ByVal id As Integer, ByRef Amount As Double, ByRef Amount1 As Double)
        Dim nd As AdvancedDataGridView.TreeGridNode
        Dim ndToal As AdvancedDataGridView.TreeGridNode
        nd = GetNode(id, Nothing)

        ' A leaf row adds when Tag(2) is 1 and subtracts when it is -1; any other sign leaves both
        ' totals unchanged.
        If nd.HasChildren = False Then
            If Val(nd.Tag(2)) = 1 Then
                Amount = Amount + Val(nd.Cells(2).Value)
                Amount1 = Amount1 + Val(nd.Cells(3).Value)
            ElseIf Val(nd.Tag(2)) = -1 Then
                Amount = Amount - Val(nd.Cells(2).Value)
                Amount1 = Amount1 - Val(nd.Cells(3).Value)
            End If
        Else
            ' A parent row counts only through its total row, with the same sign rule; if no total
            ' row is found, nothing is added.
            ndToal = GetTotalNode(id)
            If Not ndToal Is Nothing Then
                If Val(ndToal.Tag(2)) = 1 Then
                    Amount = Amount + Val(ndToal.Cells(2).Value)
                    Amount1 = Amount1 + Val(ndToal.Cells(3).Value)
                ElseIf Val(ndToal.Tag(2)) = -1 Then
                    Amount = Amount - Val(ndToal.Cells(2).Value)
                    Amount1 = Amount1 - Val(ndToal.Cells(3).Value)
                End If
            End If
        End If

    End Sub
    Private Function CheckIfUnderAutoVal(ByVal nd As AdvancedDataGridView.TreeGridNode) As Integer
        ' Compares the trimmed, lowercased cell 5 text against six share-capital names, so case
        ' and padding do not matter; it returns 5 on a match and 0 otherwise.
        If nd.Cells(5).Value.ToString.Trim.ToLower = "AuthorisedEquityShareCapital".ToLower Or _
        nd.Cells(5).Value.ToString.Trim.ToLower = "AuthorisedPreferenceShareCapital".ToLower Or _
        nd.Cells(5).Value.ToString.Trim.ToLower = "EquityShareCapitalIssued".ToLower Or _
        nd.Cells(5).Value.ToString.Trim.ToLower = "PreferenceShareCapitalIssued".ToLower Or _
        nd.Cells(5).Value.ToString.Trim.ToLower = "EquityShareCapitalSubscribed".ToLower Or _
        nd.Cells(5).Value.ToString.Trim.ToLower = "PreferenceShareCapitalSubscribed".ToLower Then
            Return 5
        Else
            Return 0
        End If
    End Function
    Public Sub GetActualAmnt(ByVal id As Integer, ByRef Amount As Double, ByRef Amount1 As Double, _
    Optional ByVal nd As AdvancedDataGridView.TreeGridNode = Nothing)
        Dim abc As String
        Dim nodeToSearch As AdvancedDataGridView.TreeGridNode
        If Not nd Is Nothing Then
            nodeToSearch = nd
        Else
            nodeToSearch = GetNode(id, Nothing)
        End If

        ' The name is lowercased first, so Replace removes "abstract" in any case. For example,
        ' "RevenueAbstract" becomes "revenue", which is looked up from the row's root. A leaf row
        ' is never redirected.
        abc = nodeToSearch.Cells(5).Value.ToString.ToLower.Trim
        If abc.Contains("abstract") And nodeToSearch.HasChildren Then
            abc = abc.Replace("abstract", "")
            nodeToSearch = GetNodeByName(abc, GetRootNodeByNode(nodeToSearch), True)
        ElseIf abc.Contains("schedule") And nodeToSearch.HasChildren Then
            abc = abc.Replace("schedule", "")
            nodeToSearch = GetNodeByName(abc, GetRootNodeByNode(nodeToSearch), True)
        End If
        ' Unlike GetAmnt, no sign is applied here, so a -1 row still adds.
        Amount = Amount + Val(NullCheckString(nodeToSearch.Cells(2).Value))
        Amount1 = Amount1 + Val(NullCheckString(nodeToSearch.Cells(3).Value))

    End Sub
    Public Sub GetAmnt(ByVal id As Integer, ByRef Amount As Double, ByRef Amount1 As Double, _
   Optional ByVal nd As AdvancedDataGridView.TreeGridNode = Nothing)
        Dim abc As String
        Dim nodeToSearch As AdvancedDataGridView.TreeGridNode
        If Not nd Is Nothing Then
            nodeToSearch = nd
        Else
            nodeToSearch = GetNode(id, Nothing)
        End If

        abc = nodeToSearch.Cells(5).Value.ToString.ToLower.Trim
        If abc.Contains("abstract") And nodeToSearch.HasChildren Then
            abc = abc.Replace("abstract", "")
            nodeToSearch = GetNodeByName(abc, GetRootNodeByNode(nodeToSearch), True)
        ElseIf abc.Contains("schedule") And nodeToSearch.HasChildren Then
            abc = abc.Replace("schedule", "")
            nodeToSearch = GetNodeByName(abc, GetRootNodeByNode(nodeToSearch), True)
        End If
        ' Only -1 subtracts; a sign of 0 or any other value adds, whereas GetAmnt1 skips such
        ' rows.
        If Val(nodeToSearch.Tag(2)) = -1 Then
            Amount = Amount - Val(NullCheckString(nodeToSearch.Cells(2).Value))
            Amount1 = Amount1 - Val(NullCheckString(nodeToSearch.Cells(3).Value))
        Else
            Amount = Amount + Val(NullCheckString(nodeToSearch.Cells(2).Value))
            Amount1 = Amount1 + Val(NullCheckString(nodeToSearch.Cells(3).Value))
        End If

    End Sub
    Private Function GetTotalNode(ByVal id As Integer) As AdvancedDataGridView.TreeGridNode
        Dim abc As String
        Dim nd As AdvancedDataGridView.TreeGridNode
        Dim k As Integer

        nd = GetNode(id, Nothing)
        ' A leaf row is replaced by its parent, so the total row is searched for among its
        ' siblings.
        If nd.HasChildren = False Then
            nd = nd.Parent
        End If
        ' This check and the Replace work on the raw cell 5 text, before lowercasing, so only a
        ' lowercase "abstract" substring matches and is removed.
        If nd.Cells(5).Value.ToString.Contains("abstract") Then
            abc = nd.Cells(5).Value.ToString.Replace("abstract", "").ToLower.Trim
            ' Scans the children from last to first, so the last child with the matching name
            ' wins; rows whose label mentions a beginning balance or the beginning of period are
            ' skipped.
            For k = nd.Nodes.Count - 1 To 0 Step -1
                If nd.Nodes(k).Cells(5).Value.ToString.Trim.ToLower = abc And _
                    Not nd.Nodes(k).Cells(0).Value.ToString.ToLower.Contains("beginning balance") And _
                    Not nd.Nodes(k).Cells(0).Value.ToString.ToLower.Contains("beginning of period") Then
                    Return nd.Nodes(k)
                End If
            Next
        End If
        Return Nothing
    End Function

    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        Dim k As String
        Dim f As String
        ' Rounds halves away from zero using the text after the last point. For example, "12.5"
        ' gives 13, "-12.5" gives -12 - 1 = -13, and "-12.4" gives -12.
        If LvlOfRounding = 1 Or LvlOfRounding = 0 Then
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    k = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(k) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                Else
                    f = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(f) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If

                End If
            Else
                ' Text with no decimal point is returned as its plain value.
                Return Val(amnt1)
            End If
        Else
            ' Stores the scaled number back as text, so the same digit split rounds at hundredths.
            ' For example, "3.456" becomes "345.600", which rounds to 346 and returns 3.46.
            amnt1 = (CDec(Val(amnt1)) * 100).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    k = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(k) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                Else
                    f = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(f) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                End If
            Else
                ' The scaled value is already whole, so dividing by 100 restores the original
                ' amount.
                Return Val(amnt1) / 100
            End If
        End If

    End Function

End Class
