' Stand-in for System.Data.OleDb (Jet) off Windows, where Mono has no OLE DB: only the members
' 校对小助手 calls. The Data Source of the Jet connection string is opened as an SQLite file with
' Mono.Data.Sqlite.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>
        ''' Only Data Source is used; the provider and database password in the string are ignored,
        ''' unlike the real OleDbConnection.
        ''' </summary>
        Public Sub Open()
            Dim source As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Sqlite = New SqliteConnection("Data Source=" & source.Replace("\", "/") & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ''' <summary>
        ''' The name is ignored and nothing is returned, unlike the real AddWithValue, which returns
        ''' the new OleDbParameter.
        ''' </summary>
        Public Sub AddWithValue(name As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(sql As String)
            CommandText = sql
        End Sub

        Public Sub New(sql As String, conn As OleDbConnection)
            CommandText = sql
            Connection = conn
        End Sub

        ' Jet's ? markers are bound by position; #date# literals become values; Len( is length(.
        Private Function ToSqlite() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            Dim index As Integer = 0
            Dim sql As String = Regex.Replace(CommandText, "'[^']*'|\?|#([^#']*)#",
                Function(m As Match) As String
                    If m.Value = "?" Then
                        index += 1
                        cmd.Parameters.AddWithValue("@p" & index, Parameters.Values(index - 1))
                        Return "@p" & index
                    ElseIf m.Value.StartsWith("#") Then
                        Return "'" & CDate(m.Groups(1).Value).ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    End If
                    Return m.Value
                End Function)
            cmd.CommandText = Regex.Replace(sql, "\bLen\(", "length(", RegexOptions.IgnoreCase)
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteScalar() As Object
            Return ToSqlite().ExecuteScalar()
        End Function
    End Class

End Namespace
