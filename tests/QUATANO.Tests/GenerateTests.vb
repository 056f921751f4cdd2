' Drives the tagging windows of a logged-in company: the spreadsheet tuple sheets, director
' signing, the error report and the Generate step that writes the XBRL instance. The tests check
' what these leave in the company database, in Messages and in the XML file. Start gives each test
' a fresh company Acme with its main window, and Sql seeds and reads that company's tables
' directly. Put, Click and ShareRow work the spreadsheet through the DataGridView inside it, while
' Dialogs and ChooseFile answer the modal windows a click opens. Generate chains these as a user
' would: handler first, then menu, statement, dates and button. TagBalanceSheet seeds the amounts
' and notes that the Generate and import tests read back.
Imports QUATANO
Imports System.Reflection

Public Class GenerateTests

    ''' <summary>A company, logged in, with the main window open as Frm_Splash.Start opens it.</summary>
    Private Shared Sub Start()
        ' OpenForms is copied to a list first, because each Close removes a form from it while it
        ' is being walked, which would break the enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        ' obj_frm_main is the shared main window whose menu items the tests click.
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        Pump()
    End Sub

    ''' <summary>Runs SQL on the company database through the program's database classes.</summary>
    Private Shared Function Sql(ByVal text As String) As DataTable
        Dim asm As Assembly = GetType(frm_Main).Assembly
        ' The database is the logged-in company's: ConnSTR, then Global_Comp, then ".mdb", e.g.
        ' Comp1.mdb, or Comp2.mdb once the import test logs into a second company. The OleDb types
        ' come late-bound from the program's own assembly.
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & Global_Comp & ".mdb")
        Dim t As New DataTable
        Try
            cn.Open()
            ' Text starting with "select", in any case, fills the returned table; anything else
            ' runs through ExecuteNonQuery and returns an empty table. Finally closes the
            ' connection even when the statement throws.
            If text.ToLower.StartsWith("select") Then
                Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), text, cn).Fill(t)
            Else
                Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), text, cn).ExecuteNonQuery()
            End If
        Finally
            cn.Close()
        End Try
        Return t
    End Function

    ''' <summary>Types a value into a cell of the spreadsheet as the user does (the grid's edit, then the control's EndEdit).</summary>
    Private Shared Sub Put(ByVal ax As AxOWC11.AxSpreadsheet, ByVal cell As String, ByVal value As String)
        Dim grid As DataGridView = ax.Controls.OfType(Of DataGridView).First
        ' Range gives 1-based row and column while the grid indexer takes (column, row) from 0, so
        ' "C5" becomes grid(2, 4); the cell is selected first so the control's active cell is the
        ' one written.
        Dim r As Integer = ax.ActiveSheet.Range(cell).Row, c As Integer = ax.ActiveSheet.Range(cell).Column
        ax.ActiveSheet.Range(cell).Select()
        grid(c - 1, r - 1).Value = value
    End Sub

    ''' <summary>Clicks a cell of the spreadsheet.</summary>
    Private Shared Sub Click(ByVal ax As AxOWC11.AxSpreadsheet, ByVal cell As String)
        Dim grid As DataGridView = ax.Controls.OfType(Of DataGridView).First
        Dim r As Integer = ax.ActiveSheet.Range(cell).Row, c As Integer = ax.ActiveSheet.Range(cell).Column
        ax.ActiveSheet.Range(cell).Select()
        ' CellClick has no public trigger, so the protected OnCellClick is invoked by reflection
        ' with the same 0-based column and row.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(c - 1, r - 1)})
    End Sub

    ''' <summary>Fills a row of the share capital sheet: type, nature, then nominal value and number for authorised, issued, subscribed and paid-up.</summary>
    Private Shared Sub ShareRow(ByVal ax As AxOWC11.AxSpreadsheet, ByVal row As Integer, ByVal type As String, ByVal ParamArray v() As String)
        Put(ax, "B" & row, type)
        Put(ax, "C" & row, "Shares of Rs " & v(0))
        Dim cols() As String = {"D", "E", "G", "H", "J", "K", "M", "N"}
        For i As Integer = 0 To 7
            Put(ax, cols(i) & row, v(i))
        Next
        Click(ax, "C" & row)
    End Sub

    ''' <summary>Answers each other modal window once, from the message loop (so that it may open message boxes in turn).</summary>
    Private Shared Sub Dialogs(ByVal act As Action(Of Form))
        ' seen stops a form from being answered twice if OnDialog reports it again; setting
        ' OnDialog replaces any handler set before.
        Dim seen As New HashSet(Of Form)
        OnDialog = Sub(d As Form)
                       If seen.Add(d) Then d.BeginInvoke(New Action(Sub() act(d)))
                   End Sub
    End Sub

    ''' <summary>The file dialog (Open/Save) behind a dialog window, or Nothing.</summary>
    Private Shared Function FileDialogOf(ByVal d As Form) As FileDialog
        ' Every public and non-public instance field of the window's own type is checked, and the
        ' first holding a FileDialog is returned; Generate's handler tells file dialogs from the
        ' program's windows this way.
        For Each fi As FieldInfo In d.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If TypeOf fi.GetValue(d) Is FileDialog Then Return CType(fi.GetValue(d), FileDialog)
        Next
        Return Nothing
    End Function

    ''' <summary>The file name the last file dialog proposed.</summary>
    Private Shared Proposed As String

    ''' <summary>Types the file name into a file dialog and presses its Save/Open button, as the user does.</summary>
    Private Shared Sub ChooseFile(ByVal d As Form, ByVal file As String)
        ' The name shown before typing is the one the program proposed, e.g. BS_Acme_ with today's
        ' ddMMyyyy and .xml in the Generate test.
        Proposed = FileDialogOf(d).FileName
        Dim all As New List(Of Control)
        ' walk is declared as Nothing first so the lambda can call itself; it lists the dialog and
        ' every nested control, depth first.
        Dim walk As Action(Of Control) = Nothing
        walk = Sub(c As Control)
                   all.Add(c)
                   For Each x As Control In c.Controls
                       walk(x)
                   Next
               End Sub
        walk(d)
        ' The file-name box is the first control whose type is exactly ComboBox, not a derived
        ' class, and whose style is not DropDownList, so its text can be typed.
        all.First(Function(c) c.GetType Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
        ' The button is matched by caption, Save or Open, so one method serves both kinds of
        ' dialog.
        CType(all.First(Function(c) TypeOf c Is Button AndAlso (c.Text = "Save" Or c.Text = "Open")), Button).PerformClick()
    End Sub

    ''' <summary>A row of the director master (DesignationMas codes: 1 Director, 2 Managing Director, 4 Company Secretary).</summary>
    Private Shared Sub AddDirector(ByVal din As String, ByVal first As String, ByVal middle As String, ByVal last As String, ByVal designation As Integer, ByVal dob As Integer)
        ' dob is a yyyyMMdd number, e.g. 19650412, which the directors sheet shows as 12.04.1965;
        ' PAN is left empty.
        Sql("insert into DirectorMas (DIN, FName, MName, LName, Designation, DOB, PAN) values ('" & din & "', '" & first & "', '" & middle & "', '" & last & "', " & designation & ", " & dob & ", '')")
    End Sub

    ''' <summary>Tagged amounts (current, previous year) and tuple and note rows of a small balanced balance sheet.</summary>
    Private Shared Sub TagBalanceSheet()
        ' Each string is "LinkId current previous": "33 7500 6000" puts 7500 in LinkedAmount and
        ' 6000 in PreviousLinkedAmount for LinkId 33. The Generate test expects 33 back as
        ' PaidupShareCapital and 65's previous amount as ApplicationOfFunds.
        For Each a As String In {"33 7500 6000", "171 7500 6000", "173 7500 6000", "41 7500 6000", "55 7500 6000", "229 7500 6000", "230 7500 6000", "65 7500 6000"}
            Dim v() As String = a.Split(" "c)
            Sql("insert into LinkedAmount (LinkId, Amount1) values (" & v(0) & ", " & v(1) & ")")
            Sql("insert into PreviousLinkedAmount (LinkId, Amount1) values (" & v(0) & ", " & v(2) & ")")
        Next
        ' FlagN1 on LinkId 33 becomes the footnote "Issued at par" linked to the current-year
        ' PaidupShareCapital fact.
        Sql("update LinkedAmount set FlagN1 = 'Issued at par' where LinkId = 33")
        ' 0.6 and 0.4 sum to 1, as the equity capital breakup check requires; the error-report
        ' test gives 72 alone 0.5 to break it. 72 is written as
        ' ProportionOfEquityCapitalHeldByPromoters with the Pure unit.
        Sql("insert into LinkedAmount (LinkId, Amount1) values (72, 0.6)")
        Sql("insert into LinkedAmount (LinkId, Amount1) values (73, 0.4)")
        ' Each string is "ParentTupleID|LinkId|TagName|Data": 174 is the share capital tuple, 4085
        ' the auditors, 4150 and 4140 balance-sheet and board-report signing; dates are yyyyMMdd
        ' text such as 20110601.
        For Each n As String In {"174|175|TypeOfShare|Equity", "174|187|NumberOfPaidUpShares|750", "174|188|ValueOfPaidUpShares|7500",
                                 "4085|4086|NameOfAuditFirm|Rao & Co", "4085|4088|MembershipNumberOfAuditor|1234",
                                 "4150|4151|FirstNameOfDirector|Anil", "4150|4156|DateOfSigningOfBalanceSheetByDirector|20110601",
                                 "4140|4141|FirstNameOfDirector|Anil", "4140|4146|DateOfSigningBoardReport|20110601",
                                 "0|4149||Board report", "0|4082||Auditors report", "0|4097||Basis of presentation"}
            Dim v() As String = n.Split("|"c)
            ' Parent 0 marks a plain note, put in GroupId 0, while tuple rows go in group 1; Flag1
            ' files every row under 2011.
            Sql("insert into NotesToAccount (ParentTupleID, LinkId, TagName, Data, GroupId, Flag1) values (" & v(0) & ", " & v(1) & ", '" & v(2) & "', '" & v(3) & "', " & IIf(v(0) = "0", 0, 1) & ", 2011)")
        Next
    End Sub

    ''' <summary>Generate, as the user runs it: the statement picked, the dates of both years ticked, Create Instance Document,
    ''' the text block setting asked for once, the file saved under the given name.</summary>
    Private Shared Function Generate(ByVal file As String, Optional ByVal dates As Action(Of frm_GenerateXML) = Nothing, Optional ByVal report As Action(Of Frm_ErrReport) = Nothing) As frm_GenerateXML
        ' report is called unchecked, so a run that opens the error report needs one passed in;
        ' Frm_OtherSettings is saved as shown.
        Dialogs(Sub(d As Form)
                    If TypeOf d Is Frm_OtherSettings Then
                        CType(d, Frm_OtherSettings).btn_Save.PerformClick()
                    ElseIf FileDialogOf(d) IsNot Nothing Then
                        ChooseFile(d, file)
                    ElseIf TypeOf d Is Frm_ErrReport Then
                        report(d)
                    End If
                End Sub)
        ' The menu click opens frm_GenerateXML, which the program keeps in Obj_frm_GenerateXML.
        obj_frm_main.GenerateToolStripMenuItem.PerformClick()
        Pump()
        Dim g As frm_GenerateXML = Obj_frm_GenerateXML
        ' Index 1 picks the statement; setting SelectedIndex in code raises SelectedIndexChanged
        ' but not SelectionChangeCommitted, so that handler is invoked by reflection as a user's
        ' choice would raise it.
        g.WebCombo1.SelectedIndex = 1
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g.WebCombo1, {EventArgs.Empty})
        Pump(1000)
        ' All six pickers are ticked before dates runs, so a test can untick or reset any of them,
        ' as the date-rule test unticks dte_CStart.
        For Each d As DateTimePicker In {g.dte_CStart, g.dte_CEnd, g.dte_CMeetng, g.dte_PStart, g.dte_PEnd, g.dte_PMeetng}
            d.Checked = True
        Next
        If dates IsNot Nothing Then dates(g)
        g.Button1.PerformClick()
        Pump()
        Return g
    End Function

    ''' <summary>The dates of an April-March year and the year before, both years' meetings in June, no closure.</summary>
    Private Shared Sub ValidDates(ByVal g As frm_GenerateXML)
        ' Both years run April to March: the previous year ends 2010-03-31, the day before the
        ' current one starts, and each meeting comes after its year's end.
        g.dte_CStart.Value = New Date(2010, 4, 1) : g.dte_CEnd.Value = New Date(2011, 3, 31) : g.dte_CMeetng.Value = New Date(2011, 6, 1)
        g.dte_PStart.Value = New Date(2009, 4, 1) : g.dte_PEnd.Value = New Date(2010, 3, 31) : g.dte_PMeetng.Value = New Date(2010, 6, 1)
        For Each d As DateTimePicker In {g.dte_CStart, g.dte_CEnd, g.dte_CMeetng, g.dte_PStart, g.dte_PEnd, g.dte_PMeetng}
            d.Checked = True
        Next
        g.dte_CClosureStart.Checked = False
        g.dte_CClosureEnd.Checked = False
    End Sub

    <Fact>
    Public Sub ShareCapitalSheetSavesItsRowsAndTotals()
        Start()
        obj_frm_main.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.PerformClick()
        Pump()
        Dim f As frm_FillTouple = obj_Filltouple
        Assert.Equal("Details of every class of share capital", f.lbl_Name.Text)
        ' Row 1 holds the column labels, E1 being the number of authorised shares.
        Assert.Equal("Number Of Authorised Shares", f.ExcelObj.ActiveSheet.Range("E1").Text)
        ' Row 5 is Equity: 1000 authorised shares of Rs 10, 800 issued and subscribed, 750 paid
        ' up; row 6 is Preference at Rs 100, with 50 authorised and 40 of each other kind.
        ShareRow(f.ExcelObj, 5, "Equity", "10", "1000", "10", "800", "10", "800", "10", "750")
        ShareRow(f.ExcelObj, 6, "Preference", "100", "50", "100", "40", "100", "40", "100", "40")
        f.btn_Save.PerformClick()
        Pump()
        Assert.Contains("Record Saved", Messages)
        ' GroupId follows the sheet row, 1 Equity and 2 Preference, and together they give 28
        ' rows; the paid-up value 7500 is 750 × 10.
        Dim rows As DataTable = Sql("select GroupId, TagName, Data from NotesToAccount where ParentTupleID = 174 and Flag1 = 2011")
        Assert.Equal(28, rows.Rows.Count)
        Assert.Equal("Preference", rows.Select("GroupId = 2 and TagName = 'TypeOfShare'")(0)("Data"))
        Assert.Equal("7500", rows.Select("GroupId = 1 and TagName = 'ValueOfPaidUpShares'")(0)("Data"))
        Dim total = Function(id As Integer) CDbl(Sql("select Amount1 from LinkedAmount where LinkId = " & id).Rows(0)(0))
        ' Each total is value times number: authorised Equity 10 × 1000 = 10000 (163), Preference
        ' 100 × 50 = 5000 (162), together 15000 (161); issued 10 × 800 + 100 × 40 = 12000 (153).
        Assert.Equal(10000.0, total(163))
        Assert.Equal(5000.0, total(162))
        Assert.Equal(15000.0, total(161))
        Assert.Equal(12000.0, total(153))
        Dim sheet = f.ExcelObj.ActiveSheet
        ' A third group goes straight into the table, with LinkId and tag name read from cells C2
        ' and C3, so reopening must show a row never typed, numbered 3 in A7.
        Sql("insert into NotesToAccount (ParentTupleID, LinkId, GroupId, TagName, Data, Flag1) values (174, " & sheet.Range("C2").Text & ", 3, '" & sheet.Range("C3").Text & "', 'Shares of Rs 5', 2011)")
        f.Close()
        obj_frm_main.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.PerformClick()
        Pump()
        sheet = obj_Filltouple.ExcelObj.ActiveSheet
        Assert.Equal("Preference", sheet.Range("B6").Text)
        ' O6 shows 4000, the Preference paid-up value 100 × 40.
        Assert.Equal("4000", sheet.Range("O6").Text)
        Assert.Equal({"Shares of Rs 100", "3", "Shares of Rs 5"}, {sheet.Range("C6").Text, sheet.Range("A7").Text, sheet.Range("C7").Text})
        ' Pressing Down from C5 is expected to show the sheet tooltip with the column label from
        ' C1; the tooltip window is read from a non-public ToolTip field by name.
        sheet.Range("C5").Select()
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj_Filltouple.ExcelObj.Controls.OfType(Of DataGridView).First, {New KeyEventArgs(Keys.Down)})
        Dim tip As Control = GetType(ToolTip).GetField("tooltip_window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj_Filltouple.TT_Sheet)
        Assert.True(tip.Visible)
        Assert.Equal(sheet.Range("C1").Text, tip.Text)
    End Sub

    <Fact>
    Public Sub DirectorsSheetIsFilledFromTheDirectorMaster()
        Start()
        ' Designations 2 and 1 are filled into the sheet and the Company Secretary (4) is not, so
        ' row 7 stays empty and the fill button is then disabled.
        AddDirector("00012345", "Anil", "", "Kumar", 2, 19650412)
        AddDirector("00067890", "Sunita", "R", "Shah", 1, 19700101)
        AddDirector("00011111", "Ravi", "", "Iyer", 4, 19800101)
        obj_frm_main.DetailsOfDirectorsToolStripMenuItem.PerformClick()
        Pump()
        Dim f As frm_FillTouple = obj_Filltouple
        f.Btn_FillDir.PerformClick()
        Pump()
        Dim sheet = f.ExcelObj.ActiveSheet
        Assert.Equal({"1", "Anil Kumar", "00012345", "12.04.1965", "Managing Director"}, Enumerable.Range(1, 5).Select(Function(c) sheet.Cells(5, c).Text))
        Assert.Equal({"2", "Sunita R Shah", "00067890", "01.01.1970", "Director"}, Enumerable.Range(1, 5).Select(Function(c) sheet.Cells(6, c).Text))
        Assert.Equal("", sheet.Range("B7").Text)
        Assert.False(f.Btn_FillDir.Enabled)
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal("Record Saved", Messages.Last)
        Dim rows As DataTable = Sql("select GroupId, TagName, Data from NotesToAccount where ParentTupleID = 3601 and Flag1 = 2011")
        ' Two directors give 8 rows; a birth date shown as 01.01.1970 is stored as the text
        ' 19700101.
        Assert.Equal(8, rows.Rows.Count)
        Assert.Equal("19700101", rows.Select("GroupId = 2 and TagName = 'DateOfBirthOfDirector'")(0)("Data"))
        Put(f.ExcelObj, "B8", "Ravi Iyer")
        ' 31.02.1980 is no real date, so the save is refused with a message naming tag and cell,
        ' and the 8 rows stay.
        Put(f.ExcelObj, "D8", "31.02.1980")
        Click(f.ExcelObj, "B8")
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal("'Date Of Birth Of Director' in cell D8 : Enter a Valid Date (dd.mm.yyyy).", Messages.Last)
        Assert.Equal(8, Sql("select * from NotesToAccount where ParentTupleID = 3601 and Flag1 = 2011").Rows.Count)
    End Sub

    <Fact>
    Public Sub DirectorsSigningSavesTheSigningTuples()
        Start()
        AddDirector("00012345", "Anil", "", "Kumar", 2, 19650412)
        AddDirector("00067890", "Sunita", "R", "Shah", 1, 19700101)
        ' The Tuples item named -999999 opens frm_DirectorTuple, which lists directors by first
        ' name.
        Dim item As ToolStripItem = obj_frm_main.Tuples.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = "-999999")
        item.PerformClick()
        Pump()
        Dim f As frm_DirectorTuple = obj_frm_DirectorTuple
        Assert.Equal({"Anil", "Sunita"}, f.LstDetail.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        ' Checking a director shows the date group; with no date box ticked, OK is refused.
        f.LstDetail.Items(0).Checked = True
        Assert.True(f.grp_date.Visible)
        f.chk_Balsheet.Checked = False
        f.btn_Ok.PerformClick()
        Assert.Equal("Please Select Atleast one Date or Press 'Esc' to Cancel", Messages.Last)
        f.dtp_bs.Value = New Date(2011, 6, 1)
        f.chk_Balsheet.Checked = True
        f.chk_BRep.Checked = True
        f.btn_Ok.PerformClick()
        ' The empty middle name leaves two spaces in "Anil  Kumar".
        Assert.Equal("Anil  Kumar has Signed Both Balance Sheet and Board Report", Messages.Last)
        f.btn_save.PerformClick()
        Pump()
        Assert.Equal("Record Saved", Messages.Last)
        ' Anil's signing is saved as 12 group-1 rows under the board-report (4140) and
        ' balance-sheet (4150) tuples, holding his DIN and yyyyMMdd dates.
        Dim rows As DataTable = Sql("select ParentTupleID, TagName, Data from NotesToAccount where GroupId = 1 and Flag1 = 2011 and ParentTupleID in (4140, 4150)")
        Assert.Equal(12, rows.Rows.Count)
        Assert.Equal("20110601", rows.Select("TagName = 'DateOfSigningOfBalanceSheetByDirector'")(0)("Data"))
        Assert.Equal("20110601", rows.Select("TagName = 'DateOfSigningBoardReport'")(0)("Data"))
        Assert.Equal("00012345", rows.Select("ParentTupleID = 4140 and TagName = 'DirectorIdentificationNumberOfDirector'")(0)("Data"))
        f.Close()
        ' Reopening reads the rows back: Anil checked, his date shown as 01/06/2011, and Sunita
        ' unchecked.
        item.PerformClick()
        Pump()
        Assert.True(obj_frm_DirectorTuple.LstDetail.Items(0).Checked)
        Assert.Equal("01/06/2011", obj_frm_DirectorTuple.LstDetail.Items(0).SubItems(8).Text)
        Assert.False(obj_frm_DirectorTuple.LstDetail.Items(1).Checked)
    End Sub

    <Fact>
    Public Sub DirectorsWhoseDesignationWasDeletedAreStillListed()
        Start()
        AddDirector("00012345", "Anil", "", "Kumar", 1, 19650412)
        AddDirector("00067890", "Sunita", "R", "Shah", 1, 19700101)
        ' Deleting designation 1, held by both directors, must not drop them from the signing
        ' window or the director master, where sub-item 16 is the DIN.
        Sql("delete from DesignationMas where DesignationCode = 1")
        obj_frm_main.Tuples.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = "-999999").PerformClick()
        Pump()
        Assert.Equal({"Anil", "Sunita"}, obj_frm_DirectorTuple.LstDetail.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        Dim m As New Frm_DirectorMas
        m.Show()
        Pump()
        Assert.Equal({"00012345", "00067890"}, m.LstDetail.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(16).Text))
        m.Close()
    End Sub

    <Fact>
    Public Sub TupleSaveRefusesYearParentSharesAndCellsThatBreakItsRules()
        Start()
        ' The subsidiary seeded under tuple 3810 is what the subsidiary sheet's name list offers
        ' later.
        Sql("insert into NotesToAccount (ParentTupleID, LinkId, GroupId, TagName, Data, Flag1) values (3810, 3811, 1, 'NameOfSubsidiary', 'Beta Private Limited', 2011)")
        obj_frm_main.DetailsOfEveryClassOfShareCapitalToolStripMenuItem.PerformClick()
        Pump()
        Dim f As frm_FillTouple = obj_Filltouple
        ' 1200 issued against 1000 authorised breaks the share rule for S.No. 1.
        ShareRow(f.ExcelObj, 5, "Equity", "10", "1000", "10", "1200", "10", "800", "10", "750")
        ' Index 0 chooses no year, so the save is refused; the first message recorded is left out
        ' of the comparison.
        f.cmb_year.SelectedIndex = 0
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(w) TypeOf w Is frm_wait AndAlso w.Visible)
        f.btn_Save.PerformClick()
        ' The row is typed again after choosing the year, and the save then stops at the share
        ' rule.
        f.cmb_year.SelectedIndex = 1
        ShareRow(f.ExcelObj, 5, "Equity", "10", "1000", "10", "1200", "10", "800", "10", "750")
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal({"Please Select Year.", "Number Of Issued Shares can not be more than Number Of Authorised Shares (S.No. 1)."}, Messages.Skip(1))
        f.Close()

        Messages.Clear()
        obj_frm_main.DetailsOfDirectorsToolStripMenuItem.PerformClick()
        Pump()
        f = obj_Filltouple
        ' A DIN with letters, then a valid DIN with 31.02.1965, give one message each, naming tag
        ' and cell.
        Put(f.ExcelObj, "B5", "Anil Kumar")
        Put(f.ExcelObj, "C5", "DIN12345")
        Click(f.ExcelObj, "B5")
        f.btn_Save.PerformClick()
        Put(f.ExcelObj, "C5", "00012345")
        Put(f.ExcelObj, "D5", "31.02.1965")
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal({"'Director Identification Number Of Director' in cell C5 : Enter 8 Digits DIN Number.",
                      "'Date Of Birth Of Director' in cell D5 : Enter a Valid Date (dd.mm.yyyy)."}, Messages)
        f.Close()

        Messages.Clear()
        ' Item 3830 lies under the Tuples item named 3810; its cmb offers "-Select-" and the
        ' seeded subsidiary.
        Dim subs As ToolStripMenuItem = obj_frm_main.Tuples.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = "3810")
        subs.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = "3830").PerformClick()
        Pump()
        f = obj_Filltouple
        Assert.Equal({"-Select-", "Beta Private Limited"}, f.cmb.Items.Cast(Of String))
        ' Typing the name into B5 without choosing it in cmb is refused, and nothing but the
        ' seeded row gets a group.
        Put(f.ExcelObj, "B5", "Beta Private Limited")
        Click(f.ExcelObj, "B5")
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal({"Please Select Name of Subsidiary."}, Messages)
        Assert.Equal(0, Sql("select * from NotesToAccount where ParentTupleID <> 3810 and GroupId > 0").Rows.Count)
    End Sub

    <Fact>
    Public Sub GenerateWritesTheInstanceOfATaggedCompany()
        Start()
        TagBalanceSheet()
        ' The CIN becomes the context identifier.
        Sql("update CompanyMas set CIN = 'U12345MH2000PLC123456'")
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        Generate(file)
        Assert.Contains("Files Created Successfully", Messages)
        ' The proposed name is BS_, the display name, _, today's ddMMyyyy and .xml.
        Assert.Equal("BS_Acme_" & Now.ToString("ddMMyyyy") & ".xml", Proposed)
        Dim x As New Xml.XmlDocument
        x.Load(file)
        Dim ns As New Xml.XmlNamespaceManager(x.NameTable)
        ns.AddNamespace("xbrli", "http://www.xbrl.org/2003/instance")
        ns.AddNamespace("link", "http://www.xbrl.org/2003/linkbase")
        ns.AddNamespace("xlink", "http://www.w3.org/1999/xlink")
        ns.AddNamespace("in-gaap", "http://www.xbrl.org/in/2011-03-31/in-gaap")
        ' one returns the text of the first node the path finds and throws when there is none.
        Dim one = Function(xpath As String) x.SelectSingleNode(xpath, ns).InnerText
        Assert.Equal("http://www.mca.gov.in/XBRL/2011/08/27/Taxonomy/CnI/ci/in-gaap-ci-2011-03-31.xsd", x.SelectSingleNode("/xbrli:xbrl/link:schemaRef/@xlink:href", ns).Value)
        ' Instant contexts I2011 and I2010 fall on the two year ends; duration contexts D2011 and
        ' D2010 start on the year starts.
        Assert.Equal("U12345MH2000PLC123456", one("//xbrli:context[@id='I2011']//xbrli:identifier"))
        Assert.Equal("2011-03-31", one("//xbrli:context[@id='I2011']//xbrli:instant"))
        Assert.Equal("2010-03-31", one("//xbrli:context[@id='I2010']//xbrli:instant"))
        Assert.Equal("2010-04-01", one("//xbrli:context[@id='D2011']//xbrli:startDate"))
        Assert.Equal("2009-04-01", one("//xbrli:context[@id='D2010']//xbrli:startDate"))
        Assert.Equal({"INR", "INRPerShare", "Pure", "Shares"}, x.SelectNodes("//xbrli:unit/@id", ns).Cast(Of Xml.XmlNode).Select(Function(n) n.Value))
        ' With no level of rounding set, amounts are written unchanged with decimals 0.
        Assert.Equal("7500", one("/xbrli:xbrl/in-gaap:PaidupShareCapital[@contextRef='I2011'][@unitRef='INR'][@decimals='0']"))
        Assert.Equal("6000", one("/xbrli:xbrl/in-gaap:ApplicationOfFunds[@contextRef='I2010']"))
        Assert.Equal("0.6", one("/xbrli:xbrl/in-gaap:ProportionOfEquityCapitalHeldByPromoters[@unitRef='Pure']"))
        Assert.Equal("2010-04-01", one("/xbrli:xbrl/in-gaap:DateOfStartOfReportingPeriod[@contextRef='D2011']"))
        Assert.Equal("7500", one("/xbrli:xbrl/in-gaap:DetailsOfEveryClassOfShareCapital/in-gaap:ValueOfPaidUpShares[@contextRef='I2011']"))
        ' Membership number 1234 is written padded with zeros to six digits, 001234.
        Assert.Equal("001234", one("/xbrli:xbrl/in-gaap:DetailsRegardingAuditors/in-gaap:MembershipNumberOfAuditor"))
        ' The footnote locator points at the PaidupShareCapital fact through its id.
        Dim id As String = x.SelectSingleNode("/xbrli:xbrl/in-gaap:PaidupShareCapital[@contextRef='I2011']/@id", ns).Value
        Assert.Equal("#" & id, x.SelectSingleNode("//link:footnoteLink/link:loc/@xlink:href", ns).Value)
        Assert.Equal("Issued at par", one("//link:footnoteLink/link:footnote"))
        ' Generating also stores the start date 20100401 in NotesToAccount under LinkId 4211.
        Assert.Equal("20100401", Sql("select Data from NotesToAccount where LinkId = 4211 and Flag1 = 2011").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ImportXmlReadsBackTheAmountsOfAGeneratedInstance()
        Start()
        TagBalanceSheet()
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        Generate(file)
        ' The first company's windows are closed before Beta is added and logged into.
        Obj_frm_GenerateXML.Close()
        obj_frm_main.Close()
        AddCompany("Beta", "admin", "secret")
        LogIn("Beta", "admin", "secret")
        ' Beta is the second company, so Sql works on Comp2.mdb from here.
        Assert.Equal("Comp2", Global_Comp)
        ' The import window is told to import and then closed; the file dialog it opens gets the
        ' instance just written.
        Dialogs(Sub(d As Form)
                    If TypeOf d Is frm_ImportXML Then
                        CType(d, frm_ImportXML).btn_import.PerformClick()
                        d.Close()
                    ElseIf FileDialogOf(d) IsNot Nothing Then
                        ChooseFile(d, file)
                    End If
                End Sub)
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        obj_frm_main.TestToolStripMenuItem.PerformClick()
        Pump()
        ' Amounts return to the right year's table under their LinkIds, e.g. 0.4 for 73.
        Dim amount = Function(table As String, id As Integer) CDbl(Sql("select Amount1 from " & table & " where LinkId = " & id).Rows(0)(0))
        Assert.Equal(7500.0, amount("LinkedAmount", 33))
        Assert.Equal(6000.0, amount("PreviousLinkedAmount", 65))
        Assert.Equal(6000.0, amount("PreviousLinkedAmount", 229))
        Assert.Equal(0.4, amount("LinkedAmount", 73))
        ' The period start goes back into NotesToAccount under 4211, not into LinkedAmount.
        Assert.Equal(0, Sql("select * from LinkedAmount where LinkId = 4211").Rows.Count)
        Assert.Equal("20100401", Sql("select Data from NotesToAccount where LinkId = 4211 and Flag1 = 2011").Rows(0)(0))
        ' The share capital tuple fact returns as parent 174, group 1 and year 2011, with 7500 as
        ' its text.
        Dim notes As DataTable = Sql("select ParentTupleID, GroupId, Data, Flag1 from NotesToAccount where TagName = 'ValueOfPaidUpShares'")
        Assert.Equal({174.0, 1.0, 2011.0}, {CDbl(notes.Rows(0)(0)), CDbl(notes.Rows(0)(1)), CDbl(notes.Rows(0)(3))})
        Assert.Equal("7500", notes.Rows(0)(2))
    End Sub

    <Fact>
    Public Sub ErrorReportListsWhatIsMissingOpensItsFormPrintsAndSavesAnyway()
        Start()
        ' Only 33 is tagged, Id 37 is made mandatory, and 72 gets 0.5 this year and 1 last year,
        ' setting up the entries the report is expected to list.
        Sql("insert into LinkedAmount (LinkId, Amount1) values (33, 7500)")
        Sql("update MasterTreeCalNew set Mandatory = '1' where Id = 37")
        Sql("insert into LinkedAmount (LinkId, Amount1) values (72, 0.5)")
        Sql("insert into PreviousLinkedAmount (LinkId, Amount1) values (72, 1)")
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        Dim listed As New List(Of String)
        ' Each report row is recorded as its sub-item texts joined by " | "; the report is then
        ' printed, and Button1 goes on to save.
        Generate(file, Nothing, Sub(r As Frm_ErrReport)
                                    listed.AddRange(r.Lst.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" | ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))))
                                    r.btn_Print.PerformClick()
                                    r.Button1.PerformClick()
                                End Sub)
        Assert.Contains("List Of Element Which are mandatory but not tagged", listed)
        Assert.Contains("Details of every class of share capital not Provided", listed)
        Assert.Contains("Detail tagging of Paid-up share capital is required.", listed)
        Assert.Contains("Sum of elements of Breakup Of Equity Capital Abstract should be equal to 1.", listed)
        Assert.Contains("List Of Element Which are mandatory and assigned with zero value", listed)
        Assert.Contains("Secured loans | Not Available | Not Available", listed)
        ' Printing opens obj_frm_Report with tabs Table1 and Table2.
        Assert.Equal({"Table1", "Table2"}, CType(obj_frm_Report.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text), IEnumerable(Of String)))
        Assert.Contains("Files Created Successfully", Messages)
        Dim doc As New Xml.XmlDocument
        doc.Load(file)
        ' The file is written despite the report, with PaidupShareCapital 7500.
        Assert.Equal("7500", doc.SelectSingleNode("//*[local-name()='PaidupShareCapital']").InnerText)
        ' Double-clicking a row, raised through the protected OnDoubleClick, opens the window
        ' where the missing item is filled, here the share capital sheet.
        Generate(file, Nothing, Sub(r As Frm_ErrReport)
                                    r.Lst.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Details of every class of share capital not Provided").Selected = True
                                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(r.Lst, {EventArgs.Empty})
                                End Sub)
        Assert.Equal("Details of every class of share capital", obj_Filltouple.lbl_Name.Text)
        Assert.True(obj_Filltouple.Visible)
    End Sub

    <Fact>
    Public Sub ErrorDescriptionSortsItsListAndAppliesTheChosenAmounts()
        Start()
        ' Each string is "LinkId|current|previous|relation|label"; the labels match rows of the
        ' workbook below.
        For Each v As String In {"33|7500|6000|1|Paid-up share capital", "55|7500|6000|2|Cash and bank balance"}
            Dim a() As String = v.Split("|"c)
            Sql("insert into LinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (" & a(0) & ", " & a(1) & ", '" & a(3) & ",2^1', '" & a(4) & "', '" & a(3) & ",1^1')")
            Sql("insert into PreviousLinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (" & a(0) & ", " & a(2) & ", '" & a(3) & ",3^1', '" & a(4) & "', '" & a(3) & ",1^1')")
        Next
        Dim book As String = Path.Combine(Application.StartupPath, "accounts.xls")
        ' The workbook is SpreadsheetML saved as .xls, one row per label with current and previous
        ' amounts: paid-up capital differs this year (8000 against 7500), cash last year (6500
        ' against 6000).
        IO.File.WriteAllText(book, "<?xml version=""1.0""?><Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""><Worksheet ss:Name=""BS""><Table>" &
            "<Row><Cell><Data ss:Type=""String"">Paid-up share capital</Data></Cell><Cell><Data ss:Type=""Number"">8000</Data></Cell><Cell><Data ss:Type=""Number"">6000</Data></Cell></Row>" &
            "<Row><Cell><Data ss:Type=""String"">Cash and bank balance</Data></Cell><Cell><Data ss:Type=""Number"">7500</Data></Cell><Cell><Data ss:Type=""Number"">6500</Data></Cell></Row>" &
            "</Table></Worksheet></Workbook>")
        ' Every dialog this import opens is treated as a file dialog and given the workbook.
        Dialogs(Sub(d As Form) ChooseFile(d, book))
        obj_frm_main.ImportNewExcelToolStripMenuItem.PerformClick()
        Pump()
        obj_frm_Note.btn_Load.PerformClick()
        Pump()
        Dim f As Frm_ErrorDescription = Application.OpenForms.OfType(Of Frm_ErrorDescription).First
        ' Sub-item 11 names the differing amount: CY for paid-up capital, PY for cash.
        Assert.Equal({"CY Amount", "PY Amount"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(11).Text))
        Dim sortBy = Sub(c As Integer) GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {New ColumnClickEventArgs(c)})
        ' The first click on column 7 sorts ascending and puts an up triangle in its header, and a
        ' second sorts descending with a down triangle; clicking another column takes the mark
        ' off.
        sortBy(7)
        Assert.Equal("P Y S Amount " & ChrW(&H25B2), f.ListView1.Columns(7).Text)
        Assert.Equal({"6000", "6500"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(7).Text))
        sortBy(7)
        Assert.Equal("P Y S Amount " & ChrW(&H25BC), f.ListView1.Columns(7).Text)
        Assert.Equal({"6500", "6000"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(7).Text))
        sortBy(1)
        Assert.Equal("P Y S Amount", f.ListView1.Columns(7).Text)
        ' Sub-item 12 is the LinkId; applying checked row 33 writes the workbook's 8000, leaves
        ' unchecked 55 at 6000 and removes the applied row.
        f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(12).Text = "33").Checked = True
        f.Btn_Apply.PerformClick()
        Assert.Contains("Apply has been Changed Successfully", Messages)
        Assert.Equal(8000.0, CDbl(Sql("select Amount1 from LinkedAmount where LinkId = 33").Rows(0)(0)))
        Assert.Equal(6000.0, CDbl(Sql("select Amount1 from PreviousLinkedAmount where LinkId = 55").Rows(0)(0)))
        Assert.Equal(1, f.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub GenerateRefusesDatesThatBreakItsRules()
        Start()
        TagBalanceSheet()
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        ' With dte_CStart unticked, the first click must ask for the start date; the first three
        ' messages recorded are left out of the comparison.
        Dim g As frm_GenerateXML = Generate(file, Sub(f) f.dte_CStart.Checked = False)
        ' Each case resets to ValidDates and breaks one rule: an end date after 01-Jan-2012; a
        ' meeting on 2011-03-01, before the 2011-03-31 end; a closure start ticked without its
        ' end; and a previous end of 2010-04-01, equal to the current start.
        For Each wrong As Action In {Sub() g.dte_CEnd.Value = New Date(2012, 1, 1),
                                     Sub() g.dte_CMeetng.Value = New Date(2011, 3, 1),
                                     Sub() g.dte_CClosureStart.Checked = True,
                                     Sub() g.dte_PEnd.Value = New Date(2010, 4, 1)}
            ValidDates(g)
            wrong()
            g.Button1.PerformClick()
        Next
        Assert.Equal({"Please provide Date of Start of Reporting Period", "End Period Date must be smaller than 01-Jan-2012",
                      "Meeting Date Should Be Greater Then End Period Date", "Please provide Date till which register of members remained closed",
                      "End Period Date of previous year should be smaller than Start Date of Current Year"}, Messages.Skip(3))
        ' No refused run writes the file or the 4211 start date.
        Assert.False(IO.File.Exists(file))
        Assert.Equal(0, Sql("select * from NotesToAccount where LinkId = 4211").Rows.Count)
    End Sub

    <Fact>
    Public Sub GenerateRoundsByTheLevelOfRoundingAndWritesTheContextsOfTheYearsGiven()
        Start()
        TagBalanceSheet()
        ' Level 3 is written as Lakhs: amounts are multiplied by 100000 and given decimals -3, so
        ' 7500 becomes 750000000 and 12.345 becomes 1234500, rounded to thousands as 1235000.
        Sql("update CompanyMas set LevelOfRounding = 3")
        Sql("insert into LinkedAmount (LinkId, Amount1) values (195, 12.345)")
        Sql("insert into PreviousLinkedAmount (LinkId, Amount1) values (195, 10.5)")
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        Dim x As New Xml.XmlDocument
        Dim ids = Function() x.SelectNodes("//*[local-name()='context']/@id").Cast(Of Xml.XmlNode).Select(Function(n) n.Value).ToArray
        Dim fact = Function(name As String, context As String) x.SelectSingleNode("//*[local-name()='" & name & "'][@contextRef='" & context & "']")
        IO.File.Delete(file)
        Generate(file, Sub(g)
                           ' Ticking dte_OStart and dte_OEnd adds a third year, with contexts
                           ' I2009 and D2009, starting 2008-04-01.
                           g.dte_OStart.Checked = True
                           g.dte_OEnd.Checked = True
                       End Sub)
        x.Load(file)
        Assert.Equal({"I2011", "I2010", "I2009", "D2010", "D2009", "D2011"}, ids())
        Assert.Equal("2008-04-01", x.SelectSingleNode("//*[@id='D2009']//*[local-name()='startDate']").InnerText)
        Assert.Equal("750000000", fact("PaidupShareCapital", "I2011").InnerText)
        Assert.Equal("-3", fact("PaidupShareCapital", "I2011").Attributes("decimals").Value)
        ' GeneralReserve is expected under I2010 with this year's amount and under I2009 with last
        ' year's 10.5, written 1050000.
        Assert.Equal("1235000", fact("GeneralReserve", "I2010").InnerText)
        Assert.Equal("1050000", fact("GeneralReserve", "I2009").InnerText)
        Assert.Equal("Lakhs", fact("LevelOfRoundingUsedInFinancialStatements", "D2011").InnerText)

        IO.File.Delete(file)
        ' With Flag_C1 at '1', only the current year's contexts and facts are written.
        Sql("update CompanyMas set Flag_C1 = '1'")
        Generate(file)
        x.Load(file)
        Assert.Equal({"I2011", "D2011"}, ids())
        Assert.Null(fact("PaidupShareCapital", "I2010"))
        Assert.Null(fact("GeneralReserve", "I2010"))
        Assert.Equal("750000000", fact("PaidupShareCapital", "I2011").InnerText)
    End Sub

    <Fact>
    Public Sub GenerateWritesEveryNumberWithADeclaredUnit()
        Start()
        TagBalanceSheet()
        ' Making 195 a decimal item must still give it a unit the file declares; every unitRef is
        ' checked against the declared unit ids.
        Sql("update MasterTreeCalNew set DataType = 'decimal' where Id = 195")
        Sql("insert into LinkedAmount (LinkId, Amount1) values (195, 5)")
        Sql("insert into PreviousLinkedAmount (LinkId, Amount1) values (195, 4)")
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        ' Button1 of the error report goes on to save the file.
        Generate(file, Nothing, Sub(r As Frm_ErrReport) r.Button1.PerformClick())
        Dim x As New Xml.XmlDocument
        x.Load(file)
        Dim units = x.SelectNodes("//*[local-name()='unit']/@id").Cast(Of Xml.XmlNode).Select(Function(n) n.Value).ToList
        Assert.Equal("4", x.SelectSingleNode("//*[local-name()='GeneralReserve'][@contextRef='I2010']").InnerText)
        For Each u As Xml.XmlNode In x.SelectNodes("//@unitRef")
            Assert.Contains(u.Value, units)
        Next
    End Sub

    <Fact>
    Public Sub GenerateListsATextBlockItCannotConvertInsteadOfCuttingItShort()
        Start()
        TagBalanceSheet()
        ' The note gets a vertical tab, ChrW(11), a control character that XML 1.0 does not allow,
        ' so the text block cannot be converted.
        Sql("update MasterTreeCalNew set DataType = 'nonnum:textBlock' where Id = 4097")
        Sql("update NotesToAccount set Data = 'Basis of ' || '" & ChrW(11) & "' || 'presentation' where LinkId = 4097")
        Dim file As String = Path.Combine(Application.StartupPath, "instance.xml")
        IO.File.Delete(file)
        Dim listed As New List(Of String)
        Generate(file, Nothing, Sub(r As Frm_ErrReport)
                                    listed.AddRange(r.Lst.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                    r.Button1.PerformClick()
                                End Sub)
        ' The block is reported by its element name and left out of the file entirely.
        Assert.Contains("Text Block of DisclosureOfBasisOfPresentationExplanatory could not be converted", listed)
        Dim x As New Xml.XmlDocument
        x.Load(file)
        Assert.Null(x.SelectSingleNode("//*[local-name()='DisclosureOfBasisOfPresentationExplanatory']"))
    End Sub
End Class
