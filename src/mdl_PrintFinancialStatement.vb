Imports AdvancedDataGridView

''' <summary>
''' Builds the print table for a financial statement; PrintFinancialStatement stores the dataset and
''' grid in module fields first, and every helper below reads those fields, so none of them works
''' before that call.
''' </summary>
Module mdl_PrintFinancialStatement
    ''' <summary>
    ''' Table 0 holds elements by Id (ActualName, Type, Extra2); tables 1 and 2 are searched by
    ''' LinkId to tell whether a current or previous year value exists, and table 1 also supplies
    ''' LabelName.
    ''' </summary>
    Private mdlds As New DataSet
    Private mdlTrv As New TreeGridView
    ''' <summary>
    ''' Recreated on each print so rows from an earlier run never carry over.
    ''' </summary>
    Private dt As DataTable
    Private TNo As Integer = 0
    Public FinanPrntTyp As Integer = 0  '1 For BalanceSheet, '2 For Profit And Loss

    Public Sub PrintFinancialStatement(ByVal ds As DataSet, ByVal Trv As TreeGridView)
        Createtable()
        mdlds = ds
        mdlTrv = Trv
        ' Only the subtree under the first top-level node is printed, and that node itself gets no
        ' row.
        FillDataTable(mdlTrv.Nodes(0))
        ' DataTable.WriteXml refuses a table without a name, so the name is set first.
        dt.TableName = "Table1"
        Try
            ' A failed write, such as to a read-only folder, is ignored and the report still
            ' opens.
            dt.WriteXml(Application.StartupPath & "\print.xml")
        Catch ex As Exception
        End Try
        obj_frm_Report = New frm_Report
        obj_frm_Report.SendOption(dt, "BalanceSheet", GetLvlOfRounding(), Nothing)
        obj_frm_Report.Show()
    End Sub
    ''' <summary>
    ''' Maps the rounding level to a unit caption; level 3 gives "Lakhs", while 1 and anything
    ''' outside 1 to 6 give an empty caption.
    ''' </summary>
    Private Function GetLvlOfRounding() As String
        Select Case obj_frm_TagNotes.LvlOfRounding
            Case 1
                Return ""
            Case 2
                Return "Thousands"
            Case 3
                Return "Lakhs"
            Case 4
                Return "Millions"
            Case 5
                Return "Crores"
            Case 6
                Return "Billions"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Amounts are strings so "-" can stand for a missing or zero value; TotalOrNot, Bold and Level
    ''' are numeric flags and indent.
    ''' </summary>
    Private Sub Createtable()
        dt = New DataTable
        dt.Columns.Add("Name", Type.GetType("System.String"))
        dt.Columns.Add("SchNo", Type.GetType("System.String"))
        dt.Columns.Add("CurrentYear", Type.GetType("System.String"))
        dt.Columns.Add("PreviousYear", Type.GetType("System.String"))
        dt.Columns.Add("TotalOrNot", Type.GetType("System.Double"))
        dt.Columns.Add("Bold", Type.GetType("System.Double"))
        dt.Columns.Add("Level", Type.GetType("System.Double"))
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Walks the tree depth-first in display order: a leaf adds one amount row, a branch adds a
    ''' bold heading row with empty amounts followed by its own rows, and nodes with no year data
    ''' below them are skipped.
    ''' </summary>
    Private Sub FillDataTable(ByVal node As TreeGridNode)
        ' An exception, such as an Id with no row in table 0, ends only the current call, so that
        ' branch's remaining children are lost while rows already added stay.
        Try
            If CheckIfValid(node) = True Then
                For Each nde As TreeGridNode In node.Nodes
                    If CheckIfValid(node) = True Then
                        If nde.HasChildren = False Then
                            If CheckIfValid(nde) = True Then
                                ' The total-label test fills both TotalOrNot and Bold, so total
                                ' lines print bold; Level is the grid level less one, so 3 becomes
                                ' 2.
                                dt.Rows.Add(SetName(nde), _
                                            GetSchNo(nde), _
                                            GetCurrentYearAmount(nde), _
                                            GetPreviousYearAmount(nde), _
                                            ChkIfTotalLabel(nde), _
                                            ChkIfTotalLabel(nde), _
                                            nde.Level - 1)
                            End If
                        Else
                            If CheckIfValid(nde) = True Then
                                nde.Expand()
                                If Val(nde.Tag(3)) = 1 Then
                                    ' A Tag(3) of 1 puts an empty spacer row at level 1 before the
                                    ' heading.
                                    dt.Rows.Add("", "", "", "", 0, 0, 1)
                                End If
                                dt.Rows.Add(SetName(nde), GetSchNo(nde), "", "", 0, 1, nde.Level - 1)
                            End If
                            ' Called even when the branch was not valid; the recursive call tests
                            ' it again and adds nothing.
                            FillDataTable(nde)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("Some rows could not be added to the statement, so the printout is incomplete." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Balance sheet rows prefer a non-blank LabelName from the first table 1 row with this LinkId
    ''' and fall back to ActualName in table 0; profit and loss rows always use ActualName, and any
    ''' other print type gives Nothing.
    ''' </summary>
    Private Function SetName(ByVal node As TreeGridNode) As String
        If FinanPrntTyp = 1 Then
            If mdlds.Tables(1).Select("LinkId = " & node.Tag(0).ToString).Length > 0 Then
                If NullCheckString(mdlds.Tables(1).Select("LinkId = " & node.Tag(0).ToString)(0)("LabelName")).Trim <> "" Then
                    Return NullCheckString(mdlds.Tables(1).Select("LinkId = " & node.Tag(0).ToString)(0)("LabelName")).Trim
                Else
                    Return NullCheckString(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("ActualName")).Trim
                End If
            Else
                Return NullCheckString(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("ActualName")).Trim
            End If
        ElseIf FinanPrntTyp = 2 Then
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("ActualName")).Trim
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The schedule number comes from Extra2 only when the element's Type is "1"; any other type
    ''' prints no number.
    ''' </summary>
    Private Function GetSchNo(ByVal node As TreeGridNode) As String
        If NullCheckString(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Type")).Trim = "1" Then
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Extra2")).Trim
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Prints "-" when table 1 has no row for this element or when cell 2 parses to 0 with Val,
    ''' which includes text like "abc"; level 1 keeps the cell text, and other levels format it, so
    ''' "1234.5" becomes "1234.50".
    ''' </summary>
    Private Function GetCurrentYearAmount(ByVal node As TreeGridNode) As String
        If mdlds.Tables(1).Select("LinkId = " & node.Tag(0).ToString).Length > 0 Then
            If mdl_GlobalObjects.obj_frm_TagNotes.LvlOfRounding = 1 Then
                Return IIf(Val(NullCheckString(node.Cells(2).Value).Trim) = 0, "-", NullCheckString(node.Cells(2).Value).Trim)
            Else
                Return IIf(Val(NullCheckString(node.Cells(2).Value).Trim) = 0, "-", Val(NullCheckString(node.Cells(2).Value).Trim).ToString("#0.00"))
            End If
        Else
            Return "-"
        End If
    End Function
    ''' <summary>
    ''' Rounds half away from zero by splitting the text at its last dot: at levels 0 and 1, "12.5"
    ''' gives 13 and "-12.5" gives -13; at other levels the value is first scaled by 100, so "0.125"
    ''' becomes "12.5", then 13, then 0.13.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        If mdl_GlobalObjects.obj_frm_TagNotes.LvlOfRounding = 1 Or mdl_GlobalObjects.obj_frm_TagNotes.LvlOfRounding = 0 Then
            If amnt1.Contains(".") = True Then
                If Val(amnt1) >= 0 Then
                    Dim amount As String
                    amount = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(amount) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                Else
                    Dim amount As String
                    amount = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(amount) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))
                    End If
                End If
            Else
                Return Val(amnt1)
            End If
        Else
            amnt1 = Val(amnt1) * 100
            If amnt1.Contains(".") = True Then
                If Val(amnt1) >= 0 Then
                    Dim amount As String
                    amount = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(amount) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                Else
                    Dim amount As String
                    amount = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(amount) >= 0.5 Then
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100
                    Else
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100
                    End If
                End If
            Else
                Return Val(amnt1) / 100
            End If
        End If
    End Function
    ''' <summary>
    ''' Mirrors the current year logic, using table 2 and cell 3.
    ''' </summary>
    Private Function GetPreviousYearAmount(ByVal node As TreeGridNode) As String
        If mdlds.Tables(2).Select("LinkId = " & node.Tag(0).ToString).Length > 0 Then
            If mdl_GlobalObjects.obj_frm_TagNotes.LvlOfRounding = 1 Then
                Return IIf(Val(NullCheckString(node.Cells(3).Value).Trim) = 0, "-", NullCheckString(node.Cells(3).Value).Trim)
            Else
                Return IIf(Val(NullCheckString(node.Cells(3).Value).Trim) = 0, "-", Val(NullCheckString(node.Cells(3).Value).Trim).ToString("#0.00"))
            End If
        Else
            Return "-"
        End If
    End Function

    ''' <summary>
    ''' Total rows are recognised only by a DarkGray first cell; Color equality also compares how
    ''' the colour was made, so the same shade built from ARGB values does not match.
    ''' </summary>
    Private Function ChkIfTotalLabel(ByVal node As TreeGridNode) As Integer
        If node.Cells(0).Style.ForeColor = Color.DarkGray Then
            Return 1
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' A leaf is valid when its Tag(0) id has a row in table 1 or table 2; a branch is valid when
    ''' any leaf below it is, and the branch's own Id is never checked.
    ''' </summary>
    Private Function CheckIfValid(ByVal node As TreeGridNode) As Boolean
        Dim flg As Boolean = False
        If node.HasChildren = False Then
            Dim flg1 As Boolean = mdlds.Tables(1).Select("LinkId = " & node.Tag(0).ToString).Length > 0
            Dim flg2 As Boolean = flg1 Or (mdlds.Tables(2).Select("LinkId = " & node.Tag(0).ToString).Length > 0)
            If flg2 = True Then Return True
            Return False
        End If

        For Each nde As TreeGridNode In node.Nodes
            If nde.HasChildren = False Then
                Dim flg1 As Boolean = (mdlds.Tables(1).Select("LinkId = " & nde.Tag(0).ToString).Length > 0)
                Dim flg2 As Boolean = flg1 Or (mdlds.Tables(2).Select("LinkId = " & nde.Tag(0).ToString).Length > 0)
                If flg2 = True Then Return True
            Else
                flg = CheckIfValid(nde)
                If flg = True Then Return True
            End If
        Next
        Return False
    End Function
End Module
