Imports System.Xml
Imports System.Text
Imports XBRL.Util
Imports Microsoft.mshtml
Imports System.Text.RegularExpressions
Partial Module mdl_MainNew

    ' Purpose   :   to append the tag values of a node to the instance document
    '-----------------------------------------------------------------------------------------------------------------------------
    Private Sub SetNodeText(ByVal id As Integer, ByVal nd As AdvancedDataGridView.TreeGridNode, ByRef sb As System.Text.StringBuilder, ByRef TabNo As Integer)
        ' The two year strings are suffixes added to GetIorD(id) to build every contextRef.
        ' Opening balances use each string minus one instead, so up to four contexts can appear.
        Dim [NameSpace], CurrYear, PrevYear As String
        CurrYear = "2011"
        PrevYear = "2010"
        ' The prefix comes from the node's first tag read through Val, so a non-numeric tag is
        ' passed as 0. Every element name, and every dttt lookup key, is this prefix, a colon and
        ' GetName1(nd).
        [NameSpace] = GetNameSpace(Val(nd.Tag(0)))
        Dim nd1 As AdvancedDataGridView.TreeGridNode = nd
        ' Nodes with this name produce no facts, no dtTags row and no balance message.
        If (GetName1(nd) = "AdditionalInformationRelatingToBalanceSheetItems") Then
            Exit Sub
        End If
        ' Cell 1 holds the data type, compared trimmed and lower-cased. In every branch below,
        ' cell 2 holds the current-year value and cell 3 the previous-year value. Any type not
        ' matched here falls to the plain-text branch at the end.
        If LCase(NullCheckString(nd.Cells(1).Value).Trim) = "monetary" Then
            ' Opening balances take their own path: each fact is dated one year before the column
            ' it comes from, and they never add to the change totals.
            If IsOpeningBal(nd) Then
                ' When Chk_YrOfOp is ticked, no opening balance is written for either year.
                If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                    Exit Sub
                End If
                ' Val reads only the leading number of the text, so a blank cell gives 0 and
                ' "1,234" gives 1. The cell text itself is tested separately below.
                Dim ValCurrYr As Double = Val(NullCheckString(nd.Cells(2).Value).ToString())
                Dim ValPrevYr As Double = Val(NullCheckString(nd.Cells(3).Value).ToString())
                ' The fact is written when the amount is nonzero, the second tag is "1", a
                ' footnote exists for the node's id, or the cell has any text. So a typed 0 is
                ' still reported, while an untouched blank is not.
                If (ValCurrYr <> 0 Or nd.Tag(1) = "1" Or CheckIfFootnoteExist(Val(nd.Tag(0).ToString()))) Or (Not NullCheckString(nd.Cells(2).Value).ToString().Trim() = "") Then
                    ' dttt holds one row per written fact (qualified name, context, id). Finding
                    ' the same name and context ends the whole sub, so nothing after this point
                    ' runs for the node.
                    If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & (Val(CurrYear) - 1).ToString & "'").Length > 0 Then Exit Sub
                    ' Ids advance in steps of ten and TabNo is ByRef, so the caller's counter
                    ' carries across nodes: entering with 40 writes TAB50 and leaves 50 behind.
                    TabNo = TabNo + 10
                    ' The amount is the rounded value times ten to the absolute mdl_Decimal, so a
                    ' rounded 12.5 with mdl_Decimal of 3 or -3 is written as 12500. Decimals come
                    ' from mdl_Precision and the unit is always INR.
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_GlobalVar.mdl_Precision.ToString() & """ contextRef=""" & GetIorD(id) & (Val(CurrYear) - 1).ToString & """ unitRef=""INR"">" & (GetRoundOff(ValCurrYr.ToString()) * (10 ^ Math.Abs(mdl_Decimal))).ToString & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                    ' Recording the fact right after appending it is what lets the duplicate test
                    ' catch a later node with the same name and context.
                    dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & (Val(CurrYear) - 1).ToString, "TAB" & TabNo.ToString)
                    sb.Append(vbCrLf)
                End If
                ' The previous-year opening value is written only while dte_OStart is checked;
                ' otherwise only the current-column opening fact can appear.
                If (mdl_GlobalObjects.Obj_frm_GenerateXML.dte_OStart.Checked) Then
                    If (ValPrevYr <> 0 Or nd.Tag(1) = "1" Or CheckIfFootnoteExist(Val(nd.Tag(0).ToString()))) Or (Not NullCheckString(nd.Cells(3).Value).ToString().Trim() = "") Then
                        ' The reserve total is added before the duplicate test, so a node whose
                        ' previous-year opening fact already exists still adds to resSurp.
                        If CheckIfUnderReserveSurplus(Val(nd.Tag(0))) Then resSurp = resSurp + ValPrevYr
                        ' The context is PrevYear minus one, one year before the context of the
                        ' current-column opening fact.
                        If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & (Val(PrevYear) - 1).ToString & "'").Length > 0 Then Exit Sub
                        TabNo = TabNo + 10
                        sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_GlobalVar.mdl_Precision.ToString() & """ contextRef=""" & GetIorD(id) & (Val(PrevYear) - 1).ToString & """ unitRef=""INR"">" & (GetRoundOff(ValPrevYr.ToString()) * (10 ^ Math.Abs(mdl_Decimal))).ToString & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                        dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & (Val(PrevYear) - 1).ToString, "TAB" & TabNo.ToString)
                        sb.Append(vbCrLf)
                    End If
                End If
            Else
                Dim ValCurrYr As Double = Val(NullCheckString(nd.Cells(2).Value).ToString())
                Dim ValPrevYr As Double = Val(NullCheckString(nd.Cells(3).Value).ToString())
                ' Either year being nonzero is enough to write the current-year fact, so a current
                ' 0 beside a prior 500 still yields a current fact of 0.
                If (ValCurrYr <> 0 Or ValPrevYr <> 0 Or nd.Tag(1) = "1" Or CheckIfFootnoteExist(Val(nd.Tag(0).ToString()))) Or (Not NullCheckString(nd.Cells(2).Value).ToString().Trim() = "") Then
                    If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                    ' ChngeresSurpCurr grows only after the duplicate test passes, unlike resSurp
                    ' above, so a repeated node is not counted twice here.
                    If (CheckIfUnderChangesReserveSurplus(nd)) Then
                        ChngeresSurpCurr = ChngeresSurpCurr + ValCurrYr
                    End If
                    TabNo = TabNo + 10
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_GlobalVar.mdl_Precision.ToString() & """ contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""INR"">" & (GetRoundOff(ValCurrYr.ToString()) * (10 ^ Math.Abs(mdl_Decimal))).ToString & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                    dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                    sb.Append(vbCrLf)
                End If
                ' Ticking Chk_YrOfOp ends the sub before the previous-year fact and before the
                ' dtTags rows below.
                If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                    Exit Sub
                End If
                If (ValPrevYr <> 0 Or ValCurrYr <> 0 Or nd.Tag(1) = "1" Or CheckIfFootnoteExist(Val(nd.Tag(0).ToString()))) Or (Not NullCheckString(nd.Cells(3).Value).ToString().Trim() = "") Then
                    ' For an ending balance, the previous-year closing amount is checked against
                    ' the matching opening balance before the fact is written. The result only
                    ' adds messages and never stops the fact.
                    If IsEndingBal(nd) Then
                        ' dtRec rows are matched on the element name in cell 4 and on an
                        ' ActualName containing beginning or opening. Select runs twice, once to
                        ' test and once to fetch the rows.
                        If mdl_GlobalObjects.Obj_frm_GenerateXML.dtRec.Select("Name = '" & nd.Cells(4).Value & "' and (ActualName like '%beginning%' or ActualName like '%opening%')").Length > 0 Then
                            Dim CFArr() As DataRow = mdl_GlobalObjects.Obj_frm_GenerateXML.dtRec.Select("Name = '" & nd.Cells(4).Value & "' and (ActualName like '%beginning%' or ActualName like '%opening%')")
                            For pp As Int32 = 0 To CFArr.Length - 1
                                Dim drCF As DataRow = CFArr(pp)
                                ' Both sides are formatted to two decimals and compared as text.
                                ' So 100.004 against 100.001 matches as 100.00, while 100.01
                                ' against 100.00 is reported, and each mismatching row adds its
                                ' own message.
                                If Val(drCF.Item("CurrYear")).ToString("#0.00") <> Val(ValPrevYr).ToString("#0.00") Then
                                    ' The message's last column files it under Cash Flow for
                                    ' CashCashEquivalents and under Balance Sheet for any other
                                    ' name.
                                    dtmessage.Rows.Add("Opening and Closing Balances does not match of " & nd.Cells(4).Value.ToString(), "frm_TagNotes", "", Val(nd.Tag(0)), IIf(nd.Cells(4).Value.ToString().ToLower() <> "CashCashEquivalents".ToLower(), "Balance Sheet", "Cash Flow"))
                                End If
                            Next
                        Else
                            ' With no opening row on record, any previous-year closing amount that
                            ' does not format to 0.00 is reported. It is filed under the text of
                            ' WebCombo1 unless the name is CashCashEquivalents.
                            If Val(ValPrevYr).ToString("#0.00") <> "0.00" Then
                                dtmessage.Rows.Add("Opening and Closing Balances does not match of " & nd.Cells(4).Value.ToString(), "frm_TagNotes", "", Val(nd.Tag(0)), IIf(nd.Cells(4).Value.ToString().ToLower() <> "CashCashEquivalents".ToLower(), mdl_GlobalObjects.Obj_frm_GenerateXML.WebCombo1.Text, "Cash Flow"))
                            End If
                        End If
                    End If
                    ' A duplicate here also skips the dtTags step at the end, since Exit Sub
                    ' leaves the whole routine.
                    If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                    If (CheckIfUnderChangesReserveSurplus(nd)) Then
                        ChngeresSurpPrv = ChngeresSurpPrv + ValPrevYr
                    End If
                    TabNo = TabNo + 10
                    ' The scaling matches the current year: a rounded 7.25 with mdl_Decimal of 2
                    ' is written as 725.
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_GlobalVar.mdl_Precision.ToString() & """ contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""INR"">" & (GetRoundOff(ValPrevYr.ToString()) * (10 ^ Math.Abs(mdl_Decimal))).ToString & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                    dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                    sb.Append(vbCrLf)
                End If
                ' For nodes whose second tag is "1", zero amounts are listed in dtTags by cell 0,
                ' with "Not Available" in each year column that is zero. Both zero fills both
                ' columns, and a nonzero year keeps a blank. For example, current 0 and previous
                ' 40 takes the third branch, giving "Not Available" then " ".
                If (ValCurrYr = 0 And ValPrevYr = 0 And nd.Tag(1) = "1") Then
                    dtTags.Rows.Add(nd.Cells(0).Value, "Not Available", "Not Available")
                ElseIf (ValPrevYr = 0 And nd.Tag(1) = "1") Then
                    dtTags.Rows.Add(nd.Cells(0).Value, " ", "Not Available")
                ElseIf (ValCurrYr = 0 And nd.Tag(1) = "1") Then
                    dtTags.Rows.Add(nd.Cells(0).Value, "Not Available", " ")
                End If
            End If
        ElseIf LCase(NullCheckString(nd.Cells(1).Value).Trim) = "num:perShare".ToLower Then
            ' Per-share values stay as trimmed text and are not parsed, so the figure is written
            ' as typed after AssignXmlSpChar.
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then
                ' A blank current value on a node whose second tag is "1" is written as 0. The
                ' previous year has no such default and is skipped when blank.
                If (ItemCurrYr = "" And nd.Tag(1) = "1") Then ItemCurrYr = "0"
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                ' Per-share facts carry decimals INF and the unit INRPerShare, and are not scaled
                ' by mdl_Decimal.
                sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""INRPerShare"">" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
            ' As in the other branches, ticking Chk_YrOfOp leaves after the current year.
            If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                Exit Sub
            End If
            If (ItemPrevYr <> "") Then
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""INRPerShare"">" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
        ElseIf LCase(NullCheckString(nd.Cells(1).Value).Trim) = "shares" Then
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then
                If (ItemCurrYr = "" And nd.Tag(1) = "1") Then ItemCurrYr = "0"
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                ' mdl_ShareType sets the precision: 1 writes decimals INF, and any other value
                ' writes decimals 0. The unit is Shares either way.
                If mdl_GlobalVar.mdl_ShareType = 1 Then
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""Shares"">" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                Else
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""0"" contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""Shares"">" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                End If
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
            If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                Exit Sub
            End If
            If (ItemPrevYr <> "") Then
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10

                ' The same ShareType choice applies as for the current year, so both years of a
                ' node carry the same decimals.
                If mdl_GlobalVar.mdl_ShareType = 1 Then
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""Shares"">" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                Else
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""0"" contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""Shares"">" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                End If
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
        ElseIf LCase(NullCheckString(nd.Cells(1).Value).Trim) = "decimal" Then
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then
                If (ItemCurrYr = "" And nd.Tag(1) = "1") Then ItemCurrYr = "0"
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                ' Decimal items are written as typed, unscaled, with decimals 0.
                sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""0"" contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""Pure"">" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
            If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                Exit Sub
            End If
            If (ItemPrevYr <> "") Then
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""0"" contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""Pure"">" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
        ElseIf LCase(NullCheckString(nd.Cells(1).Value).Trim) = "num:percent".ToLower Or LCase(NullCheckString(nd.Cells(1).Value).Trim) = "pure".ToLower Then
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then

                ' When CheckIfUnderBreakupEquity is true, a value reading as zero is dropped.
                ' Because Val of a blank is 0, a blank flagged value there writes nothing. Outside
                ' the break-up, any value passing the test above is written.
                If (CheckIfUnderBreakupEquity(nd) And Val(ItemCurrYr) <> 0) Or (CheckIfUnderBreakupEquity(nd) = False) Then
                    If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                    TabNo = TabNo + 10
                    ' Percent and pure items are written with decimals INF and are not scaled.
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & CurrYear & """ unitRef=""Pure"">" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                    dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                    sb.Append(vbCrLf)
                End If
            End If
            If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                Exit Sub
            End If
            If (ItemPrevYr <> "") Then
                ' The same break-up rule applies to the previous year, which also needs a
                ' non-blank cell.
                If (CheckIfUnderBreakupEquity(nd) And Val(ItemPrevYr) <> 0) Or (CheckIfUnderBreakupEquity(nd) = False) Then
                    If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                    TabNo = TabNo + 10
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ decimals=""INF"" contextRef=""" & GetIorD(id) & PrevYear & """ unitRef=""Pure"">" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                    dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                    sb.Append(vbCrLf)
                End If
            End If
        ElseIf LCase(NullCheckString(nd.Cells(1).Value).Trim) = "nonnum:textBlock".ToLower Then
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then
                ' A blank text block on a node whose second tag is "1" becomes "-" before it is
                ' wrapped.
                If (ItemCurrYr = "" And nd.Tag(1) = "1") Then ItemCurrYr = "-"
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                ' Wrapping in an html element gives the reader one root. Text blocks only ever get
                ' a current-year fact, and Chk_YrOfOp plays no part in this branch.
                ItemCurrYr = "<html>" & ItemCurrYr & "</html>"
                ' mdl_HtmlType picks the reader and writer pair: 0 or 2 use the first pair, 1 uses
                ' the second, and any other value writes no fact for the node.
                If mdl_GlobalVar.mdl_HtmlType = 0 Or mdl_GlobalVar.mdl_HtmlType = 2 Then
                    Dim xmlReader As WebControlCS.HtmlReader1
                    Dim writer As WebControlCS.HtmlWriter1
                    Try
                        xmlReader = New WebControlCS.HtmlReader1(ItemCurrYr)
                        ' The reader is advanced once before the loop. WriteNode then copies nodes
                        ' into SbFromHTML until the reader reports EOF.
                        xmlReader.Read()
                        Dim SbFromHTML As New StringBuilder
                        writer = New WebControlCS.HtmlWriter1(SbFromHTML)
                        writer.FilterOutput() = True
                        ' An error while copying is listed in dtmessage and passed on to the outer
                        ' handler, so no partly copied text is written as the fact.
                        Try
                            While Not xmlReader.EOF
                                writer.WriteNode(xmlReader, False)
                            End While
                        Catch exr As Exception
                            dtmessage.Rows.Add("Text Block of " & nd.Cells(4).Value.ToString() & " could not be converted", "frm_NewTagging1", nd.Cells(4).Value.ToString(), Val(nd.Tag(0)), "Notes To Account")
                            Throw
                        End Try
                        If Not SbFromHTML Is Nothing Then
                            TabNo = TabNo + 10
                            ' The converted markup goes through AssignXmlSpChar and is written
                            ' with no unit or decimals, as a non-numeric fact.
                            sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(id) & CurrYear & """>" & AssignXmlSpChar(SbFromHTML.ToString) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                            dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                            sb.Append(vbCrLf)
                        End If
                        xmlReader = Nothing
                        writer = Nothing
                    Catch excr As Exception
                        ' An error while building the reader or writer, or while copying, lands here,
                        ' which skips the fact and leaves TabNo and dttt untouched for this node.
                        xmlReader = Nothing
                        writer = Nothing
                    End Try
                ElseIf mdl_GlobalVar.mdl_HtmlType = 1 Then
                    Dim xmlReader As WebControlCS.HtmlReader2
                    Dim writer As WebControlCS.HtmlWriter2
                    Try
                        ' The steps are the same as above, using the second reader and writer
                        ' pair.
                        xmlReader = New WebControlCS.HtmlReader2(ItemCurrYr)
                        xmlReader.Read()
                        Dim SbFromHTML As New StringBuilder
                        writer = New WebControlCS.HtmlWriter2(SbFromHTML)
                        writer.FilterOutput() = True
                        Try
                            While Not xmlReader.EOF
                                writer.WriteNode(xmlReader, False)
                            End While
                        Catch exr As Exception
                            dtmessage.Rows.Add("Text Block of " & nd.Cells(4).Value.ToString() & " could not be converted", "frm_NewTagging1", nd.Cells(4).Value.ToString(), Val(nd.Tag(0)), "Notes To Account")
                            Throw
                        End Try
                        If Not SbFromHTML Is Nothing Then
                            TabNo = TabNo + 10
                            sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(id) & CurrYear & """>" & AssignXmlSpChar(SbFromHTML.ToString) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                            dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                            sb.Append(vbCrLf)
                        End If
                        xmlReader = Nothing
                        writer = Nothing
                    Catch excr As Exception
                        xmlReader = Nothing
                        writer = Nothing
                    End Try
                End If
            End If
        Else
            Dim ItemCurrYr As String = NullCheckString(nd.Cells(2).Value).Trim
            Dim ItemPrevYr As String = NullCheckString(nd.Cells(3).Value).Trim
            If (ItemCurrYr <> "" Or nd.Tag(1) = "1") Then
                ' Plain text defaults to "-" when blank on a node whose second tag is "1".
                If (ItemCurrYr = "" And nd.Tag(1) = "1") Then ItemCurrYr = "-"
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & CurrYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                ' The auditor membership number is read through Val and padded to six digits, so
                ' "1234" is written as 001234. Any text after the leading digits is lost.
                If LCase(GetName1(nd).ToLower.Trim) = "MembershipNumberOfAuditor".ToLower Then
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(id) & CurrYear & """>" & Val(AssignXmlSpChar(ItemCurrYr)).ToString("#000000") & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                Else
                    sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(id) & CurrYear & """>" & AssignXmlSpChar(ItemCurrYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                End If
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & CurrYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
            If mdl_GlobalObjects.Obj_frm_GenerateXML.Chk_YrOfOp.Checked Then
                Exit Sub
            End If
            ' The previous-year fact is skipped for the board-meeting date, tested on cell 4
            ' rather than GetName1, so that item only ever has a current-year fact.
            If (ItemPrevYr <> "" And nd.Cells(4).Value.ToString.ToLower <> "DateOfBoardMeetingWhenFinalAccountsWereApproved".ToLower) Then
                If dttt.Select("Name = '" & [NameSpace] & ":" & GetName1(nd) & "' and Year = '" & GetIorD(id) & PrevYear.ToString & "'").Length > 0 Then Exit Sub
                TabNo = TabNo + 10
                sb.Append("<" & [NameSpace] & ":" & GetName1(nd) & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(id) & PrevYear & """>" & AssignXmlSpChar(ItemPrevYr) & "</" & [NameSpace] & ":" & GetName1(nd) & ">")
                dttt.Rows.Add([NameSpace] & ":" & GetName1(nd), GetIorD(id) & PrevYear.ToString, "TAB" & TabNo.ToString)
                sb.Append(vbCrLf)
            End If
        End If
    End Sub
End Module
