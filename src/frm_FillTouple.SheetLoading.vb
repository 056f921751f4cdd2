Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.Collections
Imports Microsoft.Office.Interop
Imports AdvancedDataGridView
Imports WebControlCS
Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

#Region " SET Mandatory Tuple Array as this table has no previous year value"
    ''' <summary>
    ''' Rebuilds the list from scratch on each call, so calling it twice does not double the
    ''' entries. Captions added more than once are kept as separate entries by ArrayList.
    ''' </summary>
    Private Sub SetMadTuple()
        Arr_MadTuple = New ArrayList()
        Try
            Arr_MadTuple.Add("Nature Of Investment Purchased Or Sold During Period")
            Arr_MadTuple.Add("Type Of Investment")
            Arr_MadTuple.Add("Number Units Purchased")
            Arr_MadTuple.Add("Face Value Units Purchased")
            Arr_MadTuple.Add("Purchase Price Units")
            Arr_MadTuple.Add("Number Units Sold")
            Arr_MadTuple.Add("Selling Price Units")
            Arr_MadTuple.Add("Class Of Raw Materials Consumed")
            Arr_MadTuple.Add("Value Of Raw Materials Consumed")
            Arr_MadTuple.Add("Quantity Of Raw Materials Consumed")
            Arr_MadTuple.Add("Unit Of Measurement Of Raw Materials Consumed")
            Arr_MadTuple.Add("Names Of Amalgamating Companies")
            Arr_MadTuple.Add("Country Of Incorporation Or Residence Of Amalgamating Company")
            Arr_MadTuple.Add("Effective Date Of Amalgamation")
            Arr_MadTuple.Add("General Nature Of Business Of Amalgamating Companies")
            Arr_MadTuple.Add("Method Of Accounting Followed For Amalgamation")
            Arr_MadTuple.Add("Particulars Of Scheme Sanctioned Under Statute")
            Arr_MadTuple.Add("Description Of Accounting Treatment Given To Reserves")
            Arr_MadTuple.Add("Deviation In Accounting Treatment Of Reserves Followed As Prescribed In Statute")
            Arr_MadTuple.Add("Reasons For Following Different Treatment For Reserves From Prescribed In Statement Amalgamating Companies")
            Arr_MadTuple.Add("Description Of Shares Issued Under Pooling Of Interest Method")
            Arr_MadTuple.Add("Number Of Shares Issued In Scheme Of Amalgamation")
            Arr_MadTuple.Add("Percentage Each Company Equity Shares Exchanged To Effect Amalgamation")
            Arr_MadTuple.Add("Description Of Consideration Paid Under Purchase Method")
            Arr_MadTuple.Add("Name Company Being Micro Small Medium Enterprises")
            Arr_MadTuple.Add("Amount Outstanding From Micro Small Medium Enterprises")
            Arr_MadTuple.Add("Maximum Amount Outstanding For Period From Micro Small Medium Enterprises")
            Arr_MadTuple.Add("Name Of Foreign Bank")
            Arr_MadTuple.Add("Nationality Foreign Bank")
            Arr_MadTuple.Add("Balance Outstanding With Foreign Banks")
            Arr_MadTuple.Add("Maximum Balance Outstanding During Year With Foreign Banks")
            Arr_MadTuple.Add("First Name Of Director")
            Arr_MadTuple.Add("Designation Of Director")
            Arr_MadTuple.Add("Director Identification Number Of Director")
            Arr_MadTuple.Add("Date Of Signing Board Report")
            Arr_MadTuple.Add("Name Of Director")
            Arr_MadTuple.Add("Director Identification Number Of Director")
            Arr_MadTuple.Add("Date Of Birth Of Director")
            Arr_MadTuple.Add("Designation Of Director")
            Arr_MadTuple.Add("Qualification Of Director")
            Arr_MadTuple.Add("Shares Held By Director")
            Arr_MadTuple.Add("Class Of Debenture")
            Arr_MadTuple.Add("Nominal Value Per Debenture")
            Arr_MadTuple.Add("Number Of Debentures")
            Arr_MadTuple.Add("Value Of Debenture")
            Arr_MadTuple.Add("Rate Of Debenture")
            Arr_MadTuple.Add("Nature Of Any Security")
            Arr_MadTuple.Add("Terms Of Redemption Or Conversion")
            Arr_MadTuple.Add("Nominal Amount Of Debentures Held By Nominee Or Trustee Of Company")
            Arr_MadTuple.Add("Book Value Of Debentures Held By Nominee Or Trustee Of Company")
            Arr_MadTuple.Add("Type Of Share")
            Arr_MadTuple.Add("Nature Of Share")
            Arr_MadTuple.Add("Number Of Shares Issued During Period")
            Arr_MadTuple.Add("Aggregate Amount Of Issues During Period")
            Arr_MadTuple.Add("Type Of Share")
            Arr_MadTuple.Add("Nature Of Share")
            Arr_MadTuple.Add("Nominal Value Per Authorised Share")
            Arr_MadTuple.Add("Number Of Authorised Shares")
            Arr_MadTuple.Add("Nominal Value Per Authorised Share")
            Arr_MadTuple.Add("Number Of Authorised Shares")
            Arr_MadTuple.Add("Value Of Authorised Shares")
            Arr_MadTuple.Add("Nominal Value Per Issued Share")
            Arr_MadTuple.Add("Number Of Issued Shares")
            Arr_MadTuple.Add("Value Of Issued Shares")
            Arr_MadTuple.Add("Nominal Value Per Subscribed Share")
            Arr_MadTuple.Add("Number Of Subscribed Shares")
            Arr_MadTuple.Add("Value Of Subscribed Shares")
            Arr_MadTuple.Add("Nominal Value Per Paid-Up Share")
            Arr_MadTuple.Add("Number Of Paid-Up Shares")
            Arr_MadTuple.Add("Value Of Paid-Up Shares")
            Arr_MadTuple.Add("Name Of Associate")
            Arr_MadTuple.Add("Country Of Incorporation Or Residence Associate")
            Arr_MadTuple.Add("Proportion Of Ownership Interest In Associate")
            Arr_MadTuple.Add("Proportion Of Voting Power In Associate")
            Arr_MadTuple.Add("Description Of Associates")
            Arr_MadTuple.Add("Name Of Primary Reportable Segment")
            Arr_MadTuple.Add("Profit Loss Attributable To Segment")
            Arr_MadTuple.Add("Liabilities Attributable To Segment")
            Arr_MadTuple.Add("Itc Number Of Product")
            Arr_MadTuple.Add("Description Of Product Or Services")
            Arr_MadTuple.Add("Unit Of Measurement Of Principal Product Or Services")
            Arr_MadTuple.Add("Turnover Of Principal Product Or Services")
            Arr_MadTuple.Add("Quantity Of Principal Product Or Services (In Uom)")
            Arr_MadTuple.Add("Class Of Raw Materials Consumed")
            Arr_MadTuple.Add("Value Of Raw Materials Consumed")
            Arr_MadTuple.Add("Quantity Of Raw Materials Consumed")
            Arr_MadTuple.Add("Unit Of Measurement Of Raw Materials Consumed")
            Arr_MadTuple.Add("Name Of Related Party")
            Arr_MadTuple.Add("Country Of Incorporation Or Residence Of Related Party")
            Arr_MadTuple.Add("Description Of Nature Of Related Party Relationship")
            Arr_MadTuple.Add("Description Of Related Party Transaction")
            Arr_MadTuple.Add("Amount Of Related Party Transaction")
            Arr_MadTuple.Add("Outstanding Balances For Related Party Transaction")
            Arr_MadTuple.Add("Provisions For Doubtful Debts Related To Outstanding Balances Of Related Party Transaction")
            Arr_MadTuple.Add("Expense Recognised During Period For Bad And Doubtful Debts For Related Party Transaction")
            Arr_MadTuple.Add("Name Of Secondary Reportable Segment")
            Arr_MadTuple.Add("Revenues From Segment")
            Arr_MadTuple.Add("Assets Attributable To Segment")
            Arr_MadTuple.Add("Name Of Subsidiary")
            Arr_MadTuple.Add("Country Of Incorporation Or Residence Of Subsidiary")
            Arr_MadTuple.Add("Section Under Which Company Became Subsidiary")
            Arr_MadTuple.Add("Whether Subsidiary Has Filed Balance Sheet")
            ' The trailing space is part of this caption, so an exact string comparison treats it
            ' as different from the longer caption ending in "Holding Company" added further down.
            Arr_MadTuple.Add("Whether Financial Year Of Subsidiary Coincides With Financial Year Of Holding ")
            Arr_MadTuple.Add("Start Date Of Accounting Period Of Subsidiary")
            Arr_MadTuple.Add("End Date Of Accounting Period Of Subsidiary")
            Arr_MadTuple.Add("Date Of Becoming Subsidiary")
            Arr_MadTuple.Add("Number Of Shares Held Of Subsidiary")
            Arr_MadTuple.Add("Face Value Of Shares Of Subsidiary")
            Arr_MadTuple.Add("Paid Up Value Of Shares Held Of Subsidiary")
            Arr_MadTuple.Add("Percentage Of Share Holding In Subsidiary")
            Arr_MadTuple.Add("Proportion Of Voting Power In Subsidiary")
            Arr_MadTuple.Add("Reporting Currency Of Subsidiary")
            Arr_MadTuple.Add("Exchange Rate As Applicable For Subsidiary")
            Arr_MadTuple.Add("Share Capital Of Subsidiary")
            Arr_MadTuple.Add("Reserves And Surplus Of Subsidiary")
            Arr_MadTuple.Add("Total Assets Of Subsidiary")
            Arr_MadTuple.Add("Total Liabilities Of Subsidiary")
            Arr_MadTuple.Add("Investment Of Subsidiary")
            Arr_MadTuple.Add("Total Income Of Subsidiary")
            Arr_MadTuple.Add("Profit Before Tax Of Subsidiary")
            Arr_MadTuple.Add("Profit After Tax Of Subsidiary")
            Arr_MadTuple.Add("Proposed Dividend Of Subsidiary")
            Arr_MadTuple.Add("Name Of Auditor Signing Report")
            Arr_MadTuple.Add("Membership Number Of Auditor")
            Arr_MadTuple.Add("Address Of Auditors")
            Arr_MadTuple.Add("Permanent Account Number Of Auditor Or Auditor's Firm")
            Arr_MadTuple.Add("Srn Of Form 23B")
            Arr_MadTuple.Add("Date Of Signing Audit Report By Auditors")
            Arr_MadTuple.Add("Date Of Signing Of Balance Sheet By Auditors")
            Arr_MadTuple.Add("Name Of Joint Ventures")
            Arr_MadTuple.Add("Country Of Incorporation Or Residence Joint Ventures")
            Arr_MadTuple.Add("Percentage Of Ownership Interest Joint Ventures")
            Arr_MadTuple.Add("Whether Financial Year Of Subsidiary Coincides With Financial Year Of Holding Company")
            Arr_MadTuple.Add("Provision For Tax Of Subsidiary")
            Arr_MadTuple.Add("Class Of Goods")
            Arr_MadTuple.Add("Nature Of Goods")
            Arr_MadTuple.Add("Value Of Goods Sold")
            Arr_MadTuple.Add("Quantity Of Goods Sold")
            Arr_MadTuple.Add("Value Of Goods Purchased Or Produced")
            Arr_MadTuple.Add("Quantity Of Goods Purchased Or Produced")
            Arr_MadTuple.Add("Value Of Stock Of Goods")
            Arr_MadTuple.Add("Quantity Of Stock Of Goods")
            Arr_MadTuple.Add("Unit Of Measurement Of Goods")
            Arr_MadTuple.Add("Total Salary To Director")

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Set Tuples Those have no Previous Year"

    ''' <summary>
    ''' Names are stored upper-cased, so a name compared against this list must be upper-cased as
    ''' well to match.
    ''' </summary>
    Private Sub SetTuplesHaveNoPriviousYear()
        Arr_NoPYTuples = New ArrayList()
        Arr_NoPYTuples.Add("DetailsOfManagerSigningBalanceSheet".ToUpper())
        Arr_NoPYTuples.Add("DetailsofDirectorsSigningBalanceSheet".ToUpper())
        Arr_NoPYTuples.Add("DetailsofDirectorsSigningBoardReport".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfDirectors".ToUpper())
        Arr_NoPYTuples.Add("GuaranteeGivenForLoansBorrowedBySubsidiary".ToUpper())
        Arr_NoPYTuples.Add("GuaranteeBySubsidiaryForLoansBorrowedByCompany".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfSubsidiaries".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfAmalgamation".ToUpper())
        Arr_NoPYTuples.Add("DetailsRegardingAuditors".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfInvestmentsInAssociates".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfInvestmentsInJointVentures".ToUpper())
        Arr_NoPYTuples.Add("DetailsOfPrincipalProductsAndServices".ToUpper())

    End Sub

#End Region

#Region " Fill Combo if [TextBlock] Exist 'Detail of amount and nature of related party transaction'..."
    ''' <summary>
    ''' Fills cmb with the saved names of either related parties or subsidiaries under ParentID for
    ''' the current Flag1 value. It records each name's row ID in hs, then preselects ITM or the
    ''' placeholder.
    ''' </summary>
    Private Sub FillCombo(ByVal ParentID As Double)
        Dim ClosedFlag As Boolean = False
        Dim ComboTag As String = ""
        Try
            ' Exact, case-sensitive comparison. Any other caption, including the same words in
            ' other case, loads subsidiary names.
            If lbl_Name.Text = "Details of amount and nature of related party transactions" Then
                ComboTag = "NameOfRelatedParty"
                Label1.Text = "Select Related Party Name"
            Else
                ComboTag = "nameofsubsidiary"
                Label1.Text = "Select Subsdiary Name"
            End If
            ' OLE DB matches ? placeholders by position, so the three parameters below must be
            ' added in this order; their names play no part in matching.
            Dim Sql As String = "Select ID,Data  From NotesToAccount  where TagName=? and ParentTupleID=? and Flag1=? order by Data asc"
            ' ClosedFlag makes the Finally close only a connection opened here, leaving a
            ' connection the caller already had open untouched.
            If conn1.State = ConnectionState.Closed Then
                conn1 = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                conn1.Open()
                ClosedFlag = True
            End If
            cmd = New OleDbCommand(Sql, conn1)
            cmd.Parameters.AddWithValue("@TagName", ComboTag)
            cmd.Parameters.AddWithValue("@ParentTupleID", ParentID)
            cmd.Parameters.AddWithValue("@Flag1", yyyy)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            cmb.Items.Clear()
            ' Index 0 is always the placeholder, so the first name sits at index 1 and names
            ' follow in ascending Data order.
            cmb.Items.Add("-Select-")
            Dim dr As DataRow
            Dim i As Integer = 1
            hs = New Hashtable
            For Each dr In dt.Rows
                cmb.Items.Add(dr(1).ToString)
                ' Hashtable.Add throws on a repeated key. Two rows with the same Data text
                ' therefore end in the outer Catch: a message is shown and the remaining names and
                ' the preselection are skipped.
                hs.Add((dr(1).ToString), dr(0).ToString)
                i = i + 1
            Next
            Try ' if previously saved name exist in table than it should be shown in Textbox
                ' A saved name selects the matching entry. A blank one, or any exception while
                ' selecting, falls back to the placeholder.
                If NullCheckString(ITM).Trim() <> "" Then
                    cmb.SelectedItem = ITM
                Else
                    cmb.SelectedIndex = 0
                End If
            Catch ex As Exception
                cmb.SelectedIndex = 0
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If ClosedFlag = True Then conn1.Close()
        End Try

    End Sub
#End Region
#Region "Add Column"
    ''' <summary>
    ''' Walks the node tree depth first, adding header text for children before their parent. A node
    ''' whose ID is a tuple is skipped together with its whole subtree. IsTuple runs on conn1 as it
    ''' stands, so that connection must be open before this is called.
    ''' </summary>
    Private Sub AddColumn(ByVal TNode As AdvancedDataGridView.TreeGridNode)
        Try
            'this tuple will come from table [OtherInfo]
            If IsTuple(Val(TNode.Tag(0).ToString())) = True Then
                'Not showing these tuples in excel sheet for Filling Values
                Return
            End If
            Dim ChildNode As New TreeGridNode
            If TNode.HasChildren Then
                For Each ChildNode In TNode.Nodes
                    AddColumn(ChildNode)
                Next
                'if Node is abstract than do not add text to header
                If TNode.Cells(0).Value.ToString().ToLower().Contains("[abstract]") = False Then
                    AddTextToHeader(TNode)
                End If

            Else

                AddTextToHeader(TNode)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


    'Getting itemtype
    Private Function GetItemType(ByVal Id As Integer) As String
        ' Takes the first row whose Id matches. If none matches, indexing the empty result throws
        ' and the Catch returns an empty string; for example, Id 42 with no such row gives "".
        Try
            'Currently selected node's controll
            Dim XCont As String = NullCheckString(mdlds.Tables(0).Select("Id = " + Id.ToString())(0)("DataType")).ToString()
            'getting values
            Return XCont
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True when MasterTreeCalNew has a row with this ID and ItemType 'tuple'. If the query
    ''' throws, the Catch falls through and the function returns the Boolean default, False.
    ''' </summary>
    Private Function IsTuple(ByVal ID As Double) As Boolean

        Try
            cmd = New OleDbCommand
            ' Only whether a row exists matters; no column of it is read.
            cmd.CommandText = "Select * From MasterTreeCalNew  where ID=? and  ItemType='tuple'"
            cmd.Parameters.AddWithValue("@ID", ID)
            ' Timeout is given in seconds.
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            Dim R As OleDbDataReader = cmd.ExecuteReader
            If R.Read = True Then
                R.Close()
                Return True
            Else
                R.Close()
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function

#Region "Clear Excel sheet if previous data exists"
    ''' <summary>
    ''' Blanks whole rows from row 5 to mdl_NoOfRows, leaving intact the four heading rows that
    ''' LoadData reads. If mdl_NoOfRows is below 5 nothing is cleared, and any error is ignored.
    ''' </summary>
    Private Sub ClearSheet()
        'Clear Sheet for No Data
        Try
            For RowIndex As Integer = 5 To mdl_NoOfRows
                ExcelObj.ActiveSheet.Rows(RowIndex, Type.Missing).value = ""
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "This return Maximum GroupID of Passed TupleId"
    ''' <summary>
    ''' Opens a new shared connection and leaves it open for LoadData, which closes it. Returns the
    ''' largest GroupID for the tuple and Flag1 value; for example, groups 1, 2 and 3 give 3, and
    ''' LoadData then fills rows 5 to 7.
    ''' </summary>
    Private Function GetNoOfRecords(ByVal Tid As Double) As Double

        conn1 = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        conn1.Open()
        cmd = New OleDbCommand
        Dim R As OleDbDataReader
        ' Uses the same choice of key column as LoadData, so the count matches the rows it will
        ' load.
        If (ParentNodeIsTuple = True And SubTupleID Is Nothing = False) Then
            cmd.CommandText = "Select max(groupid)  From NotesToAccount where SubTupleID=? and Flag1=?"
        Else
            cmd.CommandText = "Select max(groupid)  From NotesToAccount where ParentTupleID=? and Flag1=?"
        End If
        ' The @TupleID value binds to whichever column the chosen query filters on, since binding
        ' is by position.
        cmd.Parameters.AddWithValue("@TupleID", Tid)
        cmd.Parameters.AddWithValue("@Flag1", yyyy)
        cmd.Connection = conn1
        R = cmd.ExecuteReader
        ' When no row matches, MAX yields Null, its text is empty, and Val turns that into 0, so
        ' LoadData writes no rows.
        If R.Read = True Then
            'Getting No of record of tuples if availabel
            NoofRecords = Val(R.GetValue(0).ToString)
        End If
        R.Close()
        Return NoofRecords
    End Function
#End Region

    ''' <summary>
    ''' Reads every NotesToAccount row for the tuple and Flag1 value and writes each group to one
    ''' sheet row, matching rows to columns by the LinkID in row 2. It expects conn1 to be open and
    ''' NoofRecords to be set, both done by GetNoOfRecords.
    ''' </summary>
    Private Sub LoadData(ByVal TID As Double)
        Dim icol As Integer, irow As Integer, ItemLetter As String, ColLetter As String, TextCol As Integer
        Dim RowIndex As Integer
        Dim dr() As DataRow

        ' Only ever checks the box; any other value leaves it as it was.
        If mdl_CurrencyType = 1 Then
            Chk_monet.Checked = True
        End If
        AL_OldTupleIds = New Hashtable
        Try

            ' Protection is lifted so the cell writes below do not fail.
            If ExcelObj.ActiveSheet.Protection.Enabled = True Then ExcelObj.ActiveSheet.Protection.Enabled = False

            ' Exit Sub still runs the Finally, so conn1 is closed on this path too.
            If mdl_rec = 0 Then
                ClearSheet()
                Exit Sub
            End If

            cmd = New OleDbCommand

            DS_Tuple = New DataSet
            ' Uses the same key column as GetNoOfRecords, so the group count matches these rows.
            If (ParentNodeIsTuple = True And SubTupleID Is Nothing = False) Then

                cmd.CommandText = "Select * From NotesToAccount where SubTupleID=? and Flag1=? order by ID"
            Else
                cmd.CommandText = "Select * From NotesToAccount where ParentTupleID=? and Flag1=? order by ID"
            End If
            cmd.Parameters.AddWithValue("@TupleID", TID)
            cmd.Parameters.AddWithValue("@Flag1", yyyy)
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            cmd.Connection = conn1
            adp = New OleDbDataAdapter(cmd)
            adp.Fill(DS_Tuple)

            ' With no rows the sheet is left as it was, not cleared.
            If DS_Tuple.Tables(0).Rows.Count > 0 Then
                ClearSheet() 'clearing sheet if data exists
                For j As Integer = 1 To (NoofRecords)
                    'conditional query in case of first subtuple data is extracted only corresponding to the selected tuples' subtuple
                    'otherwise it extracts data of all subtuples no latest value index
                    If SetExcelFor120 = True Then
                        ' The filter text is built by concatenation, so yyyy goes in as text with
                        ' its default formatting.
                        dr = DS_Tuple.Tables(0).Select("GroupID=" & j & " and Flag1=" & yyyy)
                    Else
                        dr = DS_Tuple.Tables(0).Select("GroupID=" & j)
                    End If

                    ' A group with no rows leaves its sheet row blank and without a serial number.
                    If dr.Length = 0 Then
                        Continue For
                    End If

                    For icol = 1 To TotalCols
                        'NOW IF it comes to column A than enter the Row number into it
                        If icol = 1 Then
                            ' Column A receives the group number as the record's serial.
                            ExcelObj.ActiveSheet.Range("A" & j + 4).value = j 'Value Setting
                            If ParentNodeIsTuple = False Then
                                ' dr(0) is the lowest ID in the group because the query sorts by
                                ' ID. Keys cannot repeat, since j is unique and the table is
                                ' rebuilt on each call.
                                AL_OldTupleIds.Add(j, (dr(0)("ID")))
                            End If
                        End If
                        'If icol would come < = 26 than column index should be equals to icol
                        If icol >= 26 Then
                            RowIndex = icol - 26
                            ColLetter = "A" & Chr(RowIndex + 65)
                        Else 'Otherwise increased the index by setting RowINdex
                            ColLetter = Chr(icol + 65)
                        End If
                        'this for loop will check the column id with the hash table if it match 
                        'than exit for loop
                        For irow = 0 To dr.Length - 1
                            'If the LInk Id (which is taken from row 2) matched with the current link than exit for loop 
                            'and will get the text Value if Exist
                            If ExcelObj.ActiveSheet.Range(ColLetter & "2").value = dr(irow)("LinkID") Then
                                'Now here we will add value to the same cell by the value index 5th row
                                'it always has value of the current column.
                                'Also it will check either the cell has date if so than set the value into Dat format 
                                'otherwise value formatt.
                                If ExcelObj.ActiveSheet.Range(ColLetter & "4").value.ToString().ToLower().Contains("date") = True Then
                                    ' For date columns the stored number is converted, cut to its
                                    ' first ten characters, and has its slashes replaced by dots.
                                    ' Other columns receive Data unchanged.
                                    ExcelObj.ActiveSheet.Range(ColLetter & j + 4).value = UtilHelper.NumberToDate(dr(irow)("Data")).ToString.Substring(0, 10).Replace("/", ".")
                                Else
                                    ExcelObj.ActiveSheet.Range(ColLetter & j + 4).value = dr(irow)("Data") 'Value Setting
                                End If


                                ' Only the first row with a matching LinkID is used for each
                                ' column.
                                Exit For
                            End If
                        Next irow
                    Next icol
                Next j
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on every path, including the early exit, so any later query must reopen conn1,
            ' as GetNoOfRecords does.
            conn1.Close()
        End Try
    End Sub
    Private Sub NumbetTodate(ByVal d As String)

    End Sub

    ''' <summary>
    ''' Shows the year selector with the placeholder at index 0. DropDownList stops typed entries,
    ''' and index 1 makes "Current Year" the default.
    ''' </summary>
    Private Sub FillYear()

        grp_year.Visible = True
        cmb_year.Items.Clear()
        cmb_year.Items.Add("-Select Year-")
        cmb_year.DropDownStyle = ComboBoxStyle.DropDownList
        cmb_year.Items.Add("Current Year")
        cmb_year.Items.Add("Previous Year")
        cmb_year.SelectedIndex = 1

    End Sub
    ''' <summary>
    ''' Maps the checkbox to 1 or 0 and writes it as Flag_N6. The statement has no WHERE clause, so
    ''' every row of companymas gets the value.
    ''' </summary>
    Private Sub SaveCurrencyInfo()
        Dim flgamt As Integer = 0
        If Chk_monet.Checked = True Then
            flgamt = 1
        Else
            flgamt = 0
        End If
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        ' Opening happens before the Try, so a failure to connect reaches the caller instead of
        ' the message box.
        cn.Open()
        Try
            Dim cmd As New OleDbCommand("Update companymas set Flag_N6 = ?", cn)
            cmd.Parameters.AddWithValue("@Flag_N6", flgamt.ToString)
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()
            ' mdl_CurrencyType changes only after the update succeeds. On failure it keeps its old
            ' value, and the Catch closes the connection.
            mdl_CurrencyType = flgamt
            cn.Close()
            cmd = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            If cn.State = ConnectionState.Open Then
                Try
                    cn.Close()
                Catch ex1 As Exception
                End Try
            End If
        End Try
        cn = Nothing
    End Sub


End Class
