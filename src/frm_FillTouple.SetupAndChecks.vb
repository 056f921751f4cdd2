Imports System.Data.OleDb
Imports AdvancedDataGridView

Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

#Region "Set the sheet for a tuple"
    ''' <summary>
    ''' Called before Show. Reads the tuple's row and the element tree under it from
    ''' MasterTreeCalNew, chooses the layout (share capital, directors, debentures, sub-tuple with
    ''' its parent's names in cmb), writes one column per element into the four header rows and
    ''' loads the rows already saved for the year.
    ''' </summary>
    Public Sub SetFormFromID(ByVal TupleName As String, ByVal TupleID As Double)
        mdl_TuppleName = NullCheckString(TupleName).Trim
        mdl_Id = TupleID
        lbl_ID.Text = TupleID.ToString
        SetMadTuple()
        SetTuplesHaveNoPriviousYear()
        SetExcelFor120 = (mdl_TuppleName.ToLower = "detailsofeveryclassofsharecapital")
        SetExcelForDirector = (mdl_TuppleName.ToLower = "detailsofdirectors")
        SetExcelForDebenture = (mdl_TuppleName.ToLower = "detailsofeveryclassofdebenture")
        ' Only the directors sheet can be filled from the director master, and only the
        ' subsidiaries sheet saves the INR flag.
        Btn_FillDir.Visible = SetExcelForDirector
        Chk_monet.Visible = mdl_TuppleName.ToLower.Contains("detailsofsubsidiaries")
        AL_OldTupleIds = New Hashtable
        hs = New Hashtable
        mdl_NoOfRows = 50
        Try
            conn1 = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            conn1.Open()
            mdlds = New DataSet
            adp = New OleDbDataAdapter(New OleDbCommand("Select * From MasterTreeCalNew", conn1))
            adp.Fill(mdlds)
            Dim dr As DataRow = mdlds.Tables(0).Select("Id = " & TupleID.ToString)(0)
            lbl_Name.Text = NullCheckString(dr("ActualName")).Trim
            IDOfParent = Val(NullCheckString(dr("PatentID")))
            ParentNodeIsTuple = IsTuple(IDOfParent)

            ' The rounding level is needed now, because the saved rows are formatted before Load.
            Dim ds As New DataSet
            adp = New OleDbDataAdapter(New OleDbCommand("select LevelOfRounding From CompanyMas", conn1))
            adp.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then LvlOfRounding = Val(NullCheckString(ds.Tables(0).Rows(0)("LevelOfRounding")))

            Dim trv As New TreeGridView
            trv.Columns.Add(New TreeGridColumn)
            trv.Nodes.Add("")
            Dim TupleNode As TreeGridNode = trv.Nodes(0)
            TupleNode.Tag = New ArrayList
            TupleNode.Tag.Add(TupleID.ToString)
            TupleNode.Cells(0).Value = lbl_Name.Text
            AddChildNodes(TupleNode, TupleID)

            ExcelObj.ActiveSheet.Range("A1").Value = "S.No."
            colIndex = 1
            TotalCols = 0
            For Each ChildNode As TreeGridNode In TupleNode.Nodes
                AddColumn(ChildNode)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            conn1.Close()
        End Try

        If ParentNodeIsTuple Then GroupBox1.Visible = True
        If Arr_NoPYTuples.Contains(mdl_TuppleName.ToUpper) Then
            grp_year.Visible = False
            yyyy = Val(Gbl_CurrentYear)
        ElseIf ParentNodeIsTuple Then
            ' The year handler tests GroupBox1.Visible, which stays False until the form is shown,
            ' so here the year list is filled without it.
            RemoveHandler cmb_year.SelectedIndexChanged, AddressOf cmb_year_SelectedIndexChanged
            FillYear()
            AddHandler cmb_year.SelectedIndexChanged, AddressOf cmb_year_SelectedIndexChanged
            yyyy = Val(Gbl_CurrentYear)
        Else
            ' Selecting "Current Year" runs cmb_year_SelectedIndexChanged, which loads the rows.
            FillYear()
            Exit Sub
        End If

        If ParentNodeIsTuple Then
            ' Rows appear once a name of the parent tuple is chosen in cmb.
            FillCombo(IDOfParent)
        Else
            mdl_rec = GetNoOfRecords(TupleID)
            If mdl_rec > 46 Then
                mdl_NoOfRows = mdl_rec + 4
            Else
                mdl_NoOfRows = 50
            End If
            LoadData(TupleID)
            SetFormula()
            SetRoundValue()
        End If
    End Sub

    ''' <summary>
    ''' Adds the children of ParentID under pNode in TagOrder, each with its Id in Tag(0) and its
    ''' label in Cells(0), and their own children below them.
    ''' </summary>
    Private Sub AddChildNodes(ByVal pNode As TreeGridNode, ByVal ParentID As Double)
        For Each row As DataRow In mdlds.Tables(0).Select("PatentID = " & ParentID.ToString, "TagOrder Asc")
            pNode.Nodes.Add("")
            Dim ChildNode As TreeGridNode = pNode.Nodes(pNode.Nodes.Count - 1)
            ChildNode.Tag = New ArrayList
            ChildNode.Tag.Add(row("Id").ToString)
            ChildNode.Cells(0).Value = NullCheckString(row("ActualName")).Trim
            AddChildNodes(ChildNode, Val(row("Id").ToString))
        Next
    End Sub

    ''' <summary>
    ''' Writes the next column (B, C, ... AZ) for the element: its caption in row 1, red when the
    ''' column is mandatory, the element Id in row 2, its name in row 3 and its data type in row 4.
    ''' </summary>
    Private Sub AddTextToHeader(ByVal TNode As AdvancedDataGridView.TreeGridNode)
        Dim ID As Double = Val(TNode.Tag(0).ToString())
        colIndex += 1
        TotalCols += 1
        Dim ColLetter As String = ColumnLetter(colIndex)
        Dim Caption As String = StrConv(NullCheckString(TNode.Cells(0).Value).Trim, VbStrConv.ProperCase)
        Dim rows() As DataRow = mdlds.Tables(0).Select("Id = " & ID.ToString)
        ExcelObj.ActiveSheet.Range(ColLetter & "1").Value = Caption
        ExcelObj.ActiveSheet.Range(ColLetter & "2").Value = ID
        If rows.Length > 0 Then ExcelObj.ActiveSheet.Range(ColLetter & "3").Value = NullCheckString(rows(0)("Name")).Trim
        ExcelObj.ActiveSheet.Range(ColLetter & "4").Value = GetItemType(ID)
        If Arr_MadTuple.Contains(Caption) Then ExcelObj.ActiveSheet.Range(ColLetter & "1").Font.Color = 255
    End Sub

    ''' <summary>
    ''' Sheet column of a given number: 2 gives "B", 27 gives "AA".
    ''' </summary>
    Private Function ColumnLetter(ByVal X As Integer) As String
        If X > 26 Then Return "A" & Chr(X - 27 + 65)
        Return Chr(X + 64)
    End Function

    ''' <summary>
    ''' The letter of the column whose row-1 caption is Caption (any case), or "".
    ''' </summary>
    Private Function FindColumn(ByVal Caption As String) As String
        For X As Integer = 2 To TotalCols + 1
            If NullCheckString(ExcelObj.ActiveSheet.Range(ColumnLetter(X) & "1").Text).Trim.ToLower = Caption.ToLower Then Return ColumnLetter(X)
        Next
        Return ""
    End Function
