' Stand-in for the AdvancedDataGridView library (TreeGridView): a tree shown in a DataGridView.
' Every node is a grid row while all its ancestors are expanded; Expand inserts the child rows,
' Collapse removes them. Nodes keep their cells, values, styles and Tag while they are not shown.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.AdvancedDataGridView

    Public Class TreeGridView
        Inherits DataGridView

        Friend Const Indent As Integer = 16
        Private ReadOnly _root As New TreeGridNode(Me)

        Public Event NodeExpanding(ByVal sender As Object, ByVal e As ExpandingEventArgs)
        Public Event NodeExpanded(ByVal sender As Object, ByVal e As ExpandedEventArgs)
        Public Event NodeCollapsed(ByVal sender As Object, ByVal e As CollapsedEventArgs)

        Public Sub New()
            AllowUserToAddRows = False
        End Sub

        Public Property ImageList As ImageList
        Public Property ChangeEscape As Boolean
        Public Property DataColumns As Object
        Public Property DataColumnsTable As Object
        Public Property DataConnection As Object

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Nodes As TreeGridNodeCollection
            Get
                Return _root.Nodes
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property CurrentNode As TreeGridNode
            Get
                Return TryCast(CurrentRow, TreeGridNode)
            End Get
        End Property

        Public Function GetNodeForRow(ByVal row As DataGridViewRow) As TreeGridNode
            Return TryCast(row, TreeGridNode)
        End Function

        Public Function GetNodeForRow(ByVal index As Integer) As TreeGridNode
            Return TryCast(Rows(index), TreeGridNode)
        End Function

        Friend Function RaiseExpanding(ByVal node As TreeGridNode) As Boolean
            Dim e As New ExpandingEventArgs(node)
            RaiseEvent NodeExpanding(Me, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseExpanded(ByVal node As TreeGridNode)
            RaiseEvent NodeExpanded(Me, New ExpandedEventArgs(node))
        End Sub

        Friend Sub RaiseCollapsed(ByVal node As TreeGridNode)
            RaiseEvent NodeCollapsed(Me, New CollapsedEventArgs(node))
        End Sub

        ' Inserts the rows of the given nodes and of their shown descendants at a row index.
        Friend Sub ShowRows(ByVal index As Integer, ByVal nodes As IEnumerable(Of TreeGridNode))
            Dim list As New List(Of DataGridViewRow)
            For Each n As TreeGridNode In nodes
                n.CollectShown(list)
            Next
            If list.Count > 0 Then Rows.InsertRange(index, list.ToArray())
        End Sub

        ' Removes the rows of the given nodes and of their shown descendants.
        Friend Sub HideRows(ByVal nodes As IEnumerable(Of TreeGridNode))
            Dim list As New List(Of DataGridViewRow)
            For Each n As TreeGridNode In nodes
                n.CollectShown(list)
            Next
            For Each r As DataGridViewRow In list
                If r.DataGridView Is Me Then Rows.Remove(r)
            Next
        End Sub

        Friend ReadOnly Property TreeColumnIndex As Integer
            Get
                For Each c As DataGridViewColumn In Columns
                    If TypeOf c Is TreeGridColumn Then Return c.Index
                Next
                Return 0
            End Get
        End Property

        ' A tree keeps its order: no column sorts.
        Protected Overrides Sub OnColumnAdded(ByVal e As DataGridViewColumnEventArgs)
            e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
            MyBase.OnColumnAdded(e)
        End Sub

        ' As in .NET, moving to another cell of the current row neither leaves nor enters the row
        ' (Mono raises RowLeave and RowEnter for it).
        Private _sameRow As Boolean

        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            _sameRow = rowIndex = CurrentCellAddress.Y
            Try
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            Finally
                _sameRow = False
            End Try
        End Function

        Protected Overrides Sub OnRowEnter(ByVal e As DataGridViewCellEventArgs)
            If Not _sameRow Then MyBase.OnRowEnter(e)
        End Sub

        Protected Overrides Sub OnRowLeave(ByVal e As DataGridViewCellEventArgs)
            If Not _sameRow Then MyBase.OnRowLeave(e)
        End Sub

        ' As in .NET, a cell made editable in a read-only row or column leaves that row or column
        ' editable and its other cells read-only one by one (Mono keeps them read-only as a whole).
        Protected Overrides Sub OnCellStateChanged(ByVal e As DataGridViewCellStateChangedEventArgs)
            MyBase.OnCellStateChanged(e)
            If e.Cell.ReadOnly Then Return
            Dim row As DataGridViewRow = e.Cell.OwningRow, column As DataGridViewColumn = e.Cell.OwningColumn
            If row.ReadOnly Then
                For Each c As DataGridViewCell In row.Cells
                    If c IsNot e.Cell Then c.ReadOnly = True
                Next
                row.ReadOnly = False
            End If
            If column.ReadOnly Then
                For Each r As DataGridViewRow In Rows
                    If r IsNot row Then r.Cells(column.Index).ReadOnly = True
                Next
                column.ReadOnly = False
            End If
        End Sub

        ' A click on the +/- box left of a node's text expands or collapses it.
        Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex = TreeColumnIndex AndAlso e.Button = MouseButtons.Left Then
                Dim node As TreeGridNode = GetNodeForRow(e.RowIndex)
                If node IsNot Nothing AndAlso node.HasChildren Then
                    Dim x As Integer = (node.Level - 1) * Indent
                    If e.X >= x AndAlso e.X < x + Indent Then
                        If node.IsExpanded Then node.Collapse() Else node.Expand()
                        Return
                    End If
                End If
            End If
            MyBase.OnCellMouseDown(e)
        End Sub
    End Class

    Public Class TreeGridNode
        Inherits DataGridViewRow

        Friend _grid As TreeGridView
        Friend _parent As TreeGridNode
        Private ReadOnly _isRoot As Boolean
        Private _expanded As Boolean
        Private _values As Object()
        Private _nodes As TreeGridNodeCollection

        Public Sub New()
            _nodes = New TreeGridNodeCollection(Me)
        End Sub

        Friend Sub New(ByVal grid As TreeGridView)
            Me.New()
            _grid = grid
            _isRoot = True
            _expanded = True
        End Sub

        Friend Sub New(ByVal values As Object())
            Me.New()
            _values = values
        End Sub

        Public Property ImageIndex As Integer = -1

        Public ReadOnly Property Nodes As TreeGridNodeCollection
            Get
                Return _nodes
            End Get
        End Property

        ' The parent node; Nothing for a top-level node.
        Public ReadOnly Property Parent As TreeGridNode
            Get
                If _parent Is Nothing OrElse _parent._isRoot Then Return Nothing
                Return _parent
            End Get
        End Property

        ' 1 for a top-level node, 2 for its children, and so on.
        Public ReadOnly Property Level As Integer
            Get
                Dim n As Integer = 0
                Dim p As TreeGridNode = Me
                While p._parent IsNot Nothing
                    n += 1
                    p = p._parent
                End While
                Return n
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return _nodes.Count > 0
            End Get
        End Property

        Public ReadOnly Property IsExpanded As Boolean
            Get
                Return _expanded
            End Get
        End Property

        Friend ReadOnly Property IsRoot As Boolean
            Get
                Return _isRoot
            End Get
        End Property

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _isRoot OrElse (_grid IsNot Nothing AndAlso DataGridView Is _grid AndAlso Index >= 0)
            End Get
        End Property

        Friend ReadOnly Property ChildrenShown As Boolean
            Get
                Return _expanded AndAlso IsShown
            End Get
        End Property

        Public Sub Expand()
            If _expanded Then Return
            If _grid IsNot Nothing AndAlso Not _grid.RaiseExpanding(Me) Then Return
            _expanded = True
            If IsShown AndAlso Not _isRoot Then _grid.ShowRows(Index + 1, _nodes)
            If _grid IsNot Nothing Then _grid.RaiseExpanded(Me)
        End Sub

        ''' <summary>
        ''' Collapse hides the child rows with no cancelable event first in this stub, whereas the
        ''' library raises NodeCollapsing beforehand and lets a handler cancel it.
        ''' </summary>
        Public Sub Collapse()
            If Not _expanded OrElse _isRoot Then Return
            If IsShown Then _grid.HideRows(_nodes)
            _expanded = False
            If _grid IsNot Nothing Then _grid.RaiseCollapsed(Me)
        End Sub

        ' Adds this row and, where expanded, its descendants' rows in display order.
        Friend Sub CollectShown(ByVal list As List(Of DataGridViewRow))
            list.Add(Me)
            If _expanded Then
                For Each n As TreeGridNode In _nodes
                    n.CollectShown(list)
                Next
            End If
        End Sub

        ' The last row shown for this node: itself or its last shown descendant.
        Friend Function LastShown() As TreeGridNode
            If _expanded AndAlso _nodes.Count > 0 Then Return _nodes(_nodes.Count - 1).LastShown()
            Return Me
        End Function

        ' Ties the node and its descendants to a grid; the cells are made from its columns once.
        Friend Sub SetGrid(ByVal grid As TreeGridView)
            _grid = grid
            If grid IsNot Nothing AndAlso Cells.Count = 0 AndAlso DataGridView Is Nothing AndAlso grid.Columns.Count > 0 Then
                If _values Is Nothing Then CreateCells(grid) Else CreateCells(grid, _values)
                _values = Nothing
            End If
            For Each n As TreeGridNode In _nodes
                n.SetGrid(grid)
            Next
        End Sub
    End Class

    Public Class TreeGridNodeCollection
        Inherits Collection(Of TreeGridNode)

        Private ReadOnly _owner As TreeGridNode

        Friend Sub New(ByVal owner As TreeGridNode)
            _owner = owner
        End Sub

        ' Adds a node whose cells take the given values (e.g. Add("")).
        Public Overloads Function Add(ByVal ParamArray values() As Object) As TreeGridNode
            Dim node As New TreeGridNode(values)
            MyBase.Add(node)
            Return node
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TreeGridNode)
            MyBase.InsertItem(index, item)
            item._parent = _owner
            item.SetGrid(_owner._grid)
            If _owner.ChildrenShown Then
                Dim row As Integer
                If index > 0 Then
                    row = Me(index - 1).LastShown().Index + 1
                ElseIf _owner.IsRoot Then
                    row = 0
                Else
                    row = _owner.Index + 1
                End If
                _owner._grid.ShowRows(row, {item})
            End If
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As TreeGridNode = Me(index)
            If _owner.ChildrenShown Then _owner._grid.HideRows({item})
            MyBase.RemoveItem(index)
            item._parent = Nothing
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As TreeGridNode)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub ClearItems()
            If _owner.IsRoot Then
                _owner._grid.Rows.Clear()
            ElseIf _owner.ChildrenShown Then
                _owner._grid.HideRows(Me)
            End If
            For Each n As TreeGridNode In Me
                n._parent = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class ExpandingEventArgs
        Inherits CancelEventArgs

        Public Sub New(ByVal node As TreeGridNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeGridNode
    End Class

    Public Class ExpandedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal node As TreeGridNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeGridNode
    End Class

    Public Class CollapsedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal node As TreeGridNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeGridNode
    End Class

End Namespace
