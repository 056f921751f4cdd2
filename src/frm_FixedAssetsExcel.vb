Imports System.Data.OleDb
''' <summary>
''' The fixed-assets schedule of the logged-in company ([200140] ScheduleFixedAssets, the schedule
''' that holds NetBlockAbstract), opened from the Fixed Assets menu when mdl_FAType is 0 and from Go
''' To Schedule on NetBlockAbstract in Tag Notes: one row per monetary element of the schedule (gross
''' block, accumulated depreciation and impairment, net block) with its current year's amount.
''' The amounts are kept in FixedAssets (Name, Flag4 the element's Id, Flag1 the current and Flag2
''' the previous year) and saved as the elements' entered LinkedAmount rows (no cell relation), and
''' PreviousLinkedAmount rows in frm_FixedAssetsExcel2, which the tagging trees and the generator read.
''' </summary>
Public Class frm_FixedAssetsExcel

    ''' <summary>True in frm_FixedAssetsExcel2, where the previous year is entered too (mdl_FAType 1).</summary>
    Protected Overridable ReadOnly Property WithPreviousYear As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub frm_FixedAssetsExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        col_Previous.Visible = WithPreviousYear
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            Dim tree As New DataTable, kept As New DataTable
            Call New OleDbDataAdapter("select * from MasterTreeCalNew", cn).Fill(tree)
            Call New OleDbDataAdapter("select * from FixedAssets", cn).Fill(kept)
            AddRows(tree, tree.Select("Name = 'ScheduleFixedAssets'")(0), kept)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The monetary elements below parent, depth first in TagOrder, with their kept amounts.</summary>
    Private Sub AddRows(ByVal tree As DataTable, ByVal parent As DataRow, ByVal kept As DataTable)
        For Each dr As DataRow In tree.Select("PatentID = " & parent("Id").ToString, "TagOrder")
            If NullCheckString(dr("DataType")).Trim.ToLower = "monetary" Then
                Dim k() As DataRow = kept.Select("Flag4 = " & dr("Id").ToString)
                If k.Length = 0 Then
                    grd_FixedAssets.Rows.Add(dr("Id"), dr("ActualName"))
                Else
                    grd_FixedAssets.Rows.Add(dr("Id"), dr("ActualName"), k(0)("Flag1"), k(0)("Flag2"))
                End If
            End If
            AddRows(tree, dr, kept)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the kept amounts and the entered link rows of the schedule's elements in one
    ''' transaction (rows linked to sheet cells stay); an empty amount leaves no row.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        grd_FixedAssets.EndEdit()
        Dim cn As New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Dim tr As OleDbTransaction = Nothing
        Try
            cn.Open()
            tr = cn.BeginTransaction()
            Run(cn, tr, "delete from FixedAssets")
            For Each r As DataGridViewRow In grd_FixedAssets.Rows
                Dim cy As String = NullCheckString(r.Cells(2).Value).Trim, py As String = NullCheckString(r.Cells(3).Value).Trim
                Run(cn, tr, "delete from LinkedAmount where LinkId = ? and Relation1 = ''", r.Cells(0).Value)
                If cy <> "" Then Run(cn, tr, "insert into LinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (?, ?, '', ?, '')", r.Cells(0).Value, Val(cy), r.Cells(1).Value)
                If WithPreviousYear Then
                    Run(cn, tr, "delete from PreviousLinkedAmount where LinkId = ? and Relation1 = ''", r.Cells(0).Value)
                    If py <> "" Then Run(cn, tr, "insert into PreviousLinkedAmount (LinkId, Amount1, Relation1, LabelName, LabelRelation) values (?, ?, '', ?, '')", r.Cells(0).Value, Val(py), r.Cells(1).Value)
                End If
                If cy <> "" Or py <> "" Then Run(cn, tr, "insert into FixedAssets (Name, Flag1, Flag2, Flag4) values (?, ?, ?, ?)", r.Cells(1).Value, If(cy = "", DBNull.Value, Val(cy)), If(py = "", DBNull.Value, Val(py)), r.Cells(0).Value)
            Next
            tr.Commit()
            MessageBox.Show("Fixed Assets Saved Successfully.")
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Run(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim cmd As New OleDbCommand(sql, cn)
        cmd.Transaction = tr
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
End Class
