' Stands in for System.Data.OleDb.OleDbCommand with the Jet 4.0 provider: runs the command on the
' connection's SQLite file, after turning the Jet SQL the program sends into SQLite's.
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public NotInheritable Class OleDbCommand
        Inherits DbCommand
        Private text As String = ""
        Private conn As OleDbConnection
        Private tran As OleDbTransaction
        Private ReadOnly params As New OleDbParameterCollection
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            conn = connection
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            tran = transaction
        End Sub

        Public Overrides Property CommandText() As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = If(value, "")
            End Set
        End Property
        Public Shadows Property Connection() As OleDbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As OleDbConnection)
                conn = value
            End Set
        End Property
        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As DbConnection)
                conn = CType(value, OleDbConnection)
            End Set
        End Property
        Public Shadows Property Transaction() As OleDbTransaction
            Get
                Return tran
            End Get
            Set(ByVal value As OleDbTransaction)
                tran = value
            End Set
        End Property
        Protected Overrides Property DbTransaction() As DbTransaction
            Get
                Return tran
            End Get
            Set(ByVal value As DbTransaction)
                tran = CType(value, OleDbTransaction)
            End Set
        End Property
        Public Shadows ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return params
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return params
            End Get
        End Property
        ''' <summary>
        ''' Does nothing here, while OleDbCommand's Cancel tries to stop a command that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        ''' <summary>
        ''' Does nothing here, while OleDbCommand's Prepare builds a prepared form of the command on
        ''' the data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            ' Jet changes column types with ALTER COLUMN; SQLite keeps any value in any column.
            If Regex.IsMatch(text, "^\s*alter\s+table\s+\S+\s+alter\s+column\b", RegexOptions.IgnoreCase) Then Return 0
            Using c As SqliteCommand = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Using c As SqliteCommand = ToSqlite()
                Return OleDbDataReader.JetValue(c.ExecuteScalar())
            End Using
        End Function
        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function
        ''' <summary>
        ''' The behavior argument is ignored, so flags such as CloseConnection or SingleRow have no
        ''' effect here, unlike OleDbCommand.
        ''' </summary>
        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = ToSqlite()
            Return New OleDbDataReader(c.ExecuteReader(), c, text)
        End Function
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        ''' <summary>
        ''' The SQLite command for this Jet text: "delete * from" loses its "*", IsNull(x) becomes
        ''' ((x) IS NULL), each @name outside quotes becomes "?", and the parameters are bound to the
        ''' "?"s in order, as OLE DB does.
        ''' </summary>
        Private Function ToSqlite() As SqliteCommand
            If conn Is Nothing Then Throw New InvalidOperationException("Connection property has not been initialized.")
            If conn.State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection's current state is closed.")
            Dim text As String = Me.text
            Dim m As Match = Regex.Match(text, "\bisnull\s*\(", RegexOptions.IgnoreCase)
            While m.Success
                Dim depth As Integer = 1, e As Integer = m.Index + m.Length
                While depth > 0
                    If text(e) = "("c Then depth += 1 Else If text(e) = ")"c Then depth -= 1
                    e += 1
                End While
                text = text.Substring(0, m.Index) & "((" & text.Substring(m.Index + m.Length, e - 1 - m.Index - m.Length) & ") IS NULL)" & text.Substring(e)
                m = Regex.Match(text, "\bisnull\s*\(", RegexOptions.IgnoreCase)
            End While
            Dim sb As New StringBuilder
            Dim quote As Char = ChrW(0)
            Dim marks As Integer = 0
            Dim i As Integer = 0
            While i < text.Length
                Dim ch As Char = text(i)
                If quote <> ChrW(0) Then
                    If ch = quote Then quote = ChrW(0)
                ElseIf ch = "'"c OrElse ch = """"c Then
                    quote = ch
                ElseIf ch = "?"c Then
                    marks += 1
                ElseIf ch = "@"c AndAlso i + 1 < text.Length AndAlso (Char.IsLetter(text(i + 1)) OrElse text(i + 1) = "_"c) Then
                    marks += 1
                    sb.Append("?"c)
                    i += 1
                    While i < text.Length AndAlso (Char.IsLetterOrDigit(text(i)) OrElse text(i) = "_"c)
                        i += 1
                    End While
                    Continue While
                End If
                sb.Append(ch)
                i += 1
            End While
            ' The command's own Transaction is never checked: the connection's pending transaction
            ' is used whether or not it was set. OleDbCommand instead throws
            ' InvalidOperationException when its connection has a pending local transaction and
            ' the command's Transaction is not set.
            If conn.Pending IsNot Nothing AndAlso Not Regex.IsMatch(text, "^\s*select\b", RegexOptions.IgnoreCase) Then conn.Pending.Begin()
            Dim c As SqliteCommand = conn.Sqlite.CreateCommand()
            c.CommandText = Regex.Replace(sb.ToString, "^(\s*delete)\s+\*(\s+from\b)", "$1$2", RegexOptions.IgnoreCase)
            ' A file locked by another connection is waited for a few seconds, then reported.
            c.CommandTimeout = Math.Min(CommandTimeout, 5)
            For p As Integer = 0 To Math.Min(marks, params.Count) - 1
                Dim sp As New SqliteParameter()
                sp.Value = params(p).BoundValue
                c.Parameters.Add(sp)
            Next
            Return c
        End Function
    End Class
End Namespace
