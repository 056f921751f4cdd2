Imports System.IO
Imports System.Data.OleDb

Imports System.Security.Cryptography
Imports AdvancedDataGridView
Imports System.Runtime.InteropServices
Imports WebControlCS
Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursively adds the children of dr under pNode. It selects rows whose PatentId equals dr's
    ''' Id, drops rows that do not apply to the chosen statement or report nature, fills and styles
    ''' one node per row, then recurses into that node.
    ''' </summary>
    Public Sub PopulateTree(ByVal dr As DataRow, ByVal pNode As TreeGridNode, ByVal datatabTree As DataTable, _
            Optional ByVal Typ As String = "SubItem")
        Dim strSelect As String

        ' "Not Applicable" is compared in lower case on both sides, so any casing of it leaves
        ' Extra3 'C' rows out of the BCN set.
        If Typ = "BCN" Then
            If mdl_GlobalVar.mdl_TypeOfCashFlow.ToLower = "Not Applicable".ToLower Then
                strSelect = "(Extra3 = 'B' or Extra3='N' or Extra3='BN' or Extra3='BS') And PatentId = " & dr("Id").ToString
            Else
                strSelect = "(Extra3 = 'B' or Extra3='C' or Extra3='N' or Extra3='BN' or Extra3='BS') And PatentId = " & dr("Id").ToString
            End If

        ElseIf Typ = "I" Then
            strSelect = "(Extra3 ='I' or Extra3='IN' or Name='GeneralInformationAboutFinancialStatements') And PatentId = " & dr("Id").ToString
        Else
            ' Any other Typ matches Extra3 exactly. This includes the default "SubItem" that every
            ' recursive call uses, so levels below the first only show rows whose Extra3 is
            ' 'SubItem'.
            strSelect = "Extra3 = '" & Typ & "' And PatentId = " & dr("Id").ToString
        End If

        For Each dtrw As DataRow In datatabTree.Select(strSelect, IIf(Typ = "BCN" Or Typ = "I", "ActualName Asc", "TagOrder Asc"))
            Dim dRow As DataRow = dtrw
            ' The empty branches are exclusions. A skipped row is never added, and since recursion
            ' happens only in the Else, its whole subtree is dropped as well. The statement checks
            ' compare trimmed, lower-case names, while the Consolidated check compares names
            ' exactly.
            If (WebCombo1.Text = "Balance Sheet" And (dRow("Name").ToString.Trim.ToLower = "TypeOfIncomeStatement".ToLower Or dRow("Name").ToString.Trim.ToLower = "DisclosureOfPrincipalProductOrServicesAbstract".ToLower)) Then
            ElseIf (WebCombo1.Text = "Income Statement" And (dRow("Name").ToString.Trim.ToLower = "TypeOfBalanceSheet".ToLower Or dRow("Name").ToString.Trim.ToLower = "TypeOfCashFlowStatement".ToLower Or dRow("Name").ToString.Trim.ToLower = "DisclosureOfOtherGeneralInformationAbstract".ToLower)) Then
            ElseIf (NatureOfReportStandaloneConsolidated = "Consolidated" And (dRow("Name").ToString = "DisclosuresSignatoriesOfBalanceSheet" Or dRow("Name").ToString = "DisclosuresDirectorsReport" Or dRow("Name").ToString = _
            "DisclosureOfOtherGeneralInformationAbstract" _
             Or dRow("Name").ToString = "DateOfBoardMeetingWhenFinalAccountsWereApproved" Or dRow("Name").ToString = "PermanentAccountNumberOfEntity" Or dRow("Name").ToString = "NotesDirectorsRemunerationAndOtherInformation" _
             Or dRow("Name").ToString = "NotesSubsidiaryInformation" Or dRow("Name").ToString = "NotesAmalgamation" Or dRow("Name").ToString = "BreakupOfEquityCapitalAbstract" Or dRow("Name").ToString = "AddressOfRegisteredOfficeOfCompany")) Then
            ElseIf dRow("Name").ToString.ToLower = "ScheduleReservesAndSurplusSummary".ToLower Then
            Else
                ' A non-empty predefined value takes priority over any stored or summed value for
                ' this tag.
                Dim checkPredefined As String = CheckIfPredefined(dRow("Name").ToString)

                Try
                    '--- Create new node
                    pNode.Nodes.Add("")
                    ' Add("") does not hand back the node here, so the new node is fetched as the
                    ' last child.
                    Dim nd As TreeGridNode = pNode.Nodes(pNode.Nodes.Count - 1)
                    Dim treeNode As New TreeNode

                    '--- Add new info to Hashtable
                    CheckDt.Add(Val(dRow("Id")), dRow("Name").ToString.Trim)
                    '--- Add data in tree view node

                    Dim ActualName As String = GetActualName1(dRow("ActualName").ToString).Trim
                    ' The Tag list layout is 0 = Id, 1 = Mandatory, 2 = PatentId. Later lookups
                    ' read nd.Tag(0) and nd.Tag(2) by these positions.
                    nd.Tag = New ArrayList()
                    nd.Tag.Add(dRow("Id").ToString)
                    nd.Tag.Add(NullCheckString(dRow("Mandatory")).Trim)

                    nd.Tag.Add(dRow("PatentId").ToString)

                    Dim count As Integer = 0
                    ' Errors while filling or styling are shown to the user; the node stays in the
                    ' tree and recursion still runs.
                    Try


                        ' Cell columns are 0 display name, 1 data type, 2 current-year value, 3
                        ' previous-year value and 4 tag name.
                        nd.Cells(0).Value = ActualName
                        nd.Cells(1).Value = dRow("DataType").ToString.Trim
                        nd.Cells(4).Value = dRow("Name").ToString.Trim

                        If Not checkPredefined = "" Then
                            ' TypeOfCashFlowStatement is left blank when the cash flow type is
                            ' "Not Applicable", even though a predefined value exists.
                            If dRow("Name").ToString.ToLower.Trim() = "TypeOfCashFlowStatement".ToLower.Trim And mdl_GlobalVar.mdl_TypeOfCashFlow.ToLower = "Not Applicable".ToLower Then
                            Else
                                nd.Cells(2).Value = checkPredefined
                            End If

                        Else
                            ' If Tables(5) has any row for this Id, it alone supplies the values,
                            ' and the Tables(1) and Tables(2) sums are skipped.
                            If ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString).Length > 0 Then
                                Dim flg As Boolean = True
                                ' The loop does not stop early. flg stays True only when the Path
                                ' contains none of the fragments.
                                For Index As Integer = 0 To arrrlst.Count - 1
                                    If NullCheckString(dRow("Path")).Trim.Contains(arrrlst(Index).ToString) Then
                                        flg = False
                                    End If
                                Next
                                If flg = True Then
                                    If ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_PreviousYear).Length > 0 Then
                                        If NullCheckString(nd.Cells(1).Value).Trim.ToLower = "date" Then
                                            ' Only the first matching row is used. The stored
                                            ' number is turned into a date and written as
                                            ' yyyy-MM-dd with zero padding, so year 7, month 3,
                                            ' day 9 gives "0007-03-09".
                                            Dim CurDate As Date = UtilHelper.NumberToDate(NullCheckString(ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_PreviousYear)(0)("Data")).Trim)
                                            nd.Cells(3).Value = Val(CurDate.Year).ToString("#0000") & "-" & Val(CurDate.Month).ToString("#00") & "-" & Val(CurDate.Day).ToString("#00")
                                        Else
                                            nd.Cells(3).Value = NullCheckString(ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_PreviousYear)(0)("Data")).Trim
                                        End If
                                    End If
                                End If

                                ' The current-year value goes to cell 2 with the same date
                                ' handling, and without the Path check.
                                If ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_CurrentYear).Length > 0 Then
                                    If NullCheckString(nd.Cells(1).Value).Trim.ToLower = "date" Then
                                        Dim CurDate As Date = UtilHelper.NumberToDate(NullCheckString(ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_CurrentYear)(0)("Data")).Trim)
                                        nd.Cells(2).Value = Val(CurDate.Year).ToString("#0000") & "-" & Val(CurDate.Month).ToString("#00") & "-" & Val(CurDate.Day).ToString("#00")
                                    Else
                                        nd.Cells(2).Value = NullCheckString(ds.Tables(5).Select("LinkId = " & nd.Tag(0).ToString & " And Flag1 = " & mdl_GlobalVar.Gbl_CurrentYear)(0)("Data")).Trim
                                    End If
                                End If
                            Else
                                For Each dr1 As DataRow In ds.Tables(1).Select("LinkId = " & dRow("Id").ToString)
                                    count += 1
                                    ' The cell starts empty and Val("") is 0, so it holds a
                                    ' running sum: Amount1 values of 100 and 250 give 350.
                                    ' Tables(1) feeds the current column and Tables(2) the
                                    ' previous column.
                                    nd.Cells(2).Value = Val(NullCheckString(nd.Cells(2).Value)) + Val(dr1("Amount1"))
                                Next


                                For Each dr1 As DataRow In ds.Tables(2).Select("LinkId = " & dRow("Id").ToString)
                                    count += 1
                                    nd.Cells(3).Value = Val(NullCheckString(nd.Cells(3).Value)) + Val(dr1("Amount1"))
                                Next
                                ' count spans both tables, so a tag with rows in either one is
                                ' recorded.
                                If count > 0 Then
                                    dtRec.Rows.Add(Val(dRow("id")), dRow("Name"), dRow("ActualName"), Val(NullCheckString(nd.Cells(2).Value)), Val(NullCheckString(nd.Cells(3).Value)))
                                End If
                            End If
                        End If


                        ' Only non-monetary values are centered, and monetary ones keep the grid's
                        ' default alignment.
                        If nd.Cells(1).Value.ToString.Trim.ToLower <> "monetary" Then
                            nd.Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            nd.Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If

                        ' Abstract tags, detected by name, get image 1 and a green background on
                        ' all five cells, and this check wins over the tuple check.
                        If nd.Cells(4).Value.ToString.ToLower.Contains("abstract") Then
                            nd.ImageIndex = 1

                            nd.Cells(0).Style.BackColor = Color.FromArgb(207, 252, 213)
                            nd.Cells(1).Style.BackColor = Color.FromArgb(207, 252, 213)
                            nd.Cells(2).Style.BackColor = Color.FromArgb(207, 252, 213)
                            nd.Cells(3).Style.BackColor = Color.FromArgb(207, 252, 213)
                            nd.Cells(4).Style.BackColor = Color.FromArgb(207, 252, 213)
                        ElseIf NullCheckString(dRow("ItemType")).ToLower = "tuple" Then
                            nd.ImageIndex = 3
                        Else
                            ' Tag(2) is PatentId, so ordinary tags whose parent Id is 1 get image
                            ' 1 and all others get image 2.
                            If Val(nd.Tag(2)) = 1 Then
                                nd.ImageIndex = 1
                            Else
                                nd.ImageIndex = 2
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                    ' The call passes no Typ, so the child level uses "SubItem" filtering. It runs
                    ' even when the inner Try failed part way.
                    PopulateTree(dRow, nd, datatabTree)

                Catch ex As Exception
                    ' A duplicate Id in CheckDt lands here after the empty node was already added,
                    ' so that node stays blank and its children are not loaded.
                    MessageBox.Show(ex.Message)
                End Try

            End If

        Next
    End Sub


    ''' <summary>
    ''' When Tag(0) is 1 it returns the first child. Otherwise it returns the node itself if its
    ''' Tag(3) is 1, or climbs parents and returns the first ancestor whose Tag(3) is 1.
    ''' </summary>
    Private Function GetRootNodeByNode(ByVal Node As TreeGridNode) As TreeGridNode
        If Val(Node.Tag(0)) = 1 Then
            Dim Nd As TreeGridNode

            Nd = Node
            Return Nd.Nodes(0)
        Else
            Dim Nd As TreeGridNode

            Nd = Node
            If Val(Nd.Tag(3)) = 1 Then Return Nd
            Do While Val(Nd.Parent.Tag(3)) <> 1
                Nd = Nd.Parent
            Loop
            Return Nd.Parent
        End If

    End Function

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' FillTree is passed through Invoke or BeginInvoke, so it executes on the thread that owns the
    ''' form rather than on the worker thread.
    ''' </summary>
    Private Sub bgw_FillTree_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_FillTree.DoWork

        Try

            If Me.InvokeRequired Then
                Me.BeginInvoke(New DoProcess(AddressOf FillTree))
            Else
                Me.Invoke(New DoProcess(AddressOf FillTree))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub WebCombo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebCombo1.SelectedIndexChanged
    End Sub

End Class
