' Stand-in for System.Data.OleDb with the Jet 4.0 provider, which Mono does not implement: only the
' members that WindowsApp calls, handing the SQL on to SQLite through Mono.Data.Sqlite.
Namespace System.Data.OleDb

    Public Enum OleDbType
        [Double]
        VarWChar
        [Date]
    End Enum

    Public Class OleDbConnection

        Private m_connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            ' Data Source is the database file; as with Jet, a missing file is not made on Open.
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            m_connection = New SqliteConnection("Data Source=" & CStr(builder("Data Source")) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            m_connection.Open()
        End Sub

        Public Sub Close()
            m_connection.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(m_connection)
        End Function

    End Class

    Public Class OleDbCommand

        Private m_connection As SqliteConnection

        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Sub New(ByVal connection As SqliteConnection)
            m_connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Private Function ToSqlite() As SqliteCommand
            Dim command As SqliteCommand = m_connection.CreateCommand()
            ' Jet's "DELETE * FROM" is SQLite's "DELETE FROM".
            command.CommandText = CommandText.Replace("DELETE * FROM", "DELETE FROM")
            ' Unnamed parameters bind to the "?" placeholders by position, in the order added.
            For Each parameter As OleDbParameter In Parameters
                command.Parameters.Add(New SqliteParameter() With {.Value = parameter.Value})
            Next
            Return command
        End Function

    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        ' Placeholders bind by position, so the name is not used; SQLite takes the type from the value.
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim parameter As New OleDbParameter
            Add(parameter)
            Return parameter
        End Function

    End Class

    Public Class OleDbParameter

        Public Property Value As Object

    End Class

    Public Class OleDbDataReader

        Private m_reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            m_reader = reader
        End Sub

        Public Function Read() As Boolean
            Return m_reader.Read()
        End Function

        Public Function GetDouble(ByVal ordinal As Integer) As Double
            Return m_reader.GetDouble(ordinal)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return m_reader.GetString(ordinal)
        End Function

        Public Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return m_reader.GetDateTime(ordinal)
        End Function

    End Class

End Namespace
