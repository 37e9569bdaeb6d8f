' Stand-in for DAO's DBEngine (Microsoft.Office.Interop.Access.Dao): the database files here are
' SQLite files, so CompactDatabase hands the work on to SQLite's VACUUM INTO.

Imports System.IO
Imports Mono.Data.Sqlite

Namespace Microsoft.Office.Interop.Access.Dao

    Public Class DBEngine
        ' Writes a compacted copy of SrcName to DstName. As in DAO, DstName must not exist yet.
        ' The locales and options (a password among them) change nothing here.
        Public Sub CompactDatabase(SrcName As String, DstName As String, Optional DstLocale As Object = Nothing,
                                   Optional Options As Object = Nothing, Optional SrcLocale As Object = Nothing)
            If File.Exists(DstName) Then Throw New IOException("The database " & DstName & " already exists.")
            Dim source As New SqliteConnectionStringBuilder() With {.DataSource = SrcName, .FailIfMissing = True}
            Using connection As New SqliteConnection(source.ConnectionString)
                connection.Open()
                Using command As New SqliteCommand("VACUUM INTO ?", connection)
                    command.Parameters.Add(New SqliteParameter() With {.Value = DstName})
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
