Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Web.UI.WebControls

''' <summary>
''' Holds the two tables passed to SendOption and lists them when the form loads. Rows from the
''' first table carry a Tag ArrayList that Lst_DoubleClick uses to open or refocus the form where
''' the element is tagged. Rows from the second table show current-year and previous-year values and
''' have no Tag. Yes writes the global Sblab text to a chosen XML file after fixing the letter case
''' of some element names. No closes the wait form and this form. Print builds a DataSet once and
''' hands it to the report form. SendOption must run before Show, because Load reads both tables.
''' </summary>
Public Class Frm_ErrReport
    ''' <summary>
    ''' Rows must have the columns Message, FormType, TagName, TagId and DefaultSheet.
    ''' </summary>
    Dim Mdldt As DataTable
    ''' <summary>
    ''' Rows must have the columns Name, "2011" and "2010"; these fixed names are read whatever
    ''' years the column headers show.
    ''' </summary>
    Dim Mdldt1 As DataTable
    ''' <summary>
    ''' Built on the first Print click and reused by later ones, so the two tables are added to a
    ''' DataSet only once.
    ''' </summary>
    Dim dsr As DataSet
    ''' <summary>
    ''' Stores references to the caller's tables rather than copies, then applies the theme and sets
    ''' the caption.
    ''' </summary>
    Public Sub SendOption(ByVal dt As DataTable, ByVal dt1 As DataTable)
        Mdldt = dt
        Mdldt1 = dt1
        Dim fs As New FormResizer.SetTheem
        fs.ApplyTheme(Me, FormResizer.ThemeType.Office2007Silver)
        FormCaption1.CaptionLabel.Text = "Report"
    End Sub
    Private Sub FillListview()
        ' Any failure, such as a table that was never set, is swallowed, and the list is left
        ' empty or only partly filled.
        Try
            Lst.Items.Clear()
            If Mdldt.Rows.Count > 0 Then
                Dim mt As ListViewItem = New ListViewItem("List Of Element Which are mandatory but not tagged")
                mt.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                mt.ForeColor = Color.Red
                Lst.Items.Add(mt)
                ' Blank items act as spacer rows; their Tag is Nothing, so double-clicking them
                ' does nothing.
                Lst.Items.Add("")
                For Each dr As DataRow In Mdldt.Rows
                    Dim itm As ListViewItem = New ListViewItem(NullCheckString(dr.Item("Message")).Trim)
                    itm.Tag = Nothing
                    ' The order of entries is fixed because Lst_DoubleClick reads them by index: 0
                    ' is the form to open, 1 the tag name, 2 the numeric id and 3 the sheet. Val
                    ' takes leading digits, so "12abc" gives 12 and a non-numeric id gives 0.
                    itm.Tag = New ArrayList
                    itm.Tag.add(dr.Item("FormType"))
                    itm.Tag.add(dr.Item("TagName"))
                    itm.Tag.add(Val(dr.Item("TagId")))
                    itm.Tag.add(dr.Item("DefaultSheet"))
                    Lst.Items.Add(itm)
                Next
                Lst.Items.Add("")
                Lst.Items.Add("")
            End If
            If Mdldt1.Rows.Count > 0 Then
                Dim mtt As ListViewItem = New ListViewItem("List Of Element Which are mandatory and assigned with zero value")
                mtt.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold Or FontStyle.Italic)
                mtt.ForeColor = Color.Red
                Lst.Items.Add(mtt)
                Lst.Items.Add("")
                For Each dr As DataRow In Mdldt1.Rows
                    Dim itm As ListViewItem = New ListViewItem(dr.Item("Name").ToString)
                    ' A Nothing Tag makes zero-value rows inert on double-click.
                    itm.Tag = Nothing
                    itm.SubItems.Add(dr.Item("2011").ToString) 'value
                    itm.SubItems.Add(dr.Item("2010").ToString) 'value
                    Lst.Items.Add(itm)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Frm_ErrReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Headers are set before the fill, so the value sub-items sit under the current-year and
        ' previous-year captions.
        Lst.Columns(1).Text = Gbl_CurrentYear
        Lst.Columns(2).Text = Gbl_PreviousYear
        FillListview()
        Refresh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sfd As New SaveFileDialog
        sfd.Title = "Save File"
        sfd.Filter = "XML File (*.xml)|*.xml"
        Dim StrFlag As String = ""
        ' The name is built with "BS" when the main form's combo reads Balance Sheet, ignoring
        ' case, and with "IS" for anything else.
        sfd.FileName = Createname(IIf(obj_frm_GenerateXML.WebCombo1.Text.Trim.ToLower = "Balance Sheet".Trim.ToLower, "BS", "IS"))
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            StrFlag = sfd.FileName
            ' False overwrites any existing file at the chosen path.
            Dim outfile As New StreamWriter(StrFlag, False)
            ' The replacements run in sequence, and each one sees the output of the one before.
            ' For example, "DetailsofDirectorsSigningBoardReport" first becomes
            ' "DetailsOfDirectorsSigningBoardReport" through the DetailsofDirectors step, and the
            ' next step turns it back. Reordering the chain changes the file. ">TRUE<" and
            ' ">FALSE<" lowercase boolean element values.
            outfile.Write(Sblab.ToString.Replace("ecuredloans", "ecuredLoans").Replace("DetailsofDirectors", "DetailsOfDirectors") _
               .Replace("DetailsOfDirectorsSigningBoardReport", "DetailsofDirectorsSigningBoardReport").Replace("DetailsOfDirectorsSigningBalanceSheet", "DetailsofDirectorsSigningBalanceSheet") _
                .Replace(">TRUE<", ">true<").Replace(">FALSE<", ">false<").Replace("DetailsOfEveryCLassOfShareCapitalIssuedDuringPeriod", "DetailsOfEveryClassOfShareCapitalIssuedDuringPeriod") _
                 .Replace("DetailsofInvestments", "DetailsOfInvestments").Replace("NonRecognitionofContingentAssetsStatement", "NonRecognitionOfContingentAssetsStatement") _
                  .Replace("ChangeinAccountingEstimateCouldNotBeQuantifiedDisclosure", "ChangeInAccountingEstimateCouldNotBeQuantifiedDisclosure").Replace("DetailsOfSpecialDividendRemittedinForeignCurrency", "DetailsOfSpecialDividendRemittedInForeignCurrency") _
                    .Replace("DetailsofPresentValueDefinedBenefitPlanObligation", "DetailsOfPresentValueDefinedBenefitPlanObligation").Replace("DetailsofMultiEmployerBenefits", "DetailsOfMultiEmployerBenefits") _
                     .Replace("DetailsofFinancingLeaseforLessor", "DetailsOfFinancingLeaseForLessor").Replace("DetailsOfNonCancellableFutureMinimumLeasePaymentsforLessor", "DetailsOfNonCancellableFutureMinimumLeasePaymentsForLessor") _
                      .Replace("DetailsofOperatingLeaseforLessee", "DetailsOfOperatingLeaseforLessee").Replace("DetailsofOperatingLeaseforLessor", "DetailsOfOperatingLeaseforLessor") _
                       .Replace("DetailsofDisclosuresofMortgagesinRespectofLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfLoans").Replace("DetailsofDisclosuresofMortgagesinRespectofSecuredLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfSecuredLoans") _
                        .Replace("DetailsofDisclosuresofMortgagesinRespectofUnsecuredLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfUnsecuredLoans").Replace(":securedLoans", ":SecuredLoans"))
            ' Dispose flushes and closes the file before the success message and before any
            ' attempt to open it.
            outfile.Dispose()
            MessageBox.Show("Files Created Successfully")
            Dim mdirInfo As New DirectoryInfo(Application.StartupPath)
            Try
                ' The saved file is opened with its associated program only for instance type 1,
                ' and a failure to launch is ignored.
                If mdl_InstanceType = 1 Then
                    Process.Start(StrFlag)
                End If
            Catch ex As Exception
            End Try
        Else
            ' Cancelling the dialog leaves this form open; only a completed save reaches Close.
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' The wait form may already be closed or never created, so any error here is ignored.
            obj_frm_wait.Close()
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub
    Private Sub Lst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lst.DoubleClick
        If Lst.SelectedItems.Count > 0 Then
            If Lst.SelectedItems(0).Tag IsNot Nothing Then
                ' Entry 0 of the Tag decides which editing form opens.
                If CType(Lst.SelectedItems(0).Tag, ArrayList)(0) = "frm_TagNotes" Then
                    ' Three cases: the form was never created, it was closed and disposed, or it
                    ' is still open. Only the last case reuses the existing instance.
                    If obj_frm_TagNotes Is Nothing Then
                        obj_frm_TagNotes = New frm_TagNotes
                        obj_frm_TagNotes.MdiParent = obj_frm_main
                        obj_frm_TagNotes.DefaultSheet = Lst.SelectedItems(0).Tag(3).ToString
                        obj_frm_TagNotes.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                        obj_frm_TagNotes.Show()
                    ElseIf obj_frm_TagNotes.IsDisposed Then
                        obj_frm_TagNotes = New frm_TagNotes
                        obj_frm_TagNotes.MdiParent = obj_frm_main
                        obj_frm_TagNotes.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                        obj_frm_TagNotes.DefaultSheet = Lst.SelectedItems(0).Tag(3).ToString
                        obj_frm_TagNotes.Show()
                    Else
                        ' If the open form already shows the row's sheet, the node is focused
                        ' directly. Otherwise MoveFocusToNode is set and the combo is switched to
                        ' index 0, 1 or 2. Any other sheet name leaves the combo unchanged.
                        If obj_frm_TagNotes.WebCombo1.Text = Lst.SelectedItems(0).Tag(3).ToString Then
                            obj_frm_TagNotes.Focus()
                            obj_frm_TagNotes.FocusNode(Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString))
                        Else
                            obj_frm_TagNotes.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                            If Lst.SelectedItems(0).Tag(3).ToString = "Balance Sheet" Then
                                obj_frm_TagNotes.WebCombo1.SelectedIndex = 0
                            ElseIf Lst.SelectedItems(0).Tag(3).ToString = "Income Statement" Then
                                obj_frm_TagNotes.WebCombo1.SelectedIndex = 1
                            ElseIf Lst.SelectedItems(0).Tag(3).ToString = "Cash Flow" Then
                                obj_frm_TagNotes.WebCombo1.SelectedIndex = 2
                            End If
                        End If
                    End If

                    ' This form is closed first so that focus can then move to the editing form.
                    Button2_Click(sender, e)
                    obj_frm_TagNotes.Focus()
                ElseIf CType(Lst.SelectedItems(0).Tag, ArrayList)(0) = "frm_FillTouple" Then

                    ' A new FillTouple form is created on every double-click, unlike the other two
                    ' targets, which are reused.
                    obj_Filltouple = New frm_FillTouple
                    ' Passes the tag name together with the numeric id taken from the Tag.
                    obj_Filltouple.SetFormFromID(CType(Lst.SelectedItems(0).Tag, ArrayList)(1).ToString, Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString))
                    obj_Filltouple.MdiParent = obj_frm_main
                    obj_Filltouple.Show()
                    Button2_Click(sender, e)
                ElseIf CType(Lst.SelectedItems(0).Tag, ArrayList)(0) = "frm_NewTagging1" Then
                    If obj_frm_NewTagging1 Is Nothing Then
                        obj_frm_NewTagging1 = New frm_NewTagging1
                        obj_frm_NewTagging1.MdiParent = obj_frm_main
                        obj_frm_NewTagging1.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                        obj_frm_NewTagging1.Show()
                    ElseIf obj_frm_NewTagging1.IsDisposed Then
                        obj_frm_NewTagging1 = New frm_NewTagging1
                        obj_frm_NewTagging1.MdiParent = obj_frm_main
                        obj_frm_NewTagging1.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                        obj_frm_NewTagging1.Show()
                    Else
                        ' For an already open form, only MoveFocusToNode is set; no FocusNode call
                        ' is made as in the TagNotes branch.
                        obj_frm_NewTagging1.Focus()
                        obj_frm_NewTagging1.MoveFocusToNode = Val(CType(Lst.SelectedItems(0).Tag, ArrayList)(2).ToString)
                    End If
                    Button2_Click(sender, e)
                    obj_frm_NewTagging1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        Try
            If dsr Is Nothing Then
                dsr = New DataSet
                ' The tables become members of dsr, which is why the DataSet is built only once;
                ' adding them again would fail.
                dsr.Tables.Add(Mdldt)
                dsr.Tables.Add(Mdldt1)
                ' Only the data is written, without a schema, to a file with an .xsd extension
                ' under the startup folder. The report itself receives dsr directly.
                dsr.WriteXml(Application.StartupPath & "\Database\xml\ErrorReport.xsd", XmlWriteMode.IgnoreSchema)
            End If
            ' A new report form is created on each click, and any error is swallowed silently.
            obj_frm_Report = New frm_Report
            obj_frm_Report.SendOption(Nothing, "ErrorReport", "", dsr)
            obj_frm_Report.Show()
        Catch ex As Exception
        End Try
    End Sub
End Class
