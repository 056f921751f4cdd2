Imports AdvancedDataGridView
Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets both value columns, cells 2 and 3, to black regular 8-point text, undoing
    ''' SetModifiedFont on either of them.
    ''' </summary>
    Public Sub SetRegularFont(ByVal node As TreeGridNode)
        node.Cells(2).Style.ForeColor = Color.Black
        node.Cells(2).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)

        node.Cells(3).Style.ForeColor = Color.Black
        node.Cells(3).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Same reset as SetRegularFont but for the single column i, so one edited column can be
    ''' cleared without touching the other.
    ''' </summary>
    Public Sub SetRegularFontSpecific(ByVal node As TreeGridNode, ByVal i As Integer)
        node.Cells(i).Style.ForeColor = Color.Black
        node.Cells(i).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Marks column i as edited with blue underlined text. Each call builds a new Font rather than
    ''' sharing one.
    ''' </summary>
    Public Sub SetModifiedFont(ByVal node As TreeGridNode, ByVal i As Integer)
        node.Cells(i).Style.ForeColor = Color.Blue
        node.Cells(i).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Underline)
    End Sub

    ''' <summary>
    ''' Depth-first search of the subtree below node: leaves are tested with CheckIfHasSchedule,
    ''' group nodes are searched recursively, and the first hit ends the whole search. The node
    ''' itself is never tested, and a node with no children gives False.
    ''' </summary>
    Private Function CheckIfContainAnySchedule(ByVal node As TreeGridNode) As Boolean
        For Each nd As TreeGridNode In (node.Nodes)
            If nd.HasChildren = False Then
                If CheckIfHasSchedule(nd) = True Then
                    Return True
                End If
            Else
                If CheckIfContainAnySchedule(nd) = True Then
                    Return True
                End If

            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Maps a schedule or abstract element name to the element it belongs under, ignoring case, and
    ''' returns it lowercased; for example "ScheduleInvestments" gives "investmentsnet". Unlisted
    ''' names give an empty string, which CheckIfCanHaveParent treats as no match.
    ''' </summary>
    Private Function ParentAvailable(ByVal Name As String) As String
        Select Case Name.ToLower
            Case "PaidupShareCapitalAbstract".ToLower : Return "PaidupShareCapital".ToLower
            Case "ScheduleReservesAndSurplus".ToLower : Return "ReservesSurplus".ToLower
            Case "ScheduleSecuredLoans".ToLower : Return "SecuredLoans".ToLower
            Case "ScheduleUnSecuredLoans".ToLower : Return "UnSecuredLoans".ToLower
            Case "ScheduleFixedAssets".ToLower : Return "FixedAssetsAbstract".ToLower
            Case "ScheduleInvestments".ToLower : Return "InvestmentsNet".ToLower
            Case "ScheduleSundryDebtors".ToLower : Return "SundryDebtors".ToLower
            Case "ScheduleCashAndBankBalances".ToLower : Return "CashBankBalance".ToLower
            Case "ScheduleInventories".ToLower : Return "Inventories".ToLower
            Case "ScheduleOtherCurrentAssets".ToLower : Return "OtherCurrentAssets".ToLower
            Case "ScheduleLoansAndAdvances".ToLower : Return "LoansAdvances".ToLower
            Case "ScheduleCurrentLiabilities".ToLower : Return "CurrentLiabilities".ToLower
            Case "ScheduleProvisions".ToLower : Return "Provisions".ToLower
            Case "ScheduleMiscellaneousExpenditureNotWrittenOff".ToLower : Return "MiscellaneousExpenditureNotWrittenoff".ToLower
            Case "DeferredTaxAssetAbstract".ToLower : Return "NetDeferredTaxAsset".ToLower
            Case "DeferredTaxLiabilityAbstract".ToLower : Return "NetDeferredTaxLiability".ToLower
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Reads Name from the Tables(0) row with this Id. It assumes such a row exists, since indexing
    ''' an empty Select result throws.
    ''' </summary>
    Private Function GetOriginalName(ByVal id As Integer) As String
        Return ds.Tables(0).Select("Id = " & id.ToString)(0).Item("Name")
    End Function

    ''' <summary>
    ''' Two-step lookup: the Id gives a Name in Tables(0), and that Name gives ActualName in
    ''' Tables(3). Both rows must exist.
    ''' </summary>
    Private Function GetOriginalActualName(ByVal id As Integer) As String
        Dim str As String
        str = ds.Tables(0).Select("Id = " & id.ToString)(0).Item("Name")
        Return ds.Tables(3).Select("Name = '" & str & "'")(0).Item("ActualName")
    End Function

    ''' <summary>
    ''' Any failure, including no matching row, becomes an empty string instead of an exception.
    ''' </summary>
    Private Function GetDataType(ByVal Name As String) As String
        Try
            Return ds.Tables(3).Select("Name = '" & Name & "'")(0).Item("DataType")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Here the Id is compared as quoted text. The result is trimmed and lowercased so callers can
    ''' compare data types directly, and an empty string means not found or failed.
    ''' </summary>
    Private Function GetDataTypeFromId(ByVal Id As String) As String
        Try
            Return NullCheckString(ds.Tables(3).Select("Id = '" & Id & "'")(0).Item("DataType")).Trim.ToLower
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A node qualifies when it or any node below it has text in cell 2 or 3; cells holding only
    ''' whitespace count as empty. A leaf with both cells empty returns False.
    ''' </summary>
    Private Function CheckIfValid(ByVal node As TreeGridNode) As Boolean
        Dim ischildhas As Boolean = False
        If NullCheckString(node.Cells(2).Value).Trim <> "" Or NullCheckString(node.Cells(3).Value).Trim <> "" Then
            Return True
        ElseIf node.HasChildren = False Then
            Return False
        Else
            For Each nd As TreeGridNode In (node.Nodes)
                If nd.HasChildren = False Then
                    'this loop run when children is leaf node.
                    'if any child has a value then also eligible for document view
                    If NullCheckString(nd.Cells(2).Value).Trim <> "" Or NullCheckString(nd.Cells(3).Value).Trim <> "" Then
                        Return True
                    End If
                Else
                    'this loop run when children is group node.
                    'if any children has a value then also eligible for document view
                    If NullCheckString(nd.Cells(2).Value).Trim <> "" Or NullCheckString(nd.Cells(3).Value).Trim <> "" Then
                        Return True
                    End If
                    'This loop run when children is group node.
                    'then check children of this node
                    ischildhas = CheckIfValid(nd)
                    If ischildhas = True Then
                        Return True
                    End If
                End If
            Next
            Return False
        End If
    End Function

    ''' <summary>
    ''' Works the other way from ParentAvailable: a line-item name gives its schedule name,
    ''' lowercased; for example "SundryDebtors" gives "schedulesundrydebtors". Both deferred-tax
    ''' items share one notes element. Unlisted names give an empty string.
    ''' </summary>
    Private Function ScheduleAvailable(ByVal Name As String) As String
        Select Case Name.ToLower
            Case "PaidupShareCapital".ToLower : Return "PaidupShareCapitalAbstract".ToLower
            Case "ReservesSurplus".ToLower : Return "ScheduleReservesAndSurplus".ToLower
            Case "SecuredLoans".ToLower : Return "ScheduleSecuredLoans".ToLower
            Case "UnSecuredLoans".ToLower : Return "ScheduleUnSecuredLoans".ToLower
            Case "FixedAssetsAbstract".ToLower : Return "ScheduleFixedAssets".ToLower
            Case "InvestmentsNet".ToLower : Return "ScheduleInvestments".ToLower
            Case "SundryDebtors".ToLower : Return "ScheduleSundryDebtors".ToLower
            Case "CashBankBalance".ToLower : Return "ScheduleCashAndBankBalances".ToLower
            Case "Inventories".ToLower : Return "ScheduleInventories".ToLower
            Case "OtherCurrentAssets".ToLower : Return "ScheduleOtherCurrentAssets".ToLower
            Case "LoansAdvances".ToLower : Return "ScheduleLoansAndAdvances".ToLower
            Case "CurrentLiabilities".ToLower : Return "ScheduleCurrentLiabilities".ToLower
            Case "Provisions".ToLower : Return "ScheduleProvisions".ToLower
            Case "MiscellaneousExpenditureNotWrittenoff".ToLower : Return "ScheduleMiscellaneousExpenditureNotWrittenOff".ToLower
            Case "NetDeferredTaxAsset".ToLower : Return "NotesDeferredTaxAssetsAndLiabilities".ToLower
            Case "NetDeferredTaxLiability".ToLower : Return "NotesDeferredTaxAssetsAndLiabilities".ToLower

            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Builds a candidate abstract name from the element name in cell 5; for example "Inventories"
    ''' becomes "Inventoriesabstract". It returns that name only if Tables(3) has a row with it,
    ''' otherwise an empty string.
    ''' </summary>
    Private Function CheckIfScheduleCanAdd(ByVal nd As TreeGridNode) As String
        Dim s As String
        s = nd.Cells(5).Value.ToString & "abstract"
        If ds.Tables(3).Select("Name = '" & s & "'").Length > 0 Then
            Return s
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Climbs from nd toward the root until a parent element is found, and a name listed in
    ''' ParentAvailable wins at once. Otherwise the walk goes on only while item 3 of the node's Tag
    ''' evaluates to 1. A name containing "abstract" is returned with that word removed if Tables(3)
    ''' holds more than one row of the stripped name; in every other case the walk moves to the
    ''' parent.
    ''' </summary>
    Private Function CheckIfCanHaveParent(ByVal nd As TreeGridNode) As String
        Dim st As String = ""
        Do
            st = nd.Cells(5).Value.ToString
            If ParentAvailable(st).Trim <> "" Then
                Return ParentAvailable(st)
            ElseIf Val(CType(nd.Tag, System.Object)(3).ToString) = 1 Then
                If st.Contains("abstract") Then
                    st = st.Replace("abstract", "")
                    If ds.Tables(3).Select("Name = '" & st & "'").Length > 1 Then
                        Return st
                    Else
                        nd = nd.Parent
                    End If
                Else
                    nd = nd.Parent
                End If
            Else
                ' Reached when item 3 of the Tag is not 1, which ends the walk with no parent.
                Return ""
            End If
        Loop
    End Function

End Class
