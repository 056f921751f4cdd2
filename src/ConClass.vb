Imports System.Data.OleDb
Imports System.Collections.Hashtable

''' <summary>
''' Wraps one OleDbConnection and an optional transaction per instance, and finds its connection
''' string by database name in a registry shared by all instances. Calls go in this order: register
''' the name with a Create function, construct with the same name, Open, optionally
''' BeginTransaction, run commands, Commit or RollBack, then Close. Exceptions are caught inside
''' each method, so callers learn of failures only from False, 0 or empty results.
''' </summary>
Public Class ConClass
    Private CurrentCon As OleDbConnection
    Private TR As OleDbTransaction
    ''' <summary>
    ''' Shared registry whose keys are upper-cased database names and whose values are full
    ''' connection strings. Lookups upper-case both sides, so "Ledger" and "LEDGER" name the same
    ''' entry.
    ''' </summary>
    Private Shared HS_glbCon As New Hashtable
    Private localcon As String = ""
    ''' <summary>
    ''' Seconds applied by ExecuteNonQuery and ExecuteScalar. GetDataSet sets its own value.
    ''' </summary>
    Private TimeOut As Integer = 120
    ''' <summary>
    ''' Tracks whether TR is live. BeginTransaction sets it, and a successful Commit or RollBack
    ''' clears it.
    ''' </summary>
    Private Transaction As Boolean = False
    Private ConnectionExist As Boolean = False
    Private IsOpen As Boolean = False

    Public ReadOnly Property IsConnectionExist() As Boolean
        Get
            Return ConnectionExist
        End Get
    End Property
    Public ReadOnly Property TransactionStarted() As Boolean
        Get
            Return Transaction
        End Get
    End Property
    Public ReadOnly Property ConOpened() As Boolean
        Get
            Return IsOpen
        End Get
    End Property
    Public WriteOnly Property CommandTimeOut() As Integer
        Set(ByVal value As Integer)
            TimeOut = value
        End Set
    End Property
    ''' <summary>
    ''' Only looks up the string and opens nothing. An unregistered name gets "" from getConnection,
    ''' so ConnectionExist is False. Any string shorter than 10 characters is also treated as
    ''' missing.
    ''' </summary>
    Public Sub New(ByVal DatabaseName As String)
        Try
            localcon = getConnection(DatabaseName)
            If localcon Is Nothing Or localcon.Length < 10 Then
                ConnectionExist = False
            Else
                ConnectionExist = True
            End If
        Catch ex As Exception
            ConnectionExist = False
            setDataBaseErrorMessage(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new OleDbConnection from the looked-up string on each call. With an empty string
    ''' nothing is attempted and IsOpen becomes False.
    ''' </summary>
    Public Function Open() As Boolean
        Dim Suc As Boolean = False
        If localcon.Length > 0 Then
            Try
                CurrentCon = New OleDbConnection(localcon)
                CurrentCon.Open()
                Suc = True
            Catch ex As Exception
                setDataBaseErrorMessage(ex.Message)
            End Try
        End If
        IsOpen = Suc
        Return Suc
    End Function
    ''' <summary>
    ''' Requires a successful Open, otherwise returns False. The transaction is kept in TR and
    ''' attached to every later command until Commit or RollBack.
    ''' </summary>
    Public Function BeginTransaction() As Boolean
        Dim Suc As Boolean = False
        Try
            If ConOpened Then
                TR = CurrentCon.BeginTransaction
                Suc = True
            Else
                Suc = False
            End If
        Catch ex As Exception
            setDataBaseErrorMessage(ex.Message)
        End Try
        Transaction = Suc
        Return Suc
    End Function
    Public Function Commit() As Boolean
        Dim Suc As Boolean = False
        Try
            ' Returns False without an error when no transaction was started. If TR.Commit throws,
            ' the Transaction flag stays True, so later commands still get TR attached.
            If ConOpened Then
                If TransactionStarted Then
                    Try
                        TR.Commit()
                        Transaction = False
                        Suc = True
                    Catch ex As Exception
                        setDataBaseErrorMessage(ex.Message)
                    End Try
                End If
            Else
                Suc = False
            End If
        Catch ex As Exception
            setDataBaseErrorMessage(ex.Message)
        End Try
        Return Suc
    End Function
    Public Function RollBack() As Boolean
        Dim Suc As Boolean = False
        Try
            ' Works the same way as Commit: False with no transaction, and the flag is cleared
            ' only when Rollback succeeds.
            If ConOpened Then
                If TransactionStarted Then
                    Try
                        TR.Rollback()
                        Transaction = False
                        Suc = True
                    Catch ex As Exception
                        setDataBaseErrorMessage(ex.Message)
                    End Try
                End If
            Else
                Suc = False
            End If
        Catch ex As Exception
            setDataBaseErrorMessage(ex.Message)
        End Try
        Return Suc
    End Function
    Public Function Close() As Boolean
        Dim Suc As Boolean = False
        ' Does nothing and returns False if the connection was never opened.
        If ConOpened Then
            Try
                CurrentCon.Close()
                CurrentCon.Dispose()
                Suc = True
                IsOpen = False
            Catch ex As Exception
                setDataBaseErrorMessage(ex.Message)
            End Try
        End If
        Return Suc
    End Function
    ''' <summary>
    ''' Builds a server/database/user/password string, registers it under the DataSource name, and
    ''' returns whether registration succeeded.
    ''' </summary>
    Public Shared Function CreateSQLConnection(ByVal DataSource As String, ByVal UserName As String, ByVal Password As String, ByVal ServerName As String) As Boolean
        Dim c As String = ""
        c = "Provider=SQLOLEDB;Server=" & ServerName & _
            ";Database=" & DataSource & _
            ";User ID=" & UserName & _
            ";Password=" & Password & _
            "; Max Pool Size = 20 "
        Return SetGlobalConnection(c, DataSource)
    End Function
    Public Shared Function CreateAccessConnection(ByVal Path As String, ByVal UserName As String, ByVal Password As String, ByVal DatabaseName As String) As Boolean
        Dim c As String = ""
        ' For example, Path "Reports" and DatabaseName "Ledger.mdb" give the data source
        ' "Reports\Ledger.mdb", registered under the key "LEDGER.MDB".
        c = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "user id=" & UserName & ";" & _
            "Jet OLEDB:Database Password=" & Password & ";" & _
            "Data Source=" & Path & "\" & DatabaseName
        Return SetGlobalConnection(c, DatabaseName)
    End Function
    ''' <summary>
    ''' Same as CreateAccessConnection but with no user id or database password in the string.
    ''' </summary>
    Public Shared Function CreateAccessConnectionNew(ByVal Path As String, ByVal DatabaseName As String) As Boolean
        Dim c As String = ""
        c = "Provider = Microsoft.Jet.OLEDB.4.0;" & _
            " Data Source =" & Path & "\" & DatabaseName & ";"
        Return SetGlobalConnection(c, DatabaseName)
    End Function
    ''' <summary>
    ''' Opens and closes the connection once to prove the string works before storing it, so a
    ''' string that cannot connect is never registered. If the name is already registered, the new
    ''' string is neither tested nor stored and True is still returned, so the first registration
    ''' wins.
    ''' </summary>
    Private Shared Function SetGlobalConnection(ByVal conString As String, ByVal DatabaseName As String) As Boolean
        Dim Suc As Boolean = False
        Dim cc As OleDbConnection = Nothing
        Try
            If Not IFConnectionExist(DatabaseName) Then
                cc = New OleDbConnection(conString)
                cc.Open()
                cc.Close()
                HS_glbCon.Add(DatabaseName.ToUpper, conString)
            End If
            Suc = True
        Catch ex As Exception
            Suc = False
        End Try
        Return Suc
    End Function
    ''' <summary>
    ''' Scans every entry and compares upper-cased keys. It returns "" rather than Nothing when the
    ''' name is absent, and the constructor's length check relies on that.
    ''' </summary>
    Private Function getConnection(ByVal DatabaseName As String) As String
        Dim en As IDictionaryEnumerator = HS_glbCon.GetEnumerator
        Do While en.MoveNext
            If CStr(en.Key.ToString.ToUpper) = DatabaseName.ToUpper Then
                Return CStr(en.Value)
            End If
        Loop
        Return ""
    End Function
    Private Shared Function IFConnectionExist(ByVal DatabaseName As String) As Boolean
        Dim en As IDictionaryEnumerator = HS_glbCon.GetEnumerator
        Do While en.MoveNext
            If CStr(en.Key.ToString.ToUpper) = DatabaseName.ToUpper Then
                Return True
            End If
        Loop
        Return False
    End Function
    ''' <summary>
    ''' Returns an empty DataSet, not Nothing, when the connection is not open or the fill fails, so
    ''' the result alone does not distinguish no rows from an error. The timeout is fixed at 102
    ''' seconds instead of TimeOut.
    ''' </summary>
    Public Function GetDataSet(ByVal Command As OleDbCommand) As DataSet
        Dim Ds As New DataSet
        If ConOpened Then
            Try
                Dim adp As OleDbDataAdapter = Nothing
                Command.CommandTimeout = 102
                Command.Connection = CurrentCon
                If TransactionStarted Then
                    Command.Transaction = TR
                End If
                adp = New OleDbDataAdapter(Command)
                adp.Fill(Ds)
            Catch ex As Exception
                setDataBaseErrorMessage(ex.Message)
            End Try
        End If
        Return Ds
    End Function
    ''' <summary>
    ''' Returns the number of rows affected, or 0 on failure. It does not check ConOpened: called
    ''' before Open, the command fails inside the Try and 0 is returned.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal Command As OleDbCommand) As Integer
        Dim ra As Integer = 0
        Try
            Command.CommandTimeout = TimeOut
            Command.Connection = CurrentCon
            If TransactionStarted Then Command.Transaction = TR
            ra = Command.ExecuteNonQuery
        Catch ex As Exception
            setDataBaseErrorMessage(ex.Message)
        End Try
        Return ra
    End Function
    ''' <summary>
    ''' On failure this returns the placeholder Object, which differs from the Nothing that
    ''' ExecuteScalar gives for an empty result. Converting that placeholder to a number throws.
    ''' </summary>
    Public Function ExecuteScalar(ByVal Command As OleDbCommand) As Object
        Dim ra As Object = New Object
        Try
            Command.CommandTimeout = TimeOut
            Command.Connection = CurrentCon
            If TransactionStarted Then Command.Transaction = TR
            ra = Command.ExecuteScalar
        Catch ex As Exception
            setDataBaseErrorMessage(ex.Message)
        End Try
        Return ra
    End Function
    Private Sub setDataBaseErrorMessage(ByVal errMsg As String)
    End Sub
    ''' <summary>
    ''' Public version of the parameter helper for callers building commands. The name passed is
    ''' only a label, because OLE DB binds by position.
    ''' </summary>
    Public Sub AddParameter(ByRef cmd As OleDbCommand, ByVal PName As String, _
                            ByVal PValue As Object, ByVal PType As OleDbType, _
                            Optional ByVal PDirecttion As ParameterDirection = ParameterDirection.Input)
        Try
            If Not cmd Is Nothing Then
                Dim PM As New OleDbParameter(PName, PValue)
                PM.OleDbType = PType
                PM.Direction = PDirecttion
                cmd.Parameters.Add(PM)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
