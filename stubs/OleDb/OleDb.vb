' Stand-in for the Jet OLE DB provider behind System.Data.OleDb, which Mono does not implement,
' with only the members the forms call. It opens the connection string's Data Source as an SQLite
' file through Mono.Data.Sqlite and runs the forms' SQL as given.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Public Property ConnectionString As String
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub Open()
            Dim builder As New Common.DbConnectionStringBuilder
            builder.ConnectionString = ConnectionString
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & builder("Data Source").ToString)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

    End Class

    Public Class OleDbParameter

        Public Property ParameterName As String
        Public Property Value As Object

    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        ' OleDbType is System.Data's own enumeration, which Mono has.
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Return AddWithValue(name, Nothing)
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter
            parameter.ParameterName = name
            parameter.Value = value
            Add(parameter)
            Return parameter
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As OleDbParameter
            Get
                Return Find(Function(parameter) parameter.ParameterName = name)
            End Get
        End Property

    End Class

    Public Class OleDbCommand

        Public Property Connection As OleDbConnection
        Public Property CommandType As CommandType
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' The SQLite command is disposed at once, so that it goes when its reader closes and the
        ' connection can then close the file.
        Public Function ExecuteReader() As OleDbDataReader
            Using command As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return New OleDbDataReader(command.ExecuteReader)
            End Using
        End Function

        ' OLE DB binds the parameters to the ? placeholders in order, whatever their names, as
        ' SQLite binds unnamed parameters.
        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim command As New Mono.Data.Sqlite.SqliteCommand(CommandText, Connection.Sqlite)
            For Each parameter As OleDbParameter In Parameters
                command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = parameter.Value})
            Next
            Return command
        End Function

    End Class

    Public Class OleDbDataReader

        Private ReadOnly Reader As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal reader As Mono.Data.Sqlite.SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Reader.IsClosed
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Reader(name)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using command As Mono.Data.Sqlite.SqliteCommand = SelectCommand.ToSqlite
                Return New Mono.Data.Sqlite.SqliteDataAdapter(command).Fill(dataSet, srcTable)
            End Using
        End Function

    End Class

End Namespace
