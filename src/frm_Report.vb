''' <summary>
''' Plain stand-in for the Crystal Reports viewer host: instead of rendering a report it shows the
''' report's data, one tab with a read-only grid per table.
''' </summary>
Public Class frm_Report

    ''' <summary>
    ''' dt (the statement rows) or ds (the error report tables) holds the data; ReportName and
    ''' Rounding go into the caption.
    ''' </summary>
    Public Sub SendOption(ByVal dt As DataTable, ByVal ReportName As String, ByVal Rounding As String, ByVal ds As DataSet)
        Me.Text = "QUATANO - " & ReportName & IIf(Rounding <> "", " (" & Rounding & ")", "")
        TabControl1.TabPages.Clear()
        If dt IsNot Nothing Then AddTable(dt)
        If ds IsNot Nothing Then
            For Each t As DataTable In ds.Tables
                AddTable(t)
            Next
        End If
    End Sub

    Private Sub AddTable(ByVal t As DataTable)
        Dim page As New TabPage(t.TableName)
        Dim grid As New DataGridView
        grid.Dock = DockStyle.Fill
        grid.ReadOnly = True
        grid.AllowUserToAddRows = False
        grid.DataSource = t
        page.Controls.Add(grid)
        TabControl1.TabPages.Add(page)
    End Sub
End Class
