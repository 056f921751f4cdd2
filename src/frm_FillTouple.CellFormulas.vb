Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports QUATANO.mdl_UsefulFunctions
Imports QUATANO.mdl_GlobalVar

Partial Public Class frm_FillTouple
    Inherits System.Windows.Forms.Form

    Public Shared Value_frmCtrl As String = ""
    
#Region "Form click"
    Private Sub frm_FillTouple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If ExcelObj.Focused Then
        End If
    End Sub
#End Region

    Private Sub frm_FillTouple_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    End Sub
    Private Sub frm_FillTouple_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub
#Region "This event occur when key is press and watch for enter key"
    Private Sub frm_FillTouple_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' A left-button key code is ignored, so the protection state is left as it was.
            If e.KeyCode = Keys.LButton Then Exit Sub
            ' Protection is sheet-wide and is reset on every key press while the spreadsheet has
            ' focus, so it always reflects the cell that was active at the last key.
            If ExcelObj.Focused Then
                If SetExcelFor120 Then
                    ' Columns 6, 9, 12 and 15 (F, I, L, O) hold the products that SetFormula
                    ' writes, and row 1 is the header; enabling protection before the key takes
                    ' effect blocks the edit, and the sent Enter then moves the cursor off the
                    ' locked cell.
                    If (ExcelObj.ActiveCell.Column = 6 Or ExcelObj.ActiveCell.Column = 9 Or ExcelObj.ActiveCell.Column = 12 Or ExcelObj.ActiveCell.Column = 15 Or ExcelObj.ActiveCell.Row = 1) Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(10)
                        System.Windows.Forms.SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ' Every other cell is unprotected, so input columns stay editable.
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If
                ElseIf SetExcelForDirector Then
                    ' In the director layout only column 17 (Q, the computed total) and the header row are locked.
                    If (ExcelObj.ActiveCell.Column = 17 Or ExcelObj.ActiveCell.Row = 1) Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(100)
                        System.Windows.Forms.SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If
                ElseIf SetExcelForDebenture Then
                    ' Column 5 is E, which holds the product that SetFormulaForDebenture writes.
                    If (ExcelObj.ActiveCell.Column = 5 Or ExcelObj.ActiveCell.Row = 1) Then
                        ExcelObj.ActiveSheet.Protection.Enabled = True
                        System.Threading.Thread.Sleep(100)
                        System.Windows.Forms.SendKeys.Send("{Enter}")
                        Exit Sub
                    Else
                        ExcelObj.ActiveSheet.Protection.Enabled = False
                    End If

                ElseIf ExcelObj.ActiveCell.Row = 1 Then
                    ExcelObj.ActiveSheet.Protection.Enabled = True
                    System.Threading.Thread.Sleep(10)
                    System.Windows.Forms.SendKeys.Send("{Enter}")
                    Exit Sub
                Else
                    ExcelObj.ActiveSheet.Protection.Enabled = False
                End If
            End If

        Catch ex As Exception
            ' Failures from the spreadsheet control are reported to the user instead of being
            ' swallowed.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
   
#Region "Set formulas for debentures"
    Private Sub SetFormulaForDebenture()

        Dim i As Integer
        Dim LvlOfNotes As Double = 1
        If LvlOfRounding = 2 Then
            LvlOfNotes = 1000
        ElseIf LvlOfRounding = 3 Then
            LvlOfNotes = 100000
        ElseIf LvlOfRounding = 4 Then
            LvlOfNotes = 1000000
        ElseIf LvlOfRounding = 5 Then
            LvlOfNotes = 10000000
        ElseIf LvlOfRounding = 6 Then
            LvlOfNotes = 1000000000
        End If

        ' Rows are filled from row 5 up to mdl_NoOfRows and stop at the first row whose column B
        ' is blank after trimming, so rows after a gap get no formula.
        For i = 5 To mdl_NoOfRows
            If ExcelObj.ActiveSheet.Range("B" & i).Text.ToString.Trim = "" Then
                Exit For
            End If

            ' For example, with LvlOfRounding 2, C5 = 100 and D5 = 50, E5 gets "=C5*D5/1000" and
            ' shows 5.
            ExcelObj.ActiveSheet.Range("E" & i).Formula = "=C" & i & "*D" & i & "/" & LvlOfNotes

        Next

    End Sub
#End Region


