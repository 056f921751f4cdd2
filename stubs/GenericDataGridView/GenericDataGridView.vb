' Stand-in for the GenericDataGridView library: a DataGridView with the designer-set data properties.
Imports System.ComponentModel

Namespace Global.GenericDataGridView

    Public Class GenericDataGridView
        Inherits DataGridView

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ChangeEscape As Boolean
        Public Property DataColumns As Object
        Public Property DataColumnsTable As Object
        Public Property DataConnection As Object
    End Class

End Namespace
