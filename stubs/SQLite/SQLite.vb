' Stands in for the System.Data.SQLite ADO.NET provider (SQLiteConnection, SQLiteCommand).
' Working replacement: each call is handed on to Mono's Mono.Data.Sqlite, which loads the
' system's libsqlite3, so the asset library's release dump writes a real SQLite file. Mono's
' types are named in full: VB names are case-insensitive, so SqliteCommand would be this one.

Namespace System.Data.SQLite

    Public Class SQLiteConnection
        Implements IDisposable

        Friend ReadOnly Inner As New Global.Mono.Data.Sqlite.SqliteConnection()

        ' "Data Source=<file>"; the file is created on Open when it does not exist.
        Public Property ConnectionString As String
            Get
                Return Inner.ConnectionString
            End Get
            Set(value As String)
                Inner.ConnectionString = value
            End Set
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SQLiteCommand
        Implements IDisposable

        Private ReadOnly Inner As Global.Mono.Data.Sqlite.SqliteCommand

        Public Sub New(connection As SQLiteConnection)
            Me.New(Nothing, connection)
        End Sub

        Public Sub New(commandText As String, connection As SQLiteConnection)
            Inner = New Global.Mono.Data.Sqlite.SqliteCommand(commandText, connection.Inner)
            Parameters = New SQLiteParameterCollection(Inner)
        End Sub

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters As SQLiteParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SQLiteParameterCollection
        Private ReadOnly Command As Global.Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(command As Global.Mono.Data.Sqlite.SqliteCommand)
            Me.Command = command
        End Sub

        ' Binds a value to a named parameter of the command text, e.g. "@Version".
        Public Sub AddWithValue(parameterName As String, value As Object)
            Command.Parameters.AddWithValue(parameterName, value)
        End Sub
    End Class

End Namespace
