' Stand-in for System.Data.OleDb with the Jet 4.0 provider, which Mono does not have. It keeps the
' names and the members that EmailLib calls and hands the work to SQLite through Mono.Data.Sqlite:
' the Data Source file is an SQLite database, and Provider and the database password are not used.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection

        Public Property ConnectionString As String

        Public Sub Open()
            Dim jet As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' Like Jet, a missing database file is an error, not a new empty database.
            Sqlite = New SqliteConnection("Data Source=" & CStr(jet("Data Source")) & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        ''' <summary>Closing with a transaction that was not committed rolls it back, as OleDb does.</summary>
        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction With {.Sqlite = Sqlite.BeginTransaction()}
        End Function

        Public Sub Dispose()
            Close()
        End Sub
    End Class

    Public Class OleDbTransaction
        Friend Sqlite As SqliteTransaction

        Public Sub Commit()
            Sqlite.Commit()
        End Sub
    End Class

    ''' <summary>Values of the ? markers, bound by position; their names are ignored.</summary>
    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    ''' <summary>Parameters stay on the command when CommandText changes, until Parameters.Clear.</summary>
    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function ToSqlite() As SqliteCommand
            ' Access's "DELETE * FROM T" is "DELETE FROM T" in SQLite.
            Dim sql As String = Regex.Replace(CommandText, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim command As New SqliteCommand(sql, Connection.Sqlite)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite())
        End Function

        Public Sub Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly command As SqliteCommand
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
            reader = command.ExecuteReader()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Sub Close()
            reader.Close()
            command.Dispose()
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class

    ''' <summary>Fill adds missing columns and appends rows, as DbDataAdapter.Fill does.</summary>
    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using command As SqliteCommand = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(command)
                Return adapter.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
