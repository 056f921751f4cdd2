Imports System
Imports System.Collections
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Math

Partial Module mdl_MainNew

    ''' <summary>
    ''' Writes the grouped tuple rows of the sixth table of mdlds into sb as XBRL elements. It
    ''' writes the rows flagged with the current-year id first, then, unless Chk_YrOfOp is checked,
    ''' the rows flagged with the previous-year id. Each pass walks rows in Id, ParentTupleID,
    ''' GroupId order. When the parent or group changes, it closes the open parent tuple element and
    ''' opens a new one, then writes the row's own fact with unit, decimals and context chosen by
    ''' its data type. Sub-tuple entries that FillTable gathers into the module-level dt_tupId go
    ''' out through FillSubTupples before the fact they precede in order, and are then dropped.
    ''' TabNo is ByRef and advances by 10 per fact, so the caller sees the final counter.
    ''' </summary>
    Private Sub FillTupple(ByRef sb As System.Text.StringBuilder, ByRef TabNo As Integer)
        Dim drow As DataRow
        Dim drow1 As DataRow
        Dim TupId As Integer
        Dim PrevParentTup As Integer
        Dim PrevGroupId As Integer
        Dim PrevNameSpace As String
        Dim PrevName As String
        ' CYId and PYId serve both as the Flag1 filter value that selects a year's rows and as the
        ' suffix of every contextRef written for that year.
        Dim CYId As String
        Dim PYId As String
        ' LastParentTupleId and RemoveIndex together identify the parent tuple element currently
        ' open in sb; both being 0 means no element is open.
        Dim LastParentTupleId As Integer
        Dim RemoveIndex As Integer
        Dim ParentName As String
        Dim curr_Code As String
        Dim i As Integer
        ' Any exception ends the method at once and is passed on to the caller; sb keeps
        ' everything appended before it.
        Try
            TupId = 0
            PrevParentTup = 0
            PrevName = ""
            PrevNameSpace = ""
            CYId = "2011"
            PYId = "2010"
            RemoveIndex = 0
            LastParentTupleId = 0
            PrevGroupId = 0
            ParentName = ""
            curr_Code = ""

            ' Holds pending sub-tuple entries: KeyValue and ItemValue are both passed to
            ' FillSubTupples, and GetOrder of ItemValue decides which fact they are written
            ' before.
            dt_tupId = New DataTable
            dt_tupId.Columns.Add("KeyValue", Type.GetType("System.Double"))
            dt_tupId.Columns.Add("ItemValue", Type.GetType("System.Double"))

            ' Excluding GroupId 0 keeps RemoveIndex non-zero once a parent is open, so the zero
            ' pair tested below means nothing is open. Sorting by Id first fixes the output order
            ' of facts.
            Dim arr_Tup() As DataRow = mdlds.Tables(5).Select("GroupId <> 0 and Flag1 = " & CYId, "Id asc , ParentTupleID asc , GroupId asc")
            For Each drow In arr_Tup

                ' Rows whose parent tuple yields a blank from CheckDt are skipped and change no
                ' tracking state.
                If mdl_GlobalFunctions.NullCheckString(obj_frm_GenerateXML.CheckDt(Val(drow("ParentTupleID")))).Trim = "" Then
                    Continue For
                ElseIf mdl_GlobalFunctions.NullCheckString(drow("SubTupleID")).Trim = "" Then
                    ' An exception here is passed on to the caller, since text already appended
                    ' for the current row may leave sb with an unclosed element.
                    Try

                        ' Only rows whose parent classifies as DefFleType or as "BSPL" are
                        ' written; any other row is passed over without touching the trackers.
                        Dim BsOrPl As String = CheckIfUnderBS(Val(drow("ParentTupleID")))
                        If BsOrPl = DefFleType Or BsOrPl = "BSPL" Then

                            ' TupId is the row's LinkId, the element whose name, namespace, type,
                            ' order and context prefix are looked up below.
                            TupId = Val(drow("LinkId"))
                            PrevName = GetNameById(TupId)
                            PrevNameSpace = GetNameSpace(TupId)
                            PrevGroupId = Val(drow("GroupId"))
                            PrevParentTup = Val(drow("ParentTupleID"))
                            ParentName = GetNameById(PrevParentTup)
                            ' Only children of DetailsOfSubsidiaries take their unit from the
                            ' group, so each subsidiary group can carry its own currency code;
                            ' every other fact is tagged "INR".
                            If ParentName.ToLower = "DetailsOfSubsidiaries".ToLower Then
                                curr_Code = GetCurrCode(PrevGroupId)
                            Else
                                curr_Code = "INR"
                            End If

                            ' Runs before the open/close decision, so in the same-group and
                            ' first-parent branches the entries loaded here take part in the flush
                            ' that follows.
                            If CheckIfSubTupleExists(Val(drow("Id"))) = True Then

                                FillTable(Val(drow("Id")))

                            End If

                            ' Same parent and same group as the open element: the fact joins that
                            ' tuple instance, so no tags are written and only due sub-tuples are
                            ' flushed.
                            If LastParentTupleId = PrevParentTup And PrevGroupId = RemoveIndex Then

                                If dt_tupId.Rows.Count > 0 Then
                                    ' arr_DelId collects the entries written in this flush so they
                                    ' can be removed once the scan ends.
                                    arr_DelId = New ArrayList
                                    ' Entries are scanned in ascending ItemValue order. Any entry
                                    ' whose GetOrder exceeds the current fact's order stays
                                    ' pending for a later fact. Example: with the fact at order 5
                                    ' and entries at orders 3 and 7, only the order-3 entry is
                                    ' written now.
                                    For Each drow1 In dt_tupId.Select("", "ItemValue asc")


                                        If GetOrder(TupId) < GetOrder(drow1(1)) Then
                                            Continue For
                                        Else
                                            FillSubTupples(drow1(0), drow1(1), CYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow1)
                                        End If
                                    Next
                                    ' Removing the written entries means no later fact writes them
                                    ' a second time.
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next
                                End If

                            ElseIf LastParentTupleId = 0 And RemoveIndex = 0 Then
                                ' Nothing is open yet, so this opens the row's parent element. It
                                ' records parent and group so that following rows of the same
                                ' group stay inside it.
                                sb.Append("<" & GetNameSpace(PrevParentTup) & ":" & GetNameById(PrevParentTup) & ">")
                                sb.Append(vbNewLine)
                                LastParentTupleId = PrevParentTup
                                RemoveIndex = PrevGroupId

                                ' This is the same order-based flush as the same-group case, now
                                ' inside the freshly opened element.
                                If dt_tupId.Rows.Count > 0 Then
                                    arr_DelId = New ArrayList
                                    For Each drow1 In dt_tupId.Select("", "ItemValue asc")
                                        If GetOrder(TupId) < GetOrder(drow1(1)) Then
                                            Continue For

                                        Else
                                            FillSubTupples(drow1(0), drow1(1), CYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow1)
                                        End If
                                    Next
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next

                                End If


                            Else
                                ' A new parent or group replaces dt_tupId with an empty table and
                                ' refills it for this row's Id only. Entries still pending from
                                ' the previous group are therefore discarded, not written.
                                dt_tupId = New DataTable
                                dt_tupId.Columns.Add("KeyValue", Type.GetType("System.Double"))
                                dt_tupId.Columns.Add("ItemValue", Type.GetType("System.Double"))

                                If CheckIfSubTupleExists(Val(drow("Id"))) = True Then

                                    FillTable(Val(drow("Id")))

                                End If

                                ' The previous element closes before the new one opens, so parent
                                ' tuples never nest. This also happens when only GroupId changes
                                ' under the same parent, which starts a fresh instance of that
                                ' tuple.
                                sb.Append("</" & GetNameSpace(LastParentTupleId) & ":" & GetNameById(LastParentTupleId) & ">")
                                sb.Append(vbNewLine)
                                sb.Append("<" & GetNameSpace(PrevParentTup) & ":" & GetNameById(PrevParentTup) & ">")
                                sb.Append(vbNewLine)
                                LastParentTupleId = PrevParentTup
                                RemoveIndex = PrevGroupId

                                If dt_tupId.Rows.Count > 0 Then
                                    arr_DelId = New ArrayList
                                    For Each drow1 In dt_tupId.Select("", "ItemValue asc")
                                        If GetOrder(TupId) < GetOrder(drow1(1)) Then
                                            Continue For

                                        Else
                                            FillSubTupples(drow1(0), drow1(1), CYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow1)
                                        End If
                                    Next
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next
                                End If

                            End If

                            ' TabNo is incremented before the fact is written, so with TabNo at
                            ' 100 on entry the first fact gets id "TAB110". Sub-tuples flushed
                            ' above see the value from before this increment.
                            TabNo = TabNo + 10

                            ' Type tests run in order and the first match wins; the type is
                            ' trimmed and lowercased, so "Monetary" also matches here.
                            If GetDataTypeById(TupId).Trim.ToLower = "monetary".ToLower Then

                                ' Monetary facts carry mdl_Precision as decimals and the currency
                                ' chosen above as unit. Their context id is the result of GetIorD
                                ' followed by the year id.
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_Precision.ToString & """ contextRef=""" & GetIorD(TupId) & CYId.ToString() & """ unitRef=""" & curr_Code & """>")
                                ' Val turns blank Data into 0. The value is then rounded by
                                ' GetRoundOff and scaled by ten to the absolute value of
                                ' mdl_Decimal, so the sign of mdl_Decimal has no effect. Example:
                                ' a rounded 12.5 with mdl_Decimal of -2 or 2 is written as 1250.
                                sb.Append((GetRoundOff(Val(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim).ToString) * (10 ^ (Abs(mdl_Decimal)))).ToString())
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)

                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "num:perShare".ToLower Then

                                ' The per-share unit is the currency code with "PerShare"
                                ' appended, for example "INRPerShare". The stored text is written
                                ' escaped by AssignXmlSpChar and is not rescaled.
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & CYId & """ unitRef=""" & curr_Code & "PerShare" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "shares".ToLower Then
                                ' When mdl_ShareType is 1, share counts get decimals "INF"; any
                                ' other value gives decimals "0".
                                If mdl_ShareType = 1 Then

                                    sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & CYId & """ unitRef=""" & "Shares" & """>")
                                    sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                    sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                Else
                                    sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "0" & """ contextRef=""" & GetIorD(TupId) & CYId & """ unitRef=""" & "Shares" & """>")
                                    sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                    sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                End If
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "decimal".ToLower Then
                                ' Decimal-typed facts use the "Pure" unit with decimals "0", while
                                ' the percent and pure types below use "Pure" with "INF".
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "0" & """ contextRef=""" & GetIorD(TupId) & CYId & """ unitRef=""" & "Pure" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "num:percent".ToLower Or GetDataTypeById(TupId).Trim.ToLower = "pure".ToLower Then
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & CYId & """ unitRef=""" & "Pure" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)

                            ElseIf mdl_GlobalFunctions.NullCheckString(GetDataTypeById(TupId)).Trim.ToLower = "date".ToLower Then

                                ' The stored number is converted by NumberToDate and written
                                ' zero-padded, so year 2011, month 4, day 1 becomes 2011-04-01,
                                ' with no unit or decimals.
                                Dim dtDate As Date = WebControlCS.UtilHelper.NumberToDate(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & CYId & """>")
                                sb.Append(Val(dtDate.Year()).ToString("#0000"))
                                sb.Append("-")
                                sb.Append(Val(dtDate.Month()).ToString("#00"))
                                sb.Append("-")
                                sb.Append(Val(dtDate.Day()).ToString("#00"))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)

                            ElseIf PrevName.ToLower.Trim = "MembershipNumberOfAuditor".ToLower Then
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & CYId & """>")
                                ' This is reached only when no typed branch matched. Val parses
                                ' the text and the result is padded to six digits, so "1234" is
                                ' written as "001234". Val stops at the first non-numeric
                                ' character.
                                sb.Append(Val(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim)).ToString("#000000"))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            Else
                                ' All remaining types are written as escaped text with only id and
                                ' context, without unit or decimals.
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & CYId & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            End If

                        End If
                    Catch ex As Exception
                        Throw
                    End Try
                End If
            Next

            ' This closes the last parent element the loop left open and zeroes both trackers, so
            ' the previous-year pass starts in its nothing-open branch.
            If LastParentTupleId <> 0 And RemoveIndex <> 0 Then
                sb.Append("</" & GetNameSpace(LastParentTupleId) & ":" & GetNameById(LastParentTupleId) & ">")
                sb.Append(vbNewLine)
                LastParentTupleId = 0
                RemoveIndex = 0
            End If

            ' With Chk_YrOfOp checked, only current-year facts are written and the method returns
            ' here.
            If obj_frm_GenerateXML.Chk_YrOfOp.Checked = True Then
                Exit Sub
            End If

            ' This pass repeats the current-year logic with PYId as filter and context suffix.
            ' dt_tupId carries over unchanged from the end of the first pass, and TabNo keeps
            ' counting from where that pass stopped.
            Dim arr_Tup1() As DataRow = mdlds.Tables(5).Select("GroupId <> 0 and Flag1 = " & PYId, "Id asc , ParentTupleID asc , GroupId asc")
            ' In this pass drow1 holds the table row and drow holds the pending sub-tuple entries,
            ' the reverse of the first pass.
            For Each drow1 In arr_Tup1

                If mdl_GlobalFunctions.NullCheckString(obj_frm_GenerateXML.CheckDt(Val(drow1("ParentTupleID")))).Trim = "" Then
                    Continue For
                ElseIf mdl_GlobalFunctions.NullCheckString(drow1("SubTupleID")).Trim = "" Then
                    Try

                        Dim BsOrPl1 As String = CheckIfUnderBS(Val(drow1("ParentTupleID")))
                        If BsOrPl1 = DefFleType Or BsOrPl1 = "BSPL" Then

                            ' Every per-row lookup here reads from drow1, matching the first pass
                            ' field for field.
                            TupId = Val(drow1("LinkId"))
                            PrevName = GetNameById(TupId)
                            PrevNameSpace = GetNameSpace(TupId)
                            PrevGroupId = Val(drow1("GroupId"))
                            PrevParentTup = Val(drow1("ParentTupleID"))
                            ParentName = GetNameById(PrevParentTup)
                            If ParentName.ToLower = "DetailsOfSubsidiaries".ToLower Then
                                curr_Code = GetCurrCode(PrevGroupId)
                            Else
                                curr_Code = "INR"
                            End If

                            ' As in the first pass, entries load before the branch decision so the
                            ' same-group and first-parent flushes can include them.
                            If CheckIfSubTupleExists(Val(drow1("Id"))) = True Then

                                FillTable(Val(drow1("Id")))

                            End If

                            ' If the previous-year rows continue the open parent and group, the
                            ' facts stay in that element without new tags.
                            If LastParentTupleId = PrevParentTup And PrevGroupId = RemoveIndex Then

                                If dt_tupId.Rows.Count > 0 Then
                                    arr_DelId = New ArrayList
                                    For Each drow In dt_tupId.Select("", "ItemValue asc")
                                        If GetOrder(TupId) < GetOrder(drow(1)) Then
                                            Continue For
                                        Else
                                            FillSubTupples(drow(0), drow(1), PYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow)
                                        End If
                                    Next
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next
                                End If

                            ElseIf LastParentTupleId = 0 And RemoveIndex = 0 Then

                                ' After the close at the end of the first pass, the first
                                ' qualifying row of this pass always arrives here and opens its
                                ' parent.
                                sb.Append("<" & GetNameSpace(PrevParentTup) & ":" & GetNameById(PrevParentTup) & ">")
                                sb.Append(vbNewLine)
                                LastParentTupleId = PrevParentTup
                                RemoveIndex = PrevGroupId

                                ' Entries left over from the first pass are flushed here too, when
                                ' their order does not exceed this fact's order, and they are
                                ' written with the PYId context.
                                If dt_tupId.Rows.Count > 0 Then
                                    arr_DelId = New ArrayList
                                    For Each drow In dt_tupId.Select("", "ItemValue asc")
                                        If GetOrder(TupId) < GetOrder(drow(1)) Then
                                            Continue For

                                        Else
                                            FillSubTupples(drow(0), drow(1), PYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow)
                                        End If
                                    Next
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next

                                End If


                            Else

                                ' A group change discards pending entries and reloads them for
                                ' this row's Id alone, as in the first pass.
                                dt_tupId = New DataTable
                                dt_tupId.Columns.Add("KeyValue", Type.GetType("System.Double"))
                                dt_tupId.Columns.Add("ItemValue", Type.GetType("System.Double"))

                                If CheckIfSubTupleExists(Val(drow1("Id"))) = True Then

                                    FillTable(Val(drow1("Id")))

                                End If

                                ' The old parent closes before the new one opens, even when only
                                ' GroupId differs under the same parent.
                                sb.Append("</" & GetNameSpace(LastParentTupleId) & ":" & GetNameById(LastParentTupleId) & ">")
                                sb.Append(vbNewLine)

                                sb.Append("<" & GetNameSpace(PrevParentTup) & ":" & GetNameById(PrevParentTup) & ">")
                                sb.Append(vbNewLine)
                                LastParentTupleId = PrevParentTup
                                RemoveIndex = PrevGroupId

                                If dt_tupId.Rows.Count > 0 Then
                                    arr_DelId = New ArrayList
                                    For Each drow In dt_tupId.Select("", "ItemValue asc")
                                        If GetOrder(TupId) < GetOrder(drow(1)) Then
                                            Continue For

                                        Else
                                            FillSubTupples(drow(0), drow(1), PYId, sb, TabNo, curr_Code)
                                            arr_DelId.Add(drow)
                                        End If
                                    Next
                                    For i = 0 To arr_DelId.Count - 1
                                        dt_tupId.Rows.Remove(arr_DelId(i))
                                    Next
                                End If

                            End If

                            ' The counter continues past the current-year ids, so previous-year
                            ' facts never reuse a TAB id from this call.
                            TabNo = TabNo + 10

                            If GetDataTypeById(TupId).Trim.ToLower = "monetary".ToLower Then

                                ' The previous-year monetary fact uses the same precision and
                                ' currency rules, with PYId ending the context id.
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & mdl_Precision.ToString & """ contextRef=""" & GetIorD(TupId) & PYId.ToString() & """ unitRef=""" & curr_Code & """>")
                                ' Scaling is the same as in the current year: the rounded value is
                                ' multiplied by ten to the absolute value of mdl_Decimal.
                                sb.Append((GetRoundOff(Val(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim).ToString) * (10 ^ (Abs(mdl_Decimal)))).ToString())
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "num:perShare".ToLower Then

                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & PYId & """ unitRef=""" & curr_Code & "PerShare" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "shares".ToLower Then
                                ' The share decimals rule matches the current year: "INF" when
                                ' mdl_ShareType is 1, otherwise "0".
                                If mdl_ShareType = 1 Then

                                    sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & PYId & """ unitRef=""" & "Shares" & """>")
                                    sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                    sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                Else
                                    sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "0" & """ contextRef=""" & GetIorD(TupId) & PYId & """ unitRef=""" & "Shares" & """>")
                                    sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                    sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                End If
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "decimal".ToLower Then
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "0" & """ contextRef=""" & GetIorD(TupId) & PYId & """ unitRef=""" & "Pure" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf GetDataTypeById(TupId).Trim.ToLower = "num:percent".ToLower Or GetDataTypeById(TupId).Trim.ToLower = "pure".ToLower Then
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ decimals=""" & "INF" & """ contextRef=""" & GetIorD(TupId) & PYId & """ unitRef=""" & "Pure" & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            ElseIf mdl_GlobalFunctions.NullCheckString(GetDataTypeById(TupId)).Trim.ToLower = "date".ToLower Then

                                ' The date is written in the same zero-padded year-month-day form.
                                Dim dtDate As Date = WebControlCS.UtilHelper.NumberToDate(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & PYId & """>")
                                sb.Append(Val(dtDate.Year()).ToString("#0000"))
                                sb.Append("-")
                                sb.Append(Val(dtDate.Month()).ToString("#00"))
                                sb.Append("-")
                                sb.Append(Val(dtDate.Day()).ToString("#00"))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)

                            ElseIf PrevName.ToLower.Trim = "MembershipNumberOfAuditor".ToLower Then
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & PYId & """>")
                                ' The six-digit padding applies here as well, so "1234" becomes
                                ' "001234".
                                sb.Append(Val(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim)).ToString("#000000"))

                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            Else
                                sb.Append("<" & PrevNameSpace & ":" & PrevName & " id=""TAB" & TabNo.ToString & """ contextRef=""" & GetIorD(TupId) & PYId & """>")
                                sb.Append(AssignXmlSpChar(mdl_GlobalFunctions.NullCheckString(drow1("Data")).Trim))
                                sb.Append("</" & PrevNameSpace & ":" & PrevName & ">")
                                sb.Append(vbNewLine)
                            End If

                        End If
                    Catch ex As Exception
                        Throw
                    End Try

                End If
            Next

            ' This closes the element still open after the previous-year loop and resets the
            ' trackers, leaving every opened parent tag matched.
            If LastParentTupleId <> 0 And RemoveIndex <> 0 Then
                sb.Append("</" & GetNameSpace(LastParentTupleId) & ":" & GetNameById(LastParentTupleId) & ">")
                sb.Append(vbNewLine)
                LastParentTupleId = 0
                RemoveIndex = 0
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Module
