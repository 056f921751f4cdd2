Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports AdvancedDataGridView
Imports WebControl
Imports WebControlCS


Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: the settings and document type are checked first, CheckIfValid can stop the
    ''' save, old rows are deleted before the inserts so repeated clicks do not pile up rows, and
    ''' LoadData and FillTree run only after all writes succeed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'File Generation
        If mdl_GlobalVar.mdl_HtmlType = 0 Then
            ' An HtmlType of 0 means no default is set; the settings dialog opens with option 1,
            ' and if the value is still 0 after the dialog closes, the click ends without saving.
            MessageBox.Show("Please set the default generation type for text block (HTML) tagging.", "Web-XBRL", MessageBoxButtons.OK, MessageBoxIcon.Information)
            obj_Frm_OtherSettings = New Frm_OtherSettings()
            obj_Frm_OtherSettings.sendoption(1)
            obj_Frm_OtherSettings.ShowDialog()
            If mdl_GlobalVar.mdl_HtmlType = 0 Then
                Exit Sub
            End If
        End If

        ' Both sides are lowercased, so the match ignores case. Only the two exact captions set
        ' DefFleType; any other text leaves DefFleType at its earlier value.
        If WebCombo1.Text.ToLower = "--Please Select--".ToLower Then
            MessageBox.Show("Please Select Document Type", "QUATANO Error", MessageBoxButtons.OK)
            WebCombo1.Focus()
            Exit Sub
        Else
            If WebCombo1.Text.ToLower = "Balance Sheet".ToLower Then
                DefFleType = "BS"

            ElseIf WebCombo1.Text.ToLower = "Income Statement".ToLower Then
                DefFleType = "PL"

            End If
        End If

        If CheckIfValid() = False Then
            Exit Sub
        End If


        ' The file name is ConnSTR plus Global_Comp plus ".mdb", so each company value maps to its
        ' own database file.
        Dim Conn As New OleDb.OleDbConnection(ConnSTR & Global_Comp & ".mdb")

        Try
            Conn.Open()
            Dim comm As New OleDb.OleDbCommand("", Conn)
            ' Clears the rows for these LinkIds so that the inserts below replace them. If a later
            ' insert fails, this delete stays in effect, because the commands run without a
            ' transaction.
            comm.CommandText = "Delete from NotesToAccount where LinkId in(4210,4211,4212,4218,4222,4223,4224)"
            comm.CommandType = CommandType.Text
            comm.ExecuteNonQuery()

            ' Controls are told apart by name, not type: names containing Label, GroupBox or btn
            ' are skipped, and the rest are cast by name. A name containing dte_ must be a
            ' DateTimePicker and one containing txt a WebTextBox, or the cast throws into the
            ' catch. Each control's Tag supplies the LinkId.
            For Each ctrl As Control In GroupBox2.Controls
                If ctrl.Name.Contains("Label") = False And ctrl.Name.Contains("GroupBox") = False And ctrl.Name.Contains("btn") = False Then
                    ' The letter after dte_ picks the year written to Flag1: C gives
                    ' Gbl_CurrentYear, P gives Gbl_PreviousYear, and O gives Val(Gbl_PreviousYear)
                    ' - 1, so a previous year of "7" stores 6.
                    If ctrl.Name.ToLower.Contains("dte_C".ToLower) Then

                        ' An unchecked picker writes no row, so after the delete that date is
                        ' simply absent.
                        If CType(ctrl, DateTimePicker).Checked = True Then
                            ' The date is written as the quoted text that UtilHelper.DateToNumber
                            ' returns.
                            comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_CurrentYear.ToString() & ")"
                            comm.CommandType = CommandType.Text
                            comm.ExecuteNonQuery()
                        End If

                    ElseIf ctrl.Name.ToLower.Contains("dte_P".ToLower) Then
                        If CType(ctrl, DateTimePicker).Checked = True Then
                            comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_PreviousYear.ToString() & ")"
                            comm.CommandType = CommandType.Text
                            comm.ExecuteNonQuery()
                        End If
                    ElseIf ctrl.Name.ToLower.Contains("dte_O".ToLower) Then
                        If CType(ctrl, DateTimePicker).Checked = True Then
                            comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & (Val(Gbl_PreviousYear) - 1).ToString() & ")"
                            comm.CommandType = CommandType.Text
                            comm.ExecuteNonQuery()
                        End If
                    ElseIf ctrl.Name.ToLower.Contains("txt".ToLower) Then
                        ' OleDb binds "?" by position, so the name "@Data" is not used. Parameters
                        ' are cleared before and after, so the date inserts, which have no "?",
                        ' run with an empty collection.
                        comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, WebTextBox).Tag & " , ? , " & Gbl_CurrentYear.ToString() & ")"
                        comm.Parameters.Clear()
                        comm.Parameters.AddWithValue("@Data", NullCheckString(CType(ctrl, WebTextBox).Text.Trim))
                        comm.CommandType = CommandType.Text
                        comm.ExecuteNonQuery()
                        comm.Parameters.Clear()
                    End If
                End If

            Next

            ' When Chk_YrOfOp is checked, nothing from GroupBox3 or GroupBox4 is written.
            If Chk_YrOfOp.Checked = False Then
                ' Uses the same name-based dispatch and year rules as the GroupBox2 loop.
                For Each ctrl As Control In GroupBox3.Controls
                    If ctrl.Name.Contains("Label") = False And ctrl.Name.Contains("GroupBox") = False And ctrl.Name.Contains("btn") = False Then
                        If ctrl.Name.ToLower.Contains("dte_C".ToLower) Then

                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_CurrentYear.ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If

                        ElseIf ctrl.Name.ToLower.Contains("dte_P".ToLower) Then
                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_PreviousYear.ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If
                        ElseIf ctrl.Name.ToLower.Contains("dte_O".ToLower) Then
                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & (Val(Gbl_PreviousYear) - 1).ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If
                        ElseIf ctrl.Name.ToLower.Contains("txt".ToLower) Then
                            comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, WebTextBox).Tag & " , ? , " & Gbl_CurrentYear.ToString() & ")"
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@Data", NullCheckString(CType(ctrl, WebTextBox).Text.Trim))
                            comm.CommandType = CommandType.Text
                            comm.ExecuteNonQuery()
                            comm.Parameters.Clear()
                        End If
                    End If
                Next

                For Each ctrl As Control In GroupBox4.Controls
                    If ctrl.Name.Contains("Label") = False And ctrl.Name.Contains("GroupBox") = False And ctrl.Name.Contains("btn") = False Then
                        If ctrl.Name.ToLower.Contains("dte_C".ToLower) Then

                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_CurrentYear.ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If

                        ElseIf ctrl.Name.ToLower.Contains("dte_P".ToLower) Then
                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & Gbl_PreviousYear.ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If
                        ElseIf ctrl.Name.ToLower.Contains("dte_O".ToLower) Then
                            If CType(ctrl, DateTimePicker).Checked = True Then
                                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, DateTimePicker).Tag & " , '" & UtilHelper.DateToNumber(CType(ctrl, DateTimePicker).Value) & "' , " & (Val(Gbl_PreviousYear) - 1).ToString() & ")"
                                comm.CommandType = CommandType.Text
                                comm.ExecuteNonQuery()
                            End If
                        ElseIf ctrl.Name.ToLower.Contains("txt".ToLower) Then
                            comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & CType(ctrl, WebTextBox).Tag & " , ? , " & Gbl_CurrentYear.ToString() & ")"
                            comm.Parameters.Clear()
                            comm.Parameters.AddWithValue("@Data", NullCheckString(CType(ctrl, WebTextBox).Text.Trim))
                            comm.CommandType = CommandType.Text
                            comm.ExecuteNonQuery()
                            comm.Parameters.Clear()
                        End If
                    End If
                Next
            End If

            ' Adds one more row whose LinkId is Val(txt_Srn1.Tag); a Tag that is not numeric gives
            ' LinkId 0.
            If CheckBox1.Checked = True Then
                comm.CommandText = "Insert into NotesToAccount (LinkId , Data , Flag1) values (" & Val(txt_Srn1.Tag) & " , ? , " & Gbl_CurrentYear.ToString() & ")"
                comm.Parameters.Clear()
                comm.Parameters.AddWithValue("@Data", txt_Srn1.Text)
                comm.CommandType = CommandType.Text
                comm.ExecuteNonQuery()
                comm.Parameters.Clear()
            End If

            ' Reached only when every command succeeded; an exception jumps to the catch first.
            Conn.Close()

            LoadData()
            FillTree()
        Catch ex As Exception
            ' Any failure in the save, LoadData or FillTree shows the message and ends the click,
            ' so SetVariablesNew3 never runs after a failed save.
            MessageBox.Show(ex.Message)
            Conn.Close()
            Exit Sub
        End Try

        If Validation() = False Then
        End If
        ' DoEvents lets the wait form paint before SetVariablesNew3 runs on the UI thread; the
        ' second DoEvents lets it disappear after Close.
        obj_frm_wait = New frm_wait()
        obj_frm_wait.Show()
        Application.DoEvents()

        SetVariablesNew3(ds, Trv_cal)
        obj_frm_wait.Close()
        Application.DoEvents()

    End Sub

    Private Sub WebCombo1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebCombo1.SelectionChangeCommitted
        ' If the worker is still busy from an earlier selection, no new fill is started.
        If Not bgw_FillTree.IsBusy Then
            bgw_FillTree.RunWorkerAsync()
        End If
    End Sub

    Private Sub WebTextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebTextBox1.Enter
        ' Entering the box clears any text already in it and sets the text colour to black.
        WebTextBox1.Text = ""
        WebTextBox1.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Once the tree has a root, any key opens the search popup seeded with that key's character.
    ''' </summary>
    Private Sub WebTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WebTextBox1.KeyDown

        ' Check if doucment type selected is not empty
        If Trv_cal.Nodes.Count > 0 Then

            Dim obj_pop1 As Frm_NewSelectNode = New Frm_NewSelectNode()
            obj_pop1.SendOption(ds, Trv_cal.Nodes.Item(0), "GenerateXML", Trv_cal)
            ' X is the left panel's width plus the box's X, and Y is the box's Y.
            obj_pop1.Location = New Point(SplitContainer1.Panel1.Width + WebTextBox1.Location.X, WebTextBox1.Location.Y)
            ' Converts the key code itself, so Keys.A (65) gives "A" whatever the shift state;
            ' number-pad keys give their digit, and other keys leave the search text empty.
            obj_pop1.txt_Search.Text = SearchKeyText(e.KeyCode)
            obj_pop1.ShowDialog()
            ' ShowDialog is modal, so focus returns to the tree only after the popup closes.
            Trv_cal.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Depth-first search for the first descendant whose Tag(0), passed through Val, equals Id. The
    ''' search starts at the first root child whose column-4 text matches ndeNme, ignoring case and
    ''' padding; otherwise it starts at nde, or at the root if nde is Nothing. The start node itself
    ''' is never tested. Returns Nothing when nothing matches, and Trv_cal must have a root, or
    ''' Nodes(0) throws.
    ''' </summary>
    Public Function GetNode(ByVal Id As Integer, Optional ByVal nde As TreeGridNode = Nothing, Optional ByVal ndeNme As String = "") As TreeGridNode
        If ndeNme <> "" Then
            For Each nd As TreeGridNode In Trv_cal.Nodes(0).Nodes
                If nd.Cells(4).Value.ToString().Trim().ToLower() = ndeNme.Trim().ToLower() Then
                    nde = nd
                    Exit For
                End If
            Next
            If nde Is Nothing Then nde = Trv_cal.Nodes(0)
        Else
            If nde Is Nothing Then nde = Trv_cal.Nodes(0)
        End If

        Dim retNode As TreeGridNode = Nothing
        For Each childNode As TreeGridNode In nde.Nodes
            ' Val turns a non-numeric tag into 0, so an Id of 0 matches such nodes.
            If Val(childNode.Tag(0)) = Id Then Return childNode
            If childNode.HasChildren Then
                ' Recursion passes an empty name, so lower levels search under childNode instead
                ' of restarting from the root's children.
                retNode = GetNode(Id, childNode, "")
                If retNode IsNot Nothing Then Return retNode
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same search and start-node rules as GetNode, but it matches trimmed, lowercased column-4
    ''' text instead of the tag id; a cell whose Value is Nothing throws on ToString.
    ''' </summary>
    Public Function GetNodeByName(ByVal Nme As String, Optional ByVal nde As TreeGridNode = Nothing, Optional ByVal ndeNme As String = "") As TreeGridNode
        If ndeNme <> "" Then
            For Each nd As TreeGridNode In Trv_cal.Nodes(0).Nodes
                If nd.Cells(4).Value.ToString().Trim().ToLower() = ndeNme.Trim().ToLower() Then
                    nde = nd
                    Exit For
                End If
            Next
            If nde Is Nothing Then nde = Trv_cal.Nodes(0)
        Else
            If nde Is Nothing Then nde = Trv_cal.Nodes(0)
        End If

        Dim retNode As TreeGridNode = Nothing
        For Each childNode As TreeGridNode In nde.Nodes
            If childNode.Cells(4).Value.ToString().Trim().ToLower() = Nme.Trim().ToLower() Then Return childNode
            If childNode.HasChildren Then
                retNode = GetNodeByName(Nme, childNode, "")
                If retNode IsNot Nothing Then Return retNode
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike Button1_Click, these comparisons are case-sensitive, so any other caption does
    ''' nothing. If the name is not found, Nothing is passed to CheckifAllSchedulesFilled1.
    ''' </summary>
    Private Sub CheckifAllSchedulesFilled()
        If WebCombo1.Text = "Balance Sheet" Then
            Dim nde_SourcesAndApplicationOfFunds As TreeGridNode = GetNodeByName("SourcesAndApplicationOfFunds")
            CheckifAllSchedulesFilled1(nde_SourcesAndApplicationOfFunds)
        ElseIf WebCombo1.Text = "Income Statement" Then
            ' IIf evaluates both branches, which is harmless here because both are string
            ' literals.
            Dim nde_IncomeStatement As TreeGridNode = GetNodeByName(IIf(TypeOfIncomeStatement = "Main", "IncomeStatementMain", "IncomeStatementAlternative"))
            CheckifAllSchedulesFilled1(nde_IncomeStatement)
        End If
    End Sub

End Class