#End Region

#Region "Checks before saving"
    ''' <summary>
    ''' Share capital: in each filled row the issued shares may not exceed the authorised ones, the
    ''' subscribed the issued, nor the paid-up the subscribed.
    ''' </summary>
    Private Function Check_ILO() As Boolean
        Dim Captions() As String = {"Number Of Authorised Shares", "Number Of Issued Shares", "Number Of Subscribed Shares", "Number Of Paid-Up Shares"}
        Dim Cols(3) As String
        For k As Integer = 0 To 3
            Cols(k) = FindColumn(Captions(k))
            If Cols(k) = "" Then Return True
        Next
        For i As Integer = 5 To mdl_NoOfRows
            If NullCheckString(ExcelObj.ActiveSheet.Range("B" & i).Text).Trim = "" Then Exit For
            For k As Integer = 1 To 3
                Dim Upper As Double = Val(NullCheckString(ExcelObj.ActiveSheet.Range(Cols(k - 1) & i).Text).Replace(",", ""))
                Dim Lower As Double = Val(NullCheckString(ExcelObj.ActiveSheet.Range(Cols(k) & i).Text).Replace(",", ""))
                If Lower > Upper Then
                    MessageBox.Show(Captions(k) & " can not be more than " & Captions(k - 1) & " (S.No. " & (i - 4).ToString & ").", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Checks a filled cell against its column: the PAN column by its caption, the others by the
    ''' data type in row 4. A wrong value is reported with the column's hint and blocks the save.
    ''' </summary>
    Private Function IsValid(ByVal str As String, ByVal colName As String, ByVal RowIndex As Integer) As Boolean
        Dim DataType As String = NullCheckString(ExcelObj.ActiveSheet.Range(colName & "4").Text).Trim.ToLower
        Dim Caption As String = NullCheckString(ExcelObj.ActiveSheet.Range(colName & "1").Text).Trim
        Dim Msg As String = ""
        str = NullCheckString(str).Trim
        If Caption.ToLower.Contains("permanent account number") Then
            If Not IsPANValid(str) Then Msg = "Enter 10 Character PAN Number"
        ElseIf DataType.Contains("cinnumber") Then
            If str.Length <> 21 Then Msg = "Enter 21 Characters CIN Number"
        ElseIf DataType.Contains("srnnumber") Then
            If str.Length <> 9 Then Msg = "Enter 9 Characters SRN Number"
        ElseIf DataType.Contains("dinnumber") Then
            If str.Length <> 8 OrElse Not IsNumeric(str) Then Msg = "Enter 8 Digits DIN Number."
        ElseIf DataType.Contains("date") Then
            If Not IsDate(str) Then Msg = "Enter a Valid Date (dd.mm.yyyy)."
        ElseIf DataType = "num:percent" Then
            If Not IsDecimal(str) OrElse Val(str.Replace(",", "")) < 0 OrElse Val(str.Replace(",", "")) > 1 Then Msg = "Enter Percentege Between 0.00 and 1.00."
        ElseIf DataType = "monetary" Or DataType = "decimal" Or DataType = "pure" Or DataType = "num:pershare" Or DataType = "shares" Then
            If Not IsDecimal(str) Then Msg = "Enter Decimal Value."
        ElseIf DataType.Contains("integer") Then
            If Not IsNumeric(str) Then Msg = "Enter Numeric Value."
        End If
        If Msg = "" Then Return True
        MessageBox.Show("'" & Caption & "' in cell " & colName & RowIndex.ToString & " : " & Msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function
#End Region

End Class
