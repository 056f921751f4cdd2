' Stands in for System.Data.OleDb.OleDbTransaction (Jet 4.0 provider): a SQLite transaction on the
' connection. Like Jet, which locks no file for reading, it begins in SQLite only at the first
' statement that writes, so reads inside it leave other connections free to write. SQLite takes
' only its own isolation, so the level asked for is just kept.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction
        Private ReadOnly conn As OleDbConnection
        Private ReadOnly level As IsolationLevel
        Private tran As SqliteTransaction
        Private done As Boolean

        Friend Sub New(ByVal connection As OleDbConnection, ByVal isolationLevel As IsolationLevel)
            If connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
            If connection.Pending IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            conn = connection
            level = isolationLevel
            conn.Pending = Me
        End Sub
        ''' <summary>Called before a statement that writes.</summary>
        Friend Sub Begin()
            If tran Is Nothing Then tran = conn.Sqlite.BeginTransaction()
        End Sub
        Public Shadows ReadOnly Property Connection() As OleDbConnection
            Get
                Return conn
            End Get
        End Property
        Protected Overrides ReadOnly Property DbConnection() As DbConnection
            Get
                Return conn
            End Get
        End Property
        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return level
            End Get
        End Property
        Public Overrides Sub Commit()
            Finish()
            If tran IsNot Nothing Then tran.Commit()
        End Sub
        Public Overrides Sub Rollback()
            Finish()
            If tran IsNot Nothing Then tran.Rollback()
        End Sub
        Private Sub Finish()
            If done OrElse conn.Pending IsNot Me Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            done = True
            conn.Pending = Nothing
        End Sub
    End Class
End Namespace
