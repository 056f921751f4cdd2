Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel


Partial Module mdl_MainNew

    ''' <summary>
    ''' Compares the parent's cell 4 (the element name) with BreakupOfEquityCapitalAbstract, trimmed
    ''' and case-insensitive. Any exception, such as a node without a usable parent or a null cell,
    ''' gives False.
    ''' </summary>
    Private Function CheckIfUnderBreakupEquity(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        Try
            If NullCheckString(node.Parent.Cells(4).Value).Trim.ToLower = "BreakupOfEquityCapitalAbstract".ToLower Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order is fixed: I2011, then the previous-year block, then D2011, then the units INR,
    ''' INRPerShare, the extra currencies, Pure and Shares. The context ids are literal text, so
    ''' they read I2011, D2010 and so on whatever dates the form holds. Facts written elsewhere must
    ''' refer to these exact ids.
    ''' </summary>
    Private Sub SetInstantAndDuration(ByRef sb As StringBuilder)

        sb.Append("<xbrli:context id=""I2011"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:entity>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:entity>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:period>")
        sb.Append(vbCrLf)
        Dim dt As New DateTime
        dt = Obj_frm_GenerateXML.dte_CEnd.Value
        ' Val turns each date part into a number so the format strings zero-pad it. For year 2011,
        ' month 3 and day 31, "#0000" and "#00" give 2011-03-31.
        sb.Append("<xbrli:instant>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:instant>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:period>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:context>")
        sb.Append(vbCrLf)
        ' When Chk_YrOfOp is checked, only I2011 and D2011 are written. No previous- or older-year
        ' context then exists for a fact to refer to.
        If Obj_frm_GenerateXML.Chk_YrOfOp.Checked = False Then
            sb.Append("<xbrli:context id=""I2010"">")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:entity>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:entity>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:period>")
            sb.Append(vbCrLf)
            dt = Obj_frm_GenerateXML.dte_PEnd.Value
            sb.Append("<xbrli:instant>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:instant>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:period>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:context>")
            sb.Append(vbCrLf)

            ' The older-year instant takes its date from dte_OEnd, but whether it is written
            ' depends on dte_OStart.Checked. D2009 below uses the same flag, so I2009 and D2009
            ' are written together or not at all.
            If Obj_frm_GenerateXML.dte_OStart.Checked = True Then
                sb.Append("<xbrli:context id=""I2009"">")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:entity>")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:entity>")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:period>")
                sb.Append(vbCrLf)
                dt = Obj_frm_GenerateXML.dte_OEnd.Value
                sb.Append("<xbrli:instant>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:instant>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:period>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:context>")
                sb.Append(vbCrLf)
            End If

            ' D2010 spans dte_PStart to dte_PEnd. Unlike the older-year contexts, it depends only
            ' on Chk_YrOfOp.
            sb.Append("<xbrli:context id=""D2010"">")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:entity>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:entity>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:period>")
            sb.Append(vbCrLf)
            dt = Obj_frm_GenerateXML.dte_PStart.Value
            sb.Append("<xbrli:startDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:startDate>")
            sb.Append(vbCrLf)
            dt = Obj_frm_GenerateXML.dte_PEnd.Value
            sb.Append("<xbrli:endDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:endDate>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:period>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:context>")
            sb.Append(vbCrLf)

            If Obj_frm_GenerateXML.dte_OStart.Checked = True Then
                sb.Append("<xbrli:context id=""D2009"">")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:entity>")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:entity>")
                sb.Append(vbCrLf)
                sb.Append("<xbrli:period>")
                sb.Append(vbCrLf)
                dt = Obj_frm_GenerateXML.dte_OStart.Value
                sb.Append("<xbrli:startDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:startDate>")
                sb.Append(vbCrLf)
                dt = Obj_frm_GenerateXML.dte_OEnd.Value
                sb.Append("<xbrli:endDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:endDate>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:period>")
                sb.Append(vbCrLf)
                sb.Append("</xbrli:context>")
                sb.Append(vbCrLf)
            End If
        End If

        ' D2011, the current duration from dte_CStart to dte_CEnd, is always written, after any
        ' previous-year contexts.
        sb.Append("<xbrli:context id=""D2011"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:entity>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:identifier scheme=""http://www.mca.gov.in/CIN"">" & Obj_frm_GenerateXML.CorporateIdentityNumber & "</xbrli:identifier>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:entity>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:period>")
        sb.Append(vbCrLf)
        dt = Obj_frm_GenerateXML.dte_CStart.Value
        sb.Append("<xbrli:startDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:startDate>")
        sb.Append(vbCrLf)
        dt = Obj_frm_GenerateXML.dte_CEnd.Value
        sb.Append("<xbrli:endDate>" & Val(dt.Year).ToString("#0000") & "-" & Val(dt.Month).ToString("#00") & "-" & Val(dt.Day).ToString("#00") & "</xbrli:endDate>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:period>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:context>")
        sb.Append(vbCrLf)
        ' The INR units are always written, even when extra currencies are listed. INRPerShare
        ' divides the currency by xbrli:shares for per-share amounts.
        sb.Append("<xbrli:unit id=""INR"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:measure>iso4217:INR</xbrli:measure>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unit>")
        sb.Append(vbCrLf)

        sb.Append("<xbrli:unit id=""INRPerShare"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:divide>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:unitNumerator>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:measure>iso4217:INR</xbrli:measure>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unitNumerator>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:unitDenominator>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:measure>xbrli:shares</xbrli:measure>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unitDenominator>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:divide>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unit>")
        sb.Append(vbCrLf)

        'Add Other Currencies As Well.
        For i As Integer = 0 To arrCurrCodes.Count - 1
            ' Codes are upper-cased for both the unit id and the iso4217 measure, so the case of
            ' the list entry never changes the output.
            sb.Append("<xbrli:unit id=""" & arrCurrCodes(i).ToString.ToUpper & """>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:measure>iso4217:" & arrCurrCodes(i).ToString.ToUpper & "</xbrli:measure>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:unit>")
            sb.Append(vbCrLf)

            sb.Append("<xbrli:unit id=""" & arrCurrCodes(i).ToString.ToUpper & "PerShare"">")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:divide>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:unitNumerator>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:measure>iso4217:" & arrCurrCodes(i).ToString.ToUpper & "</xbrli:measure>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:unitNumerator>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:unitDenominator>")
            sb.Append(vbCrLf)
            sb.Append("<xbrli:measure>xbrli:shares</xbrli:measure>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:unitDenominator>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:divide>")
            sb.Append(vbCrLf)
            sb.Append("</xbrli:unit>")
            sb.Append(vbCrLf)

        Next

        ' Pure (for ratios) and Shares close the unit list whatever currencies came before.
        sb.Append("<xbrli:unit id=""Pure"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:measure>xbrli:pure</xbrli:measure>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unit>")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:unit id=""Shares"">")
        sb.Append(vbCrLf)
        sb.Append("<xbrli:measure>xbrli:shares</xbrli:measure>")
        sb.Append(vbCrLf)
        sb.Append("</xbrli:unit>")
        sb.Append(vbCrLf)
    End Sub

    ''' <summary>
    ''' Walks the grid depth-first. A node's children are visited only when CheckIfValid accepts the
    ''' node or its parent's Tag(0) is 1. Each child must pass CheckIfValid or have Tag(1) equal to
    ''' "1". A leaf is written through SetNodeText. A branch is written itself only when it is not a
    ''' tuple, its parent's Id is not 1 and its name lacks "abstract"; it is then recursed into.
    ''' Tuple branches are skipped together with everything beneath them.
    ''' </summary>
    Private Sub SetMain(ByRef sb As StringBuilder, ByVal Node As AdvancedDataGridView.TreeGridNode)

        If Node.Cells(4).Value.ToString.ToLower = "NotesEmployeeBenefits".ToLower Then
        End If

        ' An exception anywhere, including one inside CheckIfValid or SetNodeText, ends this
        ' node's loop and is passed on to the caller. Text already appended to sb stays, and the
        ' remaining siblings are not written.
        Try

            If CheckIfValid(Node) Or Val(Node.Parent.Tag(0)) = 1 Then
                For Each Node1 As AdvancedDataGridView.TreeGridNode In Node.Nodes
                    If (CheckIfValid(Node1) Or Node1.Tag(1) = "1") Then
                        If Node1.HasChildren = False Then
                            SetNodeText(Val(Node1.Tag(0)), Node1, sb, TNo)
                        Else
                            ' The filter matches the child's Id and ItemType 'tuple' in the
                            ' element table. Continue For skips both writing the child and
                            ' recursing into it.
                            If (mdlds.Tables(0).Select("Id=" & Val(Node1.Tag(0)) & " and ItemType='tuple'").Length > 0) Then
                                Continue For
                            ElseIf (Val(Node1.Parent.Tag(0)) <> 1 And Not Node1.Cells(4).Value.ToString.Trim.ToLower.Contains("abstract")) Then
                                SetNodeText(Val(Node1.Tag(0)), Node1, sb, TNo)
                            End If

                            SetMain(sb, Node1)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' GetNodeCount(False) counts only direct children. A leaf returns its bare element name, while
    ''' a node with children gets "Presentation" appended, so Assets becomes AssetsPresentation.
    ''' </summary>
    Private Function GetName(ByVal node As TreeNode) As String
        If node.GetNodeCount(False) = 0 Then
            Return GetActualName(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Name").ToString())
        End If
        Return GetActualName(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Name").ToString()) & "Presentation"
    End Function

    ''' <summary>
    ''' Unlike GetName, this never adds a suffix, whether or not the grid node has children.
    ''' </summary>
    Private Function GetName1(ByVal node As AdvancedDataGridView.TreeGridNode) As String
        Return GetActualName(mdlds.Tables(0).Select("Id = " & node.Tag(0).ToString)(0)("Name").ToString())
    End Function

    Private Function GetActualName(ByVal nme As String) As String
        If nme.Contains("http://") Then
            Return nme.Substring(nme.LastIndexOf("/") + 1)
        End If
        Return nme
    End Function

    ''' <summary>
    ''' Tag(1) is read as a table of label rows. The trimmed LabelName of the first row is used,
    ''' falling back to ToolTipText when there are no rows or the label is blank.
    ''' </summary>
    Private Function GetLinkedLabelName(ByVal node As TreeNode) As String
        If node.Tag(1).Rows.Count > 0 Then
            If NullCheckString(node.Tag(1).Rows(0).item("LabelName")).Trim() = "" Then
                Return node.ToolTipText
            Else
                Return NullCheckString(node.Tag(1).Rows(0).item("LabelName")).Trim()
            End If
        End If
        Return node.ToolTipText
    End Function
    Private Function CheckIfUnderBS(ByVal id As Integer) As String
        Dim strPath As String = mdlds.Tables(0).Select("Id = " & id)(0)("Path")
        ' Takes the text from index 3 up to the next backslash. For a Path of \1\25\40\,
        ' Substring(3) is 25\40\, the backslash sits at offset 2, and the result is 25, the Id
        ' used below. If no backslash follows index 3, the length is -1 and Substring throws;
        ' nothing here catches it.
        strPath = strPath.Substring(3, strPath.Substring(3).IndexOf("\"))
        Dim stridnt As String = mdlds.Tables(0).Select("Id = " & strPath)(0)("Extra3")
        Dim strname As String = mdlds.Tables(0).Select("Id = " & strPath)(0)("Name")
        If stridnt.Contains("B") Or (stridnt = "N" And Not strname.ToLower = "GeneralInformationAboutFinancialStatements".ToLower) Then
            Return "BS"
        ElseIf stridnt.Contains("I") Then
            Return "PL"
        ElseIf strname.ToLower = "GeneralInformationAboutFinancialStatements".ToLower Then
            Return "PL"
        End If
        Return ""
    End Function
End Module
