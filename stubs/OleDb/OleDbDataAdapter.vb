' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: the adapter fills a DataSet from a query run there.
Option Strict On

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly _selectCommand As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            _selectCommand = selectCommand
        End Sub

        ''' <summary>
        ''' Adds the query's rows to the DataSet's table "Table". A closed connection is
        ''' opened for the query and closed again after it.
        ''' </summary>
        Public Function Fill(dataSet As DataSet) As Integer
            Dim connection As OleDbConnection = _selectCommand.Connection
            Dim opened As Boolean = Not connection.IsOpen
            If opened Then
                connection.Open()
            End If
            Try
                Dim reader As OleDbDataReader = _selectCommand.ExecuteReader()
                Dim table As DataTable = dataSet.Tables("Table")
                If table Is Nothing Then
                    table = dataSet.Tables.Add("Table")
                End If
                For ordinal As Integer = 0 To reader.FieldCount - 1
                    If Not table.Columns.Contains(reader.Name(ordinal)) Then
                        table.Columns.Add(reader.Name(ordinal), reader.FieldType(ordinal))
                    End If
                Next
                Dim count As Integer = 0
                While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    For ordinal As Integer = 0 To reader.FieldCount - 1
                        row(reader.Name(ordinal)) = reader(ordinal)
                    Next
                    table.Rows.Add(row)
                    count += 1
                End While
                Return count
            Finally
                If opened Then
                    connection.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
