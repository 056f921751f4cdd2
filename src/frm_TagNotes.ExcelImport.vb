Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

#Region "Function Part"

    ''' <summary>
    ''' The first attempt has Excel save the chosen workbook as XML Spreadsheet to Temp.xml, then
    ''' loads that text into the control. If any step throws, the outer Catch reopens the workbook
    ''' and copies each worksheet's used range across through the clipboard. If that also throws,
    ''' every EXCEL process is killed.
    ''' </summary>
    Private Sub ProcessExcel()
        Dim oExcel As New Excel.Application
        Dim oBooks As Excel.Workbook
        Dim oSheets As Excel.Sheets
        Dim prv_xl_path As String = ""
        Dim file_path As String
        Try
            Dim Dg As New OpenFileDialog()
            'Open Excel file dialog
            Dg.Title = "Select Excel File To Import"
            Dg.Filter = "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx" 'Restricts to .xls, .xlsx files
            file_path = ""

            If Dg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                file_path = Dg.FileName
                prv_xl_path = file_path
                LoadTree = True
            Else
                ' Cancelling returns before the wait form is created and before protection is
                ' touched. Button1_Click therefore sees LoadTree False and skips closing the wait
                ' form.
                LoadTree = False
                Exit Sub
            End If
            obj_frm_wait = New frm_wait
            obj_frm_wait.Show()
            obj_frm_wait.Refresh()
            Windows.Forms.Application.DoEvents()
            ' Protection on the active sheet is lifted while its contents are replaced. It is
            ' switched back on at the end of the method on both the success and the failure paths.
            AxSpreadsheet1.ActiveSheet.Protection.Enabled = False

            oBooks = oExcel.Workbooks.Open(file_path) 'EXCEL FILE
            Try 'Delete Temp.xml if Exists
                ' A failure to delete is ignored. If the stale file then makes SaveAs throw,
                ' control moves to the clipboard fallback.
                If System.IO.File.Exists(Application.StartupPath + "\Temp.xml") Then
                    System.IO.File.Delete(Application.StartupPath + "\Temp.xml")
                End If
            Catch ex As Exception
            End Try
            'Save it as Temp.xml in root Folder
            oBooks.SaveAs(Application.StartupPath + "\Temp.xml", Excel.XlFileFormat.xlXMLSpreadsheet)
            oBooks.Close()
            oExcel.Quit()
            ' Releasing both COM references after Quit lets the Excel instance end before its XML
            ' output is read back.
            If System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
            If System.Runtime.InteropServices.Marshal.IsComObject(oExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
            oBooks = Nothing
            oExcel = Nothing
            Dim ChkStr As String 'Load data to Spreadsheet
            ChkStr = System.IO.File.ReadAllText(Application.StartupPath + "\Temp.xml")
            AxSpreadsheet1.XMLData = ChkStr
            ' If the temporary file can't be deleted, a message prefixed "1." is shown, but the
            ' data already loaded stays in place.
            Try
                System.IO.File.Delete(Application.StartupPath + "\Temp.xml")
            Catch ex As Exception
                MessageBox.Show("1." + ex.Message)
            End Try
        Catch ex As Exception
            Try
                ' This cleans up whatever the first attempt left open. If Workbooks.Open never
                ' succeeded, oBooks is unassigned, so the call throws and is swallowed.
                Try
                    oBooks.Close()
                    oExcel.Quit()
                    If System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
                    If System.Runtime.InteropServices.Marshal.IsComObject(oExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                    oBooks = Nothing
                    oExcel = Nothing
                Catch ex1 As Exception
                End Try
                oExcel = New Excel.ApplicationClass
                Try
                    ' If opening fails here, only a message is shown. oBooks is then Nothing or
                    ' already closed, so reading Worksheets throws and control reaches the
                    ' process-killing Catch.
                    oBooks = oExcel.Workbooks.Open(prv_xl_path) 'EXCEL FILE
                Catch ex1 As Exception
                    MessageBox.Show("Problem in Opening Excel File")
                End Try
                oSheets = oBooks.Worksheets
                Dim sh_nm As String = ""
                Dim st As Integer = 1

                ' st is the target sheet number in the control. It starts at 1 so the control's
                ' existing first sheet is reused. For a three-sheet workbook, sheet 1 is reused,
                ' then sheets 2 and 3 are each added after the sheet before them.
                For Each oSheet As Excel.Worksheet In oSheets
                    Dim wsheet As Excel.Worksheet = oSheet
                    Try
                        oExcel.Visible = False
                        oExcel.Parent.Windows(1).Visible = False
                    Catch exp As Exception
                        MessageBox.Show(exp.Message)
                    End Try

                    Dim ur As Excel.Range
                    ur = wsheet.UsedRange
                    ' The copy goes through the system clipboard, and the paste below takes it
                    ' from there into cell A1 of the target sheet.
                    ur.Cells.Copy()
                    'Add a sheet to Spreadsheet
                    If st > 1 Then
                        AxSpreadsheet1.Sheets.Add(Type.Missing, AxSpreadsheet1.Sheets(st - 1))
                    End If
                    Try
                        ' Paste data to sheet
                        AxSpreadsheet1.Sheets(st).Name = wsheet.Name
                        AxSpreadsheet1.Sheets(st).Cells(1, 1).Select()
                        AxSpreadsheet1.Sheets(st).Cells(1, 1).Paste()
                        AxSpreadsheet1.Sheets(st).Cells(1, 1).Select()
                        AxSpreadsheet1.Sheets(st).Protection.Enabled = False
                        Dim col_count As Integer
                        Dim jj As Integer
                        'Copy the column width of every used column, same as Excel.
                        col_count = ur.Columns.Count
                        ' Because the used range is pasted at A1, its first column lands in column
                        ' A. For example, if the used range starts at column C, ur.Columns(1) is C
                        ' and its width is applied to target column 1.
                        For jj = 1 To col_count
                            AxSpreadsheet1.Sheets(st).Columns(jj).ColumnWidth = ur.Columns(jj).ColumnWidth
                        Next
                    Catch exp As Exception
                        MessageBox.Show(exp.Message)
                    End Try

                    ' This runs even when naming or pasting failed in the Try above, so every
                    ' sheet ends up protected and st still advances.
                    AxSpreadsheet1.Sheets(st).Protection.Enabled = True
                    st = st + 1
                    If Runtime.InteropServices.Marshal.IsComObject(wsheet) Then Runtime.InteropServices.Marshal.ReleaseComObject(wsheet)
                Next
                oBooks.Close(False)
                oExcel.Quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(oSheets) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oSheets)
                If System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
                If System.Runtime.InteropServices.Marshal.IsComObject(oExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                oBooks = Nothing
                oExcel = Nothing
            Catch ex2 As Exception
                ' This ends every process named EXCEL on the machine, not only the instance
                ' created in this method.
                Dim processes As Process() = Process.GetProcessesByName("EXCEL")
                For Each process As Process In processes
                    process.Kill()
                Next
                oBooks = Nothing
                oExcel = Nothing
            End Try
        End Try

        AxSpreadsheet1.ActiveSheet.Protection.Enabled = True
        ' The forced collection lets any remaining Excel wrapper objects held by this method be
        ' finalized.
        GC.Collect()
    End Sub
#End Region

    ''' <summary>
    ''' The company backup is tried first, and only if no backup exists is an Excel workbook
    ''' imported. If LoadTree ends True, the statement view is then selected from DefaultSheet or
    ''' from the saved index.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Load.Click
        'To load the excel file to spreadsheet
        'Load spreadsheet file from encrypted FT.dll file
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll") Then
                '================================================================
                'If document already saved then load file from saved FT.dll file 
                '================================================================
                obj_frm_wait = New frm_wait
                obj_frm_wait.Show()
                obj_frm_wait.Refresh()
                System.Windows.Forms.Application.DoEvents()
                Dim objfncrd_enc As New ReadEncFile
                ' isPlainXml records whether the backup text parses as XML. Parsable text is loaded as
                ' plain XMLData; anything else is passed to ReadEncFile.EncRead for decryption.
                Dim isPlainXml As Boolean = True
                Dim sstr_exist As String
                sstr_exist = System.IO.File.ReadAllText(Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll")
                Try
                    Dim xexist As New System.Xml.XmlDocument()
                    xexist.LoadXml(sstr_exist)
                    isPlainXml = True
                Catch ex As Exception
                    isPlainXml = False
                End Try
                If isPlainXml = True Then
                    AxSpreadsheet1.XMLData = sstr_exist
                Else
                    AxSpreadsheet1.XMLData = objfncrd_enc.EncRead(Application.StartupPath + "\Backup\" + Global_Comp + "\FT.dll")
                End If
                AxSpreadsheet1.DisplayToolbar = False
                LoadTree = True
            Else
                'If document not found in backup then import data from excel file that user select manually  
                ProcessExcel()
            End If
        Catch ex As Exception

            ' Any exception here, including one from reading or decrypting the backup, leaves
            ' LoadTree False. No view is then selected; the wait form is closed and the error shown.
            LoadTree = False
            If obj_frm_wait IsNot Nothing AndAlso Not obj_frm_wait.IsDisposed Then
                obj_frm_wait.Close()
            End If
            MessageBox.Show(ex.Message)
        End Try

        If LoadTree = False Then

        Else
            WebCombo1.Enabled = True
            If DefaultSheet = "" Then
                Dim sel_indx As Integer = 0
                'If user Makes New or Duplicate report Open Report based on what item we save in DefItemSel.dll
                Try
                    If System.IO.File.Exists(Application.StartupPath + "\DefItemSel.dll") Then
                        Dim str As New System.IO.StreamReader(Application.StartupPath + "\DefItemSel.dll")
                        ' Val reads the leading number in the file. The text "2" selects the third
                        ' item, and text that doesn't start with a number gives 0.
                        sel_indx = Val(NullCheckString(str.ReadToEnd))
                        str.Close()
                    End If
                Catch ex As Exception
                    sel_indx = 0
                End Try
                Try
                    ' An index outside the combo's item range throws, and the Catch falls back to
                    ' the first item.
                    WebCombo1.SelectedIndex = sel_indx
                Catch ex As Exception
                    WebCombo1.SelectedIndex = 0
                End Try
            Else
                'Check if the Default sheet is Balance Sheet
                If DefaultSheet = "Balance Sheet" Then
                    WebCombo1.SelectedIndex = 0
                ElseIf DefaultSheet = "Income Statement" Then
                    WebCombo1.SelectedIndex = 1
                ElseIf DefaultSheet = "Cash Flow" Then
                    WebCombo1.SelectedIndex = 2
                End If
            End If
            obj_frm_wait.Close()
        End If
    End Sub

    ''' <summary>
    ''' This returns the spaces needed to pad nme out to len characters. For example, "Cash" with
    ''' len 7 gives three spaces. When nme is already len long or longer, the loop doesn't run and
    ''' an empty string is returned.
    ''' </summary>
    Private Function AddSpaces(ByVal nme As String, ByVal len As Integer) As String
        If nme.Length = len Then
            Return ""
        End If
        Dim snme = ""
        For i As Integer = 1 To (len - nme.Length)
            snme = snme & " "
        Next
        Return snme
    End Function

End Class
