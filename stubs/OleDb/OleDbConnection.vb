' Stands in for System.Data.OleDb.OleDbConnection with the Jet 4.0 provider: opens the SQLite file that
' the Jet connection string names under "Data Source", through Mono.Data.Sqlite.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public NotInheritable Class OleDbConnection
        Inherits DbConnection
        Private conStr As String = ""
        Friend Sqlite As SqliteConnection
        ''' <summary>The transaction begun on this connection and not yet committed or rolled back.</summary>
        Friend Pending As OleDbTransaction

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            conStr = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return conStr
            End Get
            Set(ByVal value As String)
                ' A new string is accepted even while the connection is open, and the open SQLite
                ' connection keeps its file. OleDbConnection refuses to change ConnectionString
                ' while open.
                conStr = value
            End Set
        End Property
        ''' <summary>The file of "Data Source" (any spacing or case of the key), with \ read as /.</summary>
        Public Overrides ReadOnly Property DataSource() As String
            Get
                For Each part As String In conStr.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim.ToLower = "data source" Then
                        Dim p As String = Path.GetFullPath(kv(1).Trim.Replace("\", "/"))
                        If Not File.Exists(p) AndAlso Directory.Exists(Path.GetDirectoryName(p)) Then
                            For Each f As String In Directory.GetFiles(Path.GetDirectoryName(p))
                                If String.Compare(Path.GetFileName(f), Path.GetFileName(p), True) = 0 Then Return f
                            Next
                        End If
                        Return p
                    End If
                Next
                Return ""
            End Get
        End Property
        Public Overrides ReadOnly Property Database() As String
            Get
                Return DataSource
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                ' A fixed value, given even while the connection is closed. OleDbConnection
                ' reports the data source's version and throws InvalidOperationException while
                ' closed.
                Return "04.00.0000"
            End Get
        End Property
        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                If Sqlite IsNot Nothing AndAlso Sqlite.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        ''' <summary>Like Jet, a missing file is an error (SQLite would make a new empty one).</summary>
        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim p As String = DataSource
            If Not File.Exists(p) Then Throw New FileNotFoundException("Could not find file '" & p & "'.", p)
            Sqlite = New SqliteConnection("Data Source=" & p)
            Sqlite.Open()
        End Sub
        Public Overrides Sub Close()
            Pending = Nothing
            If Sqlite IsNot Nothing Then
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.Unspecified)
        End Function
        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Return New OleDbTransaction(Me, isolationLevel)
        End Function
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction(isolationLevel)
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class
End Namespace
