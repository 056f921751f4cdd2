Imports System.IO
Imports System.Text
Imports AdvancedDataGridView

Partial Module mdl_MainNew
    ''' <summary>
    ''' Holds the whole instance document as it is built; DefineRoles applies name rewrites to it
    ''' and writes it to the chosen file.
    ''' </summary>
    Public Sblab As System.Text.StringBuilder
    Dim mdlds As New DataSet
    Dim mdlTrv As New TreeGridView
    ''' <summary>
    ''' Running id counter for facts written as "TAB" plus the number. It is reset to 0 in
    ''' DefineRoles and raised by 10 before each fact written here, so the first such id is TAB10.
    ''' </summary>
    Dim TNo As Integer = 0
    ''' <summary>
    ''' Footnote label counter. It is raised before each use, so the first pair is value2/footnote2.
    ''' It is never reset here, so later runs continue the numbering.
    ''' </summary>
    Dim ftNote As Integer = 1
    Dim dttt As DataTable
    ''' <summary>
    ''' These totals are reset in SetVariablesNew3, and after the tree walk DefineRoles writes them
    ''' as facts when non-zero.
    ''' </summary>
    Dim resSurp As Double = 0
    Dim ChngeresSurpCurr As Double = 0
    Dim ChngeresSurpPrv As Double = 0
    ''' <summary>
    ''' If it holds any rows when generation ends, the error report is shown instead of saving.
    ''' </summary>
    Public dtmessage As DataTable
    Public DefFleType As String = ""

    ''' <summary>
    ''' The Tag id of the ScheduleReservesAndSurplus node, with a fixed fallback used when the
    ''' lookup throws.
    ''' </summary>
    Dim schresId As Integer
    ''' <summary>
    ''' Recreated in DefineRoles; any rows in it also block saving and appear in the error report.
    ''' </summary>
    Public dtTags As DataTable
    ''' <summary>
    ''' LinkId of the rows in NotesToAccount that hold a subsidiary's currency code; used by
    ''' GetAllCurrCodes and GetCurrCode.
    ''' </summary>
    Dim ReportingCurrencySub As Integer = 0
    Private dt_tupId As DataTable
    Private arr_DelId As ArrayList

    ''' <summary>
    ''' Distinct upper-cased currency codes other than INR, gathered from the NotesToAccount rows.
    ''' </summary>
    Private arrCurrCodes As ArrayList
    ''' <summary>
    ''' Entry point: it resets the per-run state, builds the dttt columns, resolves two node ids,
    ''' collects currency codes and then generates the document. The order matters because
    ''' GetAllCurrCodes needs mdlds and ReportingCurrencySub already set.
    ''' </summary>
    Public Sub SetVariablesNew3(ByVal ds As DataSet, ByVal Trv As TreeGridView)
        resSurp = 0
        ChngeresSurpCurr = 0
        ChngeresSurpPrv = 0
        dttt = New DataTable
        dttt.Columns.Add("Name", System.Type.GetType("System.String"))
        dttt.Columns.Add("Year", System.Type.GetType("System.String"))
        dttt.Columns.Add("Tag", System.Type.GetType("System.String"))
        Sblab = New System.Text.StringBuilder
        mdlds = ds
        mdlTrv = Trv

        Try
            ' Takes the first element of the node's Tag through Val. If the node is Nothing or its
            ' Tag cannot be indexed, the exception selects the fallback id.
            schresId = Val(obj_frm_GenerateXML.GetNodeByName("ScheduleReservesAndSurplus", Nothing, "").Tag(0))
        Catch ex As Exception
            schresId = 164
        End Try

        Try
            ReportingCurrencySub = Val(obj_frm_GenerateXML.GetNodeByName("ReportingCurrencyOfSubsidiary", Nothing, "").Tag(0))
        Catch ex As Exception
            ReportingCurrencySub = 3815
        End Try

        GetAllCurrCodes()
        ' Generation starts at the first root node; its children are the top-level report items.
        Try
            DefineRoles(Sblab, mdlTrv.Nodes.Item(0))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub GetAllCurrCodes()
        arrCurrCodes = New ArrayList
        ' When mdl_CurrencyType is 1 the list stays empty, matching GetCurrCode, which then always
        ' returns INR.
        If mdl_CurrencyType = 1 Then Exit Sub
        Try
            Dim dr_namespace As DataRow
            ' Only rows with a positive GroupId count. Blank and INR values are skipped, and
            ' duplicates are dropped by comparing upper-cased text: usd, USD and inr give just
            ' USD.
            For Each dr_namespace In mdlds.Tables("NotesToAccount").Select("LinkId = " & ReportingCurrencySub & " and GroupId > 0")
                If NullCheckString(dr_namespace.Item("Data")).Trim = "" Then Continue For
                If NullCheckString(dr_namespace.Item("Data")).Trim.ToUpper = "INR" Then Continue For
                If arrCurrCodes.Contains(NullCheckString(dr_namespace.Item("Data")).Trim.ToUpper) = False Then arrCurrCodes.Add(NullCheckString(dr_namespace.Item("Data")).Trim.ToUpper)
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the upper-cased currency of the first matching row for GroupId. No row causes an
    ''' index exception and gives INR, and so does a blank value.
    ''' </summary>
    Private Function GetCurrCode(ByVal GroupId As Integer) As String
        Try
            If mdl_CurrencyType = 1 Then Return "INR"
            GetCurrCode = NullCheckString(mdlds.Tables("NotesToAccount").Select("LinkId = " & ReportingCurrencySub & " and GroupId = " & GroupId.ToString())(0).Item("Data")).Trim.ToUpper
            If GetCurrCode = "" Then GetCurrCode = "INR"
        Catch ex As Exception
            GetCurrCode = "INR"
        End Try
    End Function
    ''' <summary>
    ''' Writes the XML header, root element, schemaRef, contexts, all tree facts, the reserve
    ''' totals, tuples and footnotes. It then either shows the error report or saves the file.
    ''' </summary>
    Private Sub DefineRoles(ByRef sb As StringBuilder, ByVal nd As TreeGridNode)
        dtTags = New DataTable
        dtTags.Columns.Add("Name", System.Type.GetType("System.String"))
        dtTags.Columns.Add("2011", System.Type.GetType("System.String"))
        dtTags.Columns.Add("2010", System.Type.GetType("System.String"))
        ' Each contextRef is "I" (instant) or "D" (duration) followed by one of these year
        ' strings.
        Dim iequity As String = "2011"
        Dim ireserv As String = "2010"
        Dim CY As String = "2009"

        TNo = 0


        sb.Append("<?xml version=""1.0"" encoding=""UTF-8"" ?>")
        sb.Append(vbCrLf)
        sb.Append("<!-- Generated By Brasatia Galretec (P) Ltd. -->")
        sb.Append(vbCrLf)
        sb.Append("<!--            Web-XBRL v" & Global_MaxVer.ToString & "." & Global_MinVer.ToString & "              -->")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:xbrl xmlns:xbrldt=""http://xbrl.org/2005/xbrldt"" " & _
        "xmlns:nonnum=""http://www.xbrl.org/dtr/type/non-numeric"" xmlns:in-gaap-ci=""http://www.xbrl.org/in/2011-03-31/in-gaap-ci"" " & _
        "xmlns:in-gaap-ci-roles=""http://www.xbrl.org/in/2011-03-31/in-gaap-ci-roles"" xmlns:link=""http://www.xbrl.org/2003/linkbase"" xmlns:in-ca=""http://www.xbrl.org/in/2011-03-31/in-ca"" " & _
        "xmlns:in-roles=""http://www.xbrl.org/in/2011-03-31/in-gaap-roles"" xmlns:net=""http://www.xbrl.org/2009/role/net"" xmlns:num=""http://www.xbrl.org/dtr/type/numeric"" xmlns:xlink=""http://www.w3.org/1999/xlink"" " & _
        "xmlns:iso4217=""http://www.xbrl.org/2003/iso4217"" xmlns:xhtml=""http://www.w3.org/1999/xhtml"" xmlns:in-gaap=""http://www.xbrl.org/in/2011-03-31/in-gaap"" xmlns:negated=""http://www.xbrl.org/2009/role/negated"" " & _
        "xmlns:in-ca-types=""http://www.xbrl.org/in/2011-03-31/in-ca-types"" xmlns:in-ca-roles=""http://www.xbrl.org/in/2011-03-31/in-ca-roles"" xmlns:xbrli=""http://www.xbrl.org/2003/instance"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
        sb.Append(vbCrLf)

        sb.Append("<link:schemaRef xlink:type=""simple"" xlink:href=""http://www.mca.gov.in/XBRL/2011/08/27/Taxonomy/CnI/ci/in-gaap-ci-2011-03-31.xsd"" />")
        sb.Append(vbCrLf)
        ' Contexts and units are appended before any fact is written.
        SetInstantAndDuration(sb)

        ' SetMain handles each top-level report item and may add to the reserve totals used below.
        For Each nod As TreeGridNode In nd.Nodes
            SetMain(sb, nod)
        Next

        ' The reserves total is written only when it is non-zero and the opening-date box is
        ' checked, as an instant fact.
        If resSurp <> 0 And obj_frm_GenerateXML.dte_OStart.Checked = True Then
            TNo += 10
            ' The value is rounded by GetRoundOff and then scaled by 10 to the power
            ' |mdl_Decimal|. For example, a rounded 1234 with mdl_Decimal of 3 or -3 is written as
            ' 1234000.
            sb.Append("<in-gaap:ReservesSurplus id=" & Chr(34) & "TAB" & TNo.ToString & Chr(34) & " decimals=" & Chr(34) & mdl_Precision.ToString & Chr(34) & " contextRef=" & Chr(34) & "I" & CY & Chr(34) & " unitRef=" & Chr(34) & "INR" & Chr(34) & ">" & (GetRoundOff(resSurp.ToString()) * Math.Pow(10, (Math.Abs(mdl_Decimal)))).ToString & "</in-gaap:ReservesSurplus>")
            sb.Append(vbCrLf)
        End If
        ' Both duration facts are written when either total is non-zero, so a zero current value
        ' still appears beside a non-zero previous one.
        If ChngeresSurpCurr <> 0 Or ChngeresSurpPrv <> 0 Then
            TNo += 10
            sb.Append("<in-gaap:ChangesReservesSurplus id=" & Chr(34) & "TAB" & TNo.ToString & Chr(34) & " decimals=" & Chr(34) & mdl_Precision.ToString & Chr(34) & " contextRef=" & Chr(34) & "D" & iequity & Chr(34) & " unitRef=" & Chr(34) & "INR" & Chr(34) & ">" & (GetRoundOff(ChngeresSurpCurr.ToString()) * Math.Pow(10, (Math.Abs(mdl_Decimal)))).ToString & "</in-gaap:ChangesReservesSurplus>")
            sb.Append(vbCrLf)
        End If
        If ChngeresSurpPrv <> 0 Or ChngeresSurpCurr <> 0 Then
            ' The previous-period fact is omitted when Chk_YrOfOp is checked.
            If obj_frm_GenerateXML.Chk_YrOfOp.Checked = False Then
                TNo += 10
                sb.Append("<in-gaap:ChangesReservesSurplus id=" & Chr(34) & "TAB" & TNo.ToString & Chr(34) & " decimals=" & Chr(34) & mdl_Precision.ToString & Chr(34) & " contextRef=" & Chr(34) & "D" & ireserv & Chr(34) & " unitRef=" & Chr(34) & "INR" & Chr(34) & ">" & (GetRoundOff(ChngeresSurpPrv.ToString()) * Math.Pow(10, (Math.Abs(mdl_Decimal)))).ToString & "</in-gaap:ChangesReservesSurplus>")
                sb.Append(vbCrLf)
            End If
        End If
        ' Tuples continue the id sequence from TNo. Footnotes come last because they refer to fact
        ' ids recorded in dttt.
        FillTupple(sb, TNo)
        AddFootNotes(sb)

        sb.Append("</xbrli:xbrl>")

        ' Any validation row in either table stops the save; the user sees only the error dialog.
        If dtTags.Rows.Count > 0 Or dtmessage.Rows.Count > 0 Then
            Dim frm As New Frm_ErrReport
            frm.SendOption(dtmessage, dtTags)
            frm.TopMost = True
            frm.ShowDialog()
        Else
            Dim sflg As New SaveFileDialog
            sflg.Title = "Save File"
            sflg.Filter = "XML File (*.xml)|*.xml"
            Dim BsFile As String = ""
            ' The suggested file name comes from Createname with BS when the combo reads Balance
            ' Sheet (compared case-insensitively), and IS otherwise.
            sflg.FileName = Createname(IIf(obj_frm_GenerateXML.WebCombo1.Text.Trim.ToLower = "Balance Sheet".Trim.ToLower, "BS", "IS"))
            Dim stw As StreamWriter
            If sflg.ShowDialog = DialogResult.OK Then
                BsFile = sflg.FileName

                stw = New StreamWriter(BsFile, False)
                ' Rewrites the casing of particular element names and of boolean values. Order
                ' matters: DetailsofDirectors becomes DetailsOfDirectors first, and two longer
                ' names are then turned back to "of". Moving those later replacements ahead would
                ' let the general one undo them.
                stw.Write(Sblab.ToString().Replace("ecuredloans", "ecuredLoans").Replace("DetailsofDirectors", "DetailsOfDirectors").Replace("DetailsOfDirectorsSigningBoardReport", "DetailsofDirectorsSigningBoardReport").Replace("DetailsOfDirectorsSigningBalanceSheet", "DetailsofDirectorsSigningBalanceSheet").Replace(">TRUE<", ">true<").Replace(">FALSE<", ">false<").Replace("DetailsOfEveryCLassOfShareCapitalIssuedDuringPeriod", "DetailsOfEveryClassOfShareCapitalIssuedDuringPeriod").Replace("DetailsofInvestments", "DetailsOfInvestments").Replace("NonRecognitionofContingentAssetsStatement", "NonRecognitionOfContingentAssetsStatement").Replace("ChangeinAccountingEstimateCouldNotBeQuantifiedDisclosure", "ChangeInAccountingEstimateCouldNotBeQuantifiedDisclosure").Replace("DetailsOfSpecialDividendRemittedinForeignCurrency", "DetailsOfSpecialDividendRemittedInForeignCurrency").Replace("DetailsofPresentValueDefinedBenefitPlanObligation", "DetailsOfPresentValueDefinedBenefitPlanObligation").Replace("DetailsofMultiEmployerBenefits", "DetailsOfMultiEmployerBenefits").Replace("DetailsofFinancingLeaseforLessor", "DetailsOfFinancingLeaseForLessor").Replace("DetailsOfNonCancellableFutureMinimumLeasePaymentsforLessor", "DetailsOfNonCancellableFutureMinimumLeasePaymentsForLessor").Replace("DetailsofOperatingLeaseforLessee", "DetailsOfOperatingLeaseforLessee").Replace("DetailsofOperatingLeaseforLessor", "DetailsOfOperatingLeaseforLessor").Replace("DetailsofDisclosuresofMortgagesinRespectofLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfLoans").Replace("DetailsofDisclosuresofMortgagesinRespectofSecuredLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfSecuredLoans").Replace("DetailsofDisclosuresofMortgagesinRespectofUnsecuredLoans", "DetailsOfDisclosuresOfMortgagesInRespectOfUnsecuredLoans").Replace(":securedLoans", ":SecuredLoans"))
                ' The writer is closed before Process.Start, so the opened file has all of its
                ' content.
                stw.Dispose()
                MessageBox.Show("Files Created Successfully")
                Dim di As New System.IO.DirectoryInfo(Application.StartupPath)
                Try
                    ' When mdl_InstanceType is 1, the saved file is opened with its associated
                    ' application; a failure there is ignored.
                    If mdl_InstanceType = 1 Then System.Diagnostics.Process.Start(BsFile)
                Catch ex As Exception

                End Try
            Else
                ' Cancelling returns here, so the wait-form close below runs only after a save.
                Exit Sub
            End If
            Try
                obj_frm_wait.Close()
            Catch ex As Exception

            End Try

        End If
    End Sub


    ''' <summary>
    ''' Returns True when LinkId Id has a non-empty FlagN1 note, checking table 2 first and then
    ''' table 1; an Id with no rows returns False.
    ''' </summary>
    Private Function CheckIfFootnoteExist(ByVal Id As Integer) As Boolean
        If mdlds.Tables(2).Select("LinkId = " & Id.ToString & " and FlagN1 <> ''").Length > 0 Then
            Return True
        ElseIf mdlds.Tables(1).Select("LinkId = " & Id.ToString & " and FlagN1 <> ''").Length > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Each note row becomes a loc, footnote and footnoteArc triple that share one ftNote number.
    ''' The loc points at a fact id found in dttt, so this must run after the facts are written.
    ''' </summary>
    Private Function AddFootNotes(ByVal sb As StringBuilder)
        Dim nam As String = ""
        Dim nameSp As String = ""
        Dim CY As String = "2011"
        Dim PY As String = "2010"
        Dim arrTags As New ArrayList
        Dim dr_name_y As DataRow
        Dim dr_namespace As DataRow
        Dim dr_namespace1 As DataRow
        Dim dr_name_y1 As DataRow
        Dim arrDur As New ArrayList
        Dim arrIns As New ArrayList
        ' The footnoteLink wrapper opens only when some row has a note; the same test closes it at
        ' the end, so the tags always pair.
        If mdlds.Tables(1).Select("FlagN1 <> ''").Length > 0 Or mdlds.Tables(2).Select("FlagN1 <> ''").Length > 0 Then
            sb.Append("<link:footnoteLink xlink:type=""extended"" xlink:role=""http://www.xbrl.org/2003/role/link"">")
        End If

        ' Table 2 notes attach only to the fact in the PY context. Opening-balance items are
        ' skipped here and handled by the table 1 loop.
        For Each dr_namespace In mdlds.Tables(2).Select("FlagN1 <> ''")
            Try
                nam = GetNameById(Val(dr_namespace.Item("LinkId")))
                nameSp = GetNameSpace(Val(dr_namespace.Item("LinkId")))
                If IsOpeningBalStr(GetActualNameById(Val(dr_namespace.Item("LinkId")))) = True Then GoTo line
                ' The lookup key is namespace:name plus GetIorD and the year. For example, prefix
                ' in-gaap, name X and GetIorD returning D match Name 'in-gaap:X' with Year D
                ' followed by PY.
                If dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace.Item("LinkId"))) & PY.ToString() & "'").Length > 0 Then
                    dr_name_y = dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace.Item("LinkId"))) & PY.ToString() & "'")(0)
                    ' arrTags stops a second footnote being attached to the same fact id, both
                    ' within this loop and across the opening-balance branch of the next loop.
                    If arrTags.Contains(dr_name_y.Item("Tag").ToString) = False Then

                        ftNote += 1
                        sb.Append("<link:loc xlink:type=""locator"" xlink:href=""#" & dr_name_y.Item("Tag").ToString & """ xlink:label=""value" & ftNote.ToString & """ />")
                        sb.Append(vbCrLf)
                        ' The note text is trimmed and passed through AssignXmlSpChar before it is
                        ' placed inside the footnote element.
                        sb.Append("<link:footnote xlink:type=""resource"" xlink:label=""footnote" & ftNote.ToString & """ xlink:role=""http://www.xbrl.org/2003/role/footnote"" xml:lang=""en"">" & AssignXmlSpChar(NullCheckString(dr_namespace.Item("FlagN1")).Trim) & "</link:footnote>")
                        sb.Append(vbCrLf)
                        sb.Append("<link:footnoteArc xlink:type=""arc"" xlink:arcrole=""http://www.xbrl.org/2003/arcrole/fact-footnote"" xlink:from=""value" & ftNote.ToString & """ xlink:to=""footnote" & ftNote.ToString & """ order=""1.0"" />")
                        sb.Append(vbCrLf)
                        arrTags.Add(dr_name_y.Item("Tag").ToString)
                    End If
                End If
            Catch ex As Exception

            End Try
line:
        Next


        ' Table 1 notes go to CY facts, except opening-balance items, which use the year before
        ' CY. Val(CY) - 1 yields the same digits as PY.
        For Each dr_namespace1 In mdlds.Tables(1).Select("FlagN1 <> ''")
            Try
                nam = GetNameById(Val(dr_namespace1.Item("LinkId")))
                nameSp = GetNameSpace(Val(dr_namespace1.Item("LinkId")))

                If IsOpeningBalStr(GetActualNameById(Val(dr_namespace1.Item("LinkId")))) = True Then
                    If dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace1.Item("LinkId"))) & (Val(CY) - 1) & "'").Length > 0 Then
                        dr_name_y1 = dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace1.Item("LinkId"))) & (Val(CY) - 1) & "'")(0)
                        ' This branch shares arrTags with the table 2 loop, because both target
                        ' facts in the previous-year context.
                        If arrTags.Contains(dr_name_y1.Item("Tag").ToString) = False Then

                            ftNote += 1
                            sb.Append("<link:loc xlink:type=""locator"" xlink:href=""#" & dr_name_y1.Item("Tag").ToString & """ xlink:label=""value" & ftNote.ToString & """ />")
                            sb.Append(vbCrLf)
                            sb.Append("<link:footnote xlink:type=""resource"" xlink:label=""footnote" & ftNote.ToString & """ xlink:role=""http://www.xbrl.org/2003/role/footnote"" xml:lang=""en"">" & AssignXmlSpChar(NullCheckString(dr_namespace1.Item("FlagN1")).Trim) & "</link:footnote>")
                            sb.Append(vbCrLf)
                            sb.Append("<link:footnoteArc xlink:type=""arc"" xlink:arcrole=""http://www.xbrl.org/2003/arcrole/fact-footnote"" xlink:from=""value" & ftNote.ToString & """ xlink:to=""footnote" & ftNote.ToString & """ order=""1.0"" />")
                            sb.Append(vbCrLf)
                            arrTags.Add(dr_name_y1.Item("Tag").ToString)
                        End If
                    End If
                Else
                    If dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace1.Item("LinkId"))) & CY.ToString() & "'").Length > 0 Then
                        dr_name_y1 = dttt.Select("Name = '" & nameSp & ":" & nam & "' and Year = '" & GetIorD(Val(dr_namespace1.Item("LinkId"))) & CY.ToString() & "'")(0)
                        ' Current-year facts are de-duplicated in their own list, arrIns, separate
                        ' from arrTags.
                        If arrIns.Contains(dr_name_y1.Item("Tag").ToString) = False Then

                            ftNote += 1
                            sb.Append("<link:loc xlink:type=""locator"" xlink:href=""#" & dr_name_y1.Item("Tag").ToString & """ xlink:label=""value" & ftNote.ToString & """ />")
                            sb.Append(vbCrLf)
                            sb.Append("<link:footnote xlink:type=""resource"" xlink:label=""footnote" & ftNote.ToString & """ xlink:role=""http://www.xbrl.org/2003/role/footnote"" xml:lang=""en"">" & AssignXmlSpChar(NullCheckString(dr_namespace1.Item("FlagN1")).Trim) & "</link:footnote>")
                            sb.Append(vbCrLf)
                            sb.Append("<link:footnoteArc xlink:type=""arc"" xlink:arcrole=""http://www.xbrl.org/2003/arcrole/fact-footnote"" xlink:from=""value" & ftNote.ToString & """ xlink:to=""footnote" & ftNote.ToString & """ order=""1.0"" />")
                            sb.Append(vbCrLf)
                            arrIns.Add(dr_name_y1.Item("Tag").ToString)
                        End If
                    End If

                End If
            Catch ex As Exception

            End Try

        Next

        If mdlds.Tables(1).Select("FlagN1 <> ''").Length > 0 Or mdlds.Tables(2).Select("FlagN1 <> ''").Length > 0 Then
            sb.Append("</link:footnoteLink>")
        End If

    End Function


End Module
