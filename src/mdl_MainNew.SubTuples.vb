Imports System.Data.OleDb
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO.Path
Imports WebControlCS


Partial Module mdl_MainNew

    Private Sub FillSubTupples(ByVal SubTupleId As Integer, ByVal ParentTupleId As Integer, ByVal Yr As String, _
    ByRef sb As StringBuilder, ByRef TabNo As Integer, ByVal CurrncyCode As String)
        ' The passed currency is always replaced, so every monetary and per-share unitRef is built
        ' from "INR".
        CurrncyCode = "INR"
        Dim OldParentTupAdd As Integer = 0
        Dim LinkId, GroupId, ParentTupleId1 As Integer
        Dim ElementName, [NameSpace] As String
        Dim preGroupId As Integer = 0
        ElementName = "" : [NameSpace] = ""
        LinkId = 0 : ParentTupleId1 = 0 : GroupId = 0
        Dim dt As DataTable = mdlds.Tables(5)
        ' Sorting by parent tuple and then group keeps rows of one tuple instance next to each
        ' other, which the open and close logic below relies on; Yr goes into the filter unquoted.
        Dim drr() As DataRow = dt.Select("ParentTupleId = " & ParentTupleId & " and SubTupleID = " & SubTupleId & " and Flag1 = " & Yr, "ParentTupleID asc , GroupId asc")
        Dim dr As DataRow
        For Each dr In drr
            LinkId = Val(dr("LinkId"))
            ElementName = GetNameById(LinkId)
            [NameSpace] = GetNameSpace(LinkId)
            GroupId = Val(dr("GroupId")) : ParentTupleId1 = Val(dr("ParentTupleID"))
            ' preGroupId holds the open parent tuple id and OldParentTupAdd its group id; a row
            ' matching both stays inside the open tuple. For rows (parent 5, group 1), (5, 1), (5,
            ' 2) the output is: open 5, two facts, close 5, open 5, one fact, then the final close
            ' after the loop.
            If preGroupId = ParentTupleId1 And OldParentTupAdd = GroupId Then
            Else
                If preGroupId = 0 And OldParentTupAdd = 0 Then
                    sb.Append("<" & GetNameSpace(ParentTupleId1) & ":" & GetNameById(ParentTupleId1) & ">") : sb.Append(vbCrLf)
                    preGroupId = ParentTupleId1
                    OldParentTupAdd = GroupId

                Else
                    sb.Append("</" & GetNameSpace(preGroupId) & ":" & GetNameById(preGroupId) & ">") : sb.Append(vbCrLf)
                    sb.Append("<" & GetNameSpace(ParentTupleId1) & ":" & GetNameById(ParentTupleId1) & ">") : sb.Append(vbCrLf)
                    preGroupId = ParentTupleId1
                    OldParentTupAdd = GroupId
                End If

            End If

            ' TabNo is ByRef and grows by 10 per fact, so ids keep counting across calls: a TabNo
            ' of 20 gives the first fact here the id TAB30.
            TabNo += 10
            If GetDataTypeById(LinkId).Trim().ToLower() = "monetary".ToLower() Then
                ' The rounded value is scaled by 10 to the absolute mdl_Decimal. A rounded 12.5
                ' with mdl_Decimal of 3 or -3 becomes 12500.
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & mdl_Precision.ToString() & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr.ToString() & Chr(34) & " unitRef=" & Chr(34) & CurrncyCode & Chr(34) & ">" & (GetRoundOff(Val(NullCheckString(dr("Data")).Trim()).ToString()) * (10 ^ Math.Abs(mdl_Decimal))).ToString() & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)
            ElseIf GetDataTypeById(LinkId).Trim().ToLower() = "num:perShare".ToLower() Then
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & "INF" & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & " unitRef=" & Chr(34) & CurrncyCode & "PerShare" & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)

            ElseIf GetDataTypeById(LinkId).Trim().ToLower() = "shares".ToLower() Then
                ' A share type of 1 writes decimals "INF"; any other value writes "0".
                If mdl_ShareType = 1 Then
                    sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & "INF" & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & " unitRef=" & Chr(34) & "Shares" & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">")
                Else
                    sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & "0" & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & " unitRef=" & Chr(34) & "Shares" & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">")
                End If
                sb.Append(vbCrLf)

            ElseIf GetDataTypeById(LinkId).Trim().ToLower() = "decimal".ToLower() Then
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & "0" & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & " unitRef=" & Chr(34) & "Pure" & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)
            ElseIf GetDataTypeById(LinkId).Trim().ToLower() = "num:percent".ToLower() Or GetDataTypeById(LinkId).Trim().ToLower() = "pure".ToLower() Then
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " decimals=" & Chr(34) & "INF" & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & " unitRef=" & Chr(34) & "Pure" & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)
            ElseIf NullCheckString(GetDataTypeById(LinkId)).Trim().ToLower() = "date".ToLower() Then
                Dim dtConvert As DateTime = UtilHelper.NumberToDate(AssignXmlSpChar(NullCheckString(dr("Data")).Trim()))
                ' Dates are written as yyyy-MM-dd with no unit or decimals.
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & ">" & Val(dtConvert.Year).ToString("#0000") & "-" & Val(dtConvert.Month).ToString("#00") & "-" & Val(dtConvert.Day).ToString("#00") & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)
            Else
                ' Any other type is written as escaped text with only a context.
                sb.Append("<" & [NameSpace] & ":" & ElementName & " id=" & Chr(34) & "TAB" & TabNo.ToString() & Chr(34) & " contextRef=" & Chr(34) & GetIorD(LinkId) & Yr & Chr(34) & ">" & AssignXmlSpChar(NullCheckString(dr("Data")).Trim()) & "</" & [NameSpace] & ":" & ElementName & ">") : sb.Append(vbCrLf)
            End If
        Next
        ' Nothing compares as 0 for an Integer, so the last tuple is closed only if a row with a
        ' nonzero parent id opened one.
        If preGroupId <> Nothing Then
            sb.Append("</" & GetNameSpace(preGroupId) & ":" & GetNameById(preGroupId) & ">") : sb.Append(vbCrLf)
        End If


    End Sub
    Private Function GetOrder(ByVal Id As Integer) As Double
        Try
            ' Takes TagOrder from the first matching row. A missing row or table throws, and the
            ' Catch turns that into 0.
            GetOrder = Val(NullCheckString(mdlds.Tables("MasterTreeCalNew").Select("Id = " & Id.ToString())(0)("TagOrder")))
        Catch ex As Exception
            GetOrder = 0
        End Try
    End Function
    Private Function CheckIfSubTupleExists(ByVal id As Integer) As Boolean
        Try
            ' True when any notes row refers to this sub-tuple; a lookup error yields False.
            If mdlds.Tables("NotesToAccount").Select("SubTupleID = " & id.ToString()).Length > 0 Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Records the parents of a sub-tuple in dt_tupId in the order Select returns the rows. Only a
    ''' parent equal to the last one added is skipped, so parents 4, 4, 7, 4 produce rows 4, 7, 4.
    ''' </summary>
    Private Sub FillTable(ByVal SubTupId As Integer)
        Dim OldParentTupAdd As Integer = 0
        Dim drr() As DataRow = mdlds.Tables("NotesToAccount").Select("SubTupleID = " & SubTupId)
        Dim dr As DataRow
        For Each dr In drr
            ' A parent id of 0 leaves OldParentTupAdd at 0, so the next row is treated as the
            ' first again and added.
            If OldParentTupAdd = 0 Then
                dt_tupId.Rows.Add(SubTupId, Val(NullCheckString(dr("ParentTupleID"))))
                OldParentTupAdd = Val(NullCheckString(dr("ParentTupleID")))
            Else
                If OldParentTupAdd <> Val(NullCheckString(dr("ParentTupleID"))) Then
                    dt_tupId.Rows.Add(SubTupId, Val(NullCheckString(dr("ParentTupleID"))))
                    OldParentTupAdd = Val(NullCheckString(dr("ParentTupleID")))
                End If
            End If
        Next
    End Sub

End Module
