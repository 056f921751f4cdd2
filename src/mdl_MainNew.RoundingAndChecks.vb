Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms
Imports ICSharpCode
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel.XlChartType
Imports SearchOption = System.IO.SearchOption
Imports AxWMPLib
Imports WMPLib
Imports SgmlReaderDll
Imports word = Microsoft.Office.Interop.Word

Partial Module mdl_MainNew
    ''' <summary>
    ''' mdl_Decimal picks the mode: 0 or 1 rounds to whole units, and any other value scales by 100,
    ''' rounds, then divides back. Only the text after the last dot is tested, so '12.5' gives 13
    ''' and '-2.7' gives Val('-2') - 1 = -3. A string with no dot returns its Val, which is 0 for
    ''' empty or non-numeric text.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        Dim strDeci As String
        Dim strDeci1 As String
        If mdl_GlobalVar.mdl_Decimal = 1 Or mdl_GlobalVar.mdl_Decimal = 0 Then
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    strDeci = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(strDeci) >= 0.5 Then
                        Return CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1)
                    Else
                        Return CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))))
                    End If
                Else
                    strDeci = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(strDeci) >= 0.5 Then
                        Return CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1)
                    Else
                        Return CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))))
                    End If
                End If
            Else
                Return CDbl(Val(amnt1))
            End If
        Else
            ' The Double product goes back into the string so that the same dot test can run:
            ' '0.125' becomes '12.5', rounds to 13, and returns 0.13.
            amnt1 = Val(amnt1) * 100
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    strDeci = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(strDeci) >= 0.5 Then
                        Return (CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100)
                    Else
                        Return (CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))) / 100)
                    End If
                Else
                    strDeci1 = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(strDeci1) >= 0.5 Then
                        Return (CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100)
                    Else
                        Return (CDbl(Val(amnt1.Substring(0, amnt1.LastIndexOf(".")))) / 100)
                    End If
                End If
            Else
                Return (CDbl(Val(amnt1)) / 100)
            End If
        End If
    End Function
    ''' <summary>
    ''' Any periodtype other than instant or duration gives an empty string. If no row has the Id,
    ''' indexing the empty Select result throws, and nothing here catches it.
    ''' </summary>
    Private Function GetIorD(ByVal id As Integer) As String
        If NullCheckString(mdlds.Tables(0).Select("Id = " & id.ToString)(0).Item("periodtype")).Trim.ToLower = "instant" Then
            Return "I"
        ElseIf NullCheckString(mdlds.Tables(0).Select("Id = " & id.ToString)(0).Item("periodtype")).Trim.ToLower = "duration" Then
            Return "D"
        Else
            Return ""
        End If
    End Function
    Private Function IsOpeningBal(ByVal nd As AdvancedDataGridView.TreeGridNode) As Boolean
        ' Only the brought-forward phrase must match the whole trimmed label. The other phrases
        ' may appear anywhere in the lower-cased first cell.
        If nd.Cells(0).Value.ToString.ToLower.Contains("beginning balance") Or nd.Cells(0).Value.ToString.ToLower.Contains("opening balance") Or nd.Cells(0).Value.ToString.ToLower.Contains("beginning of period") Or nd.Cells(0).Value.ToString.ToLower.Trim = "Profit (Loss) Brought Forward".ToLower Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Applies the IsOpeningBal rules to plain text instead of a grid row.
    ''' </summary>
    Private Function IsOpeningBalStr(ByVal ss As String) As Boolean
        If ss.ToLower.Contains("beginning balance") Or ss.ToLower.Contains("opening balance") Or ss.ToLower.Contains("beginning of period") Or ss.ToLower.Trim = "Profit (Loss) Brought Forward".ToLower Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function IsEndingBal(ByVal nd As AdvancedDataGridView.TreeGridNode) As Boolean
        ' The match is by substring only, so a label such as 'Balance at end of period' counts.
        If nd.Cells(0).Value.ToString.ToLower.Contains("ending balance") Or nd.Cells(0).Value.ToString.ToLower.Contains("end of period") Or nd.Cells(0).Value.ToString.ToLower.Contains("closing balance") Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function IsTotalLabel(ByVal nd As AdvancedDataGridView.TreeGridNode) As Boolean
        ' A row is a total when its cell 5 value plus 'abstract' equals its parent's cell 5,
        ' ignoring case and outer spaces. For example, 'Revenue' under 'RevenueAbstract' counts.
        If nd.Cells(5).Value.ToString.ToLower.Trim & "abstract" = nd.Parent.Cells(5).Value.ToString.ToLower.Trim Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Function GetNameSpace(ByVal id As Integer) As String
        Try
            ' Any failure, including no matching row, gives an empty string.
            Return NullCheckString(mdlds.Tables(0).Select("Id = " & id.ToString)(0).Item("namespace")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Function CheckIfUnderReserveSurplus(ByVal id As Integer) As Boolean
        Try
            ' With schresId 40 and id 57, a row whose Path is '\1\40\52\57' matches, because it
            ' starts with \1\40\ and ends with \57. Errors give False.
            If mdlds.Tables(0).Select("Path like '\1\" & schresId.ToString & "\%' and path like '%\" & id.ToString & "'").Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function CheckIfUnderChangesReserveSurplus(ByVal nd As AdvancedDataGridView.TreeGridNode) As Boolean
        'CODE FOR STATEMENT OF CHANGES IN RESERVE SURPLUS.
        Try
            ' Also requires the matching row to be a duration element and some row to be named
            ' cell 4 plus 'Abstract'. And evaluates both Select calls every time.
            If mdlds.Tables(0).Select("Path like '\1\" & schresId.ToString & "\%' and path like '%\" & Val(nd.Tag(0)).ToString & "' And PeriodType = 'duration'").Length > 0 And mdlds.Tables(0).Select("Name = '" + nd.Cells(4).Value.ToString + "Abstract'").Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
