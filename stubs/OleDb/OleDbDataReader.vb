' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: this reader holds the rows of a query that SQLite has run.
Option Strict On

Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' The rows of a query, read forward. All rows are read when the query runs, so the
    ''' database is free at once. Values come as Access gives them: a Date for a date column,
    ''' a Boolean for a yes/no column, an Integer for a whole number.
    ''' </summary>
    Public Class OleDbDataReader

        Private ReadOnly _names As String()
        Private ReadOnly _types As Type()
        Private ReadOnly _rows As List(Of Object())
        Private _position As Integer = -1

        Private Sub New(names As String(), types As Type(), rows As List(Of Object()))
            _names = names
            _types = types
            _rows = rows
        End Sub

        Friend Shared Function Load(reader As SqliteDataReader) As OleDbDataReader
            Dim names(reader.FieldCount - 1) As String
            Dim types(reader.FieldCount - 1) As Type
            For ordinal As Integer = 0 To reader.FieldCount - 1
                names(ordinal) = reader.GetName(ordinal)
                types(ordinal) = AccessType(reader.GetFieldType(ordinal))
            Next
            Dim rows As New List(Of Object())()
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                For ordinal As Integer = 0 To reader.FieldCount - 1
                    values(ordinal) = AccessValue(reader.GetValue(ordinal))
                Next
                rows.Add(values)
            End While
            Return New OleDbDataReader(names, types, rows)
        End Function

        ''' <summary>SQLite's 64-bit whole numbers are Access's Long Integer.</summary>
        Private Shared Function AccessType(type As Type) As Type
            If type Is GetType(Long) Then
                Return GetType(Integer)
            End If
            Return type
        End Function

        Private Shared Function AccessValue(value As Object) As Object
            If TypeOf value Is Long Then
                Dim number As Long = CLng(value)
                If number >= Integer.MinValue AndAlso number <= Integer.MaxValue Then
                    Return CInt(number)
                End If
            End If
            Return value
        End Function

        Public Function Read() As Boolean
            If _position < _rows.Count Then
                _position += 1
            End If
            Return _position < _rows.Count
        End Function

        ''' <summary>Throws when there is no current row, as after Read has returned False.</summary>
        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                If _position < 0 OrElse _position >= _rows.Count Then
                    Throw New InvalidOperationException("No data exists for the row/column.")
                End If
                Return _rows(_position)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Item(Ordinal(name))
            End Get
        End Property

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return _names.Length
            End Get
        End Property

        Friend ReadOnly Property Name(ordinal As Integer) As String
            Get
                Return _names(ordinal)
            End Get
        End Property

        Friend ReadOnly Property FieldType(ordinal As Integer) As Type
            Get
                Return _types(ordinal)
            End Get
        End Property

        Private Function Ordinal(name As String) As Integer
            For index As Integer = 0 To _names.Length - 1
                If String.Equals(_names(index), name, StringComparison.OrdinalIgnoreCase) Then
                    Return index
                End If
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

    End Class

End Namespace
