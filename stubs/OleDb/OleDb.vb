' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which can't be had off Windows: Mono's
' System.Data.OleDb throws NotImplementedException. Only the members the installer calls, handed on to
' Mono.Data.Sqlite: the file named by Data Source is a SQLite database, and "?" binds by position as with Jet.
Namespace OleDb

    Public Class OleDbConnection
        Friend sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Data.Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            ' The native library sees no MONO_IOMAP, so the path takes slashes.
            sqlite = New SqliteConnection("Data Source=" & CStr(builder("Data Source")).Replace("\", "/"))
        End Sub

        Public Sub Open()
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private sqlite As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            sqlite = New SqliteCommand(sql, connection.sqlite)
        End Sub

        Public ReadOnly Property Parameters() As SqliteParameterCollection
            Get
                Return sqlite.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return sqlite.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As SqliteDataReader
            Return sqlite.ExecuteReader()
        End Function
    End Class

End Namespace
