Imports System.Web.Mail.SmtpMail
Imports System.Web.Mail.MailMessage
Imports System.Web.Mail
Imports System.Web.UI
Imports AdvancedDataGridView
Imports Word = Microsoft.Office.Interop.Word
Imports mshtml

Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one TreeGridNode under pNode for each child row of dr and recurses depth-first, so the
    ''' whole subtree below dr is built in one call. Children are rows whose Extra3 ends with Typ
    ''' and whose PatentId equals dr's Id, taken in TagOrder order; the first level may pass a
    ''' different Typ, but every deeper level uses "SubItem".
    ''' </summary>
    Sub PopulateTree(ByVal dr As DataRow, ByVal pNode As TreeGridNode, ByVal datatabTree As DataTable, Optional ByVal Typ As String = "SubItem")
        ' The like pattern '%' + Typ matches on the end of Extra3, so with Typ "SubItem" a value
        ' such as "AbstractSubItem" also matches.
        Dim drTree() As DataRow = datatabTree.[Select]("Extra3 like '%" + Typ + "' And PatentId = " & dr("Id").ToString, "TagOrder Asc")
        Dim index As Integer = 0
        Dim drNode As DataRow
        While index < drTree.Length
            drNode = drTree(index)
            Try

                ' These two elements are skipped together with their whole subtree, because the
                ' recursive call below never runs for them.
                If drNode("Name").ToString.Trim.ToLower = "ScheduleReservesAndSurplusSummary".ToLower Or drNode("Name").ToString.Trim.ToLower = "GeneralInformationAboutFinancialStatements".ToLower Then
                    index = index + 1
                    Continue While
                End If

                ' When mdl_natue is anything other than Standalone, the six elements below are
                ' also left out of the tree.
                If mdl_GlobalVar.mdl_natue.Trim.ToLower = "Standalone".ToLower Then
                Else
                    If drNode("Name").ToString.Trim.ToLower = "DisclosuresSignatoriesOfBalanceSheet".ToLower Or _
                            drNode("Name").ToString.Trim.ToLower = "DisclosuresDirectorsReport".ToLower Or _
                            drNode("Name").ToString.Trim.ToLower = "NotesSubsidiaryInformation".ToLower Or _
                            drNode("Name").ToString.Trim.ToLower = "NotesAmalgamation".ToLower Or _
                             drNode("Name").ToString.Trim.ToLower = "NotesDirectorsRemunerationAndOtherInformation".ToLower Or _
                              drNode("Name").ToString.Trim.ToLower = "DetailsOfPrincipalProductsAndServices".ToLower Then
                        ' Each skip path moves index forward itself because Continue While
                        ' bypasses the increment at the end of the loop.
                        index = index + 1
                        Continue While
                    End If
                End If

                ' The new child is appended last, so it is fetched back by the last index.
                pNode.Nodes.Add("")

                Dim childNode As TreeGridNode = pNode.Nodes(pNode.Nodes.Count - 1)
                Dim TreeNode1 As New TreeNode

                Dim actname As String = GetActualName1(drNode("ActualName").ToString).Trim
                ' Tag layout is fixed by position: 0 Id, 1 current-year Data, 2 TagWeitht, 3
                ' PatentID, 4 previous-year Data, 5 TagType; missing values are stored as "". For
                ' example, Id 12 with only a current-year row of 1500 and no weight gives
                ' {"12","1500","","<PatentID>","","<TagType>"}.
                childNode.Tag = New ArrayList
                childNode.Tag.Add(drNode("Id").ToString)

                Dim dtNotes As New DataTable
                ' Clone copies only the column structure of dt and Prevdt, not their rows.
                dtNotes = dt.Clone
                Dim dtNotes1 As New DataTable
                dtNotes1 = Prevdt.Clone


                ' The value column and the HTMLofString column are filled only when NotesToAccount
                ' has at least one row for this Id; for date and other types the first matching
                ' row is used, whatever its Flag1.
                If ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString).Length > 0 Then
                    If drNode("DataType").ToString.Trim = "date" Then
                        ' The converted date is cut to its first 10 characters.
                        childNode.Cells(2).Value = (WebControlCS.UtilHelper.NumberToDate(NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString)(0)("Data")))).ToString.Substring(0, 10)
                    ElseIf drNode("DataType").ToString.Trim = "monetary" Then

                        Dim dta As String = ""

                        ' Monetary values are matched by Flag1 against each year, and a missing
                        ' year is shown as GetRoundOff("0"). For example, a current-year row of
                        ' 1500 with no previous-year row gives "Current Year : " plus GetRoundOff
                        ' of 1500, then a line break, then "Previous Year : " plus
                        ' GetRoundOff("0").
                        If ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_CurrentYear).Length > 0 Then
                            dta = "Current Year : " & GetRoundOff(NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_CurrentYear)(0)("Data")))
                        Else
                            dta = "Current Year : " & GetRoundOff("0")
                        End If

                        If ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_PreviousYear).Length > 0 Then
                            dta += " " + vbCrLf + "Previous Year : " & GetRoundOff(NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_PreviousYear)(0)("Data")))
                        Else
                            dta += " " + vbCrLf + "Previous Year : " & GetRoundOff("0")
                        End If

                        childNode.Cells(2).Value = dta
                    Else
                        childNode.Cells(2).Value = NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString)(0)("Data"))
                    End If

                    childNode.Cells(4).Value = NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString)(0)("HTMLofString"))

                End If
                ' Unlike the displayed text, Tag keeps the raw Data of the current-year row, or ""
                ' when there is none.
                If ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_CurrentYear).Length > 0 Then
                    CType(childNode.Tag, ArrayList).Add(NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_CurrentYear)(0)("Data")))
                Else
                    CType(childNode.Tag, ArrayList).Add("")
                End If




                ' A null weight also becomes "" because NullCheckString is applied before Trim.
                If NullCheckString(drNode("TagWeitht")).Trim = "" Then
                    childNode.Tag.Add("")
                Else
                    childNode.Tag.Add(drNode("TagWeitht").ToString)
                End If
                childNode.Tag.Add(drNode("PatentID").ToString)

                'Previous year 
                If ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_PreviousYear).Length > 0 Then
                    CType(childNode.Tag, ArrayList).Add(NullCheckString(ds.Tables("NotesToAccount").Select("LinkId = " + childNode.Tag(0).ToString + " and Flag1 = " + mdl_GlobalVar.Gbl_PreviousYear)(0)("Data")))
                Else
                    CType(childNode.Tag, ArrayList).Add("")
                End If

                CType(childNode.Tag, ArrayList).Add(NullCheckString(drNode("TagType").ToString))
                Try

                    childNode.Cells(0).Value = actname
                    ' Rows whose display name contains "abstract" get a read-only value cell and
                    ' shared colours on the first three columns.
                    If actname.ToLower.Contains("abstract") Then
                        childNode.Cells(2).ReadOnly = True
                        childNode.Cells(0).Style.BackColor = Drawing.Color.FromArgb(207, 252, 213)
                        childNode.Cells(0).Style.ForeColor = Drawing.Color.FromArgb(154, 76, 56)

                        childNode.Cells(1).Style.BackColor = Drawing.Color.FromArgb(207, 252, 213)
                        childNode.Cells(1).Style.ForeColor = Drawing.Color.FromArgb(154, 76, 56)

                        childNode.Cells(2).Style.BackColor = Drawing.Color.FromArgb(207, 252, 213)
                        childNode.Cells(2).Style.ForeColor = Drawing.Color.FromArgb(154, 76, 56)

                    End If



                    ' Column 3 holds the lower-cased element Name, the same form the skip checks
                    ' above compare against.
                    childNode.Cells(3).Value = drNode("Name").ToString.Trim.ToLower
                    childNode.Cells(1).Value = drNode("DataType").ToString.Trim
                    ' Rows with no DataType cannot be edited in the value column.
                    If drNode("DataType").ToString.Trim = "" Then
                        childNode.Cells(2).ReadOnly = True
                    End If

                Catch ex As Exception

                End Try

                ' Icon choice: image 1 when the DataType contains "abstract", image 3 when
                ' MasterTreeCalNew lists the Id as a tuple, and image 2 otherwise.
                If childNode.Cells(1).Value.ToString.Contains("abstract") Then
                    childNode.ImageIndex = 1
                Else

                    If ds.Tables("MasterTreeCalNew").Select("Id=" & Val(CType(childNode.Tag, ArrayList)(0).ToString) & "and ItemType='tuple'").Length > 0 Then
                        childNode.ImageIndex = 3
                    Else

                        childNode.ImageIndex = 2
                    End If
                End If

                ' This recursion runs only after the node is fully set up, so children are
                ' attached beneath a complete parent.
                PopulateTree(drNode, childNode, datatabTree, "SubItem")

            Catch ex As Exception
                ' A failure on one element shows its message and moves on to the next sibling, so
                ' the remaining rows still load.
                MessageBox.Show(ex.Message)
            End Try
            index = index + 1
        End While
    End Sub



    Private Sub TableLayoutPanel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub


    Private Sub btn_LoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LoadData.Click
        ' Loading is handed entirely to ProcessWord.
        ProcessWord()
    End Sub


    Private Sub trv_Cal_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles trv_Cal.CellBeginEdit
        ' Whichever cell is being edited, this stores the trimmed content of column 2 (the value
        ' cell) of the current node as it was before the edit.
        OldValue = NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim
    End Sub


    Private Sub trv_Cal_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles trv_Cal.CellMouseClick
        ' Only right-clicks are handled, and only when the grid has a current node.
        If e.Button = Windows.Forms.MouseButtons.Right And Not trv_Cal.CurrentNode Is Nothing Then


            If NullCheckString(trv_Cal.CurrentNode.Cells(1).Value).ToString.ToLower.Trim = "nonnum:textBlock".ToLower.Trim Then
                cms1_OpenBal.Visible = False
            Else
                cms1_OpenBal.Visible = False
            End If

            ' The context menu opens only for rows whose value cell is not blank once trimmed.
            If NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim = "" Then
            Else
                ' menuX and menuY are client coordinates inside trv_Cal.
                ContextMenuStrip1.Show(trv_Cal, menuX, menuY)
            End If
        End If
    End Sub

End Class
