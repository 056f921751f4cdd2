Option Strict Off
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports Microsoft.Web.UI.WebControls
Imports System.Windows.Forms
Imports System.Math
Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks a tagged node and its descendants. Each valid leaf is mapped to its required schedule,
    ''' first through the fixed list in ScheduleAvailable and otherwise through an element with the
    ''' same name plus "abstract". A message row is added to dtmessage when that schedule node is
    ''' not valid. A valid parent is not checked itself, only its valid children, and nothing
    ''' happens for an invalid node.
    ''' </summary>
    Private Sub CheckifAllSchedulesFilled1(ByVal nd As AdvancedDataGridView.TreeGridNode)
        Try
            If nd.HasChildren = False And CheckIfValidNode(nd) Then
                'code added to check dependency for schedules
                Dim strTempNodeDetl As String = ScheduleAvailable(nd.Cells(4).Value)
                If strTempNodeDetl <> "" Then
                    'In case of Share Capital and other which does not have Abstract the following code is taken else below code is used
                    Dim TempNodeA As AdvancedDataGridView.TreeGridNode = GetNodeByName(strTempNodeDetl, Nothing, "")
                    If TempNodeA IsNot Nothing AndAlso CheckIfValidNode(TempNodeA) = False Then
                        ' The row holds the message built from the item's label in cell 0, the
                        ' notes form name, the schedule's element name, the schedule node's Tag(0)
                        ' passed through Val so that non-numeric text becomes 0, and the period.
                        dtmessage.Rows.Add("Detail tagging of " & Convert.ToString(nd.Cells(0).Value) & " is required.", "frm_TagNotes", TempNodeA.Cells(4).Value, Val(TempNodeA.Tag(0)), WebCombo1.Text)
                    End If
                Else
                    ' This is reached only when the item is not in the fixed list, so a listed
                    ' item never falls back to the abstract lookup.
                    Dim strTempNode As String = CheckIfScheduleCanAdd(nd)
                    If strTempNode <> "" Then
                        Dim TempNode As AdvancedDataGridView.TreeGridNode = GetNodeByName(strTempNode, Nothing, "")
                        If TempNode IsNot Nothing AndAlso CheckIfValidNode(TempNode) = False Then
                            dtmessage.Rows.Add("Detail tagging of " & Convert.ToString(nd.Cells(0).Value) & " is required.", "frm_TagNotes", TempNode.Cells(4).Value, Val(TempNode.Tag(0)), WebCombo1.Text)
                        End If
                    End If
                End If
            ElseIf nd.HasChildren = True And CheckIfValidNode(nd) Then
                ' Only direct children are examined here; grandchildren are reached through the
                ' recursive call below.
                For Each nds As AdvancedDataGridView.TreeGridNode In nd.Nodes
                    If nds.HasChildren = False And CheckIfValidNode(nds) Then
                        Dim strTempNodeDetl As String = ScheduleAvailable(nds.Cells(4).Value)
                        If strTempNodeDetl <> "" Then
                            'In case of Share Capital and other which does not have Abstract the following code is taken else below code is used
                            Dim TempNodeA As AdvancedDataGridView.TreeGridNode = GetNodeByName(strTempNodeDetl, Nothing, "")
                            If TempNodeA IsNot Nothing AndAlso CheckIfValidNode(TempNodeA) = False Then
                                dtmessage.Rows.Add("Detail tagging of " & Convert.ToString(nds.Cells(0).Value) & " is required.", "frm_TagNotes", TempNodeA.Cells(4).Value, Val(TempNodeA.Tag(0)), WebCombo1.Text)
                            End If
                        Else
                            Dim strTempNode As String = CheckIfScheduleCanAdd(nds)
                            If strTempNode <> "" Then
                                Dim TempNode As AdvancedDataGridView.TreeGridNode = GetNodeByName(strTempNode, Nothing, "")
                                If TempNode IsNot Nothing AndAlso CheckIfValidNode(TempNode) = False Then
                                    dtmessage.Rows.Add("Detail tagging of " & Convert.ToString(nds.Cells(0).Value) & " is required.", "frm_TagNotes", TempNode.Cells(4).Value, Val(TempNode.Tag(0)), WebCombo1.Text)
                                End If
                            End If
                        End If
                    ElseIf nds.HasChildren = True And CheckIfValidNode(nds) Then
                        ' The recursive call starts a fresh walk of this child, while an invalid
                        ' child, whether leaf or parent, is skipped along with everything under
                        ' it.
                        CheckifAllSchedulesFilled1(nds)
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both sides are lower-cased, so matching ignores case, and the schedule name always comes
    ''' back in lower case.
    ''' </summary>
    Private Function ScheduleAvailable(ByVal Name As String) As String
        Select Case Convert.ToString(Name).ToLower
            Case "PaidupShareCapital".ToLower
                Return "PaidupShareCapitalAbstract".ToLower
            Case "ReservesSurplus".ToLower
                Return "ScheduleReservesAndSurplus".ToLower
            Case "SecuredLoans".ToLower
                Return "ScheduleSecuredLoans".ToLower
            Case "UnSecuredLoans".ToLower
                Return "ScheduleUnSecuredLoans".ToLower
            Case "FixedAssetsAbstract".ToLower
                Return "ScheduleFixedAssets".ToLower
            Case "InvestmentsNet".ToLower
                Return "ScheduleInvestments".ToLower
            Case "SundryDebtors".ToLower
                Return "ScheduleSundryDebtors".ToLower
            Case "CashBankBalance".ToLower
                Return "ScheduleCashAndBankBalances".ToLower
            Case "Inventories".ToLower
                Return "ScheduleInventories".ToLower
            Case "OtherCurrentAssets".ToLower
                Return "ScheduleOtherCurrentAssets".ToLower
            Case "LoansAdvances".ToLower
                Return "ScheduleLoansAndAdvances".ToLower
            Case "CurrentLiabilities".ToLower
                Return "ScheduleCurrentLiabilities".ToLower
            Case "Provisions".ToLower
                Return "ScheduleProvisions".ToLower
            Case "MiscellaneousExpenditureNotWrittenoff".ToLower
                Return "ScheduleMiscellaneousExpenditureNotWrittenOff".ToLower
            Case "NetDeferredTaxAsset".ToLower
                Return "DeferredTaxAssetAbstract".ToLower
            Case "NetDeferredTaxLiability".ToLower
                Return "DeferredTaxLiabilityAbstract".ToLower
            ' An empty string tells the caller to try the abstract-name lookup instead.
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Builds the candidate by appending "abstract" to the element name in cell 4, so "Borrowings"
    ''' gives "Borrowingsabstract". It returns that name only if table 3 has a row with that Name,
    ''' otherwise an empty string.
    ''' </summary>
    Private Function CheckIfScheduleCanAdd(ByVal nd As AdvancedDataGridView.TreeGridNode) As String
        Dim AbstractCheck As String = Convert.ToString(nd.Cells(4).Value) + "abstract"
        ' Single quotes are doubled so that a name containing one stays a valid filter literal;
        ' unless the table's CaseSensitive is set, Select matches without regard to case.
        If ds.Tables(3).Select("Name = '" + AbstractCheck.Replace("'", "''") + "'").Length > 0 Then
            Return AbstractCheck
        End If
        Return ""
    End Function
End Class