#Region "Add a row and its child rows to the tuple table"
    Private Sub AddDatarow(ByVal dt As DataTable, ByVal dr As DataRow)
        Try
            ' Val turns a non-numeric ID into 0, so such a row is matched against children whose
            ' patentID is 0.
            Dim ID As Double = Val(dr.Item("ID"))
            ' Children are rows of the same table whose patentID equals this row's ID; they are
            ' imported recursively before their parent, so every descendant precedes its ancestor
            ' in dt_tuple.
            If dt.Select("patentID=" & ID).Length > 0 Then
                Dim dr1 As DataRow
                For Each dr1 In dt.Select("patentID=" & ID)
                    AddDatarow(dt, dr1)
                Next
                ' A parent is dropped when its name, compared in lower case, contains "abstract"
                ' or either of the two detail-aggregate names; its children are still kept.
                If dr.Item("Name").ToString.ToLower.Contains("abstract") = False And dr.Item("Name").ToString.ToLower.Contains("DetailsOfAggregateAmountNotIncludedByParentCompany".ToLower) = False And dr.Item("Name").ToString.ToLower.Contains("DetailsOfAggregateAmountsDealtByParentCompany".ToLower) = False Then
                    dt_tuple.ImportRow(dr)
                End If
            Else
                ' Rows without children are always imported, whatever their name.
                dt_tuple.ImportRow(dr)
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
#End Region

#Region "Calculate Value of 120 when user change value"
    Private Sub SetFormula()
        Try

            Dim LvlOfNotes As Double = 1
            If LvlOfRounding = 2 Then
                LvlOfNotes = 1000
            ElseIf LvlOfRounding = 3 Then
                LvlOfNotes = 100000
            ElseIf LvlOfRounding = 4 Then
                LvlOfNotes = 1000000
            ElseIf LvlOfRounding = 5 Then
                LvlOfNotes = 10000000
            ElseIf LvlOfRounding = 6 Then
                LvlOfNotes = 1000000000
            End If

            If SetExcelFor120 Then
                Dim i As Integer
                For i = 5 To mdl_NoOfRows
                    ' Unlike the debenture loop, column B is not trimmed here, so a cell holding
                    ' only spaces still gets formulas.
                    If ExcelObj.ActiveSheet.Range("B" & i).Text.ToString = "" Then
                        Exit For
                    End If

                    ' The four product columns mirror the cells locked in KeyDown: D*E goes to F,
                    ' G*H to I, J*K to L and M*N to O, each divided by the rounding divisor.
                    ExcelObj.ActiveSheet.Range("F" & i).Formula = "=D" & i & "*E" & i & "/" & LvlOfNotes
                    ExcelObj.ActiveSheet.Range("I" & i).Formula = "=G" & i & "*H" & i & "/" & LvlOfNotes
                    ExcelObj.ActiveSheet.Range("L" & i).Formula = "=J" & i & "*K" & i & "/" & LvlOfNotes
                    ExcelObj.ActiveSheet.Range("O" & i).Formula = "=M" & i & "*N" & i & "/" & LvlOfNotes


                    ' Levels 0 and 1 divide by 1 and show whole numbers; higher levels can yield
                    ' fractions, so two decimals are shown, e.g. D = 3, E = 250000 at level 3
                    ' gives 750000/100000 = 7.50.
                    If LvlOfRounding = 0 Or LvlOfRounding = 1 Then
                        ExcelObj.ActiveSheet.Range("F" & i).NumberFormat = "0"
                        ExcelObj.ActiveSheet.Range("I" & i).NumberFormat = "0"
                        ExcelObj.ActiveSheet.Range("L" & i).NumberFormat = "0"
                        ExcelObj.ActiveSheet.Range("O" & i).NumberFormat = "0"
                    Else
                        ExcelObj.ActiveSheet.Range("F" & i).NumberFormat = "0.00"
                        ExcelObj.ActiveSheet.Range("I" & i).NumberFormat = "0.00"
                        ExcelObj.ActiveSheet.Range("L" & i).NumberFormat = "0.00"
                        ExcelObj.ActiveSheet.Range("O" & i).NumberFormat = "0.00"
                    End If
                Next
            ElseIf SetExcelForDirector Then
                Dim i As Integer
                For i = 5 To mdl_NoOfRows
                    If ExcelObj.ActiveSheet.Range("B" & i).Text.ToString = "" Then
                        Exit For
                    End If

                    ' The director total in Q is the plain sum of L through P, with no rounding
                    ' divisor applied.
                    ExcelObj.ActiveSheet.Range("Q" & i).Formula = "=L" & i & "+M" & i & "+N" & i & "+O" & i & "+P" & i

                    If LvlOfRounding = 0 Or LvlOfRounding = 1 Then

                        ExcelObj.ActiveSheet.Range("Q" & i).NumberFormat = "0"
                    Else
                        ExcelObj.ActiveSheet.Range("Q" & i).NumberFormat = "0.00"

                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
