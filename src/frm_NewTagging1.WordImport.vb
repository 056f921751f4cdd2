Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

#Region "Start Processing when Form is loaded"
    ''' <summary>
    ''' Fills the read-only txt_Html editor with the notes and then enables WebCombo1. It does this
    ''' in one of two ways. If the company's encrypted backup exists, it is decrypted and loaded,
    ''' and no file is asked for. If not, a Word file the user picks is opened hidden and read-only
    ''' and copied to the clipboard. The content then reaches the editor either through an HTML
    ''' export or through a clipboard paste. LoadTree records whether content was loaded.
    ''' </summary>
    Private Sub ProcessWord()
        Dim obj_EncDecClass As ReadEncFile
        Dim clipboardData As IDataObject
        Dim file As String

        Dim wordApp As Word.Application
        Dim oWordDoc As Word.Document
        Try
            txt_Html.ReadOnly = False
            ' The per-company Backup folder is ensured here because FormClosing writes the backup
            ' into the same path.
            If System.IO.Directory.Exists(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp) = False Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp)
            End If
            ' An existing backup always takes priority over a Word import, so the user is only
            ' prompted for a document when no backup exists.
            If System.IO.File.Exists(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll") Then
                obj_frm_wait = New frm_wait
                obj_frm_wait.Show()
                Application.DoEvents()
                obj_EncDecClass = New ReadEncFile
                ' The decrypted text goes into BodyHtml, while FormClosing saves DocumentHtml, so
                ' the round trip passes the whole saved document back through the editor.
                txt_Html.BodyHtml = obj_EncDecClass.EncRead(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll")
                GC.Collect()
                LoadTree = True
            Else
                Dim opdlg As New OpenFileDialog
                opdlg.Title = "Select doc File To Import Notes"
                opdlg.Filter = "Word Files|*.doc*;.docx"

                file = ""
                ' On cancel, LoadTree is set to False and the method returns before WebCombo1 is
                ' enabled.
                If opdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    file = opdlg.FileName
                    LoadTree = True
                Else
                    LoadTree = False
                    Try
                        obj_frm_wait.Close()
                    Catch ex As Exception

                    End Try
                    Return
                End If
                obj_frm_wait = New frm_wait
                obj_frm_wait.Show()
                Application.DoEvents()
                ' The document opens read-only, hidden and without revert, so Word shows no window
                ' and the source file is not changed by this import.
                wordApp = New Word.ApplicationClass
                oWordDoc = wordApp.Documents.Open(file, ConfirmConversions:=True, [ReadOnly]:=True, Revert:=False, [Visible]:=False)

                With oWordDoc
                    ' Selecting the whole story and copying it places the document on the
                    ' clipboard. TextPaste relies on that clipboard content in both paste paths
                    ' below.
                    .ActiveWindow.Selection.WholeStory()
                    .ActiveWindow.Selection.Copy()
                End With
                clipboardData = Clipboard.GetDataObject

                txt_Html.BodyHtml = ""

                txt_Html.ReadOnly = False
                ' When the OS minor version is 2, the document is exported to a temporary aa.html
                ' beside the executable and loaded as InnerHtml. Any failure in that path falls
                ' through to the clipboard paste in the Catch.
                If Environment.OSVersion.Version.Minor = 2 Then
                    Try
                        oWordDoc.SaveAs(Application.StartupPath & "\" & "aa.html", Word.WdSaveFormat.wdFormatHTML)
                        oWordDoc.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                        wordApp.Quit()
                        Try
                            ' Releasing the COM references after Quit lets the Word instance end.
                            ' Failures are ignored, since the content has already been taken.
                            If System.Runtime.InteropServices.Marshal.IsComObject(oWordDoc) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oWordDoc)
                            If System.Runtime.InteropServices.Marshal.IsComObject(wordApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wordApp)
                        Catch ex As Exception

                        End Try
                        txt_Html.InnerHtml = System.IO.File.ReadAllText(Application.StartupPath & "\" & "aa.html")
                        txt_Html.ReadOnly = True
                    Catch ex As Exception
                        ' Fallback path: the body is cleared, the clipboard copy is pasted, and
                        ' Word is closed without saving, the same as the other branch.
                        txt_Html.ReadOnly = False
                        txt_Html.BodyHtml = ""
                        txt_Html.TextPaste()
                        txt_Html.ReadOnly = True
                        Try
                            oWordDoc.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                            wordApp.Quit()
                            Try
                                If System.Runtime.InteropServices.Marshal.IsComObject(oWordDoc) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oWordDoc)
                                If System.Runtime.InteropServices.Marshal.IsComObject(wordApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wordApp)
                            Catch ex1 As Exception

                            End Try
                        Catch ex2 As Exception

                        End Try
                    End Try
                Else
                    ' For other OS versions the clipboard paste is the only path. The editor is
                    ' briefly made writable because pasting into a read-only editor is not
                    ' intended here.
                    txt_Html.ReadOnly = False
                    txt_Html.BodyHtml = ""
                    txt_Html.TextPaste()
                    txt_Html.ReadOnly = True
                    Try
                        oWordDoc.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                        wordApp.Quit()
                        Try
                            If System.Runtime.InteropServices.Marshal.IsComObject(oWordDoc) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oWordDoc)
                            If System.Runtime.InteropServices.Marshal.IsComObject(wordApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wordApp)
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception

                    End Try
                End If
                Try
                    ' The temporary export is removed in every Word path. The empty Catch keeps a
                    ' locked or undeletable file from aborting the import.
                    System.IO.File.Delete(Application.StartupPath & "\" & "aa.html")
                Catch ex As Exception

                End Try
            End If

            ' The editor always ends read-only. btn_Act is shown and btn_Save hidden once content
            ' is present.
            txt_Html.ReadOnly = True
            btn_Act.Visible = True
            btn_Save.Visible = False
        Catch ex As Exception
            ' Any unexpected failure clears LoadTree, so WebCombo1 stays in its previous state and
            ' only the message is shown.
            LoadTree = False
            Try
                If wordApp IsNot Nothing Then
                    wordApp.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(wordApp)
                End If
            Catch ex1 As Exception

            End Try
            MessageBox.Show(ex.Message)
        End Try
        If LoadTree Then
            ' Enabling WebCombo1 and selecting its first entry happens only after a successful
            ' load from either the backup or Word.
            WebCombo1.Enabled = True
            WebCombo1.SelectedIndex = 0
        End If

        Try
            ' The wait form is closed in every outcome. The Try absorbs the case where it was
            ' never created or is already closed.
            obj_frm_wait.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' On close, the editor's full DocumentHtml is encrypted into the company's backup file so the
    ''' next ProcessWord can restore it. This happens only when the tree has nodes. Any old backup
    ''' is deleted first, and a write failure only shows a message and does not cancel closing.
    ''' </summary>
    Private Sub frm_NewTagging1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If trv_Cal.Nodes.Count <> 0 Then
            Try
                If System.IO.Directory.Exists(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp) = False Then
                    System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp)
                End If
                If System.IO.File.Exists(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll") Then
                    System.IO.File.Delete(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll")
                End If
                Dim obj_EncDecClass As New ReadEncFile
                obj_EncDecClass.EncWrite(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll", txt_Html.DocumentHtml)
            Catch ex As Exception
                MessageBox.Show("Error in Creating Backup File")
            End Try
        End If
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Shortcut keys. Key value 9 with non-blank selected HTML runs the cell double-click handler.
    ''' Delete and F5 need a non-blank third cell on the current node, F6 opens properties, and
    ''' Ctrl+E expands the current node.
    ''' </summary>
    Private Sub frm_NewTagging1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyValue = Keys.Tab And txt_Html.SelectedHtml.Trim <> "" Then
                trv_Cal_CellDoubleClick(Nothing, Nothing)
            End If

            ' Because And evaluates both sides, the current-node cell is read for every key press.
            ' Any exception, such as when there is no current node, ends the handler silently
            ' through the empty Catch.
            If e.KeyCode = Keys.Delete And NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim <> "" Then
                DeleteToolStripMenuItem_Click(sender, Nothing)

            ElseIf e.KeyCode = Keys.F5 And NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim <> "" Then
                cms1_OpenBal_Click(sender, Nothing)
            ElseIf e.KeyCode = Keys.F6 Then
                PropertiesToolStripMenuItem1_Click(sender, Nothing)
            ElseIf e.Control And e.KeyCode = Keys.E Then
                ExpandAll(trv_Cal.CurrentNode)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The form opens maximized. Createtable must run before ProcessWord or FillTree use dt and
    ''' Prevdt. On load, notes are restored only when a backup exists; otherwise the editor stays
    ''' empty until the import is triggered elsewhere.
    ''' </summary>
    Private Sub frm_NewTagging1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            HtmlEditorControl1.ReadOnly = True

            WebTextBox1.ForeColor = Color.DarkGray
            Me.WindowState = FormWindowState.Maximized
            Createtable()
            If System.IO.File.Exists(Application.StartupPath & "\" & "Backup" & "\" & Global_Comp & "\" & "Ntat.dll") Then
                ProcessWord()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the empty schemas. dt and Prevdt share the
    ''' Id/LinkId/Amount/Relation/LabelName/LabelRelation columns, and DtDel and PrevDtDel share
    ''' Id/Relation. Clone copies only the columns, so every per-node table created from dt or
    ''' Prevdt starts empty with this layout.
    ''' </summary>
    Private Sub Createtable()
        Try
            dt = New DataTable()
            dt.Columns.Add("Id", Type.GetType("System.Double"))
            dt.Columns.Add("LinkId", Type.GetType("System.Double"))
            dt.Columns.Add("Amount", Type.GetType("System.Double"))
            dt.Columns.Add("Relation", Type.GetType("System.String"))
            dt.Columns.Add("LabelName", Type.GetType("System.String"))
            dt.Columns.Add("LabelRelation", Type.GetType("System.String"))
            dt.AcceptChanges()
            Prevdt = dt.Clone()
            Prevdt.AcceptChanges()

            DtDel = New DataTable()
            DtDel.Columns.Add("Id", Type.GetType("System.Double"))
            DtDel.Columns.Add("Relation", Type.GetType("System.String"))
            DtDel.AcceptChanges()
            PrevDtDel = DtDel.Clone
            PrevDtDel.AcceptChanges()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds trv_Cal from the company's Access file. It reuses the wait form if it can take
    ''' focus and shows a new one otherwise, loads eight tables into ds, and adds one root per
    ''' MasterTreeCalNew row whose PatentID is 0. PopulateTree then fills each root for the
    ''' statement chosen in WebCombo1.
    ''' </summary>
    Public Sub FillTree()
        If obj_frm_wait.CanFocus Then
            obj_frm_wait.Focus()
            obj_frm_wait.Refresh()
            Application.DoEvents()
        Else
            obj_frm_wait = New frm_wait
            obj_frm_wait.Show()
            obj_frm_wait.Refresh()
            Application.DoEvents()
        End If

        ' dt and the tree are cleared first, so repeated calls, for example after changing the
        ' statement type, do not stack nodes.
        dt.Rows.Clear()
        trv_Cal.Nodes.Clear()

        'Connection String---
        If IsDemo = False Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If

        ' The database file name is the company name plus .mdb, appended to either the live or the
        ' demo base connection string.
        constr1 &= Global_Comp & ".mdb"

        Try
            conn = New OleDbConnection(constr1)
            cmd = New OleDbCommand("select * from MasterTreeCalNew")
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            conn.Open()
            ' A single adapter is reused by swapping its SelectCommand text. Each Fill adds a
            ' DataTable named after its source table, which later code looks up by name in ds.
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
            da.SelectCommand.CommandText = "select * from NotesToAccount"
            da.Fill(ds, "NotesToAccount")
            da.SelectCommand.CommandText = "select * from CompanyMas"
            da.Fill(ds, "CompanyMas")
            da.SelectCommand.CommandText = "select * from CountryMas"
            da.Fill(ds, "CountryMas")
            conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
        Catch ex As Exception
            ' On failure Success is set to 0, the connection is closed if it is open, and the
            ' message is stored in errorMessage rather than shown.
            Success = 0
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn = Nothing
            cmd = Nothing
            da = Nothing
            errorMessage = ex.Message.ToString()
            obj_frm_wait.Close()
            Return
        End Try

        Dim Dr As DataRow
        Dim Tgw As DataTable
        Dim PrevTgw As DataTable
        Dim n As AdvancedDataGridView.TreeGridNode

        For Each Dr In ds.Tables("MasterTreeCalNew").Select("PatentID = 0")
            trv_Cal.Nodes.Add("")
            n = trv_Cal.Nodes.Item(trv_Cal.Nodes.Count - 1)
            Dim t As New TreeNode
            t.Text = GetActualName1(Dr("ActualName").ToString)
            t.ToolTipText = t.Text
            ' Each node's Tag is an ArrayList in a fixed order. Index 0 is the Id, 1 is an empty
            ' current-year table, 2 is TagWeitht, 3 is PatentID and 4 is an empty previous-year
            ' table. Code that reads the Tag depends on this order.
            n.Tag = New ArrayList
            n.Tag.Add(Dr("Id").ToString)

            t.Name = Dr("Id").ToString
            t.ImageIndex = 1
            n.ImageIndex = 1

            Tgw = New DataTable()
            Tgw = dt.Clone
            PrevTgw = New DataTable()
            PrevTgw = Prevdt.Clone
            CType(n.Tag, ArrayList).Add(Tgw)
            n.Tag.Add(Dr("TagWeitht").ToString)
            n.Tag.Add(Dr("PatentID").ToString)
            CType(n.Tag, ArrayList).Add(PrevTgw)

            Try
                n.Cells(0).Value = t.Text
            Catch ex As Exception

            End Try

            n.ImageIndex = 0

            'Popoulate TreeView
            If WebCombo1.Text = "Balance Sheet" Then
                PopulateTree(Dr, n, ds.Tables("MasterTreeCalNew"), "B")
            ElseIf WebCombo1.Text = "Income Statement" Then
                PopulateTree(Dr, n, ds.Tables("MasterTreeCalNew"), "I")
            ElseIf WebCombo1.Text = "Cash Flow" Then
                PopulateTree(Dr, n, ds.Tables("MasterTreeCalNew"), "C")
            Else
                PopulateTree(Dr, n, ds.Tables("MasterTreeCalNew"), "N")
            End If

        Next Dr

        trv_Cal.Nodes.Item(0).Expand()

        obj_frm_wait.Close()
        Try
            ' A pending MoveFocusToNode value is applied once after the rebuild and then reset to
            ' 0, so later refills do not jump to the same node again.
            If MoveFocusToNode <> 0 Then
                FocusNode(MoveFocusToNode)
                trv_Cal.CurrentNode.Expand()
                MoveFocusToNode = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function GetActualName1(ByVal nme As String) As String
        If nme.Contains("http://") Then
            Return nme.Substring(nme.LastIndexOf("/") + 1)
        Else
            Return nme
        End If
    End Function
    ''' <summary>
    ''' Rounds an amount string half away from zero. Level 0 or 1 rounds to whole units, and any
    ''' other level rounds to two decimals. The fraction is taken as the text from the last "."
    ''' onward, so Val(".5") gives 0.5. For example, "12.5" becomes 13 and "-3.7" becomes -4,
    ''' because the negative branch subtracts 1.
    ''' </summary>
    Private Function GetRoundOff(ByVal amnt1 As String) As Double
        Dim intg As String
        Dim minimum As String

        If mdl_Lvl_of_rounding = 1 Or mdl_Lvl_of_rounding = 0 Then
            If amnt1.Contains(".") Then
                If Val(amnt1) >= 0 Then
                    intg = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(intg) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1
                    Else
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))))
                    End If
                Else
                    minimum = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(minimum) >= 0.5 Then
                        Return Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1
                    Else
                        Return (Val(amnt1.Substring(0, amnt1.LastIndexOf("."))))
                    End If
                End If
            Else
                Return (Val(amnt1))
            End If
        Else
            ' For two decimals, the value is scaled by 100 and stored back into the string, and
            ' the same whole-unit rule is then applied. For example, "2.125" becomes "212.500",
            ' which rounds to 213 and returns 2.13, and "-2.125" gives -213 / 100 = -2.13. A value
            ' with no fraction after scaling is simply divided back by 100.
            amnt1 = (CDec(Val(amnt1)) * 100).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If amnt1.Contains(".") = True Then
                If Val(amnt1) >= 0 Then
                    intg = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(intg) >= 0.5 Then
                        Return ((Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) + 1) / 100)
                    Else
                        Return ((Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100))
                    End If
                Else
                    minimum = amnt1.Substring(amnt1.LastIndexOf("."))
                    If Val(minimum) >= 0.5 Then
                        Return ((Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) - 1) / 100)
                    Else
                        Return ((Val(amnt1.Substring(0, amnt1.LastIndexOf("."))) / 100))
                    End If
                End If
            Else
                Return (((Val(amnt1)) / 100))
            End If
        End If
    End Function

End Class
