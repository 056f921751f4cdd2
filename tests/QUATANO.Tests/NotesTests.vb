' Exercises the notes-tagging window and the Excel-import and fixed-asset screens reached from the
' main window. The tests build documents and workbooks as files in the temp folder, and OnDialog
' answers the file dialog. The window loads the document into its HTML editor and fills its
' element tree in the background. Pick expands the tree down to an element, Tag selects text and
' double-clicks that element, and Notes reads back what NotesToAccount stored. A test therefore
' runs MainWindow, Open or Choose with a load, WaitTree, and then Pick or Tag before asserting,
' with Exec seeding extra elements or amounts before a load reads them.
Imports QUATANO
Imports System.Reflection
Imports System.IO.Compression

Public Class NotesTests
    ''' <summary>Rows of a query on a database of the program (through its own OleDb stand-in).</summary>
    Private Shared Function Rows(ByVal sql As String) As DataRowCollection
        ' Always reads Comp1.mdb, through the program assembly's types bound late.
        Dim asm As Assembly = GetType(ConClass).Assembly
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & "Comp1.mdb")
        Dim da As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"), sql, cn)
        Dim t As New DataTable
        da.Fill(t)
        Return t.Rows
    End Function

    Private Shared Sub Exec(ByVal sql As String)
        Dim asm As Assembly = GetType(ConClass).Assembly
        ' The connection is opened by hand because a command needs an open connection, unlike an
        ' adapter's Fill; it is closed after the statement.
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & "Comp1.mdb")
        cn.Open()
        Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), sql, cn).ExecuteNonQuery()
        cn.Close()
    End Sub

    ''' <summary>A Word document (.docx) of the given paragraphs, *in bold* between stars.</summary>
    Private Shared Function Docx(ByVal ParamArray paras As String()) As String
        ' The file is named by paragraph count, so calls with the same count reuse the name. It is
        ' deleted first because opening a zip in Create mode fails on an existing file.
        Dim file As String = Path.Combine(Path.GetTempPath, "notes" & paras.Length & ".docx")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Using z As ZipArchive = ZipFile.Open(file, ZipArchiveMode.Create)
            Using w As New StreamWriter(z.CreateEntry("word/document.xml").Open)
                w.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body>")
                For Each p As String In paras
                    ' Splitting on '*' puts bold text at odd indexes: 'Accounts on *accrual*
                    ' basis.' gives 'Accounts on ', then 'accrual' in bold, then ' basis.'. Text
                    ' is XML-escaped, and spaces are preserved so the edge spaces survive.
                    w.Write("<w:p>" & String.Concat(p.Split("*"c).Select(Function(t, i) "<w:r>" & If(i Mod 2 = 1, "<w:rPr><w:b/></w:rPr>", "") & "<w:t xml:space=""preserve"">" & Security.SecurityElement.Escape(t) & "</w:t></w:r>")) & "</w:p>")
                Next
                w.Write("</w:body></w:document>")
            End Using
        End Using
        Return file
    End Function

    ''' <summary>A one-sheet workbook (Excel's XML Spreadsheet): each row "label|current|previous".</summary>
    Private Shared Function Workbook(ByVal ParamArray rows As String()) As String
        Dim file As String = Path.Combine(Path.GetTempPath, "import" & rows.Length & ".xls")
        ' The first cell of each row is a String and the rest are Number. Values are written
        ' unescaped, so labels must hold no XML special characters.
        IO.File.WriteAllText(file, "<?xml version=""1.0""?><Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""><Worksheet ss:Name=""BS""><Table>" &
            String.Concat(rows.Select(Function(r) "<Row>" & String.Concat(r.Split("|"c).Select(Function(v, c) "<Cell><Data ss:Type=""" & If(c = 0, "String", "Number") & """>" & v & "</Data></Cell>")) & "</Row>")) & "</Table></Worksheet></Workbook>")
        Return file
    End Function

    ''' <summary>Answers the next file dialog with the file (the Open button of Mono's dialog).</summary>
    Private Shared Sub Choose(ByVal file As String)
        ' The handler stays in place for every later dialog until replaced, so it ignores any form
        ' not named DialogForm. That form's private owner field leads to the FileDialog, whose
        ' private file-name box and open/save button are filled and clicked; these are Mono's
        ' internal field names.
        OnDialog = Sub(f As Form)
                       If f.GetType.Name <> "DialogForm" Then Return
                       Dim d As FileDialog = f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                       Dim fl As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                       CType(GetType(FileDialog).GetField("fileNameComboBox", fl).GetValue(d), ComboBox).Text = file
                       CType(GetType(FileDialog).GetField("openSaveButton", fl).GetValue(d), Button).PerformClick()
                   End Sub
    End Sub

    ''' <summary>Raises a control's event as the user's mouse or keys would (OnCellDoubleClick, OnKeyDown).</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' Searches public as well as non-public methods.
        c.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(c, {e})
        Pump()
    End Sub

    Private Shared Function Node(ByVal f As frm_NewTagging1, ByVal name As String) As AdvancedDataGridView.TreeGridNode
        ' Only existing rows are scanned, and a child has a row only once its parent is expanded.
        ' Cell 3 holds the element name in lower case, so the name is lower-cased to match;
        ' Nothing comes back when no row matches.
        For Each r As DataGridViewRow In f.trv_Cal.Rows
            Dim n As AdvancedDataGridView.TreeGridNode = f.trv_Cal.GetNodeForRow(r)
            If CStr(n.Cells(3).Value) = name.ToLower Then Return n
        Next
        Return Nothing
    End Function

    ''' <summary>Expands the path of elements down to the last one and makes it the current node.</summary>
    Private Shared Function Pick(ByVal f As frm_NewTagging1, ByVal ParamArray path As String()) As AdvancedDataGridView.TreeGridNode
        ' Each node is expanded before the next name is searched, because that name has no row
        ' until then. An unknown name leaves n as Nothing, and the next step throws. Setting
        ' CurrentCell makes the node current, and the form's commands act on the current node.
        Dim n As AdvancedDataGridView.TreeGridNode = Nothing
        For Each name As String In path
            If n IsNot Nothing Then n.Expand()
            n = Node(f, name)
        Next
        f.trv_Cal.CurrentCell = n.Cells(0)
        Pump(100)
        Return n
    End Function

    ''' <summary>Selects the text in the document and double-clicks the element, as tagging does.</summary>
    Private Shared Sub Tag(ByVal f As frm_NewTagging1, ByVal text As String, ByVal ParamArray path As String())
        Dim n As AdvancedDataGridView.TreeGridNode = Pick(f, path)
        ' FindFirst must find and select the text in the editor, or the test fails before the
        ' double-click; the double-click then tags that selection to the node.
        Assert.True(f.txt_Html.FindFirst(text))
        Raise(f.trv_Cal, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, n.Index))
    End Sub

    Private Shared Function Notes() As String()
        ' Returns only tagged rows, as LinkId|Data|Flag1, ordered by LinkId and then Flag1, so
        ' assertions compare a fixed sequence. In these tests Flag1 is 2011 for current-year
        ' values and 2010 for previous-year ones.
        Return Rows("select LinkId, Data, Flag1 from NotesToAccount where TagName <> '' order by LinkId, Flag1").Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    ''' <summary>A company, logged in, and the main window (windows of an earlier test let go).</summary>
    Private Shared Sub MainWindow()
        ' The forms are globals that outlive a test, so the previous test's windows are disposed
        ' before the reset.
        If obj_frm_NewTagging1 IsNot Nothing AndAlso Not obj_frm_NewTagging1.IsDisposed Then obj_frm_NewTagging1.Dispose()
        If obj_frm_main IsNot Nothing Then obj_frm_main.Dispose()
        Begin()
        AddCompany("Acme", "admin", "secret")
        LogIn("Acme", "admin", "secret")
        obj_Login.Dispose()
        obj_frm_main = New frm_Main
        obj_frm_main.Show()
        Pump()
    End Sub

    ''' <summary>Notes Tagging opened from the menu, with the document of these paragraphs chosen
    ''' through Select File.</summary>
    Private Shared Function Open(ByVal ParamArray paras As String()) As frm_NewTagging1
        MainWindow()
        obj_frm_main.TagNotesToolStripMenuItem.PerformClick()
        Pump()
        ' Without paragraphs the window opens with no document, so a test can seed elements with
        ' Exec before loading its own.
        If paras.Length > 0 Then
            Choose(Docx(paras))
            obj_frm_NewTagging1.btn_LoadData.PerformClick()
            WaitTree(obj_frm_NewTagging1)
        End If
        Return obj_frm_NewTagging1
    End Function

    Private Shared Sub WaitTree(ByVal f As frm_NewTagging1)
        ' The loop body runs once before the check, which gives a background fill started by the
        ' click time to begin. It waits while the worker is busy or the tree has no rows, for at
        ' most 30 seconds, and the last pump lets completion handlers finish.
        Dim t As Date = Now.AddSeconds(30)
        Do
            Pump(200)
        Loop While (f.bkw_FillTree.IsBusy OrElse f.trv_Cal.Rows.Count = 0) AndAlso Now < t
        Pump(300)
    End Sub

    <Fact>
    Public Sub SelectFileShowsTheWordDocumentTagsSelectedTextAndKeepsBothForTheNextOpening()
        Dim f As frm_NewTagging1 = Open("Basis of preparation", "The accounts are prepared on accrual basis.")
        ' Paragraphs come back joined by CRLF. Tagging 'accrual basis' to the explanatory element
        ' stores one row, LinkId 4097 for 2011, and shows the text in cell 2 of the node.
        Assert.Equal("Basis of preparation" & vbCrLf & "The accounts are prepared on accrual basis.", f.txt_Html.InnerText)
        Assert.Equal("[400100] Notes To Accounts", f.WebCombo1.Text)
        Assert.Equal("[400100] Notes - Accounting policies and basis of presentation", CStr(Node(f, "NotesAccountingPoliciesAndBasisOfPresentation").Cells(0).Value))
        Tag(f, "accrual basis", "NotesAccountingPoliciesAndBasisOfPresentation", "DisclosureOfBasisOfPresentationExplanatory")
        Assert.Equal({"4097|accrual basis|2011"}, Notes())
        Assert.Equal("accrual basis", CStr(f.trv_Cal.CurrentNode.Cells(2).Value))

        ' Closing keeps the document in Backup/Comp1/Ntat.dll: the raw file lacks the words, but
        ' ReadEncFile returns it as HTML paragraphs. Reopening from the menu loads the document
        ' and the earlier tag without choosing a file.
        f.Close()
        Pump()
        Dim kept As String = Path.Combine(Application.StartupPath, "Backup", "Comp1", "Ntat.dll")
        Assert.DoesNotContain("accrual", File.ReadAllText(kept))
        Assert.Contains("<p>The accounts are prepared on accrual basis.</p>", New ReadEncFile().EncRead(kept))
        obj_frm_main.TagNotesToolStripMenuItem.PerformClick()
        f = obj_frm_NewTagging1
        WaitTree(f)
        Assert.Contains("prepared on accrual basis", f.txt_Html.InnerText)
        Assert.Equal("accrual basis", CStr(Pick(f, "NotesAccountingPoliciesAndBasisOfPresentation", "DisclosureOfBasisOfPresentationExplanatory").Cells(2).Value))

        ' With OK answering the question, Act imports a newly chosen document in place of the kept
        ' one, and the kept file is removed.
        Answer = DialogResult.OK
        Choose(Docx("Revised notes"))
        f.btn_Act.PerformClick()
        Pump()
        Assert.Contains("Are You Sure To Import New File?", Messages)
        Assert.Equal("Revised notes", f.txt_Html.InnerText)
        Assert.False(File.Exists(kept))
    End Sub

    <Fact>
    Public Sub MonetaryAndPickerElementsTakeTheirValuesFromTheControlWindow()
        Dim f As frm_NewTagging1 = Open("Prior period items were nil.")
        ' When the control window shows its amount group, both years are typed and confirmed. The
        ' current 1500.6 is stored and shown rounded as 1501 with Flag1 2011, and 1200 is stored
        ' with 2010, both under LinkId 3101.
        OnDialog = Sub(d As Form)
                       Dim c As frm_ShowCtlr = TryCast(d, frm_ShowCtlr)
                       If c Is Nothing OrElse Not c.GroupBox1.Visible Then Return
                       c.txt_CurrYear.Text = "1500.6"
                       c.txt_PrvYear.Text = "1200"
                       c.Button1.PerformClick()
                   End Sub
        Dim n As AdvancedDataGridView.TreeGridNode = Pick(f, "NotesPriorPeriodAndExtraordinaryItems", "PriorPeriodItems")
        Raise(f.trv_Cal, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, n.Index))
        Assert.Equal({"3101|1200|2010", "3101|1501|2011"}, Notes())
        Assert.Equal("Current Year : 1501 " & vbCrLf & "Previous Year : 1200", CStr(n.Cells(2).Value))

        ' For a date element the control window shows a picker, and Enter confirms it. A single
        ' left click on the element opens it; the date then shows as 15/03/2012 but is stored as
        ' 20120315.
        OnDialog = Sub(d As Form)
                       Dim c As frm_ShowCtlr = TryCast(d, frm_ShowCtlr)
                       If c Is Nothing OrElse Not c.dtp.Visible Then Return
                       c.dtp.Value = #3/15/2012#
                       c.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(Keys.Enter)})
                   End Sub
        n = Pick(f, "DisclosuresSignatoriesOfBalanceSheet", "DetailsOfCompanySecretaryAbstract", "DateOfSigningOfBalanceSheetByCompanySecretary")
        Raise(f.trv_Cal, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal("15/03/2012", CStr(n.Cells(2).Value))
        Assert.Contains("4183|20120315|2011", Notes())
    End Sub

    <Fact>
    Public Sub EditDeletePropertiesAndSearchWorkOnTheTaggedElements()
        Dim f As frm_NewTagging1 = Open("Accrual basis.")
        Tag(f, "Accrual basis", "NotesAccountingPoliciesAndBasisOfPresentation", "DisclosureOfBasisOfPresentationExplanatory")
        ' F2 puts the tagged element into edit mode with the editor's save button visible. Saving
        ' replaces the stored text and keeps the LinkId.
        Raise(f.trv_Cal, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Assert.True(f.btn_Save.Visible)
        f.HtmlEditorControl1.InnerText = "Historical cost"
        f.btn_Save.PerformClick()
        Pump()
        Assert.Equal({"4097|Historical cost|2011"}, Notes())

        ' The handler copies the name, data type and standard label from the properties window and
        ' then closes it; the longer pump gives the window time to open.
        Dim shown As String = Nothing
        OnDialog = Sub(d As Form)
                       If Not TypeOf d Is Frm_Property Then Return
                       Dim p As Frm_Property = d
                       shown = p.lbl_Name.Text & "|" & p.lbl_DataType.Text & "|" & p.lbl_StdLabel.Text
                       d.Close()
                   End Sub
        f.PropertiesToolStripMenuItem1.PerformClick()
        Pump(500)
        Assert.Equal("DisclosureOfBasisOfPresentationExplanatory|string|Disclosure of basis of presentation explanatory", shown)

        ' Delete removes the stored row and clears the node's value cell.
        f.DeleteToolStripMenuItem.PerformClick()
        Pump()
        Assert.Empty(Notes())
        Assert.Equal("", CStr(f.trv_Cal.CurrentNode.Cells(2).Value))

        ' OnKeyDown is declared on Control, so the method found on the dialog's type can be
        ' invoked on its search box. Enter there runs the search and makes the first matching
        ' element current in the main tree. The IsDisposed check skips an instance that is already
        ' closed.
        OnDialog = Sub(d As Form)
                       Dim s As Frm_NewSelectNode = TryCast(d, Frm_NewSelectNode)
                       If s Is Nothing OrElse s.IsDisposed Then Return
                       s.txt_Search.Text = "exchange diff"
                       s.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s.txt_Search, {New KeyEventArgs(Keys.Enter)})
                   End Sub
        f.btn_Search.PerformClick()
        Pump()
        Assert.Equal("exchangedifferences", CStr(f.trv_Cal.CurrentNode.Cells(3).Value))
    End Sub

    <Fact>
    Public Sub ATextBlockKeepsTheCleanedHtmlAndPrintReportHandsTheTaggedNotesToTheReportWindow()
        Dim f As frm_NewTagging1 = Open()
        ' Seeds a text-block element under group 4096 before the document loads, so the tree
        ' includes it.
        Exec("insert into MasterTreeCalNew (Id, PatentID, TagOrder, Name, ActualName, Extra3, DataType) values (5004, 4096, 4, 'DisclosureOfAccountingPoliciesTextBlock', 'Disclosure of accounting policies', 'SubItem', 'nonnum:textBlock')")
        Choose(Docx("Accounts on *accrual* basis.", "Other notes."))
        f.btn_LoadData.PerformClick()
        WaitTree(f)
        Tag(f, "Accounts on accrual basis.", "NotesAccountingPoliciesAndBasisOfPresentation", "DisclosureOfAccountingPoliciesTextBlock")
        ' A text block keeps the selection as HTML, bold included, whereas the explanatory element
        ' tagged next keeps plain text.
        Assert.Equal({"5004|<p>Accounts on <b>accrual</b> basis.</p>|2011"}, Notes())
        Tag(f, "Other notes", "NotesAccountingPoliciesAndBasisOfPresentation", "DisclosureOfBasisOfPresentationExplanatory")

        ' Print report opens exactly one report window, and its private strHtml is read by
        ' reflection. The text block gets a full-width row, the explanatory value gets a label,
        ' colon and value row, and untagged elements such as the change in accounting estimate are
        ' left out.
        f.Btn_Print.PerformClick()
        Pump()
        Dim r As frm_ShowReport = Application.OpenForms.OfType(Of frm_ShowReport).Single
        Dim html As String = CStr(GetType(frm_ShowReport).GetField("strHtml", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(r))
        Assert.Contains("<u>Acme Limited</u>", html)
        Assert.Contains("&nbsp;&nbsp;[400100] Notes - Accounting policies and basis of presentation</td>", html)
        Assert.Contains("<b>Disclosure of accounting policies</b></td></tr><tr><td colspan='3' align='left' style='vertical-align :top'><div><p>Accounts on <b>accrual</b> basis.</p></div>", html)
        Assert.Contains("Disclosure of basis of presentation explanatory</td><td style='vertical-align :top'>:&nbsp;</td><td style='vertical-align :top'>Other notes</td>", html)
        Assert.DoesNotContain("Change in accounting estimate", html)
        r.Dispose()
    End Sub

    <Fact>
    Public Sub TaggingRefusesTextThatDoesNotFitTheElementsType()
        Dim f As frm_NewTagging1 = Open()
        ' Elements of the other checked types, in the company's taxonomy under [400100].
        Exec("insert into MasterTreeCalNew (Id, PatentID, TagOrder, Name, ActualName, Extra3, DataType) values " &
             "(5001, 4096, 4, 'WhetherAccountsAreAudited', 'Whether accounts are audited', 'SubItem', 'boolean'), " &
             "(5002, 4096, 5, 'PercentageOfHolding', 'Percentage of holding', 'SubItem', 'num:percent'), " &
             "(5003, 4096, 6, 'CINOfHoldingCompany', 'CIN of holding company', 'SubItem', 'in-ca-types:CINNumber')")
        ' The seeded elements carry the boolean, percent and CIN types.
        Choose(Docx("yes true 150 75.5 U12345 U72200MH2000PTC123456 15-03-12 15/03/2012"))
        f.btn_LoadData.PerformClick()
        WaitTree(f)
        Dim acc As String = "NotesAccountingPoliciesAndBasisOfPresentation"
        Messages.Clear()
        ' Each wrong value gives one message and stores nothing: 'yes' for a boolean, 150 over the
        ' 100 percent limit, a too-short CIN, and a date as 15-03-12 instead of DD/MM/YYYY.
        Tag(f, "yes", acc, "WhetherAccountsAreAudited")
        Tag(f, "150", acc, "PercentageOfHolding")
        Tag(f, "U12345", acc, "CINOfHoldingCompany")
        Tag(f, "15-03-12", "DisclosuresSignatoriesOfBalanceSheet", "DetailsOfCompanySecretaryAbstract", "DateOfSigningOfBalanceSheetByCompanySecretary")
        Assert.Equal({"Only 'true' or 'false' is Allowed.", "Percentage Value Can't Exceed 100.00.", "Invalid CIN Number.", "Invalid Format, Enter Date in DD/MM/YYYY Format."}, Messages)
        Assert.Empty(Notes())

        ' Values in the accepted forms are stored, sorted by LinkId, with the date again as
        ' 20120315.
        Tag(f, "true", acc, "WhetherAccountsAreAudited")
        Tag(f, "75.5", acc, "PercentageOfHolding")
        Tag(f, "U72200MH2000PTC123456", acc, "CINOfHoldingCompany")
        Tag(f, "15/03/2012", "DisclosuresSignatoriesOfBalanceSheet", "DetailsOfCompanySecretaryAbstract", "DateOfSigningOfBalanceSheetByCompanySecretary")
        Assert.Equal({"4183|20120315|2011", "5001|true|2011", "5002|75.5|2011", "5003|U72200MH2000PTC123456|2011"}, Notes())

        Messages.Clear()
        ' An edit of the amount cell in the grid is checked too: '12a' is refused with one
        ' message, and 2500 is stored for 2011.
        Pick(f, "NotesPriorPeriodAndExtraordinaryItems", "PriorPeriodItems")
        For Each amount As String In {"12a", "2500"}
            f.EditToolStripMenuItem.PerformClick()
            f.trv_Cal.BeginEdit(True)
            f.trv_Cal.EditingControl.Text = amount
            f.trv_Cal.EndEdit()
            Pump()
        Next
        Assert.Equal({"Only Positive Numeric Value is Allowed."}, Messages)
        Assert.Contains("3101|2500|2011", Notes())
    End Sub

    <Fact>
    Public Sub TaggingRefusesACountryThatIsNotInTheCountryList()
        Dim f As frm_NewTagging1 = Open()
        ' The country element checks the tagged text against the country list, so an unknown name
        ' is refused and a listed one stored.
        Exec("insert into MasterTreeCalNew (Id, PatentID, TagOrder, Name, ActualName, Extra3, DataType) values (5005, 4096, 7, 'CountryOfIncorporation', 'Country of incorporation', 'SubItem', 'in-ca-types:CountryName')")
        Choose(Docx("Atlantis India"))
        f.btn_LoadData.PerformClick()
        WaitTree(f)
        Messages.Clear()
        Tag(f, "Atlantis", "NotesAccountingPoliciesAndBasisOfPresentation", "CountryOfIncorporation")
        Assert.Equal({"Invalid Country Name."}, Messages)
        Assert.Empty(Notes())
        Tag(f, "India", "NotesAccountingPoliciesAndBasisOfPresentation", "CountryOfIncorporation")
        Assert.Equal({"5005|India|2011"}, Notes())
    End Sub

    <Fact>
    Public Sub ImportNewExcelAppliesTheDifferencesOfAChangedWorkbook()
        MainWindow()
        ' Seeds current and previous amounts for two labels. In the workbook a label sits in
        ' column 1, the current amount in column 2 and the previous one in column 3.
        Exec("insert into LinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (3101, 1000, '1,2^1', 'Share capital', '1,1^1'), (3102, 500, '2,2^1', 'Reserves', '2,1^1')")
        Exec("insert into PreviousLinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (3101, 900, '1,3^1', 'Share capital', '1,1^1'), (3102, 400, '2,3^1', 'Reserves', '2,1^1')")
        obj_frm_main.ImportNewExcelToolStripMenuItem.PerformClick()
        Pump()
        ' A workbook that matches the stored amounts reports a full match and writes the FT.dll
        ' backup.
        Choose(Workbook("Share capital|1000|900", "Reserves|500|400"))
        obj_frm_Note.btn_Load.PerformClick()
        Pump()
        Assert.Contains("All data matched successfully", Messages)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "Backup", "Comp1", "FT.dll")))

        ' Changing Share capital's current amount and inserting 'Other' as row 2 yields two
        ' differences, listed in column 11 as CY Amount and Position.
        Choose(Workbook("Share capital|1100|900", "Other|1|1", "Reserves|500|400"))
        obj_frm_Note.btn_Load.PerformClick()
        Pump()
        Dim d As Frm_ErrorDescription = Application.OpenForms.OfType(Of Frm_ErrorDescription).Single
        Assert.Equal({"CY Amount", "Position"}, d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(11).Text))
        d.CBoxTypeChange.SelectedIndex = 0
        d.Btn_Apply.PerformClick()
        Pump()
        Assert.Contains("Apply has been Changed Successfully", Messages)
        Dim links = Function(t As String) Rows("select LinkId, Amount1, Relation1, LabelRelation from " & t & " order by LinkId").Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
        ' Apply with change type 0 takes the new amount and renumbers Reserves from row 2 to row 3
        ' in every relation: '2,2^1' becomes '3,2^1', '2,3^1' becomes '3,3^1', and the label's
        ' '2,1^1' becomes '3,1^1'. 'Other' has no link, so no row is added.
        Assert.Equal({"3101|1100|1,2^1|1,1^1", "3102|500|3,2^1|3,1^1"}, links("LinkedAmount"))
        Assert.Equal({"3101|900|1,3^1|1,1^1", "3102|400|3,3^1|3,1^1"}, links("PreviousLinkedAmount"))
        d.Close()
    End Sub

    <Fact>
    Public Sub ImportNewExcelOfAFileExcelCannotOpenMatchesNothingAndWritesNoBackup()
        MainWindow()
        obj_frm_main.ImportNewExcelToolStripMenuItem.PerformClick()
        Pump()
        ' A text file with an .xls name cannot be opened: the error is shown, no match is
        ' reported, no FT.dll backup is written, and the wait window is closed again.
        Dim bad As String = Path.Combine(Path.GetTempPath, "notaworkbook.xls")
        IO.File.WriteAllText(bad, "not a workbook")
        Choose(bad)
        obj_frm_Note.btn_Load.PerformClick()
        Pump()
        Assert.Contains("Problem in Opening Excel File", Messages)
        Assert.DoesNotContain("All data matched successfully", Messages)
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "Backup", "Comp1", "FT.dll")))
        Assert.Empty(Application.OpenForms.OfType(Of frm_wait))
    End Sub

    <Fact>
    Public Sub FixedAssetsEnterTheScheduleForTheCurrentYearAndWithTheSettingThePreviousYear()
        MainWindow()
        ' Grid lines are keyed by their label in cell 1; cell 2 holds the current amount and cell
        ' 3 the previous one.
        Dim grid = Function(g As frm_FixedAssetsExcel) g.grd_FixedAssets.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells(1).Value))
        Dim links = Function(t As String) Rows("select LinkId, Amount1, LabelName from " & t & " order by LinkId").Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
        ' With the setting at 0 the previous-year column is hidden. Saving writes only the filled
        ' current amounts to LinkedAmount, read back in LinkId order 406, 1110, 1142, and writes
        ' nothing to PreviousLinkedAmount.
        Assert.Equal(0, mdl_FAType)
        obj_frm_main.FixedAssetsToolStripMenuItem.PerformClick()
        Pump()
        Dim f As frm_FixedAssetsExcel = Obj_frm_FixedAssetsExcel
        Assert.False(f.col_Previous.Visible)
        Dim lines = grid(f)
        Assert.Equal({"Gross block, at beginning of period", "Total net block"}, {lines.Keys.First, lines.Keys.Last})
        lines("Gross block, at end of period").Cells(2).Value = "5000"
        lines("Accumulated depreciation furniture fixtures").Cells(2).Value = "800"
        lines("Total net block").Cells(2).Value = "4200"
        f.btn_Save.PerformClick()
        Assert.Contains("Fixed Assets Saved Successfully.", Messages)
        Assert.Equal({"406|5000|Gross block, at end of period", "1110|4200|Total net block", "1142|800|Accumulated depreciation furniture fixtures"}, links("LinkedAmount"))
        Assert.Empty(links("PreviousLinkedAmount"))
        f.Close()

        ' With the setting at 1 the menu opens the form held in Obj_frm_FixedAssetsExcel2, with
        ' the previous column shown and current amounts reloaded. Clearing the depreciation amount
        ' removes its 1142 row, and the 4500 entered as the previous year goes to
        ' PreviousLinkedAmount.
        mdl_FAType = 1
        obj_frm_main.FixedAssetsToolStripMenuItem.PerformClick()
        Pump()
        Dim f2 As frm_FixedAssetsExcel = Obj_frm_FixedAssetsExcel2
        Assert.True(f2.col_Previous.Visible)
        lines = grid(f2)
        Assert.Equal("5000", CStr(lines("Gross block, at end of period").Cells(2).Value))
        lines("Gross block, at end of period").Cells(3).Value = "4500"
        lines("Accumulated depreciation furniture fixtures").Cells(2).Value = ""
        f2.btn_Save.PerformClick()
        Assert.Equal({"406|5000|Gross block, at end of period", "1110|4200|Total net block"}, links("LinkedAmount"))
        Assert.Equal({"406|4500|Gross block, at end of period"}, links("PreviousLinkedAmount"))
        f2.Close()
    End Sub
End Class
