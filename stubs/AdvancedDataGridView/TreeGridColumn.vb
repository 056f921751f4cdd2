' Stand-in for the AdvancedDataGridView library: the tree column, whose cells draw each node's
' indent, +/- box and image (TreeGridView.ImageList by ImageIndex, else DefaultNodeImage) before its text.
Namespace Global.AdvancedDataGridView

    Public Class TreeGridColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New TreeGridCell()
        End Sub

        Public Property DefaultNodeImage As Image
    End Class

    Public Class TreeGridCell
        Inherits DataGridViewTextBoxCell

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            Dim node As TreeGridNode = TryCast(OwningRow, TreeGridNode)
            If node Is Nothing Then
                MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
                Return
            End If
            Dim grid As TreeGridView = TryCast(DataGridView, TreeGridView)
            Dim img As Image = Nothing
            If grid IsNot Nothing AndAlso grid.ImageList IsNot Nothing AndAlso node.ImageIndex >= 0 AndAlso node.ImageIndex < grid.ImageList.Images.Count Then
                img = grid.ImageList.Images(node.ImageIndex)
            ElseIf TypeOf OwningColumn Is TreeGridColumn Then
                img = CType(OwningColumn, TreeGridColumn).DefaultNodeImage
            End If
            Dim x As Integer = (node.Level - 1) * TreeGridView.Indent
            Dim style As DataGridViewCellStyle = cellStyle.Clone()
            style.Padding = New Padding(cellStyle.Padding.Left + x + TreeGridView.Indent + If(img Is Nothing, 0, img.Width + 2), cellStyle.Padding.Top, cellStyle.Padding.Right, cellStyle.Padding.Bottom)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, style, advancedBorderStyle, paintParts)

            Dim saved As Drawing2D.GraphicsState = graphics.Save()
            graphics.SetClip(cellBounds)
            If node.HasChildren Then
                Dim r As New Rectangle(cellBounds.X + x + 4, cellBounds.Y + (cellBounds.Height - 8) \ 2, 8, 8)
                graphics.FillRectangle(Brushes.White, r)
                graphics.DrawRectangle(Pens.Gray, r)
                graphics.DrawLine(Pens.Black, r.X + 2, r.Y + 4, r.Right - 2, r.Y + 4)
                If Not node.IsExpanded Then graphics.DrawLine(Pens.Black, r.X + 4, r.Y + 2, r.X + 4, r.Bottom - 2)
            End If
            If img IsNot Nothing Then
                graphics.DrawImage(img, cellBounds.X + x + TreeGridView.Indent, cellBounds.Y + (cellBounds.Height - img.Height) \ 2, img.Width, img.Height)
            End If
            graphics.Restore(saved)
        End Sub
    End Class

End Namespace
