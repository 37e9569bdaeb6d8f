' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: each statement is put into SQLite's SQL and run there.
Option Strict On

Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>An Access SQL statement on a connection, with its parameters bound by position.</summary>
    Public Class OleDbCommand

        Private ReadOnly _commandText As String
        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New(commandText As String, connection As OleDbConnection)
            _commandText = commandText
            _connection = connection
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Friend ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property

        ''' <summary>Runs the query and reads all its rows at once.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Dim statement As JetStatement = Translate("ExecuteReader")
            Using command As SqliteCommand = Prepare(statement)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    Return OleDbDataReader.Load(reader)
                End Using
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim statement As JetStatement = Translate("ExecuteNonQuery")
            Dim count As Integer
            Using command As SqliteCommand = Prepare(statement)
                count = command.ExecuteNonQuery()
            End Using
            If Not statement.IsDataStatement Then
                _connection.ReloadSchema()
            End If
            Return count
        End Function

        Private Function Translate(method As String) As JetStatement
            If _connection Is Nothing OrElse Not _connection.IsOpen Then
                Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Return JetSql.Translate(_commandText, _connection.Schema)
        End Function

        ''' <summary>Binds the parameters in order: the first value to the first placeholder, and so on.</summary>
        Private Function Prepare(statement As JetStatement) As SqliteCommand
            If statement.Targets.Count > _parameters.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim command As New SqliteCommand(statement.Text, _connection.Sqlite)
            For index As Integer = 0 To statement.Targets.Count - 1
                command.Parameters.AddWithValue(JetSql.ParameterName(index), SqliteValue(_parameters(index), statement.Targets(index)))
            Next
            Return command
        End Function

        ''' <summary>
        ''' A parameter's value as stored: dates as date text, yes/no as 1 or 0. A parameter
        ''' becomes a date or a yes/no by its type or by the column it is compared with or stored in.
        ''' </summary>
        Private Shared Function SqliteValue(parameter As OleDbParameter, target As ColumnKind) As Object
            Dim value As Object = parameter.Value
            If value Is Nothing Then
                Throw New InvalidOperationException("Parameter " & parameter.ParameterName & " has no default value.")
            End If
            If TypeOf value Is DBNull Then
                Return value
            End If
            Dim type As OleDbType = parameter.OleDbType
            Dim isDate As Boolean = target = ColumnKind.DateColumn
            Dim isYesNo As Boolean = target = ColumnKind.YesNoColumn
            If parameter.HasType Then
                isDate = isDate OrElse type = OleDbType.Date OrElse type = OleDbType.DBDate
                isYesNo = isYesNo OrElse type = OleDbType.Boolean
            Else
                isDate = isDate OrElse TypeOf value Is Date
                isYesNo = isYesNo OrElse TypeOf value Is Boolean
            End If
            If isDate Then
                Return JetSql.DateText(ToDate(value))
            End If
            If isYesNo Then
                Return If(CBool(value), 1, 0)
            End If
            If Not parameter.HasType Then
                Return value
            End If
            If type = OleDbType.Integer Then
                Return Convert.ToInt32(value, CultureInfo.CurrentCulture)
            End If
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>A Date, or a date text with or without # around it.</summary>
        Private Shared Function ToDate(value As Object) As Date
            If TypeOf value Is Date Then
                Return CDate(value)
            End If
            Dim text As String = Convert.ToString(value, CultureInfo.CurrentCulture).Trim()
            Return JetSql.ParseDate(text, text.StartsWith("#", StringComparison.Ordinal))
        End Function

    End Class

End Namespace
