' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: the database file is an SQLite file under the name Access would use.
Option Strict On

Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' A connection to the database file named by the connection string's Data Source.
    ''' A file that does not exist yet is created from the schema shipped beside the program.
    ''' </summary>
    Public Class OleDbConnection

        ' |DataDirectory| is the program's folder, as the program's own code names it.
        Private Const DataDirectory As String = "C:\Program Files (x86)\PHSF"
        Private Const SchemaFileName As String = "PHSF.sql"

        Private ReadOnly _connectionString As String
        Private _sqlite As SqliteConnection
        Private _schema As JetSchema

        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Sub Open()
            If _sqlite IsNot Nothing Then
                Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            End If
            Dim fileName As String = DatabaseFile(_connectionString)
            If Not File.Exists(fileName) Then
                CreateDatabase(fileName)
            End If
            Dim connection As New SqliteConnection(SqliteConnectionString(fileName))
            connection.Open()
            _schema = JetSchema.Load(connection)
            _sqlite = connection
        End Sub

        ''' <summary>Closing a closed connection does nothing.</summary>
        Public Sub Close()
            If _sqlite Is Nothing Then
                Return
            End If
            _sqlite.Dispose()
            _sqlite = Nothing
            _schema = Nothing
        End Sub

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return _sqlite IsNot Nothing
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        Friend ReadOnly Property Schema As JetSchema
            Get
                Return _schema
            End Get
        End Property

        ''' <summary>Reads the tables and columns again after a statement that changed them.</summary>
        Friend Sub ReloadSchema()
            _schema = JetSchema.Load(_sqlite)
        End Sub

        ''' <summary>The full path of the Data Source, with |DataDirectory| replaced.</summary>
        Private Shared Function DatabaseFile(connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim equals As Integer = part.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(part.Substring(0, equals).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Dim source As String = part.Substring(equals + 1).Trim().Trim(""""c)
                    Dim marker As Integer = source.IndexOf("|DataDirectory|", StringComparison.OrdinalIgnoreCase)
                    If marker >= 0 Then
                        source = source.Substring(0, marker) & DataDirectory & source.Substring(marker + "|DataDirectory|".Length)
                    End If
                    Return Path.GetFullPath(source)
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

        Private Shared Function SqliteConnectionString(fileName As String) As String
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = fileName
            Return builder.ToString()
        End Function

        ''' <summary>Makes a new database file and runs the shipped schema in it.</summary>
        Private Shared Sub CreateDatabase(fileName As String)
            Dim script As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, SchemaFileName))
            Try
                Using connection As New SqliteConnection(SqliteConnectionString(fileName))
                    connection.Open()
                    Using transaction As SqliteTransaction = connection.BeginTransaction()
                        Using command As New SqliteCommand(script, connection, transaction)
                            command.ExecuteNonQuery()
                        End Using
                        transaction.Commit()
                    End Using
                End Using
            Catch
                File.Delete(fileName)
                Throw
            End Try
        End Sub

    End Class

End Namespace
