Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Core

    '   Connection and commands of the business layer; the values are bound as parameters @p0, @p1, ...
    Friend Module Db

        Private Function NewCommand(ByVal Sql As String, ByVal Values As IList(Of Object)) As SqliteCommand
            Dim cmd As New SqliteCommand(Sql, New SqliteConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString))
            For i As Integer = 0 To Values.Count - 1
                cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Return cmd
        End Function

        Friend Sub Execute(ByVal Sql As String, ByVal ParamArray Values() As Object)
            ' Disposing the command and its connection together means every call opens and closes
            ' a connection of its own, so no connection outlives a single statement.
            Using cmd As SqliteCommand = NewCommand(Sql, Values), cn As SqliteConnection = cmd.Connection
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Query(ByVal Sql As String, ByVal Values As IList(Of Object)) As DataTable
            Dim dt As New DataTable
            Using cmd As SqliteCommand = NewCommand(Sql, Values), cn As SqliteConnection = cmd.Connection
                ' The adapter opens the closed connection for the fill and closes it again, so
                ' Query needs no Open of its own.
                Call New SqliteDataAdapter(cmd).Fill(dt)
            End Using
            Return dt
        End Function
    End Module
End Namespace
