' Stand-in for the OLE DB provider and its Jet 4.0 engine (System.Data.OleDb), which Mono does not
' have. Only the members that the program calls are here. The program's SQL is handed as written
' to SQLite through Mono's own provider, Mono.Data.Sqlite, on the file that the connection
' string's Data Source names.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly mconnection As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim msettings As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            ' The program writes the path with backslashes, which SQLite's native code does not map.
            mconnection = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Replace(msettings("Data Source"), "\", "/"))
        End Sub

        Public Sub Open()
            mconnection.Open()
        End Sub

        Public Sub Close()
            mconnection.Close()
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return mconnection.State
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Private ReadOnly mcommand As Mono.Data.Sqlite.SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            mcommand = New Mono.Data.Sqlite.SqliteCommand(cmdText, connection.mconnection)
        End Sub

        Public ReadOnly Property Parameters As Mono.Data.Sqlite.SqliteParameterCollection
            Get
                Return mcommand.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            PROC_bind_by_position()
            Return mcommand.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            PROC_bind_by_position()
            Return New OleDbDataReader(mcommand.ExecuteReader(behavior))
        End Function

        ' Jet binds parameters by their position, not by their names: the first parameter added
        ' fills the first @name in the SQL, the second the next one, and so on.
        Private Sub PROC_bind_by_position()
            Dim mnames As Text.RegularExpressions.MatchCollection = Text.RegularExpressions.Regex.Matches(mcommand.CommandText, "@\w+")
            For i As Integer = 0 To mcommand.Parameters.Count - 1
                mcommand.Parameters(i).ParameterName = mnames(i).Value
            Next
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly mreader As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal reader As Mono.Data.Sqlite.SqliteDataReader)
            mreader = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mreader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return mreader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mreader(name)
            End Get
        End Property

        ' With CommandBehavior.CloseConnection this also closes the connection.
        Public Sub Close()
            mreader.Close()
        End Sub
    End Class
End Namespace
