''' <summary>
''' The small calculator that the notes grid opens when +, -, * or / is pressed in an amount cell:
''' it shows the cell's value and the operator, takes the second number and returns the result.
''' </summary>
Public Class frmCalculator1
    Dim Result As Decimal

    ''' <summary>
    ''' Shows the dialog and returns value op operand; Cancel, an entry that is not a number or a
    ''' division by zero returns value unchanged. The third argument is not used.
    ''' </summary>
    Public Function dispalyCal(ByVal Op As Char, ByVal Value As Decimal, ByVal Flag As Boolean) As Decimal
        Result = Value
        lbl_Value.Text = Value.ToString & " " & Op
        Me.Tag = Op
        Me.ShowDialog()
        Return Result
    End Function

    Private Sub btn_Equal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Equal.Click
        Dim operand As Decimal
        If Decimal.TryParse(txt_Operand.Text.Trim, operand) Then
            Select Case CChar(Me.Tag)
                Case "+"c : Result += operand
                Case "-"c : Result -= operand
                Case "*"c : Result *= operand
                Case "/"c : If operand <> 0 Then Result /= operand
            End Select
        End If
        Me.Close()
    End Sub
End Class
