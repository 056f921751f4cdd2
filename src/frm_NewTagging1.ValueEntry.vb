' Lets the user enter values into the trv_Cal tagging grid and save them. A mouse click on a row
' picks an editor from the DataType text in column 1. For list-type values it opens Frm_Opacity
' through a frm_ShowCtlr, writes whatever Value_frmCtrl then holds into the value cell and
' HtmlEditorControl1, and calls trv_Cal_CellEndEdit. btn_Save_Click checks the editor text against
' the row's DataType through validation, IsNumeric and IsDecimal, rewrites textBlock HTML through
' HtmlReader and HtmlWriter, and hands the result to SaveNodeData. The methods share the form
' fields menuX, menuY, Value_frmCtrl and SelectedRowIndex, and the editor's ReadOnly flag.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Win32
Imports WebControlCS
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.mshtml
Imports Microsoft.ConsultingServices.HtmlEditor
Imports Sgml
Partial Public Class frm_NewTagging1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every click in the grid, whichever row is current, so clicking a list-type row
    ''' reopens its chooser each time.
    ''' </summary>
    Private Sub trv_Cal_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trv_Cal.MouseClick
        Try
            ' The click position is kept only when event args are given; trv_Cal_CellMouseClick
            ' later uses menuX and menuY to place ContextMenuStrip1 inside trv_Cal.
            If Not (e Is Nothing) Then
                menuX = e.X
                menuY = e.Y

            End If
            HtmlEditorControl1.ReadOnly = False

            ' Value_frmCtrl starts as the current cell value, so that same value is written back
            ' unless it is replaced while the dialog is open.
            Value_frmCtrl = trv_Cal.CurrentNode.Cells(2).Value
            ' A new pair of forms is created on every click, even for types that need no chooser;
            ' the Else branch closes them and Finally drops both references.
            obj_frm_ShowCt = New frm_ShowCtlr
            obj_Frm_Opacity = New Frm_Opacity
            ' Only this first test guards against a Nothing DataType. If column 1 is Nothing, the
            ' next test throws on ToString, and the empty Catch ends the handler with nothing
            ' written.
            If NullCheckString(trv_Cal.CurrentNode.Cells(1).Value).ToString.ToLower.Trim = "date".ToLower.Trim Then
                ' SetCtrl receives the chooser kind, the calling form's name and an optional
                ' table; only the country chooser is given a table (CountryMas). FormType is set
                ' on the Frm_Opacity class itself, and the shown dialog is obj_Frm_Opacity.
                obj_frm_ShowCt.SetCtrl("date", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                ' trv_Cal_CellEndEdit is called with Nothing for both arguments, so that handler
                ' must work without sender or e.
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("in-ca-types:countryname".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("country", "NewTagging1", ds.Tables("CountryMas"))
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)

            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("natureofrelatedparty") Then
                obj_frm_ShowCt.SetCtrl("natureofrelatedparty", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)

            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("typeofsubsidiary".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("typeofsubsidiary", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)

            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("boolean".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("boolean", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)

            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("typeofgoods".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("typeofgoods", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("natureofreport".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("natureofreport", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("sharetype".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("sharetype", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Contains("typeofdebenture".ToLower.Trim()) Then
                obj_frm_ShowCt.SetCtrl("typeofdebenture", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("contentofreport") Then
                obj_frm_ShowCt.SetCtrl("contentofreport", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("typeofcashflowstatement") Then
                obj_frm_ShowCt.SetCtrl("typeofcashflowstatement", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("industrytype") Then
                obj_frm_ShowCt.SetCtrl("industrytype", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("typeofincomestatement") Then
                obj_frm_ShowCt.SetCtrl("typeofincomestatement", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("typeofbalancesheet") Then
                obj_frm_ShowCt.SetCtrl("typeofbalancesheet", "NewTagging1", Nothing)
                obj_frm_ShowCt.StartPosition = FormStartPosition.CenterScreen
                Frm_Opacity.FormType = "NewTagging1"
                obj_Frm_Opacity.ShowDialog()
                trv_Cal.CurrentNode.Cells(2).Value = Value_frmCtrl
                HtmlEditorControl1.InnerText = Value_frmCtrl
                trv_Cal_CellEndEdit(Nothing, Nothing)
            ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim().Contains("monetary") Then
                trv_Cal.CurrentNode.Cells(2).Value = "Current Year : " & trv_Cal.CurrentNode.Tag(1) & " " & vbCrLf & "Previous Year : " & trv_Cal.CurrentNode.Tag(4)
                HtmlEditorControl1.InnerText = trv_Cal.CurrentNode.Cells(2).Value

            Else
                ' Types without a chooser only close the two unused forms.
                obj_Frm_Opacity.Close()
                obj_frm_ShowCt.Close()
            End If
        Catch ex As Exception
        Finally
            obj_Frm_Opacity = Nothing
            obj_frm_ShowCt = Nothing
        End Try
        HtmlEditorControl1.ReadOnly = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Compares the trimmed, lower-cased DataType of trv_Cal.CurrentNode for exact equality.
    ''' "string" and any type not listed return True, and each failure shows its own message box
    ''' before returning False.
    ''' </summary>
    Private Function validation(ByVal value As String) As Boolean
        If trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "string".ToLower.Trim Then
            Return True
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "monetary".ToLower.Trim Then
            ' The monetary check uses this class's IsNumeric, which allows only digits and commas.
            ' So "1,500" passes, while "12.5" and "-5" fail.
            If IsNumeric(value) = False Then
                MessageBox.Show("Only Positive Numeric Value is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "boolean".ToLower.Trim Then
            ' The comparison ignores case, so "True" passes and "yes" fails.
            If value.ToLower = "true" Or value.ToLower = "false" Then
            Else
                MessageBox.Show("Only 'true' or 'false' is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "num:percent".ToLower.Trim Then
            ' A percent must pass IsDecimal and then be at most 100 by Val. For example, "99.99"
            ' passes and "100.5" fails with the exceed message.
            If IsDecimal(value) = False Then
                MessageBox.Show("Only Positive Decimal Value is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            ElseIf Val(value) > 100 Then
                MessageBox.Show("Percentage Value Can't Exceed 100.00.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "num:pershare".ToLower.Trim Then
            If IsNumeric(value) = False Then
                MessageBox.Show("Only Positive Numeric Value is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "shares".ToLower.Trim Then
            If IsNumeric(value) = False Then
                MessageBox.Show("Only Positive Numeric Value is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "decimal".ToLower.Trim Then
            If IsDecimal(value) = False Then
                MessageBox.Show("Only Positive Decimal Value is Allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "date".ToLower.Trim Then
            Try
                ' Accepts two-digit day 01 to 31, two-digit month 01 to 12 and a year from 1900 to
                ' 2099, separated by -, space, / or a dot. Day and month are checked separately,
                ' and "1/1/2020" fails because single digits are not allowed.
                Dim Expression As String = "^(0[1-9]|[12][0-9]|3[01])[- /.](0[1-9]|1[012])[- /.](19|20)\d\d$"
                If Not System.Text.RegularExpressions.Regex.IsMatch(value, Expression) Then
                    MessageBox.Show("Invalid Format, Enter Date in DD/MM/YYYY Format.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Catch ex As Exception
            End Try
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "in-ca-types:cinnumber".ToLower.Trim Then
            ' Any value shorter than 21 characters is rejected at once. The pattern then requires
            ' exactly 21 upper-case characters: 1 letter, 5 digits, 2 letters, 4 digits, 3
            ' letters, 6 digits, as in "A12345BC1234DEF123456".
            If value.Length < 21 Then
                MessageBox.Show("Invalid CIN Number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                Dim Expression As String = "^[A-Z]{1}\d{5}[A-Z]{2}\d{4}[A-Z]{3}\d{6}$"
                If Not System.Text.RegularExpressions.Regex.IsMatch(value, Expression) Then
                    MessageBox.Show("Invalid CIN Number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        ElseIf trv_Cal.CurrentNode.Cells(1).Value.ToString.ToLower.Trim = "in-ca-types:countryname".ToLower.Trim Then
            ' The input is upper-cased and compared with CountryName as stored, so a stored name
            ' matches only if it is upper case. The loop keeps going after a match, and found only
            ' records that one occurred.
            Dim found As Integer = 0
            For Each dr As DataRow In ds.Tables("CountryMas").Rows
                If value.ToUpper = dr("CountryName").ToString Then
                    found = 1
                End If
            Next
            If found = 0 Then
                MessageBox.Show("Invalid Country Name.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                Return True
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Inside this class this function hides the VB IsNumeric. Without a comma, the whole string
    ''' must be digits, so "" and "1.5" fail. With commas, each comma-separated part must be
    ''' non-empty digits: "1,5" passes and "1,,5" fails. A Nothing input throws in Contains, and the
    ''' function then ends with Boolean's default False.
    ''' </summary>
    Private Function IsNumeric(ByVal inputString As String) As Boolean
        Try
            Dim numericRegex As Regex = New Regex("^\d+$")
            Dim istr As Integer
            Dim strarry() As String
            If inputString.Contains(",") Then
                strarry = inputString.Split(",")
            Else
                Return numericRegex.Match(inputString).Success
            End If
            ' Split always returns at least one element, so this branch is always taken.
            If strarry.Length > 0 Then
                For istr = 0 To strarry.Length - 1
                    If Not (numericRegex.Match(strarry(istr)).Success) Then
                        Return False
                    End If
                Next
                Return True
            End If

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Allows an optional +, digits with any commas, an optional fraction and an exponent that must
    ''' carry +. The second alternative allows a leading dot. For example, "1,234.50", ".5" and
    ''' "1E+5" pass; "-1" and "1e5" fail.
    ''' </summary>
    Private Function IsDecimal(ByVal inputString As String) As Boolean
        Dim numericRegex As Regex = New Regex("(^[+]?\d[\d,]*(\.\d*)?([Ee][+]\d*)?$)|(^[+]?[\d,]*\.\d+([Ee][+]\d*)?$)")
        Return numericRegex.Match(inputString).Success
    End Function

    ''' <summary>
    ''' Takes the picker text by fixed positions 0–2, 3–5 and 6–10 and joins them with "/". This
    ''' produces the DD/MM/YYYY form that validation accepts, as long as the displayed text follows
    ''' that layout. Text shorter than 10 characters throws in Substring and is silently ignored.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Try
            Dim st As String = DateTimePicker1.Text.Substring(0, 2)
            Dim rd As String = DateTimePicker1.Text.Substring(3, 2)
            Dim nd As String = DateTimePicker1.Text.Substring(6, 4)
            HtmlEditorControl1.InnerHtml = st & "/" & rd & "/" & nd
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Private Sub HtmlEditorControl1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HtmlEditorControl1.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    ''' <summary>
    ''' Saves the editor content for the row at SelectedRowIndex. Any exception, including Rows(-1)
    ''' after an earlier save has reset the index, ends in the "Failed to Save Record." message.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            ' The abstract check is case-sensitive, so only a name with lower-case "abstract" in
            ' column 0 is skipped.
            If trv_Cal.Rows(SelectedRowIndex).Cells(0).Value.ToString.Contains("abstract") Then
                Exit Sub
            End If
            ' A save needs editor text that is not Nothing and a non-blank DataType in column 1;
            ' otherwise the value cell is cleared and nothing is saved. Because And does not
            ' short-circuit, both sides are always evaluated.
            If Not (HtmlEditorControl1.InnerText Is Nothing) And trv_Cal.Rows(SelectedRowIndex).Cells(1).Value.ToString.Trim <> "" Then
                If validation(NullCheckString(HtmlEditorControl1.InnerText)) = True Then
                    ' textBlock values keep their markup. The editor HTML is read node by node and
                    ' rewritten with FilterOutput on, and the rewritten string becomes the cell
                    ' value that is saved.
                    If trv_Cal.Rows(SelectedRowIndex).Cells(1).Value.ToString.ToLower.Trim = "nonnum:textBlock".ToLower.Trim Then
                        Dim writer As HtmlWriter
                        Dim reader As HtmlReader
                        Dim sb As StringBuilder
                        Try
                            reader = New HtmlReader(HtmlEditorControl1.InnerHtml)
                            reader.Read()
                            sb = New StringBuilder
                            writer = New HtmlWriter(sb)
                            writer.FilterOutput = True
                            Try
                                While Not reader.EOF
                                    writer.WriteNode(reader, False)
                                End While
                            Catch ex As Exception
                                Throw
                            End Try
                            If sb Is Nothing = False Then
                                trv_Cal.CurrentNode.Cells(2).Value = sb.ToString
                            End If
                            reader = Nothing
                            writer = Nothing
                        Catch exp As Exception
                            reader = Nothing
                            writer = Nothing
                            Throw
                        End Try
                        ' The editor is cleared and then reloaded from the cell, so it shows
                        ' exactly the rewritten HTML that was saved.
                        HtmlEditorControl1.BodyHtml = ""
                        HtmlEditorControl1.InnerHtml = ""
                        HtmlEditorControl1.InnerHtml = trv_Cal.CurrentNode.Cells(2).Value
                        ' SaveNodeData receives the node Id parsed from Tag(0), the lower-cased
                        ' Name from column 3, the value, and an empty fourth argument.
                        SaveNodeData(Val(trv_Cal.CurrentNode.Tag(0).ToString), trv_Cal.CurrentNode.Cells(3).Value, trv_Cal.CurrentNode.Cells(2).Value, "")
                    ElseIf trv_Cal.Rows(SelectedRowIndex).Cells(1).Value.ToString.ToLower.Trim <> "nonnum:textBlock".ToLower.Trim Then
                        ' Other types store InnerText, so any formatting typed into the editor is
                        ' dropped before saving.
                        trv_Cal.Rows(SelectedRowIndex).Cells(2).Value = HtmlEditorControl1.InnerText
                        SaveNodeData(Val(trv_Cal.CurrentNode.Tag(0).ToString), trv_Cal.CurrentNode.Cells(3).Value, trv_Cal.CurrentNode.Cells(2).Value, "")
                    End If
                    ' Resetting happens only after a successful save. A failed validation leaves
                    ' SelectedRowIndex, the Save button and the label as they are, so the user can
                    ' correct the value and save again.
                    SelectedRowIndex = -1
                    btn_Save.Visible = False
                    Label2.Visible = False


                End If
            Else
                trv_Cal.Rows(SelectedRowIndex).Cells(2).Value = ""
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Failed to Save Record.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btn_CreateFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
