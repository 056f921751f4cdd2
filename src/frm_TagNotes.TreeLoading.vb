Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the spreadsheet to an XML spreadsheet file and reopens that file in Excel. It adds a
    ''' comment to each cell named by a cell reference in LinkedAmount or PreviousLinkedAmount. The
    ''' comment holds the ActualName of the MasterTreeCalNew row whose Id equals the row's LinkId.
    ''' It then saves the file and leaves Excel open for the user.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim sfd As New SaveFileDialog
        sfd.Title = "Save File"
        sfd.Filter = "Excel Spreadsheet File (*.xml)|*.xml"
        Dim strFile As String = ""

        ' If the dialog is cancelled, Excel is never started and nothing is written.
        If sfd.ShowDialog <> DialogResult.OK Then Exit Sub

        strFile = sfd.FileName

        Dim oXLApp As New Excel.Application()

        Try
            ' Protection is turned off on every sheet before the export.
            For Each obj As OWC11.Worksheet In AxSpreadsheet1.Sheets
                obj.Protection.Enabled = False
            Next
            ' With ssExportActionNone the file is only written to strFile, not opened; the Excel
            ' instance opens it on the next line.
            AxSpreadsheet1.Export(strFile, OWC11.SheetExportActionEnum.ssExportActionNone, OWC11.SheetExportFormat.ssExportXMLSpreadsheet)

            Dim oWb As Excel.Workbook = oXLApp.Workbooks.Open(strFile)
            Dim oSheets As Excel.Sheets = oWb.Sheets

            Dim intPtr1 As Integer = 0

            ' Current-year Relation1 cells. This loop has no inner Try, so any failure here jumps
            ' to the outer Catch and ends the export before the workbook is saved.
            For Each odr As DataRow In ds.Tables(1).Rows
                'Part labels
                Dim relation1 As String = NullCheckString(odr("Relation1")).Trim
                Dim sheet1, row1, column1 As Integer
                sheet1 = 0 : row1 = 0 : column1 = 0
                If Not relation1 = "" Then
                    row1 = GetRowNo(relation1)
                    column1 = GetColumnNo(relation1)
                    sheet1 = GetSheetNo(relation1)
                    ' Val turns the LinkId into a number, so a null LinkId becomes 0. No comment is
                    ' added when no MasterTreeCalNew row has that Id.
                    Dim linkedRows() As DataRow = ds.Tables(0).Select("Id = " + Val(odr("LinkId")).ToString)
                    If linkedRows.Length > 0 Then
                        oWb.Sheets(sheet1).cells(row1, column1).addcomment(linkedRows(0).Item("ActualName").ToString)
                    End If
                End If
            Next
            ' LabelRelation cells of current-year rows. A failure on one cell is ignored and the
            ' loop moves on to the next row.
            For Each odr As DataRow In ds.Tables(1).Rows

                'Labels
                Dim LabelRelation As String = NullCheckString(odr("LabelRelation")).Trim
                Dim sheet2, row2, column2 As Integer
                sheet2 = 0 : row2 = 0 : column2 = 0
                If Not LabelRelation = "" Then
                    row2 = GetRowNo(LabelRelation)
                    column2 = GetColumnNo(LabelRelation)
                    sheet2 = GetSheetNo(LabelRelation)
                    Try
                        oWb.Sheets(sheet2).cells(row2, column2).value = oWb.Sheets(sheet2).cells(row2, column2).value
                        oWb.Sheets(sheet2).cells(row2, column2).addcomment(ds.Tables(0).Select("Id = " + Val(odr("LinkId")).ToString)(0).Item("ActualName").ToString)
                    Catch ex As Exception

                    End Try
                End If
            Next
            ' Previous-year Relation1 cells from PreviousLinkedAmount get the same element-name
            ' comments.
            For Each odr As DataRow In ds.Tables(2).Rows
                'Part values
                Dim relation1 As String = NullCheckString(odr("Relation1")).Trim
                Dim sheet1, row1, column1 As Integer
                sheet1 = 0 : row1 = 0 : column1 = 0
                If Not relation1 = "" Then
                    row1 = GetRowNo(relation1)
                    column1 = GetColumnNo(relation1)
                    sheet1 = GetSheetNo(relation1)
                    Try
                        oWb.Sheets(sheet1).cells(row1, column1).addcomment(ds.Tables(0).Select("Id = " + Val(odr("LinkId")).ToString)(0).Item("ActualName").ToString)
                    Catch ex As Exception

                    End Try
                End If

            Next
            ' Saves over the same XML file the user chose, so the comments are written into that
            ' file.
            oWb.Save()
            ' The Excel application is left running and visible with the workbook open.
            oXLApp.Visible = True

            oXLApp.Parent.Windows(1).Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Try
                oXLApp.Quit()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oXLApp)
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' The current node is removed only after the user answers Yes.
    ''' </summary>
    Private Sub cms4_RemoveSch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cms4_RemoveSch.Click
        Dim results As DialogResult = MessageBox.Show("If you remove the schedule , all the tagged data of the schedule will be deleted." & vbCrLf & "Do you still want to remove the schedule?", "Web-XBRL", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If results = DialogResult.Yes Then
            RemoveNode(trv_Cal.CurrentNode)
        End If
    End Sub

    Private Sub AddSelected()

    End Sub

    ''' <summary>
    ''' Replace is case-sensitive, so only a lowercase "abstract" is stripped. For example,
    ''' "Revenueabstract" becomes "Revenue", while "RevenueAbstract" is left as it is. The result is
    ''' True when the node found for that name has children.
    ''' </summary>
    Private Function CheckIfCalculationAvail(ByVal Nme As String) As Boolean
        Nme = Nme.Replace("abstract", "")
        Dim node As AdvancedDataGridView.TreeGridNode = GetNodeByName(Nme, Nothing, False)
        If node.HasChildren = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the name from cell 5 plus "Abstract"; for example, "Inventories" becomes
    ''' "InventoriesAbstract". It refuses if that name is already in MasterTreeCalNew (table 0).
    ''' Otherwise it returns True only if the name exists in MasterTree (table 3).
    ''' </summary>
    Private Function CheckIfAbstractAvail(ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean

        Dim nme As String = node.Cells(5).Value.ToString & "Abstract"
        If ds.Tables(0).Select("Name = '" + nme + "'").Length > 0 Then
            MessageBox.Show("Can't add at this level")
            Return False
        End If

        If ds.Tables(3).Select("Name = '" + nme + "'").Length > 0 Then
            Return True
        Else
            MessageBox.Show("Not Available")
            Return False
        End If
    End Function

    Private Sub SelectedElementToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AllElementsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The first five cells of a row are locked again whenever the row loses focus.
    ''' </summary>
    Private Sub trv_Cal_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.RowLeave
        Dim node As AdvancedDataGridView.TreeGridNode = trv_Cal.GetNodeForRow(trv_Cal.Rows(e.RowIndex))
        node.Cells(0).ReadOnly = True
        node.Cells(1).ReadOnly = True
        node.Cells(2).ReadOnly = True
        node.Cells(3).ReadOnly = True
        node.Cells(4).ReadOnly = True
    End Sub

    ''' <summary>
    ''' SetVariablesNew3 builds the files from ds and the tree. The file in the startup folder is
    ''' then opened with its default program; if that fails, it is ignored.
    ''' </summary>
    Private Sub btn_CreateFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetVariablesNew3(ds, trv_Cal)
        MessageBox.Show("Files Created Successfully")
        Dim dir As New System.IO.DirectoryInfo(Application.StartupPath)
        Try
            Process.Start(Application.StartupPath + "\abc-20110331.xml")
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds both trees from the company's .mdb database and works on the UI thread while a wait
    ''' form is shown. Each root node's Tag is an ArrayList of [Id, current amounts table,
    ''' TagWeitht, PatentID, previous amounts table]. PopulateTree adds the children for the chosen
    ''' statement. The label then shows the balance sheet difference or the net profit.
    ''' </summary>
    Public Sub FillTree()
        obj_frm_wait = New frm_wait
        obj_frm_wait.Show()
        obj_frm_wait.Refresh()
        ' Lets the wait form paint before the long load blocks the message loop.
        Application.DoEvents()
        dt.Rows.Clear()
        trv_Cal.Nodes.Clear()
        trv_Calculation.Nodes.Clear()
        If Not IsDemo Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If
        ' The database file is named after the company; for example, a Global_Comp of "ABC" gives
        ' a connection string ending in "ABC.mdb".
        constr1 += Global_Comp + ".mdb"
        Try
            conn = New OleDbConnection(constr1)
            cmd = New OleDbCommand("select * from MasterTreeCalNew")
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            conn.Open()

            ' The connection stays open, so each Fill below reuses it. The same adapter is reused
            ' by changing only its command text.
            da = New OleDbDataAdapter(cmd.CommandText, conn)
            ds = New DataSet
            da.Fill(ds, "MasterTreeCalNew")
            da.SelectCommand.CommandText = "Select * from LinkedAmount"
            da.Fill(ds, "LinkedAmount")
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")

            da.SelectCommand.CommandText = "select * from MasterTree"
            da.Fill(ds, "MasterTree")

            da.SelectCommand.CommandText = "select * from CalculationTree"
            da.Fill(ds, "CalculationTree")

            da.SelectCommand.CommandText = "select * from AutoFill"
            dtAuto = New DataTable
            da.Fill(dtAuto)

            ' Only the rounding level of the company is read here.
            da.SelectCommand.CommandText = "select levelofrounding from CompanyMas"
            dtCompData = New DataTable
            da.Fill(dtCompData)

            da.SelectCommand.CommandText = "select * from FixedAssets"
            da.Fill(ds, "FixedAssets")

            da.SelectCommand.CommandText = "select * from NotesToAccount"
            da.Fill(ds, "NotesToAccount")

            conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
        Catch ex As Exception
            ' The failure is recorded in Success and errorMessage, and building the tree still
            ' goes on with whatever ds holds.
            Success = 0
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn = Nothing
            cmd = Nothing
            da = Nothing
            errorMessage = ex.Message.ToString
        End Try

        ' Root items are the rows with PatentID = 0.
        For Each drwMain As DataRow In ds.Tables(0).Select("PatentID = 0")
            Try

                trv_Cal.Nodes.Add("")
                Dim tn As AdvancedDataGridView.TreeGridNode = trv_Cal.Nodes(trv_Cal.Nodes.Count - 1)
                Dim tnode As New System.Windows.Forms.TreeNode
                tnode.Text = GetActualName1(drwMain("ActualName").ToString)
                tnode.ToolTipText = tnode.Text
                tn.Tag = New ArrayList
                tn.Tag.Add(drwMain("Id").ToString)
                tnode.Name = drwMain("Id").ToString
                Dim dtelmnt As DataTable
                dtelmnt = New DataTable
                dtelmnt = dt.Clone

                Dim dtprevelmnt As DataTable
                dtprevelmnt = New DataTable
                dtprevelmnt = Prevdt.Clone

                ' Copies the amount rows linked to this item. Val turns a null Id or Amount1 into
                ' 0.
                For Each dr As DataRow In ds.Tables(1).Select("LinkId = " + drwMain("Id").ToString)
                    dtelmnt.Rows.Add(Val(dr("Id")), Val(dr("LinkId")), Val(dr("Amount1")), dr("Relation1"), dr("LabelName"), dr("LabelRelation"))
                Next
                For Each dr As DataRow In ds.Tables(2).Select("LinkId = " + drwMain("Id").ToString)
                    dtprevelmnt.Rows.Add(Val(dr("Id")), Val(dr("LinkId")), Val(dr("Amount1")), dr("Relation1"), dr("LabelName"), dr("LabelRelation"))
                Next
                CType(tn.Tag, ArrayList).Add(dtelmnt)
                tn.Tag.Add(drwMain("TagWeitht").ToString)
                tn.Tag.Add(drwMain("PatentID").ToString)
                CType(tn.Tag, ArrayList).Add(dtprevelmnt)
                Try
                    tn.Cells(0).Value = tnode.Text
                Catch ex As Exception

                End Try
                tn.ImageIndex = 0
                ' The combo text picks the statement letter passed to PopulateTree. Any other text
                ' leaves the root without children.
                If WebCombo1.Text = "Balance Sheet" Then
                    PopulateTree(drwMain, tn, ds.Tables(0), "B")
                ElseIf WebCombo1.Text = "Income Statement" Then
                    PopulateTree(drwMain, tn, ds.Tables(0), "I")
                ElseIf WebCombo1.Text = "Cash Flow" Then
                    PopulateTree(drwMain, tn, ds.Tables(0), "C")
                End If
            Catch ex As Exception

            End Try

        Next
        If WebCombo1.Text = "Balance Sheet" Then
            Try
                Dim Sof, Apf As AdvancedDataGridView.TreeGridNode
                ' For example, Sources of Funds of 500 and Application of Funds of 480 in column 2
                ' give a current-year difference of 20. Column 3 gives the previous-year
                ' difference.
                Dim Snap As AdvancedDataGridView.TreeGridNode = GetNodeByName("SourcesAndApplicationOfFunds", Nothing, False)

                Sof = GetNodeByName("SourcesofFunds", Snap, False)
                Apf = GetNodeByName("ApplicationofFunds", Snap, False)

                lbl_Message.Text = "Difference in Balance Sheet , Current Year : " + (Val(Sof.Cells(2).Value) - Val(Apf.Cells(2).Value)).ToString + " , Previous Year : " + (Val(Sof.Cells(3).Value) - Val(Apf.Cells(3).Value)).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Balance Sheet Difference")
            End Try
        ElseIf WebCombo1.Text = "Income Statement" Then
            Try
                Dim Nplod As AdvancedDataGridView.TreeGridNode
                Dim Incst As AdvancedDataGridView.TreeGridNode = GetNodeByName("IncomeStatementMain", Nothing, False)

                Nplod = GetNodeByName("NetProfitLoss", Incst, False)

                ' Cell 2 holds the current-year figure and cell 3 the previous-year figure of the
                ' NetProfitLoss node under IncomeStatementMain.
                lbl_Message.Text = "Net Profit Loss for Current Year : " + Val(Nplod.Cells(2).Value).ToString + " , Previous Year : " + (Val(Nplod.Cells(3).Value)).ToString
            Catch ex As Exception
                lbl_Message.Text = ""
                MessageBox.Show("Problem in fetching Net Profit Loss")
            End Try
        End If

        LoadSettings()
        trv_Cal.Nodes(0).Expand()
        obj_frm_wait.Close()
        Try
            ' A caller sets MoveFocusToNode before a reload. The value is reset to 0 so that the
            ' next reload does not jump to that node again.
            If Not MoveFocusToNode = 0 Then
                FocusNode(MoveFocusToNode)
                trv_Cal.CurrentNode.Expand()
                MoveFocusToNode = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DoWork runs on a worker thread, so InvokeRequired is True there. BeginInvoke then queues
    ''' FillTree on the UI thread and DoWork returns at once, so the load itself never runs in the
    ''' background.
    ''' </summary>
    Private Sub bkw_FillTree_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_FillTree.DoWork
        If Me.InvokeRequired Then
            Me.BeginInvoke(New DoProcess(AddressOf FillTree))
        Else
            Me.Invoke(New DoProcess(AddressOf FillTree))
        End If
    End Sub
    ''' <summary>
    ''' Each change of statement type reloads the whole tree from the database.
    ''' </summary>
    Private Sub WebCombo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebCombo1.SelectedIndexChanged
        bkw_FillTree.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Returns True only when the item with this id has children of both period types. For example,
    ''' one 'instant' child and one 'duration' child give True, while only 'instant' children give
    ''' False.
    ''' </summary>
    Private Function InstDur(ByVal id As Integer) As Boolean

        If ds.Tables(0).Select("PatentId = " & id.ToString & " and PeriodType = 'instant'").Length > 0 Then
            If ds.Tables(0).Select("PatentId = " & id.ToString & " and PeriodType = 'duration'").Length > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
End Class
