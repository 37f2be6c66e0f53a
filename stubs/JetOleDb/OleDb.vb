' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which Mono does not have.
' Only the members that the program calls; the work is handed to SQLite through Mono.Data.Sqlite,
' on the file that the connection string's Data Source names.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend Connection As SqliteConnection
        Friend Commands As New Collections.Generic.List(Of SqliteCommand)

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Connection = New SqliteConnection("Data Source=" & CStr(builder("Data Source")))
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        ' Closing releases the commands' statements too, or SQLite would keep the file open.
        Public Sub Close()
            For Each command As SqliteCommand In Commands
                command.Dispose()
            Next
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private Command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.Command = command
        End Sub

        ' OLE DB binds ? parameters by their order, not by their name.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Command.Parameters.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbCommand
        Private Command As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Command = New SqliteCommand(commandText, connection.Connection)
            connection.Commands.Add(Command)
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private Reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return Reader.GetString(ordinal)
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class
End Namespace
