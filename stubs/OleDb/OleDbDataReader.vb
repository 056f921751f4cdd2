' Stands in for System.Data.OleDb.OleDbDataReader (Jet 4.0 provider): reads a SQLite result the way
' Jet hands it over: whole numbers as Integer (Jet's Long), and a column name that a join returns
' twice as alias.column (for "Select A.*, B.* from CompanyMas A, Users B": A.Flag_C1, B.Flag_C1).
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly r As SqliteDataReader
        Private ReadOnly cmd As SqliteCommand
        Private ReadOnly names() As String

        Friend Sub New(ByVal reader As SqliteDataReader, ByVal command As SqliteCommand, ByVal sql As String)
            r = reader
            cmd = command
            names = New String(r.FieldCount - 1) {}
            For i As Integer = 0 To names.Length - 1
                names(i) = r.GetName(i)
            Next
            Dim twice() As Boolean = names.Select(Function(n) names.Count(Function(m) String.Compare(m, n, True) = 0) > 1).ToArray
            If Not twice.Contains(True) Then Return
            ' The alias of each table after FROM / JOIN / "," (the table's own name where it has none).
            Dim aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim fromPart As Match = Regex.Match(sql, "\bfrom\b.*", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            For Each m As Match In Regex.Matches(fromPart.Value, "(?:\bfrom|\bjoin|,)\s*\[?(\w+)\]?(?:\s+(?:as\s+)?(?!(?:where|on|left|right|inner|outer|join|order|group|having)\b)(\w+))?", RegexOptions.IgnoreCase)
                If Not aliases.ContainsKey(m.Groups(1).Value) Then aliases.Add(m.Groups(1).Value, If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(1).Value))
            Next
            Try
                Dim schema As DataTable = r.GetSchemaTable()
                For i As Integer = 0 To names.Length - 1
                    Dim table As String = schema.Rows(i)("BaseTableName").ToString
                    If twice(i) AndAlso aliases.ContainsKey(table) Then names(i) = aliases(table) & "." & names(i)
                Next
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Jet's Long is 32 bits: SQLite's 64-bit whole numbers come back as Integer.</summary>
        Friend Shared Function JetValue(ByVal v As Object) As Object
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t As Type = r.GetFieldType(ordinal)
            If t Is GetType(Long) Then Return GetType(Integer)
            Return t
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Dim schema As DataTable = r.GetSchemaTable()
            For i As Integer = 0 To names.Length - 1
                schema.Rows(i)("ColumnName") = names(i)
                schema.Rows(i)("DataType") = GetFieldType(i)
            Next
            Return schema
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return JetValue(r.GetValue(ordinal))
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, names.Length)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return names(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Dim i As Integer = Array.FindIndex(names, Function(n) String.Compare(n, name, True) = 0)
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides Function Read() As Boolean
            Return r.Read()
        End Function
        Public Overrides Sub Close()
            r.Close()
            cmd.Dispose()
        End Sub
        Public Overrides Function NextResult() As Boolean
            Return r.NextResult()
        End Function
        Public Overrides ReadOnly Property FieldCount() As Integer
            Get
                Return names.Length
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows() As Boolean
            Get
                Return r.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed() As Boolean
            Get
                Return r.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property Depth() As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected() As Integer
            Get
                Return r.RecordsAffected
            End Get
        End Property
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return r.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            ' Gives the .NET type's name, such as Int32 or String, while OleDbDataReader gives OLE
            ' DB type names such as DBTYPE_I4.
            Return GetFieldType(ordinal).Name
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        ''' <summary>
        ''' This getter and the typed getters below that go through GetValue convert with CBool,
        ''' CInt, CDate and the like. So a stored 1 or "True" reads as True here, while
        ''' OleDbDataReader's typed getters do no conversion and throw InvalidCastException unless
        ''' the column already holds that type.
        ''' </summary>
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return r.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class
End Namespace
