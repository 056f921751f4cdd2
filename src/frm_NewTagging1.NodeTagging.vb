Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports WebControlCS
Imports QUATANO.FrmElementList
Imports QUATANO.HtmlToText
Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a double-clicked node down one of two paths: monetary nodes get amounts from a modal
    ''' dialog and are written as two rows, and every other type takes the viewer's current
    ''' selection and goes through SaveNodeData.
    ''' </summary>
    Private Sub trv_Cal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.CellDoubleClick
        Dim Cmd As OleDbCommand
        Dim Conn As OleDbConnection
        Dim LinkID As Integer
        Dim TagName As String
        Dim ParentID As Integer
        Dim CurrTxt As String
        Dim PrevTxt As String

        ' A node with no data type carries no value, so nothing happens.
        If NullCheckString(trv_Cal.CurrentNode.Cells(1).Value).Trim = "" Then Exit Sub

        ' Abstract elements only group other nodes and take no value.
        If trv_Cal.CurrentNode.Cells(0).Value.ToString.Contains("abstract") Then Exit Sub

        'Monetary
        If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim.Contains("monetary") Then
            HtmlEditorControl1.ReadOnly = False

            Value_frmCtrl = trv_Cal.CurrentNode.Cells(2).Value


            obj_frm_ShowCt = New frm_ShowCtlr

            obj_Frm_Opacity = New Frm_Opacity

            ' Val turns the stored amount into a number before it becomes the string again, so a
            ' blank Tag seeds the dialog with "0".
            Value_frmCtrl = Val(NullCheckString(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(1)))
            Value_frmCtrlPrv = Val(NullCheckString(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(4)))

            obj_frm_ShowCt.SetCtrl("monetary", "NewTagging1", Nothing)
            obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
            ' The shared FormType is set before ShowDialog, so it is in place when the dialog
            ' opens; execution waits here until the dialog closes.
            Frm_Opacity.FormType = "NewTagging1"
            obj_Frm_Opacity.ShowDialog()


            ' Rows are rewritten only if either amount changed numerically. Example: Tag(1)="500"
            ' and Tag(4)="300"; the dialog returns 500 and 350, so the condition is true and both
            ' rows are rewritten.
            If Not (Val(NullCheckString(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(1))) = Val(NullCheckString(Value_frmCtrl)) And Val(NullCheckString(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(4))) = Val(NullCheckString(Value_frmCtrlPrv))) Then

                Conn = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                Try
                Conn.Open()
                ' Every row for this link id is removed first, so the two inserts below replace
                ' the old current- and previous-year rows rather than adding to them.
                Cmd = New OleDbCommand("delete * from NotesToAccount where LinkId = " & CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0).ToString(), Conn)
                Cmd.CommandType = CommandType.Text
                Cmd.ExecuteNonQuery()


                ' The parent node's link id becomes ParentTupleID.
                ParentID = Val(CType(trv_Cal.CurrentNode.Parent, System.Windows.Forms.DataGridViewBand).Tag(0).ToString())
                LinkID = Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0).ToString())
                TagName = trv_Cal.CurrentNode.Cells(3).Value.ToString()
                CurrTxt = Value_frmCtrl
                PrevTxt = Value_frmCtrlPrv

                ' Flag1 carries the year, which is what tells the two rows for one link id apart.
                ' OLE DB parameters are positional, so the AddWithValue order must match the order
                ' of the ? marks.
                Cmd.CommandText = "Insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (" & ParentID & "," & LinkID & ",?,?," & Val(Gbl_CurrentYear) & ")"
                Cmd.Parameters.AddWithValue("@TagName", If(TagName, ""))
                Cmd.Parameters.AddWithValue("@Data", If(CurrTxt, ""))
                Cmd.CommandType = CommandType.Text
                Cmd.ExecuteNonQuery()

                ' The same command is reused, so the current-year parameters are removed before
                ' the previous-year ones are added.
                Cmd.Parameters.Clear()
                Cmd.CommandText = "Insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (" & ParentID & "," & LinkID & ",?,?," & Val(Gbl_PreviousYear) & ")"
                Cmd.Parameters.AddWithValue("@TagName", If(TagName, ""))
                Cmd.Parameters.AddWithValue("@Data", If(PrevTxt, ""))
                Cmd.CommandType = CommandType.Text
                Cmd.ExecuteNonQuery()

                ' The Tags are updated only after all three statements have run, so the next
                ' comparison at the dialog uses the saved amounts.
                CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(1) = Value_frmCtrl
                CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(4) = Value_frmCtrlPrv
                Finally
                    Conn.Close()
                End Try
            End If

            ' The display text is rebuilt from the Tags whether or not anything was saved.
            trv_Cal.CurrentNode.Cells(2).Value = "Current Year : " & CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(1) & " " & vbCrLf & "Previous Year : " & CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(4)

            HtmlEditorControl1.InnerText = trv_Cal.CurrentNode.Cells(2).Value

            Try
                obj_Frm_Opacity = Nothing
                obj_frm_ShowCt = Nothing
            Catch ex As Exception
            End Try

            ' Lets pending window messages run after the dialog closes, before the handler
            ' returns.
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        'For text and date
        Try

            ' When the viewer has no selection the cell is not changed, and the save check below
            ' also requires a selection, so nothing is written.
            If txt_Html.SelectedHtml.Trim() <> "" Then


                'TO RESTRICT THE USER TO ADD THE STARTING AND CLOSING TAG IN THE SLECTED STRING
                HtmlEditorControl1.ReadOnly = False

                ' Selections that fail validation leave the node and the database untouched.
                If validation(txt_Html.SelectedText) = False Then Exit Sub

                ' Text blocks keep markup, which is rewritten through the HtmlWriter filter; every
                ' other type stores plain selected text.
                If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "nonnum:textBlock".ToLower.Trim Then

                    Dim reader As WebControlCS.HtmlReader
                    Dim writer As WebControlCS.HtmlWriter
                    Try
                        reader = New WebControlCS.HtmlReader(txt_Html.SelectedHtml.ToString())
                        reader.Read()

                        Dim b As StringBuilder = New StringBuilder
                        writer = New WebControlCS.HtmlWriter(b)

                        writer.FilterOutput = True ' false to filter only from html specs, true to filter from ASP.NET specs

                        ' A failure while writing nodes leaves the node and the database
                        ' untouched.
                        Try
                            Do Until reader.EOF
                                writer.WriteNode(reader, False)
                            Loop
                        Catch ex As Exception
                            Exit Sub
                        End Try


                        If b Is Nothing = False Then
                            trv_Cal.CurrentNode.Cells(2).Value = b.ToString()
                        Else
                            trv_Cal.CurrentNode.Cells(2).Value = " "
                        End If

                        'if the string is not a valid html file then below line wont be excuted and the control goes out.

                        reader = Nothing
                        writer = Nothing
                    Catch ex As Exception
                        reader = Nothing
                        writer = Nothing
                    End Try
                    ' Shows the stored value by reading the first selected row, which is expected
                    ' to be the current node.
                    HtmlEditorControl1.InnerHtml = CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(2).Value
                Else

                    trv_Cal.CurrentNode.Cells(2).Value = txt_Html.SelectedText
                    HtmlEditorControl1.InnerText = CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(2).Value
                End If

            End If

            ' Both branches make the same call, so any non-blank value is saved whenever the
            ' viewer has a selection, and no HTMLofString is passed.
            If NullCheckString(trv_Cal.CurrentNode.Cells(2).Value).Trim <> "" Then
                If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "nonnum:textBlock".ToLower.Trim And txt_Html.SelectedHtml <> "" Then
                    SaveNodeData(Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0).ToString()), trv_Cal.CurrentNode.Cells(3).Value, trv_Cal.CurrentNode.Cells(2).Value)
                ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim <> "nonnum:textBlock".ToLower.Trim And txt_Html.SelectedHtml <> "" Then
                    SaveNodeData(Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0).ToString()), trv_Cal.CurrentNode.Cells(3).Value, trv_Cal.CurrentNode.Cells(2).Value)
                End If
            End If

        Catch ex As Exception

        End Try

        ' The viewer is left read-only after every double-click on the text path, including early
        ' exits through the Try.
        txt_Html.ReadOnly = True


    End Sub

    ''' <summary>
    ''' Inserts or updates the one NotesToAccount row for NodeId. An update changes only Data (and
    ''' HTMLofString when given) and keeps the existing TagName; an insert also writes TagName and
    ''' stamps Flag1 with the current year.
    ''' </summary>
    Private Sub SaveNodeData(ByVal NodeId As Long, ByVal NodeName As String, ByVal Value As String, Optional ByVal HTMLofString As String = "")

        ' The parent id comes from the tree's current node, not from a parameter, so this must be
        ' called while the node being saved is current.
        Dim ParentNodeId As Long = Val(CType(trv_Cal.CurrentNode.Parent, System.Windows.Forms.DataGridViewBand).Tag(0).ToString())
        Dim Conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Dim Qry As String = ""

        Try

            ' This comparison is exact and case-sensitive, unlike the lower-cased type checks
            ' elsewhere; only a type of exactly "date" is stored as a number.
            If trv_Cal.CurrentNode.Cells(1).Value.ToString = "date" Then

                Dim Tmp As Decimal = WebControlCS.UtilHelper.DateToNumber(Value)

                Value = Tmp.ToString
            End If


            Conn.Open()
            Dim Cmd As New OleDbCommand("", Conn)
            Qry = "select * from NotesToAccount where LinkId=" & NodeId
            Cmd.CommandText = Qry
            Cmd.CommandTimeout = 120
            Cmd.CommandType = CommandType.Text
            Dim DR As OleDbDataReader = Cmd.ExecuteReader
            ' Reading one row is enough to decide between update and insert.
            Dim RowExists As Boolean = DR.Read()


            If RowExists Then
                If HTMLofString.Trim <> "" Then
                    Qry = "Update NotesToAccount Set Data=?, HTMLofString=? where  LinkId=" & NodeId
                Else
                    Qry = "Update NotesToAccount Set Data=? where  LinkId=" & NodeId
                End If

            Else


                If HTMLofString.Trim <> "" Then
                    Qry = "Insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,HTMLofString,Flag1) values (" & ParentNodeId & "," & NodeId & ",?,?,?," & Val(Gbl_CurrentYear) & ")"
                Else
                    Qry = "Insert into NotesToAccount (ParentTupleID,LinkId,TagName,Data,Flag1) values (" & ParentNodeId & "," & NodeId & ",?,?," & Val(Gbl_CurrentYear) & ")"
                End If


            End If
            ' The reader is closed before the same connection runs the write command.
            DR.Close()


            Cmd = New OleDbCommand("", Conn)
            Cmd.CommandText = Qry
            ' Parameters are added in the order of the ? marks: TagName only for inserts, then
            ' Data, then HTMLofString only when non-blank.
            If Not RowExists Then Cmd.Parameters.AddWithValue("@TagName", If(NodeName, ""))
            Cmd.Parameters.AddWithValue("@Data", If(Value, ""))
            If HTMLofString.Trim <> "" Then Cmd.Parameters.AddWithValue("@HTMLofString", HTMLofString)
            Cmd.CommandTimeout = 120
            Cmd.CommandType = CommandType.Text
            Cmd.ExecuteNonQuery()

            ' Runs on the still-open connection, before Finally closes it.
            Refreshdata(Conn)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The connection is closed whether or not the write failed; the Catch tells the user
            ' when a save fails.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the preview whenever a row is entered: string values as plain text, text blocks as
    ''' HTML, and anything else (monetary included) as empty.
    ''' </summary>
    Private Sub trv_Cal_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles trv_Cal.RowEnter
        btn_Save.Visible = False

        Try
            Try
                ' With no selected row this throws; the inner Try ignores it, and the outer Catch
                ' handles the same failure below.
                CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).ReadOnly = True
            Catch ex As Exception
            End Try

            HtmlEditorControl1.ReadOnly = False
            If CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(1).Value.ToString.ToLower.Trim = "string" Then
                HtmlEditorControl1.InnerText = CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(2).Value
            ElseIf CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(1).Value.ToString.ToLower.Trim = "nonnum:textblock" Then

                HtmlEditorControl1.InnerHtml = CType(trv_Cal, System.Windows.Forms.DataGridView).SelectedRows(0).Cells(2).Value
            Else
                HtmlEditorControl1.InnerText = ""
            End If
            ' The preview is unlocked only while its content is set.
            HtmlEditorControl1.ReadOnly = True
        Catch ex As Exception


            ' On any failure the preview is cleared and left writable.
            HtmlEditorControl1.ReadOnly = False
            HtmlEditorControl1.InnerHtml = ""
        End Try
    End Sub

    ''' <summary>
    ''' The worker only hands FillTree to the UI thread. DoWork normally runs off the UI thread, so
    ''' BeginInvoke queues FillTree and the worker finishes at once while the tree fills on the UI
    ''' thread.
    ''' </summary>
    Private Sub bkw_FillTree_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkw_FillTree.DoWork
        Try

            If Me.InvokeRequired Then

                Me.BeginInvoke(New DoProcess(AddressOf FillTree))

            Else

                Me.Invoke(New DoProcess(AddressOf FillTree))

            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

    End Sub
    Private Sub WebCombo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebCombo1.SelectedIndexChanged

        ' RunWorkerAsync throws InvalidOperationException if the worker is still busy, and nothing
        ' here catches it.
        bkw_FillTree.RunWorkerAsync()

    End Sub
    Private Sub cms1_OpenBal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cms1_OpenBal.Click
        Try
            ' Finds the node's stored value in the viewer and focuses it; a blank or failed search
            ' is ignored.
            txt_Html.FindFirst((trv_Cal.CurrentNode.Cells(2).Value.ToString.Trim))
            txt_Html.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim nodeID As String
            ' A node with no displayed value has nothing to delete.
            If trv_Cal.CurrentNode.Cells(2).Value.ToString.Trim() = "" Then Exit Sub
            nodeID = Val(CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(0).ToString())
            DeleteNodeValue(nodeID)
            ' Clearing the amount Tags makes Val read them as 0, so a later dialog starts from
            ' zero and any non-zero entry counts as a change.
            CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(1) = ""
            CType(trv_Cal.CurrentNode, System.Windows.Forms.DataGridViewBand).Tag(4) = ""
            trv_Cal.CurrentNode.Cells(2).Value = ""
            trv_Cal.CurrentNode.Cells(4).Value = ""
            HtmlEditorControl1.InnerHtml = ""

        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Deletes every row for the link id, so both years of a monetary element go at once.
    ''' </summary>
    Private Sub DeleteNodeValue(ByVal NodeId As Long)

        Dim Conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Dim Qry As String = ""

        Try
            Conn.Open()
            Dim Cmd As New OleDbCommand("", Conn)

            Qry = "delete From NotesToAccount where  LinkId=" & NodeId
            Cmd.CommandText = Qry
            Cmd.CommandTimeout = 120
            Cmd.CommandType = CommandType.Text
            Cmd.ExecuteNonQuery()

            ' As in SaveNodeData, this runs before the connection is closed, and any error is
            ' passed to the caller.
            Refreshdata(Conn)

        Catch ex As Exception
            Throw
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub
End Class
