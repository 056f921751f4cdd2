Imports System.Data.OleDb

''' <summary>
''' Lists directors from DirectorMas (only rows with Flag4=0, designation names joined from
''' DesignationMas) in a checkbox list view, and stores who signed the balance sheet and board
''' report as NotesToAccount rows. LoadData reads the three tuple nodes from MasterTreeCalNew, walks
''' each node's subtree into a SortedList of leaf ID to tag name, and then loads the notes whose
''' LinkId is one of those leaves. FillListViewNew matches the saved notes back to list rows.
''' Ticking a row opens the date panel, and OK writes the dates into columns 7 and 8. Save deletes
''' every note under the three structures, then reinserts one GroupId per signing row in list order.
''' </summary>
Public Class frm_DirectorTuple

    ''' <summary>
    ''' Replaced with a new command for every statement, so no parameters carry over from one
    ''' statement to the next.
    ''' </summary>
    Dim cmd As New OleDbCommand
    ''' <summary>
    ''' Reassigned in LoadData and in btn_save_Click; DeleteData uses whatever connection is held
    ''' here, so it only works after the caller has opened it.
    ''' </summary>
    Dim conn As New OleDbConnection
    ''' <summary>
    ''' Created once in LoadData and reused by GetDataNotesToAcc. Its SelectCommand still points at
    ''' the connection LoadData opened. Fill opens and closes a closed connection on its own, so
    ''' later refills work after that connection is closed.
    ''' </summary>
    Dim adp As OleDbDataAdapter
    ''' <summary>
    ''' Transaction for the save in progress; every save command runs inside it.
    ''' </summary>
    Dim tran As OleDbTransaction

    ''' <summary>
    ''' Holds the unnamed director table at index 0, plus the tables "TuplesID", "MasterTreeCalNew"
    ''' and "NotestoAccount".
    ''' </summary>
    Dim DS_Director As DataSet
    ''' <summary>
    ''' Signing dates, as short date strings, for the row whose date panel is open. An empty string
    ''' means no date has been chosen yet.
    ''' </summary>
    Private DOSbs As String = "", DOSbr As String = ""
    ''' <summary>
    ''' Index of the list row being edited in the date panel; Escape and OK both act on this row.
    ''' </summary>
    Dim ItemIndex As Integer

    ''' <summary>
    ''' One SortedList of leaf ID to tag name per TuplesID row, in the order those rows were read.
    ''' The save code uses index 0 for board report rows, 1 for director balance sheet rows and 2
    ''' for manager rows, so the TuplesID row order decides which structure each index holds.
    ''' </summary>
    Dim ArrL_Structure As ArrayList
    ''' <summary>
    ''' Comma-separated leaf IDs collected by CreateStucture, used as the IN list in
    ''' GetDataNotesToAcc.
    ''' </summary>
    Dim StrID As String = ""
    ''' <summary>
    ''' True while FillListViewNew sets Checked on items, so LstDetail_ItemChecked does not open the
    ''' date panel for rows restored from the database.
    ''' </summary>
    Dim FlagLoad As Boolean


    ''' <summary>
    ''' Keeps the floating date panel above the list when the form background is clicked.
    ''' </summary>
    Private Sub frm_DirectorTuple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If grp_date.Visible = True Then
            grp_date.BringToFront()
        End If
    End Sub

    Private Sub frm_DirectorTuple_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose(True)
    End Sub
    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even when a child control has
    ''' focus.
    ''' </summary>
    Private Sub frm_DirectorTuple_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            If e.KeyCode = Keys.Escape Then

                ' Closing the panel re-enables Save and the list, which LstDetail_ItemChecked
                ' disabled while a date was being chosen.
                If grp_date.Visible = True Then
                    grp_date.Visible = False
                    grp_date.SendToBack()
                    btn_save.Enabled = True
                    LstDetail.Enabled = True
                    ' Unticks the row only when it had no dates when the panel opened and no
                    ' picker was changed afterwards, because the pickers' ValueChanged handlers
                    ' fill DOSbs and DOSbr. Unticking fires ItemChecked, which clears that row's
                    ' date columns and colours.
                    If DOSbr.Trim() = "" And DOSbs.Trim = "" Then
                        LstDetail.Items(ItemIndex).Checked = False

                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_DirectorTuple_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer already sets Maximized; it is set again here at load.
        Me.WindowState = FormWindowState.Maximized


        ' LoadData must run first: FillListViewNew reads the director table and the NotestoAccount
        ' table that it fills.
        LoadData()
        FillListViewNew()
        ' The custom format only changes how the pickers display dates. The stored strings come
        ' from ToShortDateString and follow the current culture.
        dtp_br.Format = DateTimePickerFormat.Custom
        dtp_br.CustomFormat = "dd/MM/yyyy"
        dtp_bs.Format = DateTimePickerFormat.Custom
        dtp_bs.CustomFormat = "dd/MM/yyyy"
    End Sub

    ''' <summary>
    ''' Fills DS_Director, builds ArrL_Structure and StrID, and loads the existing notes. Any
    ''' exception jumps to Finally, and the later steps are skipped.
    ''' </summary>
    Private Sub LoadData()



        ' The wait form is shown and DoEvents lets it paint before the blocking queries run; it is
        ' closed after the connection is closed.
        obj_frm_wait = New frm_wait
        obj_frm_wait.Show()
        Application.DoEvents()
        ' The database file name is the Global_Comp value with ".mdb" appended to ConnSTR.
        conn = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")

        Try
            conn.Open()
            cmd = New OleDbCommand
            ' A left join keeps directors whose designation code has no match; their Designation
            ' comes back as DBNull.
            cmd.CommandText = "Select A.ID,A.DOB, A.DIN,A.PAN,A.FName,A.MName,A.LName,B.Designation  from DirectorMas A Left join DesignationMas B on A.Designation=B.DesignationCode  Where A.Flag4=0"

            cmd.CommandTimeout = 120
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            DS_Director = New DataSet
            adp = New OleDbDataAdapter(cmd)
            adp.Fill(DS_Director)
            ' Expects three rows; the next query reads Rows(0) to Rows(2), and with fewer rows it
            ' throws before the structure is built.
            adp.SelectCommand.CommandText = "Select ID From MasterTreeCalNew where  Name='DetailsofDirectorsSigningBoardReport' or Name='DetailsofDirectorsSigningBalanceSheet' or Name='DetailsOfManagerSigningBalanceSheet'"
            adp.Fill(DS_Director, "TuplesID")

            ' Pulls every tree row whose Path text contains one of the three tuple IDs as a
            ' substring. Ordering by ID makes the later Select calls return children in ID order.
            adp.SelectCommand.CommandText = "Select * From MasterTreeCalNew where Path like '%" & DS_Director.Tables("TuplesID").Rows(0).Item("ID") & "%'  or Path like '%" & DS_Director.Tables("TuplesID").Rows(1).Item("ID") & "%' or Path like '%" & DS_Director.Tables("TuplesID").Rows(2).Item("ID") & "%' order by ID "
            adp.Fill(DS_Director, "MasterTreeCalNew")

            Dim hs As SortedList
            Dim dr As DataRow
            Dim count As Integer
            ArrL_Structure = New ArrayList
            count = 0
            ' Builds one leaf map per tuple node, added in the same order as the TuplesID rows.
            For Each dr In DS_Director.Tables("TuplesID").Rows
                Dim RowID As Double
                RowID = dr.Item("ID")
                hs = New SortedList
                CreateStucture(hs, RowID)
                count += 1
                ArrL_Structure.Add(hs)

            Next
            ' Must follow the loop, because StrID is complete only after every structure has been
            ' walked.
            GetDataNotesToAcc()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            conn.Close()

        End Try
        obj_frm_wait.Close()


    End Sub


    ''' <summary>
    ''' Depth-first walk down the PatentId links starting at ID. A child that has children of its
    ''' own is recursed into. A leaf is recorded unless its Name contains "Abstract". For example,
    ''' if node 100 has leaf 101 named "…Abstract" and a child 102 whose leaves are 103 and 104,
    ''' then hs ends as {103, 104} and StrID gains "103,104,". SortedList orders keys, so
    ''' enumeration later runs in ascending ID order whatever the tree order. A duplicate key makes
    ''' Add throw, which ends this call's loop through the Catch.
    ''' </summary>
    Private Sub CreateStucture(ByVal hs As SortedList, ByVal ID As Double)
        Dim dr As DataRow
        Try
            If DS_Director.Tables("MasterTreeCalNew").Select("PatentId=" & ID).Length > 0 Then
                For Each dr In DS_Director.Tables("MasterTreeCalNew").Select("PatentId=" & ID)
                    If DS_Director.Tables("MasterTreeCalNew").Select("PatentId=" & dr.Item("ID")).Length > 0 Then
                        CreateStucture(hs, dr.Item("ID"))
                    Else
                        If dr.Item("Name").ToString.Contains("Abstract") = False Then
                            hs.Add(dr.Item("ID"), dr.Item("Name"))
                            StrID &= (dr.Item("ID")) & ","
                        End If
                    End If

                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored notes for every structure leaf plus the fixed link IDs that the company
    ''' secretary save writes.
    ''' </summary>
    Private Sub GetDataNotesToAcc()
        Try
            ' CreateStucture leaves a trailing comma; removing it keeps the IN list well formed.
            ' After a save the comma is already gone, so nothing changes. If StrID is empty, the
            ' IN list starts with a comma and the query fails into the Catch.
            If StrID.EndsWith(",") Then
                StrID = StrID.Substring(0, StrID.LastIndexOf(","))
            End If
            adp.SelectCommand.CommandText = "Select * From NotestoAccount where LinkId in (" & StrID & ",4181,4182,4183)"

            ' Fill into an existing table appends rows, so the table is emptied first; otherwise
            ' each reload after a save would repeat every note.
            If DS_Director.Tables.Contains("NotestoAccount") Then
                DS_Director.Tables("NotestoAccount").Clear()
            End If
            adp.Fill(DS_Director, "NotestoAccount")
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Puts one list row per director in this column order: serial, first, middle and last name,
    ''' designation, DIN, PAN, balance sheet date (7) and board report date (8). Saved notes are
    ''' matched by GroupId counter i, which advances only when a manager or director row matches a
    ''' stored group. Rows must therefore appear in the same order as when they were saved. For
    ''' example, if A was saved as group 1, B was not saved and C was saved as group 2, then A
    ''' matches 1, B fails against 2 and C matches 2.
    ''' </summary>
    Private Sub FillListViewNew()
        FlagLoad = True
        Dim row As Integer  'FOR rows in dataset
        Dim i As Integer               'FOR Listview integer
        Dim count As Integer
        Dim lstItems As New ListViewItem
        Dim S As String
        count = 1
        i = 1
        LstDetail.Items.Clear()
        Try
            ' Table 0 is the unnamed director table filled first in LoadData.
            If DS_Director.Tables(0).Rows.Count > 0 Then
                For row = 0 To DS_Director.Tables(0).Rows.Count - 1
                    S = ""
                    lstItems = LstDetail.Items.Add(count)
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("FName"))
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("MName").ToString())
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("LName"))
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("Designation").ToString())
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("DIN"))
                    lstItems.SubItems.Add(DS_Director.Tables(0).Rows(row).Item("PAN"))
                    lstItems.SubItems.Add("")
                    lstItems.SubItems.Add("")

                    ' Designation is compared as text; a DBNull designation reads as empty and
                    ' the row is treated as a director.
                    If DS_Director.Tables(0).Rows(row).Item("Designation").ToString() = "Manager" Then
                        Try
                            If DS_Director.Tables("NotestoAccount").Rows.Count > 0 Then

                                ' A manager matches group i when both the first name and the PAN
                                ' agree. When group i has no such tag, indexing (0) throws and the
                                ' Catch leaves the row unchecked with blank dates.
                                If DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='FirstNameOfManager'")(0).Item("Data") = DS_Director.Tables(0).Rows(row).Item("FName") And DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='PermanentAccountNumberOfManager'")(0).Item("Data") = DS_Director.Tables(0).Rows(row).Item("PAN") Then
                                    If DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningOfBalanceSheetByManager'").Length > 0 Then
                                        S = DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningOfBalanceSheetByManager'")(0).Item("Data")
                                    End If
                                    If S <> "" Then
                                        Dim DOS As Date
                                        ' The stored Data text is turned into a Date by
                                        ' NumberToDate, the reverse of the DateToNumber call used
                                        ' when saving.
                                        DOS = WebControlCS.UtilHelper.NumberToDate(S)
                                        S = DOS.ToShortDateString()
                                        lstItems.SubItems(7).Text = S
                                        lstItems.Checked = True
                                        lstItems.BackColor = Color.FromArgb(207, 252, 213)
                                        lstItems.ForeColor = Color.FromArgb(154, 76, 54)
                                        ' i advances only after a manager matches and has a date,
                                        ' so the next person is compared with the next group.
                                        i += 1

                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try

                    ElseIf DS_Director.Tables(0).Rows(row).Item("Designation").ToString() = "Company Secretary" Then
                        Try
                            ' The company secretary has no GroupId; the first stored PAN and date
                            ' rows are used, matching the three ungrouped rows that btn_save_Click
                            ' writes.
                            If DS_Director.Tables("NotestoAccount").Select("TagName='permanentaccountnumberofcompanysecretary'")(0).Item("Data") = DS_Director.Tables(0).Rows(row).Item("PAN") Then
                                S = DS_Director.Tables("NotestoAccount").Select("TagName='dateofsigningofbalancesheetbycompanysecretary'")(0).Item("Data")
                                If S <> "" Then
                                    Dim DOS As Date
                                    DOS = WebControlCS.UtilHelper.NumberToDate(S)
                                    S = DOS.ToShortDateString()
                                    lstItems.SubItems(7).Text = S
                                    lstItems.Checked = True
                                    lstItems.BackColor = Color.FromArgb(207, 252, 213)
                                    lstItems.ForeColor = Color.FromArgb(154, 76, 54)
                                End If
                            End If

                        Catch ex As Exception
                        End Try
                    Else
                        Dim Flag As Boolean = False

                        Try
                            If DS_Director.Tables("NotestoAccount").Rows.Count > 0 Then
                                ' A director matches group i when the first name and the DIN
                                ' agree; both signing dates are then looked up in that same group.
                                If DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='FirstNameOfDirector'")(0).Item("Data") = DS_Director.Tables(0).Rows(row).Item("FName") And DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DirectorIdentificationNumberOfDirector'")(0).Item("Data") = DS_Director.Tables(0).Rows(row).Item("DIN") Then


                                    '*********** Balance sheet******************

                                    If DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningOfBalanceSheetByDirector'").Length > 0 Then
                                        S = DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningOfBalanceSheetByDirector'")(0).Item("Data")
                                    End If

                                    If S <> "" Then
                                        Dim DOS As Date
                                        DOS = WebControlCS.UtilHelper.NumberToDate(S)
                                        S = DOS.ToShortDateString()
                                        lstItems.SubItems(7).Text = S
                                        ' Clears S so the board report check below does not reuse
                                        ' the balance sheet date when the group has no board
                                        ' report row.
                                        S = ""
                                        Flag = True
                                        lstItems.BackColor = Color.FromArgb(207, 252, 213)
                                        lstItems.ForeColor = Color.FromArgb(154, 76, 54)
                                        lstItems.Checked = True

                                    End If
                                    '********************* Board Report**************
                                    If DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningBoardReport'").Length > 0 Then
                                        S = DS_Director.Tables("NotestoAccount").Select("GroupId=" & i & " and TagName='DateOfSigningBoardReport'")(0).Item("Data")
                                    End If

                                    If S <> "" Then
                                        Dim DOS As Date
                                        DOS = WebControlCS.UtilHelper.NumberToDate(S)
                                        S = DOS.ToShortDateString()
                                        lstItems.SubItems(8).Text = S
                                        lstItems.Checked = True
                                        lstItems.BackColor = Color.FromArgb(207, 252, 213)
                                        lstItems.ForeColor = Color.FromArgb(154, 76, 54)
                                        Flag = True
                                    End If
                                End If

                            Else

                                lstItems.SubItems.Add("")
                                lstItems.SubItems.Add("")

                            End If
                        Catch ex As Exception
                        End Try
                        ' Counts a matched director once, whether one or both dates were found,
                        ' because the save writes both dates under one GroupId.
                        If Flag = True Then
                            i += 1
                        End If

                    End If
                    count += 1

                Next
            End If
            ' Left True if an exception skips this line, in which case later user ticks are
            ' ignored by LstDetail_ItemChecked.
            FlagLoad = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' First deletes every note under the three structures, then rebuilds them from the list.
    ''' GroupId i is shared by managers and directors and numbered in list order, which is the order
    ''' FillListViewNew relies on when matching them back.
    ''' </summary>
    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Dim obj_string As String
        Dim st1 As String
        Dim i As Integer = 0
        Try
            conn = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            conn.Open()
            tran = conn.BeginTransaction()
            Dim lstItems As New ListViewItem
            ' Runs on the connection opened just above.
            DeleteData()
            For Each lstItems In LstDetail.Items
                ' Manager rows use ArrL_Structure(2) and write ParentTupleID from TuplesID row 2.
                If lstItems.SubItems(4).Text.Contains("Manager") Then


                    If lstItems.SubItems(7).Text.Trim <> "" Then
                        i += 1
                        Dim hs As New SortedList
                        ' Replaces the empty list created on the line above with the manager leaf
                        ' map.
                        hs = ArrL_Structure(2)
                        Dim ken As IEnumerator = hs.Keys.GetEnumerator
                        Dim val As IEnumerator = hs.Values.GetEnumerator

                        ' Keys and values are read in step, so ken.Current is the LinkId for tag
                        ' val.Current. Leaves run in ascending ID order, and any tag that is not a
                        ' date or PAN takes list column c+1: leaf 0 takes first name, leaf 1
                        ' middle name, and so on.
                        For c As Integer = 0 To hs.Count - 1
                            Try
                                ken.MoveNext()
                                val.MoveNext()
                                If val.Current.ToString.Contains("DateOfSigningOfBalanceSheetByManager") Then
                                    ' CDate parses the text written by ToShortDateString in the
                                    ' same culture, and DateToNumber turns it into the stored
                                    ' numeric form.
                                    st1 = WebControlCS.UtilHelper.DateToNumber(CDate(lstItems.SubItems(7).Text))
                                ElseIf val.Current.ToString.Contains("PermanentAccountNumberOfManager") Then
                                    st1 = lstItems.SubItems(6).Text
                                Else
                                    st1 = lstItems.SubItems(c + 1).Text
                                End If
                                If lstItems.Checked Then
                                    ' OLE DB ignores parameter names and fills each ? in the order
                                    ' parameters are added, so TagName must be added before Data.
                                    obj_string = "insert into NotesToAccount (ParentTupleID,GroupId,LinkId,TagName,Data,Flag1) values (" & DS_Director.Tables("TuplesID").Rows(2).Item("ID") & "," & i & "," & ken.Current & ",?,?," & Gbl_CurrentYear & ")"
                                    cmd = New OleDbCommand
                                    cmd.CommandText = obj_string
                                    cmd.Connection = conn
                                    cmd.Transaction = tran
                                    cmd.Parameters.AddWithValue("@TagName", val.Current.ToString)
                                    cmd.Parameters.AddWithValue("@Data", st1)
                                    cmd.ExecuteNonQuery()
                                End If
                            Catch ex As OleDbException
                                Throw
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                ElseIf lstItems.SubItems(4).Text.Contains("Company Secretary") Then
                    ' The company secretary is saved as three fixed, ungrouped rows: full name,
                    ' PAN and balance sheet date.
                    If lstItems.SubItems(7).Text.Trim <> "" Then
                        If lstItems.Checked Then
                            obj_string = "insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (4180,4181,'nameofcompanysecretary',?," & Gbl_CurrentYear & ")"
                            cmd = New OleDbCommand
                            cmd.CommandText = obj_string
                            cmd.Connection = conn
                            cmd.Transaction = tran
                            ' Joins the first, middle and last name columns with single spaces;
                            ' empty parts leave double spaces.
                            cmd.Parameters.AddWithValue("@Data", (lstItems.SubItems(1).Text.Trim & " " & lstItems.SubItems(2).Text.Trim & " " & lstItems.SubItems(3).Text.Trim))
                            cmd.ExecuteNonQuery()

                            obj_string = "insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (4180,4182,'permanentaccountnumberofcompanysecretary',?," & Gbl_CurrentYear & ")"
                            cmd = New OleDbCommand
                            cmd.CommandText = obj_string
                            cmd.Connection = conn
                            cmd.Transaction = tran
                            cmd.Parameters.AddWithValue("@Data", (lstItems.SubItems(6).Text.Trim))
                            cmd.ExecuteNonQuery()

                            obj_string = "insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (4180,4183,'dateofsigningofbalancesheetbycompanysecretary',?," & Gbl_CurrentYear & ")"
                            cmd = New OleDbCommand
                            cmd.CommandText = obj_string
                            cmd.Connection = conn
                            cmd.Transaction = tran
                            cmd.Parameters.AddWithValue("@Data", CStr(WebControlCS.UtilHelper.DateToNumber(CDate(lstItems.SubItems(7).Text))))
                            cmd.ExecuteNonQuery()

                        End If
                    End If
                Else

                    ' Flag records that this director already took a new GroupId for the balance
                    ' sheet, so the board report rows reuse it.
                    Dim Flag As Boolean = False

                    If lstItems.SubItems(7).Text.Trim <> "" Then
                        Flag = True
                        i += 1
                        Dim hs As New SortedList
                        ' Director balance sheet rows use ArrL_Structure(1) and ParentTupleID from
                        ' TuplesID row 1.
                        hs = ArrL_Structure(1)
                        Dim ken As IEnumerator = hs.Keys.GetEnumerator
                        Dim val As IEnumerator = hs.Values.GetEnumerator
                        For c As Integer = 0 To hs.Count - 1
                            Try
                                ken.MoveNext()
                                val.MoveNext()
                                If val.Current.ToString.Contains("DateOfSigningOfBalanceSheetByDirector") Then
                                    st1 = WebControlCS.UtilHelper.DateToNumber(CDate(lstItems.SubItems(7).Text))
                                Else
                                    st1 = lstItems.SubItems(c + 1).Text
                                End If
                                If lstItems.Checked Then

                                    obj_string = "insert into NotesToAccount (ParentTupleID,GroupId,LinkId,TagName,Data,Flag1) values (" & DS_Director.Tables("TuplesID").Rows(1).Item("ID") & "," & i & "," & ken.Current & ",?,?," & Gbl_CurrentYear & ")"
                                    cmd = New OleDbCommand
                                    cmd.CommandText = obj_string
                                    cmd.Connection = conn
                                    cmd.Transaction = tran
                                    cmd.Parameters.AddWithValue("@TagName", val.Current.ToString)
                                    cmd.Parameters.AddWithValue("@Data", st1)
                                    cmd.ExecuteNonQuery()


                                End If
                            Catch ex As OleDbException
                                Throw
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                    ' Board report rows use ArrL_Structure(0) and TuplesID row 0. A director with
                    ' both dates, saved as the first signing row, writes both sets under GroupId
                    ' 1.
                    If lstItems.SubItems(8).Text.Trim <> "" Then
                        ' When only the board report date is present, the balance sheet block did
                        ' not advance i, so it advances here.
                        If Flag = False Then
                            i += 1
                        End If
                        Dim hs As New SortedList
                        hs = ArrL_Structure(0)
                        Dim ken As IEnumerator = hs.Keys.GetEnumerator
                        Dim val As IEnumerator = hs.Values.GetEnumerator
                        For c As Integer = 0 To hs.Count - 1
                            Try
                                ken.MoveNext()
                                val.MoveNext()
                                ' Only the date tag is computed; every other leaf takes list
                                ' column c+1 by position, as in the balance sheet block.
                                If val.Current.ToString.Contains("DateOfSigningBoardReport") Then
                                    st1 = WebControlCS.UtilHelper.DateToNumber(CDate(lstItems.SubItems(8).Text))
                                Else
                                    st1 = lstItems.SubItems(c + 1).Text
                                End If

                                obj_string = "insert into NotesToAccount (ParentTupleID,GroupId,LinkId,TagName,Data,Flag1) values (" & DS_Director.Tables("TuplesID").Rows(0).Item("ID") & "," & i & "," & ken.Current & ",?,?," & Gbl_CurrentYear & ")"
                                cmd = New OleDbCommand
                                cmd.CommandText = obj_string
                                cmd.Connection = conn
                                cmd.Transaction = tran
                                cmd.Parameters.AddWithValue("@TagName", val.Current.ToString)
                                cmd.Parameters.AddWithValue("@Data", st1)
                                cmd.ExecuteNonQuery()


                            Catch ex As OleDbException
                                Throw
                            Catch ex As Exception
                            End Try

                        Next

                    End If
                End If
            Next
            tran.Commit()
            tran = Nothing
            ' Refreshes the in-memory notes from the database; the list itself is not rebuilt.
            GetDataNotesToAcc()
            MessageBox.Show("Record Saved")
        Catch ex As Exception
            If tran IsNot Nothing Then
                tran.Rollback()
                tran = Nothing
            End If
            MessageBox.Show(ex.Message, "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every NotesToAccount row whose LinkId is a leaf of any of the three structures, plus
    ''' the fixed company secretary link IDs. Needs conn already open and ArrL_Structure holding
    ''' three entries.
    ''' </summary>
    Private Sub DeleteData()
        Dim obj_string As String

        Dim hs As New SortedList
        Dim ken As IEnumerator
        Try
            hs = ArrL_Structure(0)
            ken = hs.Keys.GetEnumerator
            While ken.MoveNext
                obj_string = "Delete From NotesToAccount where LinkId=" & ken.Current
                cmd = New OleDbCommand
                cmd.CommandText = obj_string
                cmd.Connection = conn
                cmd.Transaction = tran
                cmd.ExecuteNonQuery()
            End While
            hs = New SortedList
            hs = ArrL_Structure(1)
            ken = hs.Keys.GetEnumerator
            While ken.MoveNext
                obj_string = "Delete From NotesToAccount where LinkId=" & ken.Current
                cmd = New OleDbCommand
                cmd.CommandText = obj_string
                cmd.Connection = conn
                cmd.Transaction = tran
                cmd.ExecuteNonQuery()
            End While
            hs = New SortedList
            hs = ArrL_Structure(2)
            ken = hs.Keys.GetEnumerator
            While ken.MoveNext
                obj_string = "Delete From NotesToAccount where LinkId=" & ken.Current
                cmd = New OleDbCommand
                cmd.CommandText = obj_string
                cmd.Connection = conn
                cmd.Transaction = tran
                cmd.ExecuteNonQuery()
            End While
            obj_string = "Delete From NotesToAccount where LinkId in (4181,4183,4182)"
            cmd = New OleDbCommand
            cmd.CommandText = obj_string
            cmd.Connection = conn
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Ticking a row opens the date panel for it, and unticking clears its dates. Because unticking
    ''' clears the dates, the save writes nothing for an unticked row, since every save branch first
    ''' requires a date in column 7 or 8.
    ''' </summary>
    Private Sub LstDetail_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles LstDetail.ItemChecked
        Try
            ' Skips the ticks that FillListViewNew sets while restoring saved rows.
            If FlagLoad = True Then
                Exit Sub
            End If
            If e.Item.Checked = True Then

                ItemIndex = e.Item.Index
                ' Making the panel visible fires grp_date_VisibleChanged, which resets the boxes
                ' to balance sheet only.
                Me.grp_date.Visible = True
                Me.grp_date.Location = New Point(370, 300)
                Me.grp_date.BringToFront()
                ' Disabling Save and the list keeps ItemIndex fixed until OK or Escape closes the
                ' panel.
                Me.btn_save.Enabled = False
                ' Copies any existing dates so that OK keeps them unless a picker is changed.
                DOSbs = e.Item.SubItems(7).Text
                DOSbr = e.Item.SubItems(8).Text
                Me.LstDetail.Enabled = False

            Else
                e.Item.SubItems(7).Text = ""
                e.Item.SubItems(8).Text = ""
                e.Item.BackColor = Color.White
                e.Item.ForeColor = Color.Black
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the panel's choice to row ItemIndex and closes the panel.
    ''' </summary>
    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Dim Lname As String
        Dim FName As String
        Dim MName As String
        Try
            ' At least one date box must be ticked; otherwise the panel stays open.
            If chk_Balsheet.Checked = False And chk_BRep.Checked = False Then
                MessageBox.Show("Please Select Atleast one Date or Press 'Esc' to Cancel", "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Falls back to the picker value only when no date was carried over from the row or
            ' set through a picker.
            If DOSbs.Trim() = "" Then

                DOSbs = dtp_bs.Value.ToShortDateString()

            End If
            If DOSbr.Trim() = "" Then

                DOSbr = dtp_br.Value.ToShortDateString()

            End If

            ' Managers and the company secretary take only the balance sheet date; the box choice
            ' matters only for the check above.
            If Me.LstDetail.Items(ItemIndex).SubItems(4).Text = "Manager" Then
                Me.LstDetail.Items(ItemIndex).SubItems(7).Text = DOSbs
                Me.LstDetail.Items(ItemIndex).Checked = True
                Me.LstDetail.Items(ItemIndex).BackColor = Color.FromArgb(207, 252, 213)
                Me.LstDetail.Items(ItemIndex).ForeColor = Color.FromArgb(154, 76, 54)
            ElseIf Me.LstDetail.Items(ItemIndex).SubItems(4).Text = "Company Secretary" Then

                Me.LstDetail.Items(ItemIndex).SubItems(7).Text = DOSbs
                Me.LstDetail.Items(ItemIndex).Checked = True
                Me.LstDetail.Items(ItemIndex).BackColor = Color.FromArgb(207, 252, 213)
                Me.LstDetail.Items(ItemIndex).ForeColor = Color.FromArgb(154, 76, 54)

            Else
                ' These take columns 1, 2 and 3 in order, so the messages show first, middle and
                ' last name.
                Lname = LstDetail.Items(ItemIndex).SubItems(1).Text
                MName = LstDetail.Items(ItemIndex).SubItems(2).Text
                FName = LstDetail.Items(ItemIndex).SubItems(3).Text
                Me.LstDetail.Items(ItemIndex).BackColor = Color.FromArgb(207, 252, 213)
                Me.LstDetail.Items(ItemIndex).ForeColor = Color.FromArgb(154, 76, 54)
                ' A director gets the ticked dates; a date whose box is unticked is cleared from
                ' its column.
                If chk_Balsheet.Checked = True And chk_BRep.Checked = True Then
                    MessageBox.Show(Lname & " " & MName & " " & FName & " has Signed Both Balance Sheet and Board Report", "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.LstDetail.Items(ItemIndex).SubItems(7).Text = DOSbs
                    Me.LstDetail.Items(ItemIndex).SubItems(8).Text = DOSbr
                    Me.LstDetail.Items(ItemIndex).Checked = True
                ElseIf chk_Balsheet.Checked = True Then

                    MessageBox.Show(Lname & " " & MName & " " & FName & " has Signed Balance Sheet", "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.LstDetail.Items(ItemIndex).SubItems(7).Text = DOSbs
                    Me.LstDetail.Items(ItemIndex).SubItems(8).Text = ""
                    Me.LstDetail.Items(ItemIndex).Checked = True


                ElseIf chk_BRep.Checked = True Then
                    MessageBox.Show(Lname & " " & MName & " " & FName & " has Signed Board Report", "QUATANO Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.LstDetail.Items(ItemIndex).SubItems(7).Text = ""
                    Me.LstDetail.Items(ItemIndex).SubItems(8).Text = DOSbr
                    Me.LstDetail.Items(ItemIndex).Checked = True
                Else
                    Me.LstDetail.Items(ItemIndex).Checked = False
                    Me.LstDetail.Items(ItemIndex).BackColor = Color.White
                    Me.LstDetail.Items(ItemIndex).ForeColor = Color.Black
                End If
            End If


            ' Clearing both strings lets the next panel start from the row's own dates.
            DOSbs = ""
            DOSbr = ""
            Me.grp_date.Visible = False
            Me.grp_date.SendToBack()
            Me.LstDetail.Enabled = True
            btn_save.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dtp_br_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_br.ValueChanged
        ' Keeps DOSbr in step with the picker, so a date picked before OK is used instead of a
        ' date carried over from the row.
        DOSbr = dtp_br.Value.ToShortDateString()
    End Sub

    Private Sub dtp_bs_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_bs.ValueChanged
        ' Also copies the balance sheet date into the board report picker, whose handler updates
        ' DOSbr when the value changes. Picking 15/09 on dtp_bs therefore sets both dates, and
        ' dtp_br can still be changed after.
        DOSbs = dtp_bs.Value.ToShortDateString()
        dtp_br.Value = dtp_bs.Value
    End Sub


    Private Sub GradientPanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradientPanel1.Click

    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fires both when the panel is shown and when it is hidden, so every opening starts with only
    ''' the balance sheet box ticked.
    ''' </summary>
    Private Sub grp_date_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grp_date.VisibleChanged
        chk_Balsheet.Checked = True
        chk_BRep.Checked = False
    End Sub
End Class
