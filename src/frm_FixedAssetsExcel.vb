Imports System.Data.OleDb
''' <summary>
''' The fixed-assets schedule of the logged-in company (the FixedAssets table), opened from the
''' Fixed Assets menu and from the NetBlockAbstract schedule of Tag Notes. The rows are edited in
''' the grid; Save writes the whole table back in one transaction.
''' </summary>
Public Class frm_FixedAssetsExcel
    Dim dt As DataTable

    Private Sub frm_FixedAssetsExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        dt = New DataTable("FixedAssets")
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            cn.Open()
            Dim da As New OleDbDataAdapter(New OleDbCommand("select * from FixedAssets", cn))
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
        grd_FixedAssets.DataSource = dt
    End Sub

    ''' <summary>
    ''' Replaces the stored rows with the grid's rows; a failure rolls everything back.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        grd_FixedAssets.EndEdit()
        Dim names As New List(Of String)
        Dim marks As New List(Of String)
        For Each col As DataColumn In dt.Columns
            names.Add("[" & col.ColumnName & "]")
            marks.Add("?")
        Next
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Dim tr As OleDbTransaction = Nothing
        Try
            cn.Open()
            tr = cn.BeginTransaction()
            Dim del As New OleDbCommand("delete from FixedAssets", cn)
            del.Transaction = tr
            del.ExecuteNonQuery()
            For Each dr As DataRow In dt.Rows
                ' Rows left empty past the Id column (such as the grid's blank new row) are not kept.
                If dr.RowState = DataRowState.Deleted OrElse dr.ItemArray.Skip(1).All(Function(v) IsDBNull(v)) Then Continue For
                Dim ins As New OleDbCommand("insert into FixedAssets (" & String.Join(",", names.ToArray) & ") values (" & String.Join(",", marks.ToArray) & ")", cn)
                ins.Transaction = tr
                For Each col As DataColumn In dt.Columns
                    ins.Parameters.Add(New OleDbParameter(col.ColumnName, dr(col)))
                Next
                ins.ExecuteNonQuery()
            Next
            tr.Commit()
            dt.AcceptChanges()
            MessageBox.Show("Fixed Assets Saved Successfully.")
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
