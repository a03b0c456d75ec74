' Stand-in for the OLE DB classes that the program calls, compiled in where the OS is not
' Windows: Mono's System.Data.OleDb is not implemented and there is no Jet engine there. It hands
' the work on to SQLite through Mono.Data.Sqlite; the Data Source of the connection string is the
' database file. It translates the Jet SQL that the program sends (date literals #y-M-d H:m:s#,
' "Select top N"), binds "?" parameters by position whatever their names, and stores and compares
' dates as sortable text (yyyy-MM-dd HH:mm:ss).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Connection = New SqliteConnection("Data Source=" & CStr(builder("Data Source")))
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        Public Sub Dispose()
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            sql = Regex.Replace(sql, "#([^#]+)#", Function(m) "'" & Stored(Date.ParseExact(m.Groups(1).Value, "yyyy-M-d H:m:s", Globalization.CultureInfo.InvariantCulture)) & "'")
            sql = Regex.Replace(sql, "^\s*select\s+top\s+(\d+)\s+(.*)$", "select $2 limit $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            command = New SqliteCommand(sql, connection.Connection)
            Parameters = New OleDbParameterCollection(command.Parameters)
        End Sub

        Friend Shared Function Stored(ByVal value As Date) As String
            Return value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly parameters As SqliteParameterCollection

        Friend Sub New(ByVal parameters As SqliteParameterCollection)
            Me.parameters = parameters
        End Sub

        ' The parameter is added without its name, so that it binds to the next "?".
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            If TypeOf value Is Date Then value = OleDbCommand.Stored(CDate(value))
            parameters.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return reader.GetString(i)
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return reader.GetInt32(i)
        End Function

        Public Function GetDouble(ByVal i As Integer) As Double
            Return reader.GetDouble(i)
        End Function

        Public Function GetDateTime(ByVal i As Integer) As Date
            Return reader.GetDateTime(i)
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class
End Namespace
