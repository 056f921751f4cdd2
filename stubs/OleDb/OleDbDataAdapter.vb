' Stands in for System.Data.OleDb.OleDbDataAdapter (Jet 4.0 provider); Fill is DbDataAdapter's own,
' reading through OleDbCommand.ExecuteReader.
Imports System.Data.Common

Namespace Global.System.Data.OleDb
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter
        Public Sub New()
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
        ''' <summary>
        ''' Only SelectCommand is retyped here, while OleDbDataAdapter also types its insert, update
        ''' and delete commands.
        ''' </summary>
        Public Shadows Property SelectCommand() As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class
End Namespace
