' Drives the Financial Tagging window from start to finish. Each test builds a small .xlsx on
' disk, opens a company's main window and the tagging form, and answers the file and AutoFill
' dialogs through the OnDialog callback. It then links sheet cells to calculation-tree nodes and
' checks three views of the result: Shown reads a node's grid cells, Cell reads spreadsheet values
' and colour indexes, and Saved queries the LinkedAmount and PreviousLinkedAmount tables. Private
' event handlers are called by reflection through Run, with pumping after each call, and the
' helpers need the order OpenTagging, loading, WaitTree, then Tag.
Imports QUATANO
Imports System.IO.Compression
Imports System.Reflection

Public Class TaggingTests

    ''' <summary>A one-sheet .xlsx: each row "label|current|previous" in columns A, B, C.</summary>
    Private Shared Function MakeWorkbook(ByVal ParamArray rows() As String) As String
        Dim file As String = Path.Combine(Application.StartupPath, "tagging.xlsx")
        ' ZipFile.Open in Create mode refuses an existing file, so the previous test's workbook is
        ' removed first; File.Delete does nothing when the file is absent.
        IO.File.Delete(file)
        Const Ns As String = "http://schemas.openxmlformats.org/"
        Dim sheet As New Text.StringBuilder
        For r As Integer = 0 To rows.Length - 1
            Dim f() As String = rows(r).Split("|"c)
            ' Row numbers are 1-based while r is 0-based, and the first field always becomes an
            ' inline-string cell in column A.
            sheet.Append("<row r=""" & (r + 1) & """><c r=""A" & (r + 1) & """ t=""inlineStr""><is><t>" & f(0) & "</t></is></c>")
            For c As Integer = 1 To f.Length - 1
                ' Column letters come from Chr(65 + c), so field 1 lands in B and field 2 in C:
                ' "Share capital|500|450" at r = 0 writes B1 = 500 and C1 = 450. Fields are
                ' inserted as they are, so rows must hold text without XML markup characters.
                sheet.Append("<c r=""" & Chr(65 + c) & (r + 1) & """><v>" & f(c) & "</v></c>")
            Next
            sheet.Append("</row>")
        Next
        ' The only sheet is named Balance Sheet, which is the text the tests expect the statement
        ' combo to show after loading.
        Dim parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""" & Ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/>" &
                "<Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & Ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Ns & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & Ns & "spreadsheetml/2006/main"" xmlns:r=""" & Ns & "officeDocument/2006/relationships""><sheets><sheet name=""Balance Sheet"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & Ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Ns & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & Ns & "spreadsheetml/2006/main""><sheetData>" & sheet.ToString & "</sheetData></worksheet>"}}
        ' Disposing the archive at End Using completes the zip, so the file is readable only after
        ' this block.
        Using z As ZipArchive = ZipFile.Open(file, ZipArchiveMode.Create)
            For Each p In parts
                Using w As New StreamWriter(z.CreateEntry(p.Key).Open)
                    w.Write(p.Value)
                End Using
            Next
        End Using
        Return file
    End Function

    ''' <summary>Answers the open/save file dialog that is showing with a file name (Nothing cancels it).</summary>
    Friend Shared Sub AnswerFile(ByVal f As Form, ByVal name As String)
        ' The FileDialog behind the showing dialog form is reached through its private owner
        ' field, and its controls through private fields by name; if GetField finds no such field,
        ' the call ends in a NullReferenceException.
        Dim owner As FileDialog = TryCast(f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FileDialog)
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
        If name Is Nothing Then
            CType(field("cancelButton"), Button).PerformClick()
        Else
            ' The name is placed in the combo's text before the Open/Save button is clicked, as if
            ' a user had typed it.
            CType(field("fileNameComboBox"), ComboBox).Text = name
            CType(field("openSaveButton"), Button).PerformClick()
        End If
    End Sub

    ''' <summary>A company (no rounding level yet), logged in, the main window with its calculation tree, and
    ''' Financial Tagging opened from its menu. Windows of an earlier test are let go first.</summary>
    Private Shared Function OpenTagging() As frm_TagNotes
        If obj_frm_TagNotes IsNot Nothing AndAlso Not obj_frm_TagNotes.IsDisposed Then obj_frm_TagNotes.Dispose()
        If obj_frm_main IsNot Nothing Then obj_frm_main.Dispose()
        Begin()
        File.Delete(Path.Combine(Application.StartupPath, "DefItemSel.dll"))
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        obj_Login.Dispose()
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        Dim t As Date = Now.AddSeconds(30)
        ' The calculation tree fills after the window is shown, so the loop pumps in 100 ms steps
        ' until it has nodes or 30 seconds pass; a timeout is not reported here, and later
        ' assertions fail instead.
        Do While obj_frm_main.trv_Calculation.Nodes.Count = 0 AndAlso Now < t
            Pump(100)
        Loop
        ' The menu handler is expected to leave the tagging form in the shared obj_frm_TagNotes,
        ' which is returned after one pump.
        obj_frm_main.TagToolStripMenuItem.PerformClick()
        Pump()
        Return obj_frm_TagNotes
    End Function

    ''' <summary>Answers the AutoFill dialog: rounding by combo index (-1 closes it unsaved), labels in
    ''' column 1, the previous year one column to the right.</summary>
    Private Shared Sub AutoFill(ByVal d As Form, ByVal rounding As Integer)
        ' This is an implicit cast, so any other form type passed here throws
        ' InvalidCastException.
        Dim a As Frm_AutoFilDetaill = d
        If rounding < 0 Then
            a.btn_Close.PerformClick()
            Return
        End If
        ' The combo index is stored as given; the rounding test shows index 1 ending as
        ' LvlOfRounding 2.
        a.WebCombo1.SelectedIndex = rounding
        a.txt_LblCol.Text = "1"
        a.txt_Col.Text = "1"
        ' txt_Row is never set here, and the rounding test later reads it back as "0".
        a.Button1.PerformClick()
    End Sub

    ''' <summary>Financial Tagging with a workbook of these rows ("label|current|previous") chosen through
    ''' Select File, which then fills the Balance Sheet (the AutoFill dialog answered with rounding).</summary>
    Private Shared Function Loaded(ByVal rounding As Integer, ByVal ParamArray rows() As String) As frm_TagNotes
        Dim book As String = MakeWorkbook(rows)
        Dim f As frm_TagNotes = OpenTagging()
        ' The callback stays assigned after loading, so dialogs raised later in a test are
        ' answered the same way until the test replaces it; the file dialog is matched by its type
        ' name only.
        OnDialog = Sub(d)
                       If d.GetType.Name = "DialogForm" Then AnswerFile(d, book)
                       If TypeOf d Is Frm_AutoFilDetaill Then AutoFill(d, rounding)
                   End Sub
        ' The callback answers both the file dialog and the AutoFill dialog that this click
        ' raises.
        Ctl(f, "btn_Load").PerformClick()
        ' The tree is filled by a background worker after the sheet loads, so it must be waited
        ' for before any node is read.
        WaitTree(f)
        Return f
    End Function

    Friend Shared Function Loaded(ByVal ParamArray rows() As String) As frm_TagNotes
        Return Loaded(0, rows)
    End Function

    ''' <summary>
    ''' Do ... Loop While pumps at least once, 300 ms at a time, and continues while bkw_FillTree is
    ''' busy or the grid has no rows, for at most 30 seconds.
    ''' </summary>
    Private Shared Sub WaitTree(ByVal f As frm_TagNotes)
        Dim t As Date = Now.AddSeconds(30)
        Do
            Pump(300)
        Loop While (f.bkw_FillTree.IsBusy OrElse f.trv_Cal.Rows.Count = 0) AndAlso Now < t
    End Sub

    ''' <summary>
    ''' Changing SelectedItem refills the tree for the chosen statement, so the same wait follows.
    ''' </summary>
    Private Shared Sub Choose(ByVal f As frm_TagNotes, ByVal statement As String)
        f.WebCombo1.SelectedItem = statement
        WaitTree(f)
    End Sub

    ''' <summary>Selects a cell of the sheet and double-clicks the element with that Id in the tree.</summary>
    Friend Shared Sub Tag(ByVal f As frm_TagNotes, ByVal id As Integer, ByVal address As String)
        ' FocusNode runs first so that CurrentRow is this node's row, whose index the double-click
        ' arguments carry; the cell is selected before the handler runs because the handler links
        ' the active cell.
        f.FocusNode(id)
        Cell(f, address).Select()
        ' The handler is private, so it is invoked through Run with column 0 and the current row,
        ' as a double-click on the node's first column would pass.
        Run(f, "trv_Cal_CellDoubleClick", f.trv_Cal, New DataGridViewCellEventArgs(0, f.trv_Cal.CurrentRow.Index))
    End Sub

    Friend Shared Function Cell(ByVal f As frm_TagNotes, ByVal address As String) As OWC11._Range
        Return f.AxSpreadsheet1.ActiveSheet.Range(address)
    End Function

    ''' <summary>A node's current-year, previous-year and label cells.</summary>
    Friend Shared Function Shown(ByVal f As frm_TagNotes, ByVal id As Integer) As String
        ' CStr of an empty cell gives an empty string, so an untouched node reads "||" and a total
        ' with no label reads like "800|650|".
        Dim n As AdvancedDataGridView.TreeGridNode = f.GetNode(id)
        Return CStr(n.Cells(2).Value) & "|" & CStr(n.Cells(3).Value) & "|" & CStr(n.Cells(4).Value)
    End Function

    Private Shared Sub Run(ByVal f As Object, ByVal handler As String, ByVal ParamArray args() As Object)
        ' GetMethod returns Nothing for a misspelled handler name, and Invoke wraps any exception
        ' the handler throws in a TargetInvocationException; Pump then lets queued messages run
        ' before assertions.
        f.GetType.GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
        Pump()
    End Sub

    ''' <summary>The saved links of an element: "amount|cell|label|label cell" per row, current year then
    ''' previous year, read from the company database through the program's OleDb stand-in.</summary>
    Friend Shared Function Saved(ByVal id As Integer) As String
        ' The connection and adapter types are looked up by name in the program's own assembly,
        ' and Fill is called late-bound on the adapter typed as Object.
        Dim rows As New List(Of String), a As Reflection.Assembly = GetType(frm_TagNotes).Assembly
        ' Current-year rows come first and previous-year rows second, each ordered by Id, which
        ' fixes the order of the expected strings.
        For Each table As String In {"LinkedAmount", "PreviousLinkedAmount"}
            Dim t As New DataTable
            Dim cn As Object = Activator.CreateInstance(a.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & Global_Comp & ".mdb")
            Activator.CreateInstance(a.GetType("System.Data.OleDb.OleDbDataAdapter"), "select * from " & table & " where LinkId = " & id & " order by Id", cn).Fill(t)
            ' In these tests B1 is recorded as 1,2^1, C1 as 1,3^1 and A1 as 1,1^1, while totals
            ' have empty cell and label fields.
            rows.AddRange(t.Rows.Cast(Of DataRow).Select(Function(r) r("Amount1").ToString & "|" & r("Relation1").ToString & "|" & r("LabelName").ToString & "|" & r("LabelRelation").ToString))
        Next
        ' When neither table has rows the result is an empty string, which the tests use to assert
        ' that nothing is linked.
        Return String.Join(" ; ", rows)
    End Function

    <Fact>
    Public Sub SelectFileLoadsTheWorkbookAndClosingKeepsTheSheetForTheNextOpening()
        Dim book As String = MakeWorkbook("Share capital|500|450", "Reserves|300|200")
        Dim f As frm_TagNotes = OpenTagging()
        ' Cancelling the file dialog first must leave the sheet empty and the statement combo
        ' disabled.
        OnDialog = Sub(d) AnswerFile(d, Nothing)
        Ctl(f, "btn_Load").PerformClick()
        Pump()
        Assert.Null(Cell(f, "A1").Value)
        Assert.False(f.WebCombo1.Enabled)

        OnDialog = Sub(d)
                       If d.GetType.Name = "DialogForm" Then AnswerFile(d, book)
                       If TypeOf d Is Frm_AutoFilDetaill Then AutoFill(d, 0)
                   End Sub
        Ctl(f, "btn_Load").PerformClick()
        WaitTree(f)
        Assert.Equal("Balance Sheet", f.WebCombo1.Text)
        Assert.Equal("Reserves", Cell(f, "A2").Value)
        Assert.Equal(200.0, Cell(f, "C2").Value)
        ' Node 33 is linked to B1 so that the backup and the reopened form both have a link to
        ' show.
        Tag(f, 33, "B1")
        f.Close()
        Pump()
        ' Closing the form writes a backup under Backup\Comp1, and its text must include the
        ' sheet's label.
        Dim backup As String = Path.Combine(Application.StartupPath, "Backup", "Comp1", "FT.dll")
        Assert.Contains("Share capital", File.ReadAllText(backup))

        ' Reopening from the menu without Select File must restore the sheet, the linked cell's
        ' colour index 36 and node 33's amounts.
        obj_frm_main.TagToolStripMenuItem.PerformClick()
        f = obj_frm_TagNotes
        WaitTree(f)
        Assert.Equal("Share capital", Cell(f, "A1").Value)
        Assert.Equal(36, Cell(f, "B1").Interior.ColorIndex)
        Assert.Equal("500|450|Share capital", Shown(f, 33))
    End Sub

    <Fact>
    Public Sub ChoosingAStatementFillsItsTreeWithTheSavedAmountsAndItsMessage()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450")
        Tag(f, 33, "B1")
        Choose(f, "Income Statement")
        ' roots is re-evaluated after each Choose because the tree is rebuilt, and it lists the
        ' captions under the first top node.
        Dim roots = Function() f.trv_Cal.Nodes(0).Nodes.Select(Function(n) CStr(n.Cells(0).Value)).ToList
        Assert.Contains("[300100] Income Statement", roots())
        Assert.DoesNotContain("[200100] Balance Sheet", roots())
        Assert.Equal("Net Profit Loss for Current Year : 0 , Previous Year : 0", f.lbl_Message.Text)
        Choose(f, "Balance Sheet")
        Assert.Contains("[200100] Balance Sheet", roots())
        ' Switching back re-reads the saved link for nodes 33 and 41; the message here has a comma
        ' after Balance Sheet, unlike the message shown after tagging.
        Assert.Equal("500|450|Share capital", Shown(f, 33))
        Assert.Equal("500|450|", Shown(f, 41))
        Assert.Equal("Difference in Balance Sheet , Current Year : 500 , Previous Year : 450", f.lbl_Message.Text)
    End Sub

    <Fact>
    Public Sub TaggingALineLinksBothYearsColoursTheCellsAndSavesItAndItsTotals()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 33, "B1")
        Tag(f, 34, "B2")
        Assert.Equal("500|450|Share capital", Shown(f, 33))
        ' Totals add the linked lines, 500 + 300 = 800 and 450 + 200 = 650, in both node 35 and
        ' node 41.
        Assert.Equal("800|650|", Shown(f, 35))
        Assert.Equal("800|650|", Shown(f, 41))
        ' Both amount cells of each linked row get colour index 36, while label cell A1 stays at
        ' 0.
        Assert.Equal({36, 36, 36, 36, 0}, {"B1", "C1", "B2", "C2", "A1"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
        ' Tagging B1 also links C1, the previous-year cell one column to the right, with A1 as the
        ' label cell.
        Assert.Equal("500|1,2^1|Share capital|1,1^1 ; 450|1,3^1|Share capital|1,1^1", Saved(33))
        Assert.Equal("800||| ; 650|||", Saved(41))
        Assert.Equal("Difference in Balance Sheet Current Year : 800 , Previous Year : 650", f.lbl_Message.Text)
    End Sub

    <Fact>
    Public Sub RelinkingAMappedCellMovesItToTheNewLineOnlyWhenConfirmed()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450")
        Tag(f, 33, "B1")
        ' Answering No to the relink question must leave node 34 unlinked and node 33 as it was.
        Answer = DialogResult.No
        Tag(f, 34, "B1")
        Assert.Contains("Already mapped. Do you want to relink this cell with a new?", Messages)
        Assert.Equal("", Saved(34))
        Answer = DialogResult.Yes
        Tag(f, 34, "B1")
        ' With Yes, both years move from 33 to 34, and node 35 still totals 500 and 450 because
        ' the same amounts now come from 34.
        Assert.Equal("", Saved(33))
        Assert.Equal("500|1,2^1|Share capital|1,1^1 ; 450|1,3^1|Share capital|1,1^1", Saved(34))
        Assert.Equal("||", Shown(f, 33))
        Assert.Equal("500|450|", Shown(f, 35))
    End Sub

    <Fact>
    Public Sub ALinkedLineTakesAnotherCellByAddOrByReplace()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200", "Surplus|100|90")
        ' The first tag of node 34 needs no choice, but tagging an already linked node opens
        ' ContextMenuStrip2 with Add and Replace.
        Tag(f, 34, "B1")
        Tag(f, 34, "B2")
        Assert.True(f.ContextMenuStrip2.Visible)
        f.AddToolStripMenuItem.PerformClick()
        Pump()
        ' Add sums 500 + 300 and 450 + 200 and joins the labels with " , "; the saved rows keep
        ' all current-year links ahead of all previous-year ones.
        Assert.Equal("800|650|Share capital , Reserves", Shown(f, 34))
        Assert.Equal("500|1,2^1|Share capital|1,1^1 ; 300|2,2^1|Reserves|2,1^1 ; 450|1,3^1|Share capital|1,1^1 ; 200|2,3^1|Reserves|2,1^1", Saved(34))
        Tag(f, 34, "B3")
        f.ReplaceToolStripMenuItem.PerformClick()
        Pump()
        ' Replace drops both earlier links, so the line and total 41 show only Surplus, and B1 and
        ' B2 lose their colour.
        Assert.Equal("100|90|Surplus", Shown(f, 34))
        Assert.Equal("100|3,2^1|Surplus|3,1^1 ; 90|3,3^1|Surplus|3,1^1", Saved(34))
        Assert.Equal("100|90|", Shown(f, 41))
        Assert.Equal({0, 0, 36}, {"B1", "B2", "B3"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
    End Sub

    <Fact>
    Public Sub RemoveLinkageUncoloursTheCellsDeletesTheLinksAndLowersTheTotals()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 33, "B1")
        Tag(f, 34, "B2")
        ' RemoveLinkage acts on the focused node; the total falls to Reserves alone, 300 and 200,
        ' and only B1 and C1 lose their colour.
        f.FocusNode(33)
        f.RemoveLinkageToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("", Saved(33))
        Assert.Equal("||", Shown(f, 33))
        Assert.Equal("300|200|", Shown(f, 35))
        Assert.Equal({0, 0, 36}, {"B1", "C1", "B2"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
    End Sub

    <Fact>
    Public Sub AnAmountTypedWithThousandsSeparatorsIsStoredAndTotalledWhole()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 33, "B1")
        Tag(f, 34, "B2")
        f.FocusNode(34)
        ' The begin-edit and end-edit handlers are called directly around the value change, as the
        ' grid would call them when a user types into column 2.
        Dim row As Integer = f.trv_Cal.CurrentRow.Index
        Run(f, "trv_Cal_CellBeginEdit", f.trv_Cal, New DataGridViewCellCancelEventArgs(2, row))
        f.GetNode(34).Cells(2).Value = "1,300"
        Run(f, "trv_Cal_CellEndEdit", f.trv_Cal, New DataGridViewCellEventArgs(2, row))
        ' "1,300" is stored as 1300 with no cell reference, and node 35 becomes 1300 + 500 = 1800
        ' while the previous year stays 450 + 200 = 650.
        Assert.StartsWith("1300||Reserves|", Saved(34))
        Assert.Equal("1800|650|", Shown(f, 35))
    End Sub

    <Fact>
    Public Sub ChangeSignNegatesBothYearsOfTheLineAndItsTotals()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 33, "B1")
        Tag(f, 34, "B2")
        f.FocusNode(34)
        ' The total becomes 500 - 300 = 200 and 450 - 200 = 250.
        f.ChangeSignToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("-300|-200|Reserves", Shown(f, 34))
        Assert.Equal("-300|2,2^1|Reserves|2,1^1 ; -200|2,3^1|Reserves|2,1^1", Saved(34))
        Assert.Equal("200|250|", Shown(f, 35))
    End Sub

    <Fact>
    Public Sub GoToLinkedCellSelectsAndMarksTheLinkedCellsUntilTheSheetIsLeft()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 34, "B2")
        ' A5 is selected first so the test can show that the command moved the selection.
        Cell(f, "A5").Select()
        f.FocusNode(34)
        f.TreeToolStripMenuItem.PerformClick()
        Pump()
        ' C2, the last linked cell, ends up active, and both linked cells carry colour index 15
        ' while the sheet keeps focus.
        Assert.Equal("$C$2", f.AxSpreadsheet1.ActiveCell.Address)
        Assert.Equal({15, 15}, {"B2", "C2"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
        Run(f, "AxSpreadsheet1_Leave", f.AxSpreadsheet1, EventArgs.Empty)
        Assert.Equal({36, 36}, {"B2", "C2"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
    End Sub

    <Fact>
    Public Sub ReconcileMarksCellsThatStillMatchTheirLinksAndRedsTheOthers()
        Dim f As frm_TagNotes = Loaded("Share capital|500|450", "Reserves|300|200")
        Tag(f, 33, "B1")
        Tag(f, 34, "B2")
        ' B1 is changed to 501 so it no longer matches its saved 500, and C1's colour is cleared
        ' to check that it comes back; node 34's sign is changed to show that sign-changed links
        ' still count as matching.
        f.FocusNode(34)
        f.ChangeSignToolStripMenuItem.PerformClick()
        Cell(f, "B1").Value = 501
        Cell(f, "C1").Interior.ColorIndex = 0
        ' Ctrl+Alt+R, passed to the form's KeyDown handler, runs the reconcile.
        Run(f, "frm_TagNotes_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.Alt Or Keys.R))
        Assert.Equal(RGB(247, 25, 19), Cell(f, "B1").Interior.Color)
        Assert.Equal({36, 36, 36}, {"C1", "B2", "C2"}.Select(Function(c) CInt(Cell(f, c).Interior.ColorIndex)))
    End Sub

    <Fact>
    Public Sub WithoutARoundingLevelTaggingAsksForItAndSavesTheAnswer()
        ' Rounding -1 closes the AutoFill dialog unsaved, so the form asks for the label column
        ' instead.
        Dim f As frm_TagNotes = Loaded(-1, "Share capital|500|450")
        Assert.Contains("Please Click the default Label Name Column", Messages)
        Cell(f, "A1").Select()
        ' Clicking A1 through the sheet's click handler saves column 1 as LabelCol.
        Run(f, "AxSpreadsheet1_ClickEvent1", f.AxSpreadsheet1, EventArgs.Empty)
        Assert.Contains("Default Label Name's Column No. saved successfully.", Messages)
        Assert.Equal(1, f.LabelCol)
        ' Without a rounding level the tag is refused: nothing is saved and B1 stays uncoloured.
        Tag(f, 33, "B1")
        Assert.Contains("Please Select a Valid Rounding Off Value", Messages)
        Assert.Equal("", Saved(33))
        Assert.Equal(0, Cell(f, "B1").Interior.ColorIndex)
        ' The next tag raises the AutoFill dialog again, and answering with index 1 lets the link
        ' be saved.
        OnDialog = Sub(d) AutoFill(d, 1)
        Tag(f, 33, "B1")
        Assert.Equal(2, f.LvlOfRounding)
        Assert.Equal("500|1,2^1|Share capital|1,1^1 ; 450|1,3^1|Share capital|1,1^1", Saved(33))
        ' A fresh AutoFill form, closed as soon as it loads, reads back the settings saved above.
        Dim a As New Frm_AutoFilDetaill
        AddHandler a.Load, Sub() a.Close()
        f.Dispose()
        a.ShowDialog()
        Assert.Equal(1, a.WebCombo1.SelectedIndex)
        Assert.Equal({"1", "0", "1"}, {a.txt_LblCol.Text, a.txt_Row.Text, a.txt_Col.Text})
    End Sub

    <Fact>
    Public Sub TotalsRollUpByTheCalculationTreeWithItsWeights()
        Dim f As frm_TagNotes = Loaded("Inventories|500|450", "Creditors|300|200", "Tax|40|30")
        ' Node 58 shows Inventories and node 62 Creditors, and node 63 shows their difference, 500
        ' - 300 = 200 and 450 - 200 = 250, which node 65 repeats.
        Tag(f, 53, "B1")
        Tag(f, 60, "B2")
        Assert.Equal("500|450|", Shown(f, 58))
        Assert.Equal("300|200|", Shown(f, 62))
        Assert.Equal("200|250|", Shown(f, 63))
        Assert.Equal("200|250|", Shown(f, 65))
        Assert.Equal("Difference in Balance Sheet Current Year : -200 , Previous Year : -250", f.lbl_Message.Text)
        ' Tagging total node 63 saves the label Tax with the computed amounts and no cell, and
        ' leaves B3 uncoloured.
        Tag(f, 63, "B3")
        Assert.Equal(0, Cell(f, "B3").Interior.ColorIndex)
        Assert.Equal("200||Tax| ; 250||Tax|", Saved(63))
        Choose(f, "Income Statement")
        ' In the Income Statement, 612 shows 500 - 300 = 200 and 450 - 200 = 250, and 614
        ' subtracts Tax: 200 - 40 = 160 and 250 - 30 = 220.
        Tag(f, 602, "B1")
        Tag(f, 610, "B2")
        Tag(f, 613, "B3")
        Assert.Equal("300|200|", Shown(f, 611))
        Assert.Equal("200|250|", Shown(f, 612))
        Assert.Equal("160|220|", Shown(f, 614))
        Assert.Equal("Net Profit Loss for Current Year : 160 , Previous Year : 220", f.lbl_Message.Text)
    End Sub
End Class
