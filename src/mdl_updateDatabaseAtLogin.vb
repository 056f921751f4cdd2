''' <summary>
''' Holds one public routine and two private helpers. UpdateDatabaseSingle runs a fixed series of
''' statements on the current company's file and calls FillMissingTupples part way through.
''' ExecuteSql runs one statement that its caller supplies. Each routine opens its own Jet
''' connection to the path Database\Comp&lt;id&gt;.mdb, so the path format must stay the same in all
''' three.
''' </summary>
Module mdl_updateDatabaseAtLogin
    ''' <summary>
    ''' Runs every statement in a fixed order over one open connection, with one ExecuteNonQuery
    ''' call each. Each statement is stored as soon as it runs. If an exception occurs part way, the
    ''' earlier changes stay, the rest are skipped, and control goes to the catch at the end. Every
    ''' UPDATE either sets a column to a constant or picks rows by Id, Name or ActualName. Running
    ''' it again at the next login therefore writes the same values. An UPDATE whose WHERE matches
    ''' no rows changes nothing and raises no error.
    ''' </summary>
    Public Sub UpdateDatabaseSingle()
        ' One Try covers the whole series, so no single statement is retried or skipped on its
        ' own. The first failure decides how far the series got.
        Dim dbconnectioniud As OleDb.OleDbConnection = Nothing
        Try
            Dim dbcmdiud As OleDb.OleDbCommand
            Dim strConnectioniud As String
            Dim sql_iud As String = ""
            ' Passed on to FillMissingTupples; this routine never sets it to True.
            Dim UpdateTemplate As Boolean = False
            ' Global_CompId picks the file: for an Id of 7 the path is <startup
            ' folder>\Database\Comp7.mdb. FillMissingTupples and ExecuteSql build the same string
            ' from their cid argument, so they reach the same file.
            strConnectioniud = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Database\Comp" & Global_CompId.ToString() & ".mdb"
            dbconnectioniud = New OleDb.OleDbConnection(strConnectioniud)
            ' If the file cannot be opened, Open throws and control lands in the catch below
            ' before any statement has run.
            dbconnectioniud.Open()
            ' The command is bound once to the open connection and reused. Each block below only
            ' swaps CommandText before calling ExecuteNonQuery. That call returns the number of
            ' rows changed, and this routine ignores it.
            dbcmdiud = New OleDb.OleDbCommand
            dbcmdiud.Connection = dbconnectioniud
            ' Sets Extra3 = 'IN' on three notes items. The Name test is an OR of three exact
            ' values, so no other row is touched. The same change is then repeated for the other
            ' tree tables.
            sql_iud = "Update MasterTreeCalNew Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' CalculationTree gets only this Extra3 fix. The renames, the Mandatory flags and the
            ' weight changes below touch only MasterTreeCalNew, MasterTree and MasterTreeTemplate.
            sql_iud = "Update CalculationTree Set Extra3 = 'IN' where Name = 'NotesPriorPeriodAndExtraordinaryItems' or Name = 'NotesForeignExchangeTransactions' or Name = 'NotesAuditorsRemuneration'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            ' A master-data fix outside the tree tables: it renames the designation row with Id 4.
            ' If no row has that Id, nothing changes.
            sql_iud = "Update DesignationMas Set Designation = 'Company Secretary' where Id = 4"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' From here on, each rename is issued three times, once each for MasterTreeCalNew,
            ' MasterTree and MasterTreeTemplate. Each one is keyed only on Id, so the same Id must
            ' mean the same item in all three tables for the names to stay in step.
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Other fixed assets, net' where Id = 1109"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Other fixed assets, net' where Id = 1109"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Other fixed assets, net' where Id = 1109"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation furniture fixtures' where Id = 1142"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation leasehold vehicles' where Id = 1153"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated amortisation commercial contractual rights' where Id = 1174"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment railway sidings' where Id = 1222"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Lease hold land, gross' where Id = 1246"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Lease hold land, gross' where Id = 1246"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Lease hold land, gross' where Id = 1246"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Residential building, gross' where Id = 1253"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Residential building, gross' where Id = 1253"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Residential building, gross' where Id = 1253"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Office equipments, gross' where Id = 1261"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Office equipments, gross' where Id = 1261"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Office equipments, gross' where Id = 1261"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Ships vessels, gross' where Id = 1267"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTree Set ActualName = 'Ships vessels, gross' where Id = 1267"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Ships vessels, gross' where Id = 1267"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Leasehold improvements, gross' where Id = 1272"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Acquired goodwill, gross' where Id = 1290"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Id 1157 comes after 1290 here. Every rename in this run sets a literal on its own
            ' distinct Id, so the order of the triples does not change the result.
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated depreciation railway sidings' where Id = 1157"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment livestock' where Id = 1220"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Accumulated impairment mines quarries' where Id = 1225"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Id 1242 gets the plain 'Gross block' label. Ids 406 and 407 below get the
            ' end-of-period and beginning-of-period forms, so three separate rows end up with
            ' ActualName values that start with 'Gross block'.
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Gross block' where Id = 1242"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Gross block' where Id = 1242"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Gross block' where Id = 1242"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Other building, gross' where Id = 1256"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Other building, gross' where Id = 1256"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Other building, gross' where Id = 1256"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Other equipments, gross' where Id = 1264"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Other equipments, gross' where Id = 1264"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Other equipments, gross' where Id = 1264"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Leasehold equipments, gross' where Id = 1275"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Patents trademarks design, gross' where Id = 1293"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Ids 406 and 407 form a pair of period labels. Each sets a literal on its own Id, so
            ' swapping the two triples would give the same result.
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Gross block, at end of period' where Id = 406"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Gross block, at end of period' where Id = 406"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Gross block, at end of period' where Id = 406"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Gross block, at beginning of period' where Id = 407"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Gross block, at beginning of period' where Id = 407"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Gross block, at beginning of period' where Id = 407"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Mandatory is written as the text '1', the same text form as the '0' that the inserts
            ' in FillMissingTupples write. Both Ids in the IN list are updated by one statement
            ' per table.
            sql_iud = "Update MasterTreeCalNew Set Mandatory = '1' where Id in (4082,4085)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set Mandatory = '1' where Id in (4082,4085)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set Mandatory = '1' where Id in (4082,4085)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Runs the taxonomy check and the row inserts on a second connection while this
            ' routine's connection stays open. It catches its own exceptions, so a failed insert
            ' shows its message and control returns here to run the remaining updates. Only its
            ' old-taxonomy branch stops the program. Because the call sits after the renames and
            ' Mandatory flags, a file that is stopped there has already received all of those
            ' changes.
            FillMissingTupples("", 2, Convert.ToString(Global_CompId), UpdateTemplate)
            ' Unlike the first Extra3 fix, this one covers only the three MasterTree tables and
            ' leaves CalculationTree alone.
            sql_iud = "Update MasterTreeCalNew Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set Extra3 = 'IN' where Name = 'NotesDirectorsRemunerationAndOtherInformation'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Matching on both Id and Name means the label is applied only if Id 2185 still holds
            ' the EquityShareWarrants item. A row with that Id but any other Name is left
            ' unchanged.
            sql_iud = "Update MasterTreeCalNew Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set ActualName = 'Equity share warrants at end of period' where Id = 2185 and Name = 'EquityShareWarrants'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Sets TagWeitht to the text '-1' for five Ids at once. Ids 2260 and 2261 fall inside
            ' that range but are not in the list, so they keep their value.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '-1' where Id in (2259,2262,2263,2264,2265)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '-1' where Id in (2259,2262,2263,2264,2265)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '-1' where Id in (2259,2262,2263,2264,2265)"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Changes the type of three FixedAssets columns to double; Flag3 is not touched. These
            ' statements run at every login, just like the updates. An error from any of them goes
            ' to the catch and skips every statement after it, including the weight and state
            ' fixes below.
            dbcmdiud.CommandText = "ALTER TABLE FixedAssets ALTER COLUMN Flag1 double"
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            dbcmdiud.CommandText = "ALTER TABLE FixedAssets ALTER COLUMN Flag2 double"
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            dbcmdiud.CommandText = "ALTER TABLE FixedAssets ALTER COLUMN Flag4 double"
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Guarded by both Id 2532 and the Name, so the weight changes only if that Id still
            ' holds this item.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '-1' where Id = 2532 and Name = 'CapitalisationManufacturingServiceCost'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '-1' where Id = 2532 and Name = 'CapitalisationManufacturingServiceCost'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '-1' where Id = 2532 and Name = 'CapitalisationManufacturingServiceCost'"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()


            ' Sets the weight to '1' for opening-balance and purchase items, chosen by exact
            ' ActualName rather than by Id. Every row with one of these names changes, wherever it
            ' sits in the tree, and a name spelled differently in the table is not matched. None
            ' of these names appear among the renames above, so the renames do not affect which
            ' rows match.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '1' where ActualName in ('Stock of Raw Materials, Opening Balance','Purchase raw materials during year','Incidental expenses purchase raw material','Adjustments raw materials','Stock of Packing Materials, Opening Balance','Purchase packing materials during year','Stock of Stores and Spares, Opening Balance','Purchase stores spares during year','Stock of Other Materials, Opening Balance','Purchase other materials during year','Stock of Traded Goods, Opening Balance','Purchase traded goods during year','Stock of Finished Goods, Opening Balance','Purchase of finished goods during period','Stock of Work-in-Progress, Opening Balance','Stock of Other Inventories, Opening Balance')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '1' where ActualName in ('Stock of Raw Materials, Opening Balance','Purchase raw materials during year','Incidental expenses purchase raw material','Adjustments raw materials','Stock of Packing Materials, Opening Balance','Purchase packing materials during year','Stock of Stores and Spares, Opening Balance','Purchase stores spares during year','Stock of Other Materials, Opening Balance','Purchase other materials during year','Stock of Traded Goods, Opening Balance','Purchase traded goods during year','Stock of Finished Goods, Opening Balance','Purchase of finished goods during period','Stock of Work-in-Progress, Opening Balance','Stock of Other Inventories, Opening Balance')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '1' where ActualName in ('Stock of Raw Materials, Opening Balance','Purchase raw materials during year','Incidental expenses purchase raw material','Adjustments raw materials','Stock of Packing Materials, Opening Balance','Purchase packing materials during year','Stock of Stores and Spares, Opening Balance','Purchase stores spares during year','Stock of Other Materials, Opening Balance','Purchase other materials during year','Stock of Traded Goods, Opening Balance','Purchase traded goods during year','Stock of Finished Goods, Opening Balance','Purchase of finished goods during period','Stock of Work-in-Progress, Opening Balance','Stock of Other Inventories, Opening Balance')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Sets '-1' for closing balances, returns and transfers, again by exact ActualName.
            ' The list includes 'Capitalisation raw other materials', so every row with that name
            ' becomes -1 first. The statements below then switch some of those rows back.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '-1' where ActualName in ('Transfer sale raw materials','Return raw materials purchased','Stock of Raw Materials, Closing Balance','Stock of Packing Materials, Closing Balance','Stock of Stores and Spares, Closing Balance','Stock of Other Materials, Closing Balance','Stock of Traded Goods, Closing Balance','Stock of Finished Goods, Closing Balance','Stock of Work-in-Progress, Closing Balance','Stock of Other Inventories, Closing Balance','Capitalisation raw other materials')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '-1' where ActualName in ('Transfer sale raw materials','Return raw materials purchased','Stock of Raw Materials, Closing Balance','Stock of Packing Materials, Closing Balance','Stock of Stores and Spares, Closing Balance','Stock of Other Materials, Closing Balance','Stock of Traded Goods, Closing Balance','Stock of Finished Goods, Closing Balance','Stock of Work-in-Progress, Closing Balance','Stock of Other Inventories, Closing Balance','Capitalisation raw other materials')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '-1' where ActualName in ('Transfer sale raw materials','Return raw materials purchased','Stock of Raw Materials, Closing Balance','Stock of Packing Materials, Closing Balance','Stock of Stores and Spares, Closing Balance','Stock of Other Materials, Closing Balance','Stock of Traded Goods, Closing Balance','Stock of Finished Goods, Closing Balance','Stock of Work-in-Progress, Closing Balance','Stock of Other Inventories, Closing Balance','Capitalisation raw other materials')"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Must run after the '-1' update above: it restores '1' for rows of that name whose id
            ' is above 2730. In the other order, the -1 update would overwrite it. Example: a row
            ' with id 2800 becomes -1 there and 1 here, while a row with id 2500 or exactly 2730
            ' stays at -1.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '1' where ActualName = 'Capitalisation raw other materials' and id > 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '1' where ActualName = 'Capitalisation raw other materials' and id > 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '1' where ActualName = 'Capitalisation raw other materials' and id > 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Sets '-1' on two capitalisation items, but only where id is below 2730. Rows with
            ' the same names at 2730 or above keep whatever weight they had, so the two id filters
            ' split the tree at the same point.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '-1' where ActualName in ('Capitalisation employee expenses','Capitalisation administration selling expenses') and id < 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '-1' where ActualName in ('Capitalisation employee expenses','Capitalisation administration selling expenses') and id < 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '-1' where ActualName in ('Capitalisation employee expenses','Capitalisation administration selling expenses') and id < 2730"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' A master-data fix: it renames the state row with Id 35, writing the text in upper
            ' case as given.
            sql_iud = "Update StateMas Set State = 'UTTARAKHAND' where Id = 35"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()


            ' Only rows of this name with id above 3000 get '-1'. A row of the same name at id
            ' 3000 or below is untouched.
            sql_iud = "Update MasterTreeCalNew Set TagWeitht = '-1' where ActualName in ('Tax effect of prior period items') and id > 3000"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTree Set TagWeitht = '-1' where ActualName in ('Tax effect of prior period items') and id > 3000"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            sql_iud = "Update MasterTreeTemplate Set TagWeitht = '-1' where ActualName in ('Tax effect of prior period items') and id > 3000"
            dbcmdiud.CommandText = sql_iud
            dbcmdiud.CommandType = CommandType.Text
            dbcmdiud.ExecuteNonQuery()

            ' Reached only when every statement above has succeeded. Setting the variables to
            ' Nothing only drops the references.
            dbconnectioniud.Close()
            dbconnectioniud = Nothing
            dbcmdiud = Nothing

        Catch ex As Exception
            ' Any failure, whether at Open, at an UPDATE or at an ALTER TABLE, ends up here with a
            ' fixed message. The exception text is not shown, and the statements after the failing
            ' one do not run.
            MessageBox.Show("Problem in updating Database")
        Finally
            If dbconnectioniud IsNot Nothing Then dbconnectioniud.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs one statement supplied by the caller against the company file chosen by cid. When
    ''' UpdateTemplate is False, it runs the same statement a second time against
    ''' Database\Template.mdb, so a False flag keeps the shared template in step with the company.
    ''' The two runs use separate connections and are not tied together. If the company run succeeds
    ''' and the template run throws, the company change stays and the catch shows the message.
    ''' </summary>
    Private Sub ExecuteSql(ByVal Strsql As String, ByVal dbRevisionNo As Double, ByVal cid As String, ByVal UpdateTemplate As Boolean)
        Try
            Dim dbcmdiud As OleDb.OleDbCommand
            Dim dbconnectioniud As OleDb.OleDbConnection
            Dim strConnectioniud As String
            ' cid is already a String, and ToString returns it unchanged, so a cid of "7" selects
            ' Comp7.mdb.
            strConnectioniud = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Database\Comp" & cid.ToString() & ".mdb"
            dbconnectioniud = New OleDb.OleDbConnection(strConnectioniud)
            dbconnectioniud.Open()
            dbcmdiud = New OleDb.OleDbCommand
            dbcmdiud.Connection = dbconnectioniud
            dbcmdiud.CommandText = Strsql
            dbcmdiud.CommandType = CommandType.Text
            ' An exception here also skips the template run, because the whole body shares one
            ' Try.
            dbcmdiud.ExecuteNonQuery()


            ' The company connection is closed before the template connection is opened, so this
            ' routine never has more than one of its connections open at a time.
            dbconnectioniud.Close()
            dbconnectioniud = Nothing
            dbcmdiud = Nothing
            ' The template file is written when the flag is False and skipped when it is True.
            If UpdateTemplate = False Then
                ' The template file has a fixed name in the same Database folder and does not
                ' depend on cid, so a call for any company writes into this one shared file.
                strConnectioniud = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Database\Template.mdb"
                dbconnectioniud = New OleDb.OleDbConnection(strConnectioniud)
                dbconnectioniud.Open()
                dbcmdiud = New OleDb.OleDbCommand
                dbcmdiud.Connection = dbconnectioniud
                dbcmdiud.CommandText = Strsql
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()

                dbconnectioniud.Close()
                dbconnectioniud = Nothing
                dbcmdiud = Nothing
            End If

        Catch ex As Exception
            ' Shows the exception's own message, then returns normally so the caller carries on.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the rows of MasterTreeCalNew and sorts the result into three bands. A count of 4225
    ''' or fewer stops the program; 4226 to 4231 adds five fixed rows to each of the three tree
    ''' tables unless MasterTreeCalNew already holds them; above 4231 does nothing. Only
    ''' MasterTreeCalNew is counted, so MasterTree and
    ''' MasterTreeTemplate get their rows based on that one table's count. Example: with 4230 rows
    ''' the inserts run and the table ends with 4235, so the next login falls in the top band and
    ''' inserts nothing.
    ''' </summary>
    Private Sub FillMissingTupples(ByVal Strsql As String, ByVal dbRevisionNo As Double, ByVal cid As String, ByVal UpdateTemplate As Boolean)
        Dim dbconnectioniud As OleDb.OleDbConnection = Nothing
        Try
            Dim dbcmdiud As OleDb.OleDbCommand
            Dim strConnectioniud As String
            Dim sqlDataAdapter As OleDb.OleDbDataAdapter
            Dim sqlDataTable As DataTable
            ' Uses the same path rule as the other two routines, keyed on cid.
            strConnectioniud = "Provider=Microsoft.Jet.OLEDB.4.0;user id=admin;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Database\Comp" & cid.ToString() & ".mdb"
            sqlDataTable = New DataTable
            dbconnectioniud = New OleDb.OleDbConnection(strConnectioniud)
            ' This connection is opened while the caller's connection to the same file is still
            ' open. The two stay open side by side until this routine closes its own.
            dbconnectioniud.Open()


            ' Count(*) without GROUP BY always returns exactly one row with one column, so
            ' Rows(0)(0) below can be read without checking for an empty table.
            sqlDataAdapter = New OleDb.OleDbDataAdapter("Select Count(*) from MasterTreeCalNew", dbconnectioniud)

            sqlDataTable = New DataTable
            sqlDataAdapter.Fill(sqlDataTable)
            ' Val reads the leading number from the string that NullCheckString returns. A count
            ' of 4225 therefore gives 4225 and takes this branch, while 4226 passes on to the next
            ' test.
            If Val(NullCheckString(sqlDataTable.Rows(0)(0))) <= 4225 Then
                ' End is not an exception, so the Catch below does not run and the process stops
                ' here. UpdateDatabaseSingle never gets control back, although the updates it ran
                ' before this call are already stored.
                MessageBox.Show("You are using the old taxonomy , Kindly contact the software vendor.")
                End
            End If
            ' Reached only when the count is above 4225. The test reuses the value already read,
            ' so both checks see the same count, and also requires that the rows are not present.
            If Val(NullCheckString(sqlDataTable.Rows(0)(0))) <= 4231 AndAlso Val(NullCheckString(New OleDb.OleDbCommand("Select Count(*) from MasterTreeCalNew where Name = 'RevenuesFromSegment'", dbconnectioniud).ExecuteScalar())) = 0 Then
                dbcmdiud = New OleDb.OleDbCommand
                dbcmdiud.Connection = dbconnectioniud
                ' The five rows go into MasterTreeCalNew first, then MasterTree, then
                ' MasterTreeTemplate, all through one command on the connection that is still
                ' open. Every table gets the same values: three segment items under PatentID 3653
                ' with TagOrder 4, 14 and 15, and two guaranteed-party items under PatentID 3799
                ' with TagOrder 1 and 2. Weights and Mandatory are written as the text '0'.
                dbcmdiud.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                ' Items with no debit or credit side get a single space in Balance rather than an
                ' empty value. The guaranteed-party rows below do the same.
                dbcmdiud.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                ' The guaranteed-party rows start a second group under PatentID 3799 with DataType
                ' 'string' and PeriodType 'duration'. Their TagOrder restarts at 1 within that
                ' group.
                dbcmdiud.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                ' This is the only row whose DataType is the in-ca-types CIN type, and it also
                ' carries NameSpace 'in-ca' instead of 'in-gaap'. Both columns differ together for
                ' this item in all three tables.
                dbcmdiud.CommandText = "insert into MasterTreeCalNew (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()


                ' If any insert fails, the block ends there. Rows already inserted, in this table
                ' or an earlier one, stay, so the three tables can end up with different subsets
                ' of the five rows. The catch then shows the message and the caller continues.
                dbcmdiud.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()

                dbcmdiud.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTree (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()

                ' These rows go into MasterTreeTemplate inside the company file, not into the
                ' separate Template.mdb that ExecuteSql writes to.
                dbcmdiud.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'RevenuesFromSegment',4,'0','SubItem','monetary','duration','credit','Revenues from segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AssetsAttributableToSegment',14,'0','SubItem','monetary','instant',' ','Assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()

                dbcmdiud.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3653,'AdditionsToNoncurrentAssetsAttributableToSegment',15,'0','SubItem','monetary','duration','debit','Additions to non-current assets attributable to segment','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'NameOfGuaranteedParty',1,'0','SubItem','string','duration',' ','Name of guaranteed party','item','0','in-gaap')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()
                dbcmdiud.CommandText = "insert into MasterTreeTemplate (PatentID,Name,TagOrder,TagWeitht,Extra3,DataType,PeriodType,Balance,ActualName,ItemType,Mandatory,NameSpace) values (3799,'CINOfGuaranteedParty',2,'0','SubItem','in-ca-types:CINNumber','duration',' ','CIN of guaranteed party','item','0','in-ca')"
                dbcmdiud.CommandType = CommandType.Text
                dbcmdiud.ExecuteNonQuery()

            End If

            ' Closes this routine's connection before control returns to UpdateDatabaseSingle,
            ' which still has its own connection open to the same file.
            dbconnectioniud.Close()
            dbconnectioniud = Nothing
            dbcmdiud = Nothing
            sqlDataAdapter = Nothing
            sqlDataTable = Nothing
        Catch ex As Exception
            ' Shows the raw exception message, then returns so that UpdateDatabaseSingle goes on
            ' with its remaining statements.
            MessageBox.Show(ex.Message)
        Finally
            If dbconnectioniud IsNot Nothing Then dbconnectioniud.Close()
        End Try

    End Sub


End Module
