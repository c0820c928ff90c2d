' Stands in for Microsoft ADO (ActiveX Data Objects): turns the Jet (Access) SQL that the files send
' into SQLite SQL — TOP n, DELETE *, TRUE/FALSE, MID, + joining strings, ORDER BY a shadowed column.
Namespace ADODB
    ''' <summary>
    ''' Rewrites Jet SQL for SQLite by matching tokens rather than parsing, and keeps quoted strings
    ''' and bracketed names intact; Jet behaviour that no pattern here matches reaches SQLite
    ''' unchanged, so SQLite's own rules then apply.
    ''' </summary>
    Friend Module JetSql
        ' Functions whose result is text, so that a + beside them joins strings.
        Private ReadOnly TextFunctions As String() = {"SUBSTR", "MID", "TRIM", "LTRIM", "RTRIM", "UCASE", "LCASE", "UPPER", "LOWER"}
        Private ReadOnly ClauseWords As String() = {"WHERE", "ORDER", "GROUP", "HAVING", "LIMIT", "UNION"}

        ' Splits SQL into tokens: a quoted string or [name] whole, a run of blanks, a word, or one sign.
        Friend Function Tokens(ByVal sql As String) As List(Of String)
            Dim t As New List(Of String)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c OrElse c = """"c Then
                    While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then j += 1 Else Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j + 1, sql.Length)
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    If j = 0 Then j = sql.Length
                ElseIf Char.IsWhiteSpace(c) Then
                    While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j)) : j += 1 : End While
                ElseIf IsWordChar(c) Then
                    While j < sql.Length AndAlso IsWordChar(sql(j)) : j += 1 : End While
                End If
                t.Add(sql.Substring(i, j - i))
                i = j
            End While
            Return t
        End Function

        Private Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c
        End Function

        Private Function IsWord(ByVal s As String) As Boolean
            Return s.Length > 0 AndAlso (IsWordChar(s(0)) OrElse s(0) = "["c)
        End Function

        Private Function Is_(ByVal s As String, ByVal word As String) As Boolean
            Return String.Equals(s, word, StringComparison.OrdinalIgnoreCase)
        End Function

        ' Index of the next / previous token that is not blank (t.Count / -1 when none).
        Private Function NextTok(ByVal t As List(Of String), ByVal i As Integer) As Integer
            i += 1
            While i < t.Count AndAlso t(i).Trim() = "" : i += 1 : End While
            Return i
        End Function

        Private Function PrevTok(ByVal t As List(Of String), ByVal i As Integer) As Integer
            i -= 1
            While i >= 0 AndAlso t(i).Trim() = "" : i -= 1 : End While
            Return i
        End Function

        ' The matching bracket of the one at i, searching in direction dirn (+1 or -1).
        Private Function Match(ByVal t As List(Of String), ByVal i As Integer, ByVal dirn As Integer) As Integer
            Dim depth As Integer = 0
            While i >= 0 AndAlso i < t.Count
                If t(i) = "(" Then depth += dirn
                If t(i) = ")" Then depth -= dirn
                If depth = 0 Then Return i
                i += dirn
            End While
            Return If(dirn > 0, t.Count - 1, 0)
        End Function

        ' Index of the first word w at bracket depth 0 from index start, or -1.
        Private Function TopLevel(ByVal t As List(Of String), ByVal w As String, Optional ByVal start As Integer = 0) As Integer
            Dim depth As Integer = 0
            For i As Integer = start To t.Count - 1
                If t(i) = "(" Then depth += 1
                If t(i) = ")" Then depth -= 1
                If depth = 0 AndAlso Is_(t(i), w) Then Return i
            Next
            Return -1
        End Function

        ' Statements of a script, split at the semicolons outside strings.
        Friend Function Statements(ByVal sql As String) As List(Of String)
            ' Jet runs one statement per command and rejects text after the end of the first one,
            ' but here a script is split at each semicolon outside quotes and every part runs.
            Dim list As New List(Of String)
            Dim cur As New Text.StringBuilder
            For Each tok As String In Tokens(sql)
                If tok = ";" Then
                    If cur.ToString().Trim() <> "" Then list.Add(cur.ToString())
                    cur.Clear()
                Else
                    cur.Append(tok)
                End If
            Next
            If cur.ToString().Trim() <> "" Then list.Add(cur.ToString())
            Return list
        End Function

        Friend Function IsQuery(ByVal sql As String) As Boolean
            Dim t As List(Of String) = Tokens(sql)
            Dim i As Integer = NextTok(t, -1)
            Return i < t.Count AndAlso (Is_(t(i), "SELECT") OrElse t(i) = "(")
        End Function

        Friend Function Rewrite(ByVal sql As String) As String
            Dim t As List(Of String) = Tokens(sql)
            Dim first As Integer = NextTok(t, -1)
            Dim limit As String = Nothing
            For i As Integer = 0 To t.Count - 1
                If Is_(t(i), "TRUE") Then t(i) = "-1"
                If Is_(t(i), "FALSE") Then t(i) = "0"
                If Is_(t(i), "MID") AndAlso NextTok(t, i) < t.Count AndAlso t(NextTok(t, i)) = "(" Then t(i) = "substr"
            Next
            If first < t.Count AndAlso Is_(t(first), "DELETE") Then
                Dim s As Integer = NextTok(t, first)
                If s < t.Count AndAlso t(s) = "*" Then t(s) = ""
            End If
            If first < t.Count AndAlso Is_(t(first), "SELECT") Then
                Dim top As Integer = NextTok(t, first)
                If top < t.Count AndAlso Is_(t(top), "DISTINCT") Then top = NextTok(t, top)
                Dim n As Integer = NextTok(t, top)
                ' LIMIT returns exactly n rows, while Jet's TOP n also keeps every row tied with
                ' the last one under ORDER BY, so the row counts can differ.
                If top < t.Count AndAlso Is_(t(top), "TOP") AndAlso n < t.Count AndAlso IsNumeric(t(n)) Then
                    limit = t(n)
                    t(top) = "" : t(n) = ""
                End If
            End If
            JoinStrings(t)
            Dim result As String = String.Join("", t).TrimEnd()
            If limit IsNot Nothing Then result &= " LIMIT " & limit
            Return result
        End Function

        ' Jet joins strings with +; SQLite adds them as numbers. A + whose operand is a string
        ' literal or a text function, and every + chained to it, becomes ||.
        Private Sub JoinStrings(ByVal t As List(Of String))
            Dim plus As New List(Of Integer)
            For i As Integer = 0 To t.Count - 1
                If t(i) = "+" Then plus.Add(i)
            Next
            If plus.Count = 0 Then Return
            Dim leftStart As New Dictionary(Of Integer, Integer)
            Dim rightEnd As New Dictionary(Of Integer, Integer)
            Dim joins As New HashSet(Of Integer)
            ' A + between two plain columns, or between a column and a function not listed in
            ' TextFunctions, stays numeric addition in SQLite, where Jet joins two text values
            ' with +.
            For Each i As Integer In plus
                Dim textual As Boolean = False
                ' left operand
                Dim j As Integer = PrevTok(t, i)
                If j >= 0 AndAlso t(j) = ")" Then
                    Dim k As Integer = Match(t, j, -1)
                    Dim f As Integer = PrevTok(t, k)
                    If f >= 0 AndAlso IsWord(t(f)) AndAlso Array.IndexOf(TextFunctions, t(f).ToUpperInvariant()) >= 0 Then textual = True
                    j = If(f >= 0 AndAlso IsWord(t(f)), f, k)
                ElseIf j >= 0 AndAlso t(j).StartsWith("'") Then
                    textual = True
                End If
                leftStart(i) = Math.Max(j, 0)
                ' right operand
                j = NextTok(t, i)
                If j < t.Count AndAlso IsWord(t(j)) AndAlso NextTok(t, j) < t.Count AndAlso t(NextTok(t, j)) = "(" Then
                    If Array.IndexOf(TextFunctions, t(j).ToUpperInvariant()) >= 0 Then textual = True
                    j = Match(t, NextTok(t, j), 1)
                ElseIf j < t.Count AndAlso t(j) = "(" Then
                    j = Match(t, j, 1)
                ElseIf j < t.Count AndAlso t(j).StartsWith("'") Then
                    textual = True
                End If
                rightEnd(i) = Math.Min(j, t.Count - 1)
                If textual Then joins.Add(i)
            Next
            Dim changed As Boolean = True
            While changed
                changed = False
                For Each i As Integer In joins.ToArray()
                    For Each k As Integer In {PrevTok(t, leftStart(i)), NextTok(t, rightEnd(i))}
                        If k >= 0 AndAlso k < t.Count AndAlso t(k) = "+" AndAlso joins.Add(k) Then changed = True
                    Next
                Next
            End While
            For Each i As Integer In joins
                t(i) = "||"
            Next
        End Sub

        ' The one table that a plain SELECT reads (Nothing for joins, unions, groups, DISTINCT),
        ' and its tableRef or name as the statement calls it.
        Friend Function SingleTable(ByVal sql As String, ByRef tableRef As String) As String
            Dim t As List(Of String) = Tokens(sql)
            If TopLevel(t, "DISTINCT") >= 0 OrElse TopLevel(t, "UNION") >= 0 OrElse TopLevel(t, "GROUP") >= 0 Then Return Nothing
            Dim from As Integer = TopLevel(t, "FROM")
            If from < 0 Then Return Nothing
            Dim words As New List(Of String)
            Dim i As Integer = NextTok(t, from)
            While i < t.Count
                If Array.IndexOf(ClauseWords, t(i).ToUpperInvariant()) >= 0 Then Exit While
                If Not IsWord(t(i)) OrElse Is_(t(i), "JOIN") Then Return Nothing
                If Not Is_(t(i), "AS") Then words.Add(t(i).Trim("["c, "]"c))
                i = NextTok(t, i)
            End While
            If words.Count < 1 OrElse words.Count > 2 Then Return Nothing
            tableRef = words(words.Count - 1)
            Return words(0)
        End Function

        ' Adds the table's rowid as a first, hidden column, so that edits find their row.
        Friend Function WithRowId(ByVal sql As String, ByVal rowIdName As String) As String
            Dim t As List(Of String) = Tokens(sql)
            Dim s As Integer = NextTok(t, -1)
            t(s) = t(s) & " rowid AS " & rowIdName & ","
            Return String.Join("", t)
        End Function

        ' Jet reads ORDER BY X as the table's column X even where the SELECT list makes an tableRef X of
        ' an expression (MID(TODAYS_DATE, …) AS TODAYS_DATE); SQLite would sort by the tableRef.
        Friend Function OrderByColumns(ByVal sql As String, ByVal tableRef As String, ByVal columns As ICollection(Of String)) As String
            Dim t As List(Of String) = Tokens(sql)
            Dim from As Integer = TopLevel(t, "FROM")
            Dim order As Integer = TopLevel(t, "ORDER", Math.Max(from, 0))
            If from < 0 OrElse order < 0 Then Return sql
            Dim shadowed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To from - 1
                If Is_(t(i), "AS") Then
                    Dim a As Integer = NextTok(t, i)
                    Dim e As Integer = PrevTok(t, i)
                    If a >= t.Count OrElse e < 0 OrElse Not columns.Contains(t(a)) Then Continue For
                    Dim b As Integer = PrevTok(t, e)
                    Dim plain As Boolean = (Is_(t(e), t(a)) OrElse t(e).EndsWith("." & t(a), StringComparison.OrdinalIgnoreCase)) AndAlso
                        b >= 0 AndAlso (t(b) = "," OrElse Is_(t(b), "SELECT"))
                    If Not plain Then shadowed.Add(t(a))
                End If
            Next
            If shadowed.Count = 0 Then Return sql
            For i As Integer = order To t.Count - 1
                Dim p As Integer = PrevTok(t, i)
                If shadowed.Contains(t(i)) AndAlso p >= 0 AndAlso (Is_(t(p), "BY") OrElse t(p) = ",") Then t(i) = tableRef & "." & t(i)
            Next
            Return String.Join("", t)
        End Function
    End Module
End Namespace
