' Stand-in for the Access database engine behind System.Data.OleDb. It hands the work on
' to Mono.Data.Sqlite: this part puts Access SQL into SQLite's SQL.
Option Strict On

Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Enum ColumnKind
        Other
        DateColumn
        YesNoColumn
    End Enum

    ''' <summary>The tables and columns of an open database, and which columns hold dates or yes/no.</summary>
    Friend NotInheritable Class JetSchema

        Private ReadOnly _tables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _columns As New Dictionary(Of String, ColumnKind)(StringComparer.OrdinalIgnoreCase)

        Friend Shared Function Load(connection As SqliteConnection) As JetSchema
            Dim schema As New JetSchema()
            Using command As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'", connection)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        schema._tables.Add(reader.GetString(0))
                    End While
                End Using
            End Using
            For Each table As String In schema._tables
                Using command As New SqliteCommand("PRAGMA table_info(""" & table.Replace("""", """""") & """)", connection)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim name As String = Convert.ToString(reader.GetValue(1), CultureInfo.InvariantCulture)
                            Dim kind As ColumnKind = KindOfType(Convert.ToString(reader.GetValue(2), CultureInfo.InvariantCulture))
                            ' Kinds are kept by column name alone, across all tables, and a date
                            ' or yes/no kind wins over Other. So if one table has a date column
                            ' named Due, quoted text compared with any column named Due is turned
                            ' into date text, in every table. Jet instead goes by the type of the
                            ' column actually compared.
                            If Not schema._columns.ContainsKey(name) OrElse kind <> ColumnKind.Other Then
                                schema._columns(name) = kind
                            End If
                        End While
                    End Using
                End Using
            Next
            Return schema
        End Function

        Private Shared Function KindOfType(declaredType As String) As ColumnKind
            Dim type As String = declaredType.ToUpperInvariant()
            If type.Contains("DATE") OrElse type.Contains("TIME") Then
                Return ColumnKind.DateColumn
            End If
            Select Case type
                Case "BIT", "BOOL", "BOOLEAN", "YESNO", "LOGICAL"
                    Return ColumnKind.YesNoColumn
            End Select
            Return ColumnKind.Other
        End Function

        Friend Function IsKnown(name As String) As Boolean
            Return _tables.Contains(name) OrElse _columns.ContainsKey(name)
        End Function

        Friend Function Kind(column As String) As ColumnKind
            Dim result As ColumnKind = ColumnKind.Other
            If column IsNot Nothing Then
                _columns.TryGetValue(column, result)
            End If
            Return result
        End Function

    End Class

    ''' <summary>A statement in SQLite's SQL, with the column kind each parameter goes to.</summary>
    Friend NotInheritable Class JetStatement

        Friend ReadOnly Text As String
        Friend ReadOnly Targets As List(Of ColumnKind)
        Friend ReadOnly IsDataStatement As Boolean

        Friend Sub New(text As String, targets As List(Of ColumnKind), isDataStatement As Boolean)
            Me.Text = text
            Me.Targets = targets
            Me.IsDataStatement = isDataStatement
        End Sub

    End Class

    ''' <summary>
    ''' Puts Access SQL into SQLite's SQL. SQLite already takes [names], True and False,
    ''' AS 'Times Used', joins in parentheses and LIKE with %. What changes:
    ''' - each ? becomes a numbered parameter, in order;
    ''' - a name that is no table, column or alias is a parameter too, as Jet takes it
    '''   (the same name twice is the same parameter);
    ''' - #m/d/yyyy# becomes date text, and so does quoted text that is stored in, or compared
    '''   with, a date column.
    ''' Statements other than SELECT, INSERT, UPDATE and DELETE go through unchanged, except that a
    ''' BIT column added by ALTER TABLE gets DEFAULT 0: Access's yes/no column reads No, not Null,
    ''' in the rows already there.
    ''' </summary>
    Friend NotInheritable Class JetSql

        Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

        Private Enum TokenKind
            Space
            Text
            DateLiteral
            Name
            Placeholder
            Other
        End Enum

        Private NotInheritable Class Token

            Friend ReadOnly Kind As TokenKind
            Friend ReadOnly Text As String

            Friend Sub New(kind As TokenKind, text As String)
                Me.Kind = kind
                Me.Text = text
            End Sub

            ''' <summary>A name without its brackets.</summary>
            Friend ReadOnly Property Name As String
                Get
                    If Text.StartsWith("[", StringComparison.Ordinal) Then
                        Return Text.Substring(1, Text.Length - 2)
                    End If
                    Return Text
                End Get
            End Property

            Friend Function IsWord(word As String) As Boolean
                Return Kind = TokenKind.Name AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
            End Function

        End Class

        ''' <summary>
        ''' Only these words are kept as keywords. A word outside this list that is no table, column
        ''' or alias becomes a parameter here. For example, MOD in "a MOD 2" becomes a parameter,
        ''' while Jet reads it as its modulo operator.
        ''' </summary>
        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "DISTINCT", "TOP", "FROM", "WHERE", "AND", "OR", "NOT", "IN", "IS", "NULL",
            "LIKE", "BETWEEN", "AS", "ON", "INNER", "LEFT", "RIGHT", "OUTER", "JOIN", "GROUP",
            "ORDER", "BY", "HAVING", "ASC", "DESC", "INSERT", "INTO", "VALUES", "UPDATE", "SET",
            "DELETE", "TRUE", "FALSE", "UNION", "ALL", "EXISTS"}

        Private Shared ReadOnly Comparisons As New HashSet(Of String) From {"=", "<>", "<", ">", "<=", ">="}

        Private Sub New()
        End Sub

        Friend Shared Function ParameterName(index As Integer) As String
            Return "@p" & (index + 1).ToString(CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function DateText(value As Date) As String
            Return value.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Reads a date text. Between # marks Access reads month/day/year first; other text is
        ''' read the way the computer writes dates first.
        ''' </summary>
        Friend Shared Function ParseDate(text As String, monthFirst As Boolean) As Date
            Dim value As String = text.Trim().Trim("#"c).Trim()
            Dim us As CultureInfo = CultureInfo.GetCultureInfo("en-US")
            Dim cultures As CultureInfo() = If(monthFirst,
                New CultureInfo() {us, CultureInfo.CurrentCulture},
                New CultureInfo() {CultureInfo.CurrentCulture, us})
            Dim result As Date
            For Each culture As CultureInfo In cultures
                If Date.TryParse(value, culture, DateTimeStyles.None, result) Then
                    Return result
                End If
            Next
            ' Through OleDb, Jet reports this mismatch as an OleDbException with this message.
            ' Here it surfaces as a FormatException, so code that catches only OleDbException does
            ' not see it.
            Throw New FormatException("Data type mismatch in criteria expression: '" & text & "' is not a date.")
        End Function

        Friend Shared Function Translate(sql As String, schema As JetSchema) As JetStatement
            Dim tokens As List(Of Token) = Tokenize(sql)
            Dim words As List(Of Token) = tokens.FindAll(Function(token) token.Kind <> TokenKind.Space)
            Dim verb As String = If(words.Count > 0, words(0).Text.ToUpperInvariant(), "")
            Dim targets As New List(Of ColumnKind)()
            If verb <> "SELECT" AndAlso verb <> "INSERT" AndAlso verb <> "UPDATE" AndAlso verb <> "DELETE" Then
                ' Only a statement whose last word is BIT is changed. A CREATE TABLE, or an ALTER
                ' that ends in anything else, gives its yes/no column no default. Rows that omit
                ' that column then hold Null here, whereas an Access yes/no column never holds
                ' Null.
                If verb = "ALTER" AndAlso words(words.Count - 1).IsWord("BIT") Then sql &= " DEFAULT 0"
                Return New JetStatement(sql, targets, False)
            End If

            Dim aliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For index As Integer = 1 To words.Count - 1
                If words(index - 1).IsWord("AS") AndAlso words(index).Kind = TokenKind.Name Then
                    aliases.Add(words(index).Name)
                End If
            Next

            ' INSERT INTO t (a, b) VALUES (x, y): x goes to a, y to b.
            Dim insertColumns As New List(Of String)()
            Dim valuesAt As Integer = words.FindIndex(Function(token) token.IsWord("VALUES"))
            Dim openAt As Integer = words.FindIndex(Function(token) token.Text = "(")
            If verb = "INSERT" AndAlso openAt >= 0 AndAlso openAt < valuesAt Then
                For index As Integer = openAt + 1 To valuesAt - 1
                    If words(index).Kind = TokenKind.Name Then
                        insertColumns.Add(words(index).Name)
                    End If
                Next
            End If

            Dim output As New StringBuilder()
            Dim namedParameters As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim depth As Integer = 0
            Dim valueNumber As Integer = 0
            Dim at As Integer = -1
            For Each token As Token In tokens
                If token.Kind = TokenKind.Space Then
                    output.Append(token.Text)
                    Continue For
                End If
                at += 1

                Dim column As String = ComparedColumn(words, at)
                If verb = "INSERT" AndAlso valuesAt >= 0 AndAlso at > valuesAt Then
                    If token.Text = "(" Then
                        depth += 1
                    ElseIf token.Text = ")" Then
                        depth -= 1
                    ElseIf token.Text = "," AndAlso depth = 1 Then
                        valueNumber += 1
                    ElseIf depth >= 1 AndAlso valueNumber < insertColumns.Count Then
                        column = insertColumns(valueNumber)
                    End If
                End If
                Dim kind As ColumnKind = schema.Kind(column)

                Select Case token.Kind
                    Case TokenKind.DateLiteral
                        output.Append("'" & DateText(ParseDate(token.Text, True)) & "'")
                    Case TokenKind.Text
                        If kind = ColumnKind.DateColumn Then
                            Dim value As String = token.Text.Substring(1, token.Text.Length - 2).Replace("''", "'")
                            output.Append("'" & DateText(ParseDate(value, False)) & "'")
                        Else
                            output.Append(token.Text)
                        End If
                    Case TokenKind.Placeholder
                        output.Append(ParameterName(targets.Count))
                        targets.Add(kind)
                    Case TokenKind.Name
                        If IsParameterName(words, at, schema, aliases) Then
                            Dim index As Integer
                            If Not namedParameters.TryGetValue(token.Name, index) Then
                                index = targets.Count
                                namedParameters.Add(token.Name, index)
                                targets.Add(kind)
                            End If
                            output.Append(ParameterName(index))
                        Else
                            output.Append(token.Text)
                        End If
                    Case Else
                        output.Append(token.Text)
                End Select
            Next
            Return New JetStatement(output.ToString(), targets, True)
        End Function

        ''' <summary>
        ''' The column a value at this place is compared with: the name before =, &lt;&gt;, &lt;, &gt;,
        ''' &lt;=, &gt;=, LIKE or BETWEEN, or before the BETWEEN of "BETWEEN x AND value".
        ''' </summary>
        Private Shared Function ComparedColumn(words As List(Of Token), at As Integer) As String
            If at < 2 Then
                Return Nothing
            End If
            Dim before As Token = words(at - 1)
            If (before.Kind = TokenKind.Other AndAlso Comparisons.Contains(before.Text)) OrElse before.IsWord("LIKE") OrElse before.IsWord("BETWEEN") Then
                Return NameBefore(words, at - 1)
            End If
            If before.IsWord("AND") AndAlso at >= 4 AndAlso words(at - 3).IsWord("BETWEEN") Then
                Return NameBefore(words, at - 3)
            End If
            Return Nothing
        End Function

        Private Shared Function NameBefore(words As List(Of Token), at As Integer) As String
            If words(at - 1).Kind = TokenKind.Name Then
                Return words(at - 1).Name
            End If
            Return Nothing
        End Function

        ''' <summary>A name that is no keyword, table, column, alias or function: Jet asks for its value.</summary>
        Private Shared Function IsParameterName(words As List(Of Token), at As Integer, schema As JetSchema, aliases As HashSet(Of String)) As Boolean
            Dim word As Token = words(at)
            If Keywords.Contains(word.Text) OrElse schema.IsKnown(word.Name) OrElse aliases.Contains(word.Name) Then
                Return False
            End If
            If at + 1 < words.Count AndAlso (words(at + 1).Text = "(" OrElse words(at + 1).Text = ".") Then
                Return False
            End If
            If at > 0 AndAlso (words(at - 1).Text = "." OrElse words(at - 1).IsWord("AS")) Then
                Return False
            End If
            Return True
        End Function

        Private Shared Function Tokenize(sql As String) As List(Of Token)
            Dim tokens As New List(Of Token)()
            Dim position As Integer = 0
            While position < sql.Length
                Dim start As Integer = position
                Dim c As Char = sql(position)
                Dim kind As TokenKind = TokenKind.Other
                position += 1
                If Char.IsWhiteSpace(c) Then
                    kind = TokenKind.Space
                    While position < sql.Length AndAlso Char.IsWhiteSpace(sql(position))
                        position += 1
                    End While
                ElseIf c = "'"c Then
                    ' Text runs to the next quote that is not doubled.
                    kind = TokenKind.Text
                    While position < sql.Length
                        position += 1
                        If sql(position - 1) = "'"c Then
                            If position < sql.Length AndAlso sql(position) = "'"c Then
                                position += 1
                            Else
                                Exit While
                            End If
                        End If
                    End While
                ElseIf (c = "#"c OrElse c = "["c) AndAlso sql.IndexOf(If(c = "#"c, "#"c, "]"c), position) > 0 Then
                    kind = If(c = "#"c, TokenKind.DateLiteral, TokenKind.Name)
                    position = sql.IndexOf(If(c = "#"c, "#"c, "]"c), position) + 1
                ElseIf c = "?"c Then
                    kind = TokenKind.Placeholder
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    kind = TokenKind.Name
                    While position < sql.Length AndAlso (Char.IsLetterOrDigit(sql(position)) OrElse sql(position) = "_"c)
                        position += 1
                    End While
                ElseIf Char.IsDigit(c) Then
                    While position < sql.Length AndAlso (Char.IsLetterOrDigit(sql(position)) OrElse sql(position) = "."c)
                        position += 1
                    End While
                ElseIf (c = "<"c OrElse c = ">"c) AndAlso position < sql.Length AndAlso (sql(position) = "="c OrElse sql(position) = ">"c) Then
                    position += 1
                End If
                tokens.Add(New Token(kind, sql.Substring(start, position - start)))
            End While
            Return tokens
        End Function

    End Class

End Namespace
