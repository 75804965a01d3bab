' Working replacement for the engine's database access (Rentelin.Shared.DBEngine): hands SQL on to
' a MariaDB/MySQL server through MySqlConnector. The connection comes from ConnectionString when a
' caller sets it, otherwise from the program's settings (appSettings DBHost, DBPort, DBUser,
' DBPassword, DBName); the host defaults to 127.0.0.1.
Imports System.Configuration
Imports System.Globalization
Imports MySqlConnector

Namespace Rentelin.Shared

    Partial Public Class DBEngine

        Private Const DBDateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private mConnectionString As String

        Public Property ConnectionString As String
            Get
                If Not String.IsNullOrEmpty(mConnectionString) Then Return mConnectionString
                Return SettingsConnectionString()
            End Get
            Set(value As String)
                mConnectionString = value
            End Set
        End Property

        Private Shared Function SettingsConnectionString() As String
            Dim s = ConfigurationManager.AppSettings
            Dim b As New MySqlConnectionStringBuilder With {
                .Server = If(s("DBHost"), "127.0.0.1"),
                .Port = If(s("DBPort") Is Nothing, 3306UI, UInteger.Parse(s("DBPort"), CultureInfo.InvariantCulture)),
                .UserID = If(s("DBUser"), ""),
                .Password = If(s("DBPassword"), ""),
                .Database = If(s("DBName"), "")
            }
            Return b.ConnectionString
        End Function

        ' Runs a query and hands back its rows; errors are thrown to the caller.
        Public Function ReadTable(sql As String) As DataTable
            Using con As New MySqlConnection(ConnectionString), cmd As New MySqlCommand(sql, con), adapter As New MySqlDataAdapter(cmd)
                Dim dt As New DataTable
                adapter.Fill(dt)
                Return dt
            End Using
        End Function

        ' Runs a statement that returns no rows; True once it has run. Errors are thrown.
        Public Function WriteCommand(sql As String) As Boolean
            Using con As New MySqlConnection(ConnectionString), cmd As New MySqlCommand(sql, con)
                con.Open()
                cmd.ExecuteNonQuery()
                Return True
            End Using
        End Function

        Public Function IntToBool(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            Return CInt(value) <> 0
        End Function

        ' A date as the database writes it in SQL text.
        Public Function ToDBDate(value As Date) As String
            Return value.ToString(DBDateFormat, CultureInfo.InvariantCulture)
        End Function

        ' Reads a date written by ToDBDate or by a DataTable cell's ToString.
        Public Function ToDate(text As String) As Date
            Dim d As Date
            If Date.TryParseExact(text, DBDateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Date.Parse(text, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
