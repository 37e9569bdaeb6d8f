' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: these are a statement's parameters, bound by position.
Option Strict On

Imports System.Collections.Generic

Namespace Global.System.Data.OleDb

    ''' <summary>The types the program gives its parameters, with Access's numbers.</summary>
    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
        [Boolean] = 11
        DBDate = 133
        VarChar = 200
        LongVarWChar = 203
    End Enum

    ''' <summary>One value for a statement. Its name is not used: position decides.</summary>
    Public Class OleDbParameter

        Private ReadOnly _parameterName As String
        Private ReadOnly _oleDbType As OleDbType
        Private ReadOnly _hasType As Boolean

        Friend Sub New(parameterName As String, oleDbType As OleDbType, hasType As Boolean)
            _parameterName = parameterName
            _oleDbType = oleDbType
            _hasType = hasType
        End Sub

        Public Property Value As Object

        Friend ReadOnly Property ParameterName As String
            Get
                Return _parameterName
            End Get
        End Property

        Friend ReadOnly Property OleDbType As OleDbType
            Get
                Return _oleDbType
            End Get
        End Property

        ''' <summary>False for AddWithValue, where the value's own type decides.</summary>
        Friend ReadOnly Property HasType As Boolean
            Get
                Return _hasType
            End Get
        End Property

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)()

        Public Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Dim parameter As New OleDbParameter(parameterName, oleDbType, True)
            _items.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter(parameterName, OleDbType.VarChar, False)
            parameter.Value = value
            _items.Add(parameter)
            Return parameter
        End Function

        Friend ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Friend Default ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
        End Property

    End Class

End Namespace
