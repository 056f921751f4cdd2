Imports System.Data.OleDb

Module mdl_updateDatabase
    ''' <summary>
    ''' Loops over every company listed in WCORG.mdb and sends each revision-tagged change to that
    ''' company's database through ExecuteSql or FillMissingTupples. The helpers open and close
    ''' their own connections for every call, so nothing stays open between steps. The order of
    ''' calls inside the loop matters only in that all statements for one company finish before the
    ''' next company starts.
    ''' </summary>
    Sub UpdateDatabase()
        ' Anything that reaches this level, such as WCORG.mdb failing to open or the Organisation
        ' query failing, ends the whole routine with no message. Failures of single statements are
        ' caught inside ExecuteSql and FillMissingTupples, so they show a message and the loop
        ' goes on to the next statement and company.
        Try
            Dim objcmd As OleDbCommand
            Dim objCon As OleDbConnection
            Dim strCon As String

            ' The company list comes from WCORG.mdb in the Database folder under
            ' Application.StartupPath, the folder of the running executable, not from the current
            ' working directory.
            strCon = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=<database-password>;Data Source=" + Application.StartupPath + "\Database\WCORG.mdb"

            objCon = New OleDbConnection(strCon)
            objCon.Open()

            objcmd = New OleDbCommand
            objcmd.Connection = objCon
            ' Sorting by CompanyID fixes which company is handled first. That first company is the
            ' only pass in which the template database also receives each change, as set up by
            ' UpdateTemplate below.
            objcmd.CommandText = "select * from Organisation order by CompanyID"
            objcmd.CommandType = CommandType.Text
            Dim da As New OleDbDataAdapter(objcmd)
            Dim ds As New DataSet
            ' Fill copies the rows into the DataSet, so the connection can be closed before the
            ' loop. Every later step works from this in-memory copy. With no Organisation rows the
            ' loop body never runs, and neither the company databases nor Template.mdb change.
            da.Fill(ds)

            objCon.Close()
            objCon = Nothing
            objcmd = Nothing

            ' Strsql is reused for every statement. Each assignment fully replaces the text before
            ' the matching ExecuteSql call reads it.
            Dim Strsql As String = ""
            ' UpdateTemplate starts False so that the first company's pass also writes every
            ' change into Template.mdb. It is switched to True at the end of that pass, so later
            ' companies do not apply the same statements to the template again.
            Dim UpdateTemplate As Boolean = False
            ' Convert.ToString turns a DBNull CompanyID into an empty string. ExecuteSql would
            ' then look for a file named Comp.mdb, fail to open it, and show the error message.
            For Each dr As DataRow In ds.Tables(0).Rows

                ' Each change is written three times, once per table: MasterTreeCalNew, MasterTree
                ' and MasterTreeTemplate. All three copies are tables inside the same company
                ' file. The second argument is the revision tag ExecuteSql compares with
                ' Global_DatabaseVer_old; this group is tagged 1.1.
                Strsql = "Update MasterTreeCalNew Set Extra3 = 'SubItem' where Id = 2248"
                ExecuteSql(Strsql, 1.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set Extra3 = 'SubItem' where Id = 2248"
                ExecuteSql(Strsql, 1.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set Extra3 = 'SubItem' where Id = 2248"
                ExecuteSql(Strsql, 1.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' Revision 1.4 sets Extra3 by Name rather than by Id, so every row carrying one of
                ' the three names changes. An OR clause matching no rows is not an error;
                ' ExecuteNonQuery just affects nothing.
                Strsql = "Update MasterTreeCalNew Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
                ExecuteSql(Strsql, 1.4, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
                ExecuteSql(Strsql, 1.4, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
                ExecuteSql(Strsql, 1.4, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                ' This revision 1.4 change alone is also applied to CalculationTree, a fourth
                ' table the other groups do not touch.
                Strsql = "Update CalculationTree Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
                ExecuteSql(Strsql, 1.4, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' This single-table change to DesignationMas shares revision tag 1.4 with the
                ' Extra3 group above. With Global_DatabaseVer_old at 1.4 or higher it is skipped
                ' together with them.
                Strsql = "Update DesignationMas Set Designation = 'Company Secretary' where Id = 4"
                ExecuteSql(Strsql, 1.4, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' The revision 1.5 block renames ActualName for a fixed list of Ids. Each Id is
                ' updated in the same three tables in the same order, with one connection opened
                ' per statement.
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Other fixed assets, net' where Id = 1109"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Other fixed assets, net' where Id = 1109"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Other fixed assets, net' where Id = 1109"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Lease hold land, gross' where Id = 1246"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Lease hold land, gross' where Id = 1246"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Lease hold land, gross' where Id = 1246"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Residential building, gross' where Id = 1253"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Residential building, gross' where Id = 1253"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Residential building, gross' where Id = 1253"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Office equipments, gross' where Id = 1261"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Office equipments, gross' where Id = 1261"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Office equipments, gross' where Id = 1261"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Ships vessels, gross' where Id = 1267"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Ships vessels, gross' where Id = 1267"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Ships vessels, gross' where Id = 1267"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Gross block' where Id = 1242"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Gross block' where Id = 1242"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Gross block' where Id = 1242"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Other building, gross' where Id = 1256"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Other building, gross' where Id = 1256"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Other building, gross' where Id = 1256"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Other equipments, gross' where Id = 1264"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Other equipments, gross' where Id = 1264"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Other equipments, gross' where Id = 1264"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                ' Ids 406 and 407 sit outside the 1100–1300 range of the other 1.5 renames but
                ' carry the same revision tag. They are applied or skipped together with the rest
                ' of this block.
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Gross block, at end of period' where Id = 406"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Gross block, at end of period' where Id = 406"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Gross block, at end of period' where Id = 406"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Gross block, at beginning of period' where Id = 407"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Gross block, at beginning of period' where Id = 407"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Gross block, at beginning of period' where Id = 407"
                ExecuteSql(Strsql, 1.5, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' Revision 1.9 sets Mandatory to the text '1' for both Ids in one statement per
                ' table. The value is written as a string literal, as the inserts in
                ' FillMissingTupples also do for Mandatory.
                Strsql = "Update MasterTreeCalNew Set Mandatory = '1' where Id in (4082,4085)"
                ExecuteSql(Strsql, 1.9, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set Mandatory = '1' where Id in (4082,4085)"
                ExecuteSql(Strsql, 1.9, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set Mandatory = '1' where Id in (4082,4085)"
                ExecuteSql(Strsql, 1.9, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' The segment and guaranteed-party rows are added by FillMissingTupples rather
                ' than ExecuteSql. It decides from a row count whether to insert, and it receives
                ' the same company id and UpdateTemplate flag. Its empty first argument and 2.0
                ' tag are passed along with the call.
                FillMissingTupples("", 2.0, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' Revision 2.1 extends the Extra3 = 'IN' setting from the 1.4 group to one more
                ' Name, again in the three tree tables only.
                Strsql = "Update MasterTreeCalNew Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' Matching both Id and Name means the row with Id 2185 is renamed only while its
                ' Name is still 'EquityShareWarrants'. If that Id holds another Name, zero rows
                ' change and no error is raised.
                Strsql = "Update MasterTreeCalNew Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTree Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)
                Strsql = "Update MasterTreeTemplate Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
                ExecuteSql(Strsql, 2.1, Convert.ToString(dr.Item("CompanyID")), UpdateTemplate)

                ' This is set after every statement for the first company has run, so each
                ' template write happened at most once, during that first pass. If a statement
                ' failed for the first company, its template write was skipped with it, and later
                ' companies never retry it.
                UpdateTemplate = True
            Next dr

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs one SQL statement against the database of company cid, and also against Template.mdb
    ''' while UpdateTemplate is False. It does this only when the statement's revision tag is newer
    ''' than Global_DatabaseVer_old.
    ''' </summary>
    Private Sub ExecuteSql(ByVal Strsql As String, ByVal dbRevisionNo As Double, ByVal cid As String, ByVal UpdateTemplate As Boolean)
        ' The comparison is strictly greater, so a statement tagged with the installed revision
        ' itself is skipped. For example, with Global_DatabaseVer_old at 1.5, tags 1.1, 1.4 and
        ' 1.5 do nothing, while 1.9 and 2.1 run.
        If dbRevisionNo > Global_DatabaseVer_old Then
            Try
                Dim objcmd As OleDbCommand
                Dim objCon As OleDbConnection
                Dim strCon As String

                ' The company database file name is built as Comp followed by the id text, so a
                ' CompanyID of 12 opens Database\Comp12.mdb beside the executable.
                strCon = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=<database-password>;Data Source=" + Application.StartupPath + "\Database\Comp" + cid.ToString() + ".mdb"

                objCon = New OleDbConnection(strCon)
                objCon.Open()

                objcmd = New OleDbCommand
                objcmd.Connection = objCon
                objcmd.CommandText = Strsql
                objcmd.CommandType = CommandType.Text
                ' The count of affected rows is not checked. An Id or Name that matches nothing
                ' counts as success, and the template step still follows.
                objcmd.ExecuteNonQuery()

                objCon.Close()
                objCon = Nothing
                objcmd = Nothing

                ' The template write comes after the company write inside the same Try. If the
                ' company statement throws, control jumps to the Catch and the template never
                ' receives this statement.
                If UpdateTemplate = False Then

                    ' Template.mdb receives exactly the same SQL text, so the tables named in each
                    ' statement must also exist there, or that write fails into the Catch below.
                    strCon = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=<database-password>;Data Source=" + Application.StartupPath + "\Database\Template.mdb"

                    objCon = New OleDbConnection(strCon)
                    objCon.Open()

                    objcmd = New OleDbCommand
                    objcmd.Connection = objCon
                    objcmd.CommandText = Strsql
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()

                    objCon.Close()
                    objCon = Nothing
                    objcmd = Nothing
                End If
            Catch ex As Exception
                ' A failure shows its text in a message box and returns normally. The caller then
                ' continues with the next statement, so one bad company file produces one message
                ' per statement sent to it.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds three segment items under PatentID 3653 and two guaranteed-party items under PatentID
    ''' 3799 to the three tree tables. It does this first in the company's database and then, while
    ''' UpdateTemplate is False, in Template.mdb. Each database gets its own row-count check.
    ''' </summary>
    Private Sub FillMissingTupples(ByVal Strsql As String, ByVal dbRevisionNo As Double, ByVal cid As String, ByVal UpdateTemplate As Boolean)
        Try
            Dim objcmd As OleDbCommand
            Dim objCon As OleDbConnection
            Dim strCon As String
            Dim da1 As OleDbDataAdapter
            Dim dt1 As DataTable = New DataTable

            ' This uses the same company file naming as ExecuteSql, so CompanyID 12 again maps to
            ' Database\Comp12.mdb.
            strCon = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=<database-password>;Data Source=" + Application.StartupPath + "\Database\Comp" + cid.ToString() + ".mdb"

            dt1 = New DataTable
            objCon = New OleDbConnection(strCon)
            objCon.Open()
            ' The decision to insert rests only on the number of rows in MasterTreeCalNew.
            ' MasterTree and MasterTreeTemplate are filled on that same decision without being
            ' counted themselves.
            da1 = New OleDbDataAdapter("Select Count(*) from MasterTreeCalNew", objCon)
            dt1 = New DataTable
            da1.Fill(dt1)

            ' The count passes through NullCheckString and Val to become a number. A count of 4231
            ' leads to all fifteen inserts, while 4232 skips them, and so does a MasterTreeCalNew
            ' that already holds RevenuesFromSegment.
            If Val(NullCheckString(dt1.Rows(0).Item(0))) <= 4231 AndAlso Val(NullCheckString(New OleDbCommand("Select Count(*) from MasterTreeCalNew where Name = 'RevenuesFromSegment'", objCon).ExecuteScalar())) = 0 Then
                objcmd = New OleDbCommand
                objcmd.Connection = objCon
                ' Id is not among the listed columns, so each new row takes whatever Id the table
                ' supplies. The three 3653 rows use TagOrder 4, 14 and 15 within that parent.
                objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                ' The guaranteed-party rows are the two placed under PatentID 3799, with TagOrder
                ' 1 and 2. Their Balance is a single space rather than a credit or debit value.
                objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                ' This row differs from the others in its DataType, 'in-ca-types:CINNumber', and
                ' its NameSpace, 'in-ca'. Every other inserted row uses 'in-gaap'.
                objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                ' The same five rows, with identical values, go into MasterTree. One command
                ' object is reused with only its CommandText changed.
                objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                ' The third copy of the five rows goes into MasterTreeTemplate inside the company
                ' file. This table is separate from the Template.mdb database handled below.
                objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
                objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                objcmd.CommandType = CommandType.Text
                objcmd.ExecuteNonQuery()
            End If

            ' No transaction wraps the fifteen inserts. If one throws, the rows already inserted
            ' stay, this close is skipped, and the Catch shows the message.
            objCon.Close()
            objCon = Nothing
            objcmd = Nothing
            da1 = Nothing
            dt1 = Nothing

            ' Template.mdb is checked and filled only while UpdateTemplate is False, which happens
            ' during the first company's pass. Its row count is read separately, so the template
            ' can be filled even when the company file was not, or the other way round.
            If UpdateTemplate = False Then
                strCon = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=<database-password>;Data Source=" + Application.StartupPath + "\Database\Template.mdb"

                objCon = New OleDbConnection(strCon)
                objCon.Open()

                objcmd = New OleDbCommand
                ' The count again comes from Template.mdb's own MasterTreeCalNew table, and the
                ' same 4231 limit and RevenuesFromSegment test apply as for the company file.
                da1 = New OleDbDataAdapter("Select Count(*) from MasterTreeCalNew", objCon)
                dt1 = New DataTable
                da1.Fill(dt1)

                If Val(NullCheckString(dt1.Rows(0).Item(0))) <= 4231 AndAlso Val(NullCheckString(New OleDbCommand("Select Count(*) from MasterTreeCalNew where Name = 'RevenuesFromSegment'", objCon).ExecuteScalar())) = 0 Then
                    objcmd = New OleDbCommand
                    objcmd.Connection = objCon
                    ' These fifteen inserts repeat the company-file rows value for value. A change
                    ' to any item's values has to be made in both blocks to keep the company files
                    ' and the template alike.
                    objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                    objcmd.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                    objcmd.CommandType = CommandType.Text
                    objcmd.ExecuteNonQuery()
                End If
                ' This close runs whether or not the inserts were needed, but only on the path
                ' without an exception.
                objCon.Close()
                objCon = Nothing
                objcmd = Nothing
            End If
        Catch ex As Exception
            ' A failure in either the company part or the template part ends the call here with a
            ' message. When the company part fails, the template part is not reached for this
            ' call.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Module
