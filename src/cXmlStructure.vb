Imports System.Data.OleDb

''' <summary>
''' Holds one MasterTree row's values in memory and writes them as a new row under the parent whose
''' name is in Extra1.
''' </summary>
Public Class cXmlStructure

    ''' <summary>
    ''' Id is not part of the insert in SaveData, so setting ID_N has no effect on the saved row.
    ''' </summary>
    Protected Id As Double = 0
    Protected Depth As Double
    ''' <summary>
    ''' SaveData never reads PatentID; the stored parent id always comes from the lookup on Extra1.
    ''' </summary>
    Protected PatentID As Double = 0

    Protected Name As String = ""
    Protected TagType As String = ""
    ''' <summary>
    ''' Order and weight are kept and saved as text, not numbers.
    ''' </summary>
    Protected TagOrder As String = ""
    Protected TagWeitht As String = ""
    ''' <summary>
    ''' Extra1 serves two roles: SaveData looks up the parent row by this name, and also stores it
    ''' in the Extra1 column of the new row.
    ''' </summary>
    Protected Extra1 As String = ""
    Protected Extra2 As String = ""
    Protected Extra3 As String = ""

    Public Property ID_N() As Double
        Set(ByVal value As Double)
            Id = value
        End Set
        Get
            Return Id
        End Get
    End Property
    Public Property PatentID_N() As Double
        Set(ByVal value As Double)
            PatentID = value
        End Set
        Get
            Return PatentID
        End Get
    End Property
    Public Property Depth_N() As Double
        Set(ByVal value As Double)
            Depth = value
        End Set
        Get
            Return Depth
        End Get
    End Property
    Public Property Name_C() As String
        Set(ByVal value As String)
            Name = value
        End Set
        Get
            Return Name
        End Get
    End Property
    Public Property TagType_C() As String
        Set(ByVal value As String)
            TagType = value
        End Set
        Get
            Return TagType
        End Get
    End Property
    Public Property TagOrder_C() As String
        Set(ByVal value As String)
            TagOrder = value
        End Set
        Get
            Return TagOrder
        End Get
    End Property
    Public Property TagWeitht_C() As String
        Set(ByVal value As String)
            TagWeitht = value
        End Set
        Get
            Return TagWeitht
        End Get
    End Property
    Public Property Extra1_C() As String
        Set(ByVal value As String)
            Extra1 = value
        End Set
        Get
            Return Extra1
        End Get
    End Property
    Public Property Extra2_C() As String
        Set(ByVal value As String)
            Extra2 = value
        End Set
        Get
            Return Extra2
        End Get
    End Property
    Public Property Extra3_C() As String
        Set(ByVal value As String)
            Extra3 = value
        End Set
        Get
            Return Extra3
        End Get
    End Property


    ''' <summary>
    ''' Works in two steps on the caller's connection: find the parent's ID by name, then insert
    ''' this row with that ID. Both commands go through con, so if con has a transaction started
    ''' they join it, and the caller decides whether to commit or roll back. Exceptions are shown in
    ''' a message box and not propagated; SaveData then returns 0.
    ''' </summary>
    Public Function SaveData(ByVal con As ConClass) As Integer
        Dim ParentID As Double = 0
        Try
            Dim Command As OleDbCommand = New OleDbCommand
            ' If several rows share the name, ExecuteScalar takes the first column of the first
            ' row returned, so the parent chosen depends on the row order the database returns.
            Command.CommandText = "Select ID From MasterTree where name = @ParentName"
            Command.CommandTimeout = 120
            Command.CommandType = CommandType.Text

            AddParameter(Command, "ParentName", Extra1_C, OleDbType.VarChar, ParameterDirection.Input)
            ParentID = Convert.ToDouble(con.ExecuteScalar(Command))

            ' A fresh command is needed because the first one still carries the ParentName
            ' parameter.
            Command = New OleDbCommand
            Command.CommandText = "insert into MasterTree(Depth,PatentID,Name,TagType,TagOrder,TagWeitht,Extra1,Extra2,Extra3) values(@Depth,@PatentID,@Name,@TagType,@TagOrder,@TagWeitht,@Extra1,@Extra2,@Extra3)"
            Command.CommandTimeout = 120
            Command.CommandType = CommandType.Text

            ' OLE DB binds parameters by position, not by name, so these calls must stay in the
            ' same order as the VALUES list. The @ names only label the parameters.
            AddParameter(Command, "Depth", Depth_N, OleDbType.Double, ParameterDirection.Input)
            ' Uses the looked-up ParentID, not the PatentID property.
            AddParameter(Command, "PatentID", ParentID, OleDbType.Double, ParameterDirection.Input)
            AddParameter(Command, "Name", Name_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "TagType", TagType_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "TagOrder", TagOrder_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "TagWeitht", TagWeitht_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "Extra1", Extra1_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "Extra2", Extra2_C, OleDbType.VarChar, ParameterDirection.Input)
            AddParameter(Command, "Extra3", Extra3_C, OleDbType.VarChar, ParameterDirection.Input)
            ' The affected-row count is returned to the caller. ConClass.ExecuteNonQuery returns 0
            ' instead of raising on failure, so a failed insert returns 0 here.
            Return CInt(con.ExecuteNonQuery(Command))

        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds one parameter, sets its type and direction, and appends it to cmd. A Nothing command
    ''' is skipped silently.
    ''' </summary>
    Private Sub AddParameter(ByRef cmd As OleDbCommand, ByVal PName As String, _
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
