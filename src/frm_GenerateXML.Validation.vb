#Region "Imports"

Imports System.Data.SqlClient
Imports WebControl.mdl_FileDownload
Imports AdvancedDataGridView
Imports System.IO.File
Imports System.Security.Cryptography
Imports FormResizer
Imports System.Web.Services.Description

#End Region

Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

#Region "Validation"

    ''' <summary>
    ''' Gathers filing problems for the statement picked in WebCombo1 into dtmessage, one row per
    ''' problem, with the form to open, the element name, its id and the sheet where it is fixed.
    ''' With "Income Statement" picked, it checks that the principal products and directors tuples
    ''' have rows, and that operating revenue and investment receipts match between their schedules
    ''' and [200300] Additional Details for both years. Otherwise it checks that sources and
    ''' application of funds balance, that the auditor and share capital tuples are filled, that the
    ''' equity breakup sums to 1, and that a tuple is filled wherever subsidiary, manager, associate
    ''' or joint venture amounts exist. Elements are found with GetNodeByName, and their Tag(0) id
    ''' is looked up in ds.Tables(5) by ParentTupleID or LinkId. Every path returns False, so
    ''' dtmessage carries the outcome.
    ''' </summary>
    Private Function Validation() As Boolean

        ' A new table is built on every run, so findings from an earlier validation never carry
        ' over into this one.
        dtmessage = New DataTable

        ' If building the message table fails, the outer Catch swallows the error and the function
        ' returns its default False.
        Try

            ' Each row holds the text shown to the user, the form that can correct it
            ' (frm_FillTouple, frm_TagNotes or frm_NewTagging1), the element name, the element's
            ' numeric id and the sheet to open first.
            dtmessage.Columns.Add("Message", System.Type.GetType("System.String"))
            dtmessage.Columns.Add("FormType", System.Type.GetType("System.String"))
            dtmessage.Columns.Add("TagName", System.Type.GetType("System.String"))
            dtmessage.Columns.Add("TagId", System.Type.GetType("System.Int32"))
            dtmessage.Columns.Add("DefaultSheet", System.Type.GetType("System.String"))

            ' An exception in any check below ends all the checks that follow it, but rows already
            ' added to dtmessage are kept.
            Try

                Dim maxTagId As Integer = 0
                ' tagnode holds the element being checked, or the side taken as the expected
                ' figure. Asdetn holds its Additional Details counterpart, and appnode holds the
                ' application side of the funds check.
                Dim tagnode As TreeGridNode
                Dim Asdetn As TreeGridNode
                Dim appnode As TreeGridNode


                ' Runs before the statement-specific checks, whichever statement WebCombo1 shows.
                CheckifAllSchedulesFilled()

                ' Only the exact text "Income Statement" runs the income checks; any other
                ' selection runs the balance sheet set.
                If WebCombo1.Text = "Income Statement" Then

                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("DetailsOfPrincipalProductsAndServices", Nothing, "GeneralInformationAboutFinancialStatements")

                    ' A tuple counts as filled when at least one row in ds.Tables(5) has its
                    ' ParentTupleID equal to the tuple node's Tag(0) id. Val turns a non-numeric
                    ' tag into 0, so the filter then looks for ParentTupleID = 0.
                    If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                        dtmessage.Rows.Add("Details principal products and services not Provided", "frm_FillTouple", _
                                                "DetailsOfPrincipalProductsAndServices", Val(tagnode.Tag(0)), "Balance Sheet")
                    End If

                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("DetailsofDirectors", Nothing, "NotesDirectorsRemuerationAndOtherInformation")

                    If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                        ' The last argument is only the sheet to open. Here the directors tuple is
                        ' checked under the income view but is corrected from "Notes To Account".
                        dtmessage.Rows.Add("Details of Directors not Provided", "frm_FillTouple", _
                                                "DetailsofDirectors", Val(tagnode.Tag(0)), "Notes To Account")
                    End If

                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("OperatingRevenueNet", Nothing, IIf(TypeOfIncomeStatement = "Main", "IncomeStatementMain", "IncomeStatementAlternative"))
                    ' The figure on the income statement (Main or Alternative, following
                    ' TypeOfIncomeStatement) is treated as correct, and the same element under
                    ' Additional Details is the one reported. That is why the message carries
                    ' Asdetn's id.
                    Asdetn = GetNodeByName("OperatingRevenueNet", Nothing, "AdditionalDetailsIncomeStatement")
                    ' Cells(2) holds the current year and Cells(3) the previous year, matching
                    ' Gbl_CurrentYear and Gbl_PreviousYear in the messages. NullCheckString with
                    ' Val turns a blank cell into 0. For example, statement "1500" and a blank
                    ' detail cell give 1500 <> 0, so the message reads Specified Value = 0,
                    ' Expected Value = 1500.
                    If Val(NullCheckString(tagnode.Cells(2).Value)) <> Val(NullCheckString(Asdetn.Cells(2).Value)) Then
                        dtmessage.Rows.Add("Year - " & Gbl_CurrentYear.ToString & " Operating Revenue, Net in [200300] Additional Details - Income Statement , " & _
                                                           "Specified Value = " & Val(NullCheckString(Asdetn.Cells(2).Value)) & _
                                                            " , Expected Value = " & Val(NullCheckString(tagnode.Cells(2).Value)), _
                                                           "frm_TagNotes", "OperatingRevenueNetAbstract", Val(Asdetn.Tag(0)), "Income Statement")
                    End If

                    ' The previous year is checked on its own, so one element can produce two
                    ' messages, one for each year.
                    If Val(NullCheckString(tagnode.Cells(3).Value)) <> Val(NullCheckString(Asdetn.Cells(3).Value)) Then
                        dtmessage.Rows.Add("Year - " & Gbl_PreviousYear.ToString & " Operating Revenue, Net in [200300] Additional Details - Income Statement , " & _
                                                           "Specified Value = " & Val(NullCheckString(Asdetn.Cells(3).Value)) & _
                                                            " , Expected Value = " & Val(NullCheckString(tagnode.Cells(3).Value)), _
                                                           "frm_TagNotes", "OperatingRevenueNetAbstract", Val(Asdetn.Tag(0)), "Income Statement")
                    End If

                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("ReceiptIncomeInvestments", Nothing, "ScheduleIncome")
                    ' Here the income schedule, ScheduleIncome, is the expected side, and the
                    ' Additional Details value is the one reported.
                    Asdetn = GetNodeByName("ReceiptIncomeInvestments", Nothing, "AdditionalDetailsIncomeStatement")
                    If Val(NullCheckString(tagnode.Cells(2).Value)) <> Val(NullCheckString(Asdetn.Cells(2).Value)) Then
                        dtmessage.Rows.Add("Year - " & Gbl_CurrentYear.ToString & " Receipt income investments in [200300] Additional Details - Income Statement , " & _
                                                           "Specified Value = " & Val(NullCheckString(Asdetn.Cells(2).Value)) & _
                                                            " , Expected Value = " & Val(NullCheckString(tagnode.Cells(2).Value)), _
                                                           "frm_TagNotes", "ReceiptIncomeInvestmentsAbstract", Val(Asdetn.Tag(0)), "Income Statement")
                    End If

                    If Val(NullCheckString(tagnode.Cells(3).Value)) <> Val(NullCheckString(Asdetn.Cells(3).Value)) Then
                        dtmessage.Rows.Add("Year - " & Gbl_PreviousYear.ToString & " Receipt income investments in [200300] Additional Details - Income Statement , " & _
                                                           "Specified Value = " & Val(NullCheckString(Asdetn.Cells(3).Value)) & _
                                                            " , Expected Value = " & Val(NullCheckString(tagnode.Cells(3).Value)), _
                                                           "frm_TagNotes", "ReceiptIncomeInvestmentsAbstract", Val(Asdetn.Tag(0)), "Income Statement")
                    End If
                    '--------------------------------------------------------------------------------------------------------------------------------------


                    If NatureOfReportStandaloneConsolidated = "Standalone" Then

                    End If

                Else
                    ' Both totals sit under SourcesAndApplicationOfFunds. The sheet balances when
                    ' the two nodes agree in both year columns.
                    tagnode = GetNodeByName("SourcesofFunds", Nothing, "SourcesAndApplicationOfFunds")
                    appnode = GetNodeByName("ApplicationofFunds", Nothing, "SourcesAndApplicationOfFunds")
                    ' Val is applied to the cell values without NullCheckString. A mismatch in
                    ' either year adds a single message. For example, sources 1000/900 and
                    ' application 1000/950 differ in the previous year, so one row is added.
                    If Val(tagnode.Cells(2).Value) <> Val(appnode.Cells(2).Value) _
                            Or Val(tagnode.Cells(3).Value) <> Val(appnode.Cells(3).Value) Then
                        ' The reported id comes from the SourcesAndApplicationOfFunds node itself,
                        ' searched from the first root of Trv_cal, not from either total.
                        dtmessage.Rows.Add("Balance Sheet not matched", "frm_TagNotes", "SourcesAndApplicationOfFunds", _
                                           Val(GetNodeByName("SourcesAndApplicationOfFunds", Trv_cal.Nodes(0), "").Tag(0)), "Balance Sheet")
                    End If

                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("DetailsRegardingAuditors", Nothing, "DisclosuresAuditorsReport")

                    If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                        dtmessage.Rows.Add("Details Regarding Auditors not Provided", "frm_FillTouple", _
                                                "DetailsRegardingAuditors", Val(tagnode.Tag(0)), "Notes To Account")
                    End If
                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("DetailsOfEveryClassOfShareCapital", Nothing, "ScheduleShareCapital")

                    If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                        dtmessage.Rows.Add("Details of every class of share capital not Provided", "frm_FillTouple", _
                                                "DetailsOfEveryClassOfShareCapital", Val(tagnode.Tag(0)), "Balance Sheet")
                    End If
                    '--------------------------------------------------------------------------------------------------------------------------------------
                    tagnode = GetNodeByName("BreakupOfEquityCapitalAbstract", Nothing, "AdditionalDetailsBalanceSheet")

                    ' When CheckIfValidNode rejects the abstract, only the missing-element message
                    ' is added and the sum check is skipped.
                    If Not CheckIfValidNode(tagnode) Then
                        dtmessage.Rows.Add("At least one of the element in Breakup Of Equity Capital Abstract should be present.", "frm_TagNotes", _
                                                "BreakupOfEquityCapitalAbstract", Val(tagnode.Tag(0)), "Balance Sheet")
                    Else

                        ' sum1 adds up the current-year column and sum2 the previous-year column
                        ' over the abstract's direct children; grandchildren are not visited.
                        Dim sum1 As Double = 0
                        Dim sum2 As Double = 0
                        For Each cnode As TreeGridNode In tagnode.Nodes
                            sum1 = sum1 + Val(NullCheckString(cnode.Cells(2).Value))
                            sum2 = sum2 + Val(NullCheckString(cnode.Cells(3).Value))
                        Next
                        ' The sums are rounded to four decimals and compared as text, so a sum of
                        ' 0.99996 formats as "1.0000" and is treated as 1. A year whose sum is 0 passes
                        ' when the other year sums to 1.
                        If (Val(sum1).ToString("#0.0000") <> "1.0000" And sum1 <> 0) Or (Val(sum2).ToString("#0.0000") <> "1.0000" And sum2 <> 0) Or (Val(sum1).ToString("#0.0000") <> "1.0000" And Val(sum2).ToString("#0.0000") <> "1.0000") Then
                            dtmessage.Rows.Add("Sum of elements of Breakup Of Equity Capital Abstract should be equal to 1.", "frm_TagNotes", _
                                                                        "BreakupOfEquityCapitalAbstract", Val(tagnode.Tag(0)), "Balance Sheet")
                        End If
                    End If
                    '--------------------------------------------------------------------------------------------------------------------------------------
                    Try
                        ' i is reused as the id of whichever details tuple the current group
                        ' needs.
                        Dim i As Integer = 0
                        Dim drs As DataRow()

                        ' dtRec rows carry the element name, its value in CurrYear and a display
                        ' name in ActualName. Only the current year decides whether a details
                        ' tuple is needed.
                        drs = dtRec.Select("Name = 'InvestmentSubsidiaries' or Name = 'LoansSubsidiariesSecured' or Name = 'LoansSubsidiariesUnsecured' or Name = 'SecuredLoansAdvancesgivenSubsidiaries' or Name = 'UnsecuredLoansAdvancesgivenSubsidiaries' or Name = 'AmountDueSubsidiaries' or Name = 'ProportionOfVotingPowerInSubsidiary'")
                        If drs.Length > 0 Then
                            For Each dr As DataRow In drs
                                ' An element counts as present when its current-year text is
                                ' non-empty, so a value of "0" still counts, while blank or null
                                ' does not.
                                If Val(NullCheckString(dr("CurrYear")).Trim) <> 0 Or NullCheckString(dr("CurrYear")).Trim <> "" Then
                                    ' Looks up the tuple's id by name in ds.Tables(0). If no such
                                    ' row exists, the (0) index throws, and the Catch below drops
                                    ' every remaining group.
                                    i = CInt(Val(NullCheckString(ds.Tables(0).Select("Name = 'DetailsOfSubsidiaries'")(0)("Id"))))
                                    ' While the tuple is empty, each present element adds its own
                                    ' message, so three present amounts give three rows pointing
                                    ' to the same tuple.
                                    If ds.Tables("NotesToAccount").Select("ParentTupleID = " & i).Length = 0 Then
                                        dtmessage.Rows.Add("Element '" & NullCheckString(dr("ActualName")).Trim & "' is present , Atleast one detail should be present in 'Details of subsidiaries' tuple.", _
                                                           "frm_FillTouple", "DetailsOfSubsidiaries", i, "Notes To Account")
                                    Else
                                        ' Once the tuple has rows, checking more elements would
                                        ' give the same answer, so the loop stops.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' Unlike the subsidiary group, manager loans count only when the value is
                        ' non-zero, so "0" does not require the manager tuple.
                        drs = dtRec.Select("Name = 'LoansManagersSecured' or Name = 'LoansManagersUnsecured'")
                        If drs.Length > 0 Then
                            For Each dr As DataRow In drs
                                ' Val on blank text yields 0, so blank, null and "0" are all
                                ' ignored here.
                                If Val(NullCheckString(dr("CurrYear")).Trim) <> 0 Then
                                    i = CInt(Val(NullCheckString(ds.Tables(0).Select("Name = 'DetailsOfManagerSigningBalanceSheet'")(0)("Id"))))
                                    If ds.Tables("NotesToAccount").Select("ParentTupleID = " & i).Length = 0 Then
                                        dtmessage.Rows.Add("Element '" & NullCheckString(dr("ActualName")).Trim & "' is present , Atleast one detail should be present in 'Details of manager signing balance sheet' tuple.", _
                                                           "frm_FillTouple", "DetailsOfManagerSigningBalanceSheet", i, "Notes To Account")
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' Associate amounts and proportions use the same non-empty test as
                        ' subsidiaries, so a "0" entry still requires the associates tuple.
                        drs = dtRec.Select("Name = 'InvestmentAssociates' or Name = 'SecuredLoansAdvancesgivenAssociates' or Name = 'UnsecuredLoansAdvancesgivenAssociates' or Name = 'AmountDueAssociates' or Name = 'ProportionOfOwnershipInterestInAssociate' or Name = 'ProportionOfVotingPowerInAssociate'")
                        If drs.Length > 0 Then
                            For Each dr As DataRow In drs
                                If Val(NullCheckString(dr("CurrYear")).Trim) <> 0 Or NullCheckString(dr("CurrYear")).Trim <> "" Then
                                    i = CInt(Val(NullCheckString(ds.Tables(0).Select("Name = 'DetailsOfInvestmentsInAssociates'")(0)("Id"))))
                                    If ds.Tables("NotesToAccount").Select("ParentTupleID = " & i).Length = 0 Then
                                        dtmessage.Rows.Add("Element '" & NullCheckString(dr("ActualName")).Trim & "' is present , Atleast one detail should be present in 'Details of investments in associates' tuple.", _
                                                           "frm_FillTouple", "DetailsOfInvestmentsInAssociates", i, "Notes To Account")
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' A single element decides the joint ventures tuple, and it counts only
                        ' when non-zero.
                        drs = dtRec.Select("Name = 'InvestmentJointVentures'")
                        If drs.Length > 0 Then
                            For Each dr As DataRow In drs
                                If Val(NullCheckString(dr("CurrYear")).Trim) <> 0 Then
                                    i = CInt(Val(NullCheckString(ds.Tables(0).Select("Name = 'DetailsOfInvestmentsInJointVentures'")(0)("Id"))))
                                    If ds.Tables("NotesToAccount").Select("ParentTupleID = " & i).Length = 0 Then
                                        dtmessage.Rows.Add("Element '" & NullCheckString(dr("ActualName")).Trim & "' is present , Atleast one detail should be present in 'Details of investments joint ventures' tuple.", _
                                                           "frm_FillTouple", "DetailsOfInvestmentsInJointVentures", i, "Notes To Account")
                                    Else
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try

                    ' These report and signatory disclosures are required only when the report
                    ' nature is exactly "Standalone".
                    If NatureOfReportStandaloneConsolidated = "Standalone" Then
                        '--------------------------------------------------------------------------------------------------------------------------------------
                        tagnode = GetNodeByName("DisclosureInBoardOfDirectorsReportExplanatory", Nothing, "DisclosuresDirectorsReport")

                        ' Explanatory disclosures are matched by LinkId instead of ParentTupleID,
                        ' and they are corrected in frm_NewTagging1 rather than the tuple form.
                        If ds.Tables(5).Select("LinkId = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                            dtmessage.Rows.Add("Disclosure In Board Of Directors Report Explanatory not Provided", "frm_NewTagging1", _
                                                    "DisclosureInBoardOfDirectorsReportExplanatory", Val(tagnode.Tag(0)), "Notes To Account")
                        End If
                        '--------------------------------------------------------------------------------------------------------------------------------------
                        tagnode = GetNodeByName("DetailsofDirectorsSigningBoardReport", Nothing, "DisclosuresDirectorsReport")

                        ' Both director signatory tuples are checked separately, so a filing can
                        ' get one message for the board report and another for the balance sheet.
                        If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                            dtmessage.Rows.Add("Details of Directors Signing Board Report not Provided", "frm_FillTouple", _
                                                    "DetailsofDirectorsSigningBoardReport", Val(tagnode.Tag(0)), "Notes To Account")
                        End If
                        '--------------------------------------------------------------------------------------------------------------------------------------
                        tagnode = GetNodeByName("DetailsofDirectorsSigningBalanceSheet", Nothing, "DisclosuresSignatoriesOfBalanceSheet")

                        If ds.Tables(5).Select("ParentTupleID = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                            dtmessage.Rows.Add("Details of Directors Signing Balance Sheet not Provided", "frm_FillTouple", _
                                                    "DetailsofDirectorsSigningBalanceSheet", Val(tagnode.Tag(0)), "Notes To Account")
                        End If
                        '--------------------------------------------------------------------------------------------------------------------------------------
                        tagnode = GetNodeByName("DisclosureInAuditorsReportExplanatory", Nothing, "DisclosuresAuditorsReport")

                        ' Uses the same LinkId test as the board report disclosure, against the
                        ' auditors report element.
                        If ds.Tables(5).Select("LinkId = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                            dtmessage.Rows.Add("Disclosure In Auditors Report Explanatory not Provided", "frm_NewTagging1", _
                                                    "DisclosureInAuditorsReportExplanatory", Val(tagnode.Tag(0)), "Notes To Account")
                        End If

                        '--------------------------------------------------------------------------------------------------------------------------------------
                        tagnode = GetNodeByName("DisclosureOfBasisOfPresentationExplanatory", Nothing, "NotesAccountingPoliciesAndBasisOfPresentation")
                        ' The basis of presentation text is looked up by LinkId as well. Its
                        ' message is sent to frm_NewTagging1 on the "Notes To Account" sheet.
                        If ds.Tables(5).Select("LinkId = " & Val(tagnode.Tag(0)).ToString).Length = 0 Then
                            dtmessage.Rows.Add("Disclosure Of Basis Of Presentation Explanatory not Provided", "frm_NewTagging1", "DisclosureOfBasisOfPresentationExplanatory", Val(tagnode.Tag(0)), "Notes To Account")
                        End If
                    End If

                End If
                ' Reached only when every check finished without an exception; the findings are in
                ' dtmessage, not in this value.
                Validation = False

            Catch ex As Exception
                ' A failed lookup or conversion in any check lands here, so the checks after it
                ' produce no messages for this run.
                Validation = False
            End Try
        Catch ex As Exception

        End Try
    End Function
#End Region


End Class
