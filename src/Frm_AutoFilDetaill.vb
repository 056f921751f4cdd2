Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
''' <summary>
''' Load fills the controls and Button1 writes them back, so the stored levelofrounding is always
''' the combo index plus one.
''' </summary>
Public Class Frm_AutoFilDetaill

    ''' <summary>
    ''' Saves the three text values to AutoFill and the rounding level to CompanyMas over one
    ''' connection, then copies the same values to obj_frm_TagNotes when a form named frm_TagNotes
    ''' is open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The level is stored as SelectedIndex + 1, so without this check an empty selection would
        ' be saved as 0.
        If WebCombo1.SelectedIndex = -1 Then
            MessageBox.Show("Please Select a Valid Level Of Rounding Off")
            Exit Sub
        End If

        Dim conn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Dim tagfrm As Boolean = False
        Dim OBJCMD As OleDbCommand

        Try
            ' The open form is found by its Name property, before anything is written.
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frm_TagNotes" Then
                    tagfrm = True
                    Exit For
                End If
            Next
            conn.Open()
            OBJCMD = New OleDbCommand("", conn)
            ' With no WHERE clause, every row of AutoFill gets these values and AutoFillFlag 1.
            ' OleDb binds ? placeholders by position, so the AddWithValue calls must keep the
            ' order LabelCol, AfterRow, AfterCol.
            OBJCMD.CommandText = "Update AutoFill set LabelCol = ? , AfterRow = ? , AfterCol =  ?, AutoFillFlag = 1"
            OBJCMD.Parameters.AddWithValue("?", txt_LblCol.Text.Trim)
            OBJCMD.Parameters.AddWithValue("?", txt_Row.Text.Trim)
            OBJCMD.Parameters.AddWithValue("?", txt_Col.Text.Trim)
            OBJCMD.CommandType = CommandType.Text
            OBJCMD.ExecuteNonQuery()

            OBJCMD = New OleDbCommand("", conn)
            ' For example, "Lakhs" is index 2 and is stored as 3.
            OBJCMD.CommandText = "Update CompanyMas set levelofrounding = " & WebCombo1.SelectedIndex + 1
            OBJCMD.CommandType = CommandType.Text
            OBJCMD.ExecuteNonQuery()

            mdl_Decimal = WebCombo1.SelectedIndex + 1
            mdl_Lvl_of_rounding = WebCombo1.SelectedIndex + 1 'for reports

            'updating in frm_TagNotes
            If tagfrm Then
                ' Val reads only the leading number of the text, so "2a" gives 2 and text with no
                ' leading number gives 0.
                obj_frm_TagNotes.LabelCol = CInt(Val(txt_LblCol.Text))
                obj_frm_TagNotes.AfRw = CInt(Val(txt_Row.Text))
                obj_frm_TagNotes.AfCl = CInt(Val(txt_Col.Text))
                obj_frm_TagNotes.LvlOfRounding = WebCombo1.SelectedIndex + 1
                obj_frm_TagNotes.AutoFill = True
            End If
            ' The dialog closes only after both updates succeed; an exception jumps to the
            ' Catch, which shows the error and leaves it open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Finally closes the connection whether or not an update threw.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the dialog without saving anything.
    ''' </summary>
    Private Sub Frm_AutoFilDetaill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' If frm_TagNotes is open, the values come from obj_frm_TagNotes; otherwise they come from the
    ''' first rows of AutoFill and CompanyMas.
    ''' </summary>
    Private Sub Frm_AutoFilDetaill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim tagfrm As Boolean = False
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frm_TagNotes" Then
                    tagfrm = True
                    Exit For
                End If
            Next

            'If form is already open
            If tagfrm Then
                ' A LvlOfRounding of 3 selects index 2.
                WebCombo1.SelectedIndex = obj_frm_TagNotes.LvlOfRounding - 1
                txt_Col.Text = obj_frm_TagNotes.AfCl.ToString
                txt_Row.Text = obj_frm_TagNotes.AfRw.ToString
                txt_LblCol.Text = obj_frm_TagNotes.LabelCol.ToString
            Else
                Dim dRow As DataRow
                Dim dsData As New DataSet
                Dim OBJCONN As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
                OBJCONN.Open()
                Dim oDsData As OleDbDataAdapter = New OleDbDataAdapter("select * from AutoFill", OBJCONN)
                oDsData.Fill(dsData, "AutoFill")
                ' Changing the command text lets the same adapter fill a second table into the
                ' same DataSet.
                oDsData.SelectCommand.CommandText = "select levelofrounding from CompanyMas"
                oDsData.Fill(dsData, "CompanyMas")
                OBJCONN.Close()
                ' Only the first row is used. An empty table throws here, and the Catch keeps the
                ' designer defaults "1", "0", "1" with no rounding level selected.
                dRow = dsData.Tables("AutoFill").Rows.Item(0)

                ' An empty levelofrounding gives Val 0 and index -1, which clears the selection,
                ' so Save then asks for a level.
                WebCombo1.SelectedIndex = CInt(Val(NullCheckString(dsData.Tables("CompanyMas").Rows(0).Item("levelofrounding").ToString)) - 1)

                txt_Col.Text = CStr(Val(dRow("AfterCol")))
                txt_Row.Text = CStr(Val(dRow("AfterRow")))
                txt_LblCol.Text = CStr(Val(dRow("LabelCol")))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
