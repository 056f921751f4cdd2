Partial Public Class frm_TagNotes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Attaches or renumbers the schedule on one item, writes the change to the company database,
    ''' relabels the linked schedule line in the tree and then reloads the cached table.
    ''' </summary>
    Private Sub AddSchedule(ByVal nd As AdvancedDataGridView.TreeGridNode)
        Dim BoolFlag As Boolean

        ' VB evaluates And before Or, so an item qualifies if it is a leaf outside a net block, or
        ' if its element is NetBlockAbstract whatever its children.
        BoolFlag = (Not nd.HasChildren) And Not CheckIfUnderNetBlock(Val(nd.Tag(0))) Or (nd.Cells(5).Value.ToString.ToLower.Trim = "NetBlockAbstract".ToLower.Trim)

        If BoolFlag = True Then


            ' Net deferred tax liability and asset, both looked up under
            ' SourcesAndApplicationOfFunds, may not both carry a schedule, so adding to one is
            ' refused while the other has one.
            If nd.Cells(5).Value.ToString.ToLower = "NetDeferredTaxLiability".ToLower Then
                Dim nd2 As AdvancedDataGridView.TreeGridNode
                nd2 = GetNodeByName("NetDeferredTaxAsset", GetNodeByName("SourcesAndApplicationOfFunds", , False), False)
                If CheckIfHasSchedule(nd2) Then MessageBox.Show("Schedule Already Added on NetDeferredTaxAsset") : Exit Sub
            ElseIf nd.Cells(5).Value.ToString.ToLower = "NetDeferredTaxAsset".ToLower Then
                Dim nd1 As AdvancedDataGridView.TreeGridNode
                nd1 = GetNodeByName("NetDeferredTaxLiability", GetNodeByName("SourcesAndApplicationOfFunds", , False), False)
                If CheckIfHasSchedule(nd1) Then MessageBox.Show("Schedule Already Added on NetDeferredTaxLiability") : Exit Sub
            End If

            ' An item that already has a schedule takes this branch, which only changes its number
            ' and the linked schedule's label and leaves Type and ScheduleOf alone.
            If CheckIfHasSchedule(nd) Then
                Obj_frm_ScheduleNo = New frm_ScheduleNo()
                Obj_frm_ScheduleNo.ShowDialog()

                ' ChkFlag is reset at once so a later call does not act on a stale confirmation.
                If ChkFlag = True Then
                    Try
                        ChkFlag = False
                        ' Each company has its own Access file, named from Global_Comp plus ".mdb"
                        ' and appended to the shared connection prefix.
                        Dim Conn As New OleDb.OleDbConnection(mdl_GlobalVar.ConnSTR & mdl_GlobalVar.Global_Comp & ".mdb")
                        Dim cmd As New OleDb.OleDbCommand("", Conn)
                        Dim DataAdap As New OleDb.OleDbDataAdapter
                        Dim dr As DataRow

                        ' The schedule row is looked up by the item's original name first, and
                        ' CheckIfScheduleCanAdd is the fallback; if no row matches, indexing (0)
                        ' throws and the Catch shows the error before any update runs.
                        If ScheduleAvailable(GetOriginalName(Val(nd.Tag(0)))) = "" Then
                            dr = ds.Tables("MasterTreeCalNew").Select("Name = '" & CheckIfScheduleCanAdd(nd) & "'")(0)
                        Else
                            dr = ds.Tables("MasterTreeCalNew").Select("Name = '" & ScheduleAvailable(GetOriginalName(Val(nd.Tag(0)))) & "'")(0)
                        End If


                        Conn.Open()

                        ' Extra2 on the item's own row stores the schedule number.
                        cmd.CommandText = "Update MasterTreeCalNew set Extra2 = '" & AssignDatabasepChar(SchNo) & "' where Id = " & nd.Tag(0).ToString
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteScalar()

                        nd.Cells(1).Value = SchNo.Trim

                        ' The schedule row's label pairs the number with the item caption; for
                        ' example SchNo "5" on an item captioned "Trade receivables" gives
                        ' "Schedule - 5 [Trade receivables]".
                        cmd.CommandText = "Update MasterTreeCalNew set  ActualName = 'Schedule - " & AssignDatabasepChar(SchNo.Trim & " [" & nd.Cells(0).Value) & "]' where Id = " & dr.Item("Id").ToString
                        cmd.CommandType = CommandType.Text
                        cmd.ExecuteScalar()

                        Dim shNd As AdvancedDataGridView.TreeGridNode

                        ' The tree node is relabeled directly so the screen matches the database
                        ' without rebuilding the tree.
                        shNd = GetNode(dr.Item("Id"))
                        shNd.Cells(0).Value = "Schedule - " & SchNo.Trim & " [" & nd.Cells(0).Value & "]"

                        ' Clearing first stops Fill from adding the fresh rows next to the old
                        ' ones.
                        ds.Tables("MasterTreeCalNew").Rows.Clear()

                        DataAdap = New OleDb.OleDbDataAdapter("Select * From MasterTreeCalNew", Conn)
                        DataAdap.Fill(ds, "MasterTreeCalNew")

                        Conn.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else

                Obj_frm_ScheduleNo = New frm_ScheduleNo()
                Obj_frm_ScheduleNo.ShowDialog()
                If ChkFlag = True Then
                    ChkFlag = False
                    Try
                        Dim Conn As New OleDb.OleDbConnection(mdl_GlobalVar.ConnSTR & mdl_GlobalVar.Global_Comp & ".mdb")
                        Dim DataAdap As New OleDb.OleDbDataAdapter
                        Dim cmd As New OleDb.OleDbCommand("", Conn)
                        Conn.Open()
                        Dim SchId As String = ""

                        Dim dr As DataRow

                        ' With no schedule found by either lookup, only a NetBlockAbstract item
                        ' may still take one, and it gets ScheduleOf 0 because there is no
                        ' schedule row to link.
                        If ScheduleAvailable(GetOriginalName(Val(nd.Tag(0)))) = "" Then

                            If CheckIfScheduleCanAdd(nd) = "" Then
                                If nd.Cells(5).Value.ToString.ToLower.Trim = "NetBlockAbstract".ToLower.Trim Then
                                    cmd.CommandText = "Update MasterTreeCalNew set Type = '1' , Extra2 = '" & AssignDatabasepChar(SchNo) & "' , ScheduleOf = '0' where Id = " & nd.Tag(0).ToString
                                    cmd.CommandType = CommandType.Text
                                    cmd.ExecuteScalar()
                                    nd.Cells(1).Value = SchNo.Trim
                                Else
                                    MessageBox.Show("No Schedule Available.", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' The connection is closed here because Exit Sub skips the
                                    ' Close further down.
                                    Conn.Close()
                                    Exit Sub
                                End If
                            Else
                                dr = ds.Tables("MasterTreeCalNew").Select("Name = '" & CheckIfScheduleCanAdd(nd) & "'")(0)

                                ' The item and its schedule row point at each other: the item's
                                ' ScheduleOf holds the schedule's Id, and the next update sets the
                                ' schedule's ScheduleOf to the item's Id.
                                cmd.CommandText = "Update MasterTreeCalNew set Type = '1' , Extra2 = '" & AssignDatabasepChar(SchNo) & "' , ScheduleOf = '" & dr.Item("Id").ToString & "' where Id = " & nd.Tag(0).ToString
                                cmd.CommandType = CommandType.Text
                                cmd.ExecuteScalar()

                                nd.Cells(1).Value = SchNo.Trim

                                ' 0 = Window
                                ' 1 = Master Tree and notes
                                ' 2 = schedules and funds
                                ' 3 = both
                                'Update Master Tree
                                cmd.CommandText = "Update MasterTreeCalNew set Type = '2' " & ", ScheduleOf = '" & nd.Tag(0).ToString & "' , ActualName = 'Schedule - " & AssignDatabasepChar(SchNo.Trim & " [" & nd.Cells(0).Value) & "]' where Id = " & dr.Item("Id").ToString
                                cmd.CommandType = CommandType.Text
                                cmd.ExecuteScalar()

                                Dim shNd As AdvancedDataGridView.TreeGridNode

                                shNd = GetNode(dr.Item("Id"))
                                shNd.Cells(0).Value = "Schedule - " & SchNo.Trim & " [" & nd.Cells(0).Value & "]"

                                'Update notes
                                cmd.CommandText = "Update MasterTreeCalNew set Type = '3' " & ", ScheduleOf = '" & nd.Tag(0).ToString & "' where Path Like '%\" & dr.Item("Id").ToString & "\%'"
                                cmd.CommandType = CommandType.Text
                                cmd.ExecuteScalar()
                            End If
                        Else
                            ' The schedule found by original name is linked the same way as above.
                            dr = ds.Tables("MasterTreeCalNew").Select("Name = '" & ScheduleAvailable(GetOriginalName(Val(nd.Tag(0)))) & "'")(0)
                            cmd.CommandText = "Update MasterTreeCalNew set Type = '1' , Extra2 = '" & AssignDatabasepChar(SchNo) & "' , ScheduleOf = '" & dr.Item("Id").ToString & "' where Id = " & nd.Tag(0).ToString
                            cmd.CommandType = CommandType.Text
                            cmd.ExecuteScalar()

                            nd.Cells(1).Value = SchNo.Trim
                            ' A FixedAssetsAbstract item gets only its own row updated, and its
                            ' schedule row and the rows below it keep their current label and
                            ' type.
                            If nd.Cells(5).Value.ToString.ToLower.Trim <> "FixedAssetsAbstract".ToLower.Trim Then
                                'Update Master Tree
                                cmd.CommandText = "Update MasterTreeCalNew set Type = '2' " & ", ScheduleOf = '" & nd.Tag(0).ToString &
                                                "' , ActualName = 'Schedule - " &
                                                AssignDatabasepChar(SchNo.Trim & " [" & nd.Cells(0).Value) & "]' where Id = " & dr.Item("Id").ToString
                                cmd.CommandType = CommandType.Text
                                cmd.ExecuteScalar()

                                Dim shNd As AdvancedDataGridView.TreeGridNode

                                shNd = GetNode(dr.Item("Id"))
                                shNd.Cells(0).Value = "Schedule - " & SchNo.Trim & " [" & nd.Cells(0).Value & "]"

                                'Update notes
                                cmd.CommandText = "Update MasterTreeCalNew set Type = '3' " & ", ScheduleOf = '" & nd.Tag(0).ToString & "' where Path Like '%\" & dr.Item("Id").ToString & "\%'"
                                cmd.CommandType = CommandType.Text
                                cmd.ExecuteScalar()
                            End If
                        End If


                        ds.Tables("MasterTreeCalNew").Rows.Clear()

                        DataAdap = New OleDb.OleDbDataAdapter("Select * From MasterTreeCalNew", Conn)
                        DataAdap.Fill(ds, "MasterTreeCalNew")

                        Conn.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Else
            MessageBox.Show("Not Allowed.", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

    ''' <summary>
    ''' Builds an SQL IN list from the Ids of rows named nme or ending in "/" plus nme; Ids 3 and 7
    ''' give "(" then "3,7," with the final comma cut, giving "(3,7)". With no match, the cut
    ''' removes the "(" and the result is just ")".
    ''' </summary>
    Private Function GetIds(ByVal nme As String) As String
        Dim Ids As String = "("
        Dim dr As DataRow
        For Each dr In ds.Tables(3).Select("Name = '" & nme & "' or Name like '%/" & nme & "'")
            Ids += dr.Item("Id").ToString & ","
        Next
        Ids = Ids.Substring(0, Ids.Length - 1)
        Ids += ")"
        Return Ids
    End Function


    ''' <summary>
    ''' Depth-first search that returns True at the first node, at any depth, whose caption equals
    ''' nme exactly.
    ''' </summary>
    Private Function CheckIfNodeExist(ByVal nme As String, ByVal node As AdvancedDataGridView.TreeGridNode) As Boolean
        Dim boolFlag As Boolean = False
        For Each nd As AdvancedDataGridView.TreeGridNode In node.Nodes
            If nd.Cells(0).Value = nme Then
                Return True
            End If
            If nd.HasChildren = True Then
                boolFlag = CheckIfNodeExist(nme, nd)
                If boolFlag = True Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside an SQL string literal, for example
    ''' "Partner's" becomes "Partner''s".
    ''' </summary>
    Private Function crctFormat(ByVal str As String) As String
        str = str.Replace("'", "''")
        Return str
    End Function

    Private Sub FillSchedule(ByVal node As AdvancedDataGridView.TreeGridNode, ByVal ScheduleOf As Integer, ByRef cmd As OleDb.OleDbCommand)
        Try
            Dim nd As AdvancedDataGridView.TreeGridNode
            For Each nd In node.Nodes
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After AddSchedule returns, the amount check runs only if the selected node now carries a
    ''' schedule.
    ''' </summary>
    Private Sub AddScheduleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddScheduleToolStripMenuItem.Click
        If NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "grossblock" Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "netblockabstract" _
        Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "accumulateddepreciationamortisationimpairment" Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "netblock" _
           Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "capitalworkinprogressnet" Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "expenditurependingallocationnet" _
           Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "sharefixedassetsjointventuresnet" Or NullCheckString(Me.trv_Cal.CurrentNode.Cells(5).Value).Trim.ToLower = "fixedassets" Then
            MessageBox.Show("Please Add Schedule On Fixed Assets [Abstract]")
        Else
            AddSchedule(trv_Cal.CurrentNode)
            If CheckIfHasSchedule(Me.trv_Cal.CurrentNode) Then CheckIfAmountMatched(Val(Me.trv_Cal.CurrentNode.Tag(0)))
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the menu item above, without its list of refused element names.
    ''' </summary>
    Private Sub cms4_AddSch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cms4_AddSch.Click
        AddSchedule(trv_Cal.CurrentNode)
        If CheckIfHasSchedule(Me.trv_Cal.CurrentNode) Then CheckIfAmountMatched(Val(Me.trv_Cal.CurrentNode.Tag(0)))
    End Sub


    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes every sheet of the spreadsheet control to an HTML file the user picks; cancelling the
    ''' save dialog exits before anything is changed.
    ''' </summary>
    Private Sub ExportToHTML()
        Dim sfd As New SaveFileDialog

        sfd.Title = "Save File"
        sfd.Filter = "Excel Spreadsheet File (*.htm)|*.htm"

        Dim FileName As String = ""
        If sfd.ShowDialog() = DialogResult.OK Then
            FileName = sfd.FileName
        Else
            Exit Sub
        End If

        Try
            Dim wc As OWC11.Worksheet

            ' Protection is switched off on every sheet before export and is not turned back on
            ' afterward.
            For Each wc In Me.AxSpreadsheet1.Sheets
                wc.Protection.Enabled = False
            Next

            ' ssExportActionOpenInExcel asks the control to open the written file in Excel once
            ' the export finishes.
            AxSpreadsheet1.Export(FileName, OWC11.SheetExportActionEnum.ssExportActionOpenInExcel, OWC11.SheetExportFormat.ssExportHTML)
        Catch ex As Exception

        End Try

    End Sub
End Class
