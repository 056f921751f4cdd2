' Drives the tag-notes window's menu items, keys and buttons against a sheet loaded with one line,
' and checks the grid and the company database afterwards. Each test sets OnDialog so that
' Program's timer fills in and submits whatever modal window the action opens, then triggers the
' action and pumps messages. Message boxes are answered with Answer and recorded in Messages, so a
' refusal is asserted by its text. Flag reads back the stored schedule number or note of a line.
Imports QUATANO
Imports System.Reflection

Public Class TagDialogTests

    ''' <summary>
    ''' Reads Extra2 of the MasterTreeCalNew row with that Id, or FlagN1 of the rows with that
    ''' LinkId in any other table, joined with commas. No row gives an empty string, and so does a
    ''' null column, since DBNull converts to an empty string; one LinkedAmount row holding
    ''' "Restated" gives "Restated".
    ''' </summary>
    Private Shared Function Flag(ByVal table As String, ByVal id As Integer) As String
        Dim t As New DataTable, a As Assembly = GetType(frm_TagNotes).Assembly
        ' Both types are looked up by name in the program's assembly and built through Activator;
        ' the connection string is ConnSTR, Global_Comp and ".mdb" joined.
        Dim cn As Object = Activator.CreateInstance(a.GetType("System.Data.OleDb.OleDbConnection"), ConnSTR & Global_Comp & ".mdb")
        Activator.CreateInstance(a.GetType("System.Data.OleDb.OleDbDataAdapter"), "select * from " & table & " where " & IIf(table = "MasterTreeCalNew", "Id", "LinkId") & " = " & id, cn).Fill(t)
        Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(IIf(table = "MasterTreeCalNew", "Extra2", "FlagN1")).ToString)))
    End Function

    <Fact>
    Public Sub AddScheduleNumbersALineRefusesATakenNumberAndFixedAssetLines()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        Dim no As String = "5"
        Const Taken As String = "Schedule No. Already Assigned , Please enter a Different Schedule No. "
        Dim seen As New HashSet(Of Form)
        ' Called on each timer tick that finds the dialog open. On the first sighting of a dialog
        ' it enters the captured no as it stands then, so later assignments steer later adds, and
        ' queues the save with BeginInvoke so the click runs after the handler returns. On a later
        ' sighting it closes the dialog only once the taken-number message has been recorded.
        OnDialog = Sub(d)
                       Dim s As frm_ScheduleNo = TryCast(d, frm_ScheduleNo)
                       If s Is Nothing Then Return
                       If seen.Add(s) Then
                           s.txt_Schedule.Text = no
                           s.BeginInvoke(New MethodInvoker(AddressOf s.btn_Save.PerformClick))
                       ElseIf Messages.Contains(Taken) Then
                           s.btn_Close.PerformClick()
                       End If
                   End Sub
        Dim nd = f.GetNodeByName("ReservesSurplus")
        f.FocusNode(nd.Tag(0))
        f.AddScheduleToolStripMenuItem.PerformClick()
        Pump()
        ' Cell 1 of the line shows the schedule number, and Flag finds the same number stored in
        ' Extra2.
        Assert.Equal("5", CStr(nd.Cells(1).Value))
        Assert.Equal("5", Flag("MasterTreeCalNew", nd.Tag(0)))
        Dim other = f.GetNodeByName("PaidupShareCapital")
        f.FocusNode(other.Tag(0))
        ' 5 is already held by ReservesSurplus, so this add is refused and nothing is stored for
        ' the second line.
        f.AddScheduleToolStripMenuItem.PerformClick()
        Pump()
        Assert.Contains(Taken, Messages)
        Assert.Equal("", Flag("MasterTreeCalNew", other.Tag(0)))
        no = "6"
        Dim loans = f.GetNodeByName("SecuredLoans")
        f.FocusNode(loans.Tag(0))
        f.AddScheduleToolStripMenuItem.PerformClick()
        Pump()
        ' The add on SecuredLoans links the line, through its ScheduleOf column, to a row named
        ' ScheduleSecuredLoans.
        Dim schedule As Integer = CInt(f.ds.Tables(0).Select("Id = " & loans.Tag(0))(0)("ScheduleOf"))
        Assert.Equal("ScheduleSecuredLoans", CStr(f.ds.Tables(0).Select("Id = " & schedule)(0)("Name")))
        no = "9"
        Dim net = f.GetNodeByName("NetBlockAbstract")
        f.FocusNode(net.Tag(0))
        f.cms4_AddSch.PerformClick()
        Pump()
        Assert.Equal("9", Flag("MasterTreeCalNew", net.Tag(0)))
        ' Clearing Messages lets the next assertion require that the second add on the same line
        ' shows exactly this one message box and no other.
        Messages.Clear()
        no = "10"
        f.FocusNode(net.Tag(0))
        f.cms4_AddSch.PerformClick()
        Pump()
        Assert.Equal({"Index was outside the bounds of the array."}, Messages)
        Dim fa = f.GetNodeByName("FixedAssets")
        f.FocusNode(fa.Tag(0))
        ' No Pump is needed: the message box is modal, so the timer records and closes it while
        ' the click is still running.
        f.AddScheduleToolStripMenuItem.PerformClick()
        Assert.Contains("Please Add Schedule On Fixed Assets [Abstract]", Messages)
    End Sub

    <Fact>
    Public Sub AFootNoteIsAddedThroughTheOverlayEditedAndRemoved()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        OnDialog = Sub(d)
                       Dim n As frm_AddFootNote = TryCast(d, frm_AddFootNote)
                       If n Is Nothing Then Return
                       n.TextBox1.Text = "Issued at par"
                       n.btn_Save.PerformClick()
                   End Sub
        f.FocusNode(33)
        f.CurrentYearToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("Issued at par", CStr(CType(f.GetNode(33).Tag(1), DataTable).Rows(0)("FootNote")))
        Dim shown As String = ""
        OnDialog = Sub(d)
                       Dim n As frm_AddFootNote = TryCast(d, frm_AddFootNote)
                       If n Is Nothing Then Return
                       shown = n.TextBox1.Text
                       n.TextBox1.Text = "Issued at a premium"
                       n.btn_Save.PerformClick()
                   End Sub
        f.ToolStripMenuItem2.PerformClick()
        Pump()
        Assert.Equal("Issued at par", shown)
        Assert.Equal("Issued at a premium", Flag("LinkedAmount", 33))
        f.RemoveFootNoteToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("", Flag("LinkedAmount", 33))
    End Sub

    <Fact>
    Public Sub HelpPrintAndExportOpenTheirWindowsAndWriteTheSheet()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        Dim seen As New List(Of String)
        ' Deleted first, so that only this run's export can satisfy the read below.
        Dim file As String = Path.Combine(Application.StartupPath, "export.xml")
        IO.File.Delete(file)
        OnDialog = Sub(d)
                       seen.Add(d.GetType.Name)
                       If TypeOf d Is frm_help Then CType(d, frm_help).btn_Close.PerformClick()
                       If d.GetType.Name = "DialogForm" Then TaggingTests.AnswerFile(d, file)
                   End Sub
        Ctl(f, "btn_help").PerformClick()
        Pump()
        Assert.Contains("frm_help", seen)
        Ctl(f, "btn_Print").PerformClick()
        Pump()
        Assert.True(obj_frm_Report.Visible)
        Dim grid As DataGridView = obj_frm_Report.TabControl1.TabPages(0).Controls(0)
        Assert.True(grid.Rows.Count > 0)
        obj_frm_Report.Close()
        Ctl(f, "btn_Export").PerformClick()
        Pump()
        Dim xml As String = IO.File.ReadAllText(file)
        Assert.Contains("Share capital", xml)
        Assert.Contains("<Comment>" & vbLf & "            <Data>" & CStr(f.ds.Tables(0).Select("Id = 33")(0)("ActualName")) & "</Data>", xml)
    End Sub
    <Fact>
    Public Sub SearchFocusesTheFoundLineAndThePlusKeyAddsTheCalculatorOperand()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        Dim ticks As Integer
        OnDialog = Sub(d)
                       Dim s As Frm_NewSelectNode = TryCast(d, Frm_NewSelectNode)
                       If s IsNot Nothing Then ticks += 1
                       If ticks <> 3 OrElse s Is Nothing Then Return
                       CType(Ctl(s, "txt_Search"), Control).Text = CStr(f.GetNode(34).Cells(0).Value)
                       s.ListView1.Items(0).Selected = True
                       s.BeginInvoke(New MethodInvoker(Sub() s.GetType.GetMethod("ListView1_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s, {s.ListView1, EventArgs.Empty})))
                   End Sub
        Ctl(f, "btn_Search").PerformClick()
        Pump()
        Assert.Equal(34, CInt(f.trv_Cal.CurrentNode.Tag(0)))
        OnDialog = Sub(d)
                       Dim c As frmCalculator1 = TryCast(d, frmCalculator1)
                       If c Is Nothing Then Return
                       c.txt_Operand.Text = "25"
                       c.btn_Equal.PerformClick()
                   End Sub
        f.FocusNode(33)
        f.trv_Cal.CurrentCell = f.trv_Cal.CurrentRow.Cells(2)
        GetType(frm_TagNotes).GetMethod("trv_Cal_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.trv_Cal, New KeyEventArgs(Keys.Add)})
        Pump()
        Assert.Equal("525", CStr(f.GetNode(33).Cells(2).Value))
    End Sub
    <Fact>
    Public Sub ANumberPadDigitTypedInTheSearchBoxSeedsTheSearchWithThatDigit()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        Dim seeded As String = Nothing, ticks As Integer
        OnDialog = Sub(d)
                       Dim s As Frm_NewSelectNode = TryCast(d, Frm_NewSelectNode)
                       If s IsNot Nothing Then ticks += 1
                       If ticks <> 3 OrElse s Is Nothing Then Return
                       seeded = s.txt_Search.Text
                       s.BeginInvoke(New MethodInvoker(AddressOf s.Close))
                   End Sub
        ' The NumPad5 key opens the search dialog already holding "5"; the handler reads it on the
        ' third sighting and closes the dialog.
        GetType(frm_TagNotes).GetMethod("WebTextBox1_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.WebTextBox1, New KeyEventArgs(Keys.NumPad5)})
        Pump()
        Assert.Equal("5", seeded)
    End Sub
    <Fact>
    Public Sub ScheduleIsRenamedGoneToAndRemovedFromBothSides()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        Dim nd = f.GetNodeByName("ReservesSurplus")
        f.FocusNode(nd.Tag(0))
        ' With no schedule yet, Go To only shows a message box, recorded before the click returns.
        f.GoToScheduleToolStripMenuItem.PerformClick()
        Assert.Contains("Please Add Schedule First.", Messages)
        Dim no As String = "7"
        ' A dialog whose box already holds no is left alone, so each dialog gets the number and
        ' the save click at most once.
        OnDialog = Sub(d)
                       Dim s As frm_ScheduleNo = TryCast(d, frm_ScheduleNo)
                       If s Is Nothing OrElse s.txt_Schedule.Text = no Then Return
                       s.txt_Schedule.Text = no
                       s.BeginInvoke(New MethodInvoker(AddressOf s.btn_Save.PerformClick))
                   End Sub
        f.AddScheduleToolStripMenuItem.PerformClick()
        Pump()
        Dim schedule As Integer = CInt(f.ds.Tables(0).Select("Id = " & nd.Tag(0))(0)("ScheduleOf"))
        ' Adding again with 8 replaces 7; Go To then lands on the schedule row found after the
        ' first add, its caption now starting "Schedule - 8 [".
        no = "8"
        f.FocusNode(nd.Tag(0))
        f.AddScheduleToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("8", Flag("MasterTreeCalNew", nd.Tag(0)))
        f.FocusNode(nd.Tag(0))
        f.GoToScheduleToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal(schedule, CInt(f.trv_Cal.CurrentNode.Tag(0)))
        Assert.StartsWith("Schedule - 8 [", CStr(f.trv_Cal.CurrentNode.Cells(0).Value))
        f.FocusNode(nd.Tag(0))
        ' Answering No leaves the link in place; the box is answered during the click.
        Answer = DialogResult.No
        f.RemoveLinkedScheduleToolStripMenuItem.PerformClick()
        Assert.Equal("8", Flag("MasterTreeCalNew", nd.Tag(0)))
        Answer = DialogResult.Yes
        f.RemoveLinkedScheduleToolStripMenuItem.PerformClick()
        Pump()
        ' Removal leaves a single space, not an empty value, in Extra2 of both the line and its
        ' schedule row, and empties the line's cell 1.
        Assert.Equal(" ", Flag("MasterTreeCalNew", nd.Tag(0)))
        Assert.Equal(" ", Flag("MasterTreeCalNew", schedule))
        Assert.Equal("", CStr(f.GetNode(nd.Tag(0)).Cells(1).Value))
        Assert.DoesNotContain("Schedule - 8", CStr(f.GetNode(schedule).Cells(0).Value))
    End Sub

    <Fact>
    Public Sub PropertiesShowTheElementThroughTheOverlay()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        Dim shown As New List(Of String)
        OnDialog = Sub(d)
                       Dim p As Frm_Property = TryCast(d, Frm_Property)
                       If p Is Nothing Then Return
                       shown.AddRange({p.lbl_Name.Text, p.lbl_DataType.Text, p.Lbl_PeriodType.Text, p.lbl_BalanceType.Text})
                       p.Close()
                   End Sub
        f.FocusNode(33)
        f.PropertiesToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal({"PaidupShareCapital", "monetary", "instant", "credit"}, shown)
        ' Closing the properties window also hides the overlay form.
        Assert.False(obj_Frm_Opacity.Visible)
    End Sub

    <Fact>
    Public Sub ViewDetailsShowsTheLinksAndItsEditsComeBackToTheLineAndItsTotals()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        Dim rows As New List(Of String)
        OnDialog = Sub(d)
                       Dim s As Frm_ShowDetails = TryCast(d, Frm_ShowDetails)
                       If s Is Nothing Then Return
                       ' Records the first detail row's three cells joined with bars, then changes
                       ' 500 to 600 and saves.
                       rows.Add(String.Join("|", {0, 1, 2}.Select(Function(c) CStr(s.dgv_Detail.Rows(0).Cells(c).Value))))
                       s.dgv_Detail.Rows(0).Cells(1).Value = "600"
                       s.btn_Save.PerformClick()
                   End Sub
        f.FocusNode(33)
        f.ViewDetailsToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal({"Share capital|500|450"}, rows)
        Assert.Equal("600|450|Share capital", TaggingTests.Shown(f, 33))
        Assert.Equal("600|450|", TaggingTests.Shown(f, 41))
        Assert.Equal("600||Share capital|1,1^1 ; 450|1,3^1|Share capital|1,1^1", TaggingTests.Saved(33))
        Assert.Equal(0, CInt(TaggingTests.Cell(f, "B1").Interior.ColorIndex))
    End Sub

    <Fact>
    Public Sub ViewDetailsKeepsThePreviousYearFootNoteOfALineInBothYears()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        OnDialog = Sub(d)
                       Dim n As frm_AddFootNote = TryCast(d, frm_AddFootNote)
                       If n Is Nothing Then Return
                       n.TextBox1.Text = "Restated"
                       n.btn_Save.PerformClick()
                   End Sub
        f.FocusNode(33)
        f.PreviousYearToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("Restated", Flag("PreviousLinkedAmount", 33))
        OnDialog = Sub(d)
                       Dim s As Frm_ShowDetails = TryCast(d, Frm_ShowDetails)
                       If s Is Nothing Then Return
                       s.dgv_Detail.Rows(0).Cells(1).Value = "600"
                       s.btn_Save.PerformClick()
                   End Sub
        f.ViewDetailsToolStripMenuItem.PerformClick()
        Pump()
        Assert.Equal("600|450|Share capital", TaggingTests.Shown(f, 33))
        Assert.Equal("Restated", Flag("PreviousLinkedAmount", 33))
    End Sub

    <Fact>
    Public Sub F2OpensTheAmountsOfALeafAndTheEditIsSavedAndRolledUp()
        Dim f As frm_TagNotes = TaggingTests.Loaded("Share capital|500|450")
        TaggingTests.Tag(f, 33, "B1")
        f.FocusNode(35)
        GetType(frm_TagNotes).GetMethod("frm_TagNotes_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, New KeyEventArgs(Keys.F2)})
        Assert.True(f.GetNode(35).Cells(2).ReadOnly)
        f.FocusNode(33)
        GetType(frm_TagNotes).GetMethod("frm_TagNotes_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, New KeyEventArgs(Keys.F2)})
        Assert.False(f.GetNode(33).Cells(2).ReadOnly)
        Assert.Same(f.GetNode(33).Cells(2), f.trv_Cal.CurrentCell)
        f.trv_Cal.Focus()
        ' EditingControl exists only while a cell is in edit mode, so this relies on F2 having
        ' begun the edit; EndEdit commits 900.
        f.trv_Cal.EditingControl.Text = "900"
        f.trv_Cal.EndEdit()
        Pump()
        Assert.Equal("900||Share capital| ; 450|1,3^1|Share capital|1,1^1", TaggingTests.Saved(33))
        Assert.Equal("900|", TaggingTests.Shown(f, 41).Substring(0, 4))
    End Sub
End Class
