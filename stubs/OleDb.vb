' Stand-in for the Jet 4.0 OLE DB provider (Mono has none), over SQLite through Mono.Data.Sqlite.
' The connection string's Data Source is opened as an SQLite file; when it is missing it is made
' from the schema file beside it (config.mdb from config.sql). Jet's #date# literals become
' 'yyyy-MM-dd HH:mm:ss' text literals.
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Data.OleDb
    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Connection As SqliteConnection

        Public Sub Open()
            Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().Replace("\"c, "/"c)
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Connection = New SqliteConnection("Data Source=" & file)
            Connection.Open()
            If isNew Then
                Using schema As New SqliteCommand(IO.File.ReadAllText(IO.Path.ChangeExtension(file, ".sql")), Connection)
                    schema.ExecuteNonQuery()
                End Using
            End If
        End Sub

        ' Like the provider's, Close on a connection that never opened does nothing.
        Public Sub Close()
            If Connection IsNot Nothing Then Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend Command As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Command = New SqliteCommand(Regex.Replace(sql, "#([^#']+)#", AddressOf JetDate), connection.Connection)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function

        ' A Jet date literal is read in the current culture or as 2026年12月8.
        Private Shared Function JetDate(ByVal m As Match) As String
            Dim d As Date
            If Not Date.TryParse(m.Groups(1).Value, d) AndAlso Not Date.TryParseExact(m.Groups(1).Value, "yyyy年M月d", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return m.Value
            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Adapter As SqliteDataAdapter

        Public Sub New(ByVal command As OleDbCommand)
            Adapter = New SqliteDataAdapter(command.Command)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            Return Adapter.Fill(table)
        End Function
    End Class
End Namespace
