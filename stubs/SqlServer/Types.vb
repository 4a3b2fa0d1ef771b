' Stand-in for SQL Server: the SQL Server type of a result column that SQLite gives no declared type
' for (expressions, and the expression columns of views), worked out from the T-SQL the way SQL Server
' types it: a column keeps its declared type through ISNULL, SUM, MAX, CASE ...; CAST and CONVERT give
' their type; arithmetic follows SQL Server's type precedence and decimal precision and scale. The types
' of views' expression columns are kept in __viewcols when the view is made.

Partial Public Class Session

    ''' <summary>One item of a SELECT list: the column's name ("" for an expression without alias) and declared type (Nothing when unknown).</summary>
    Private Class SelectItem
        Public Name As String
        Public Decl As String
    End Class

    ''' <summary>The items of the SELECT list of the SELECT at s; Nothing when the list holds *.</summary>
    Private Function SelectItems(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As List(Of SelectItem)
        Dim k As Integer = s + 1
        If k < e AndAlso (toks(k).U = "DISTINCT" OrElse toks(k).U = "ALL") Then k += 1
        If k + 1 < e AndAlso toks(k).U = "TOP" Then
            k = If(TSql.IsOp(toks(k + 1), "("), TSql.Matching(toks, k + 1, e) + 1, k + 2)
            If k < e AndAlso toks(k).U = "PERCENT" Then k += 1
        End If
        Dim fromAt As Integer = e
        Dim depth As Integer = 0
        For m As Integer = k To e - 1
            If TSql.IsOp(toks(m), "(") Then depth += 1
            If TSql.IsOp(toks(m), ")") Then depth -= 1
            If depth = 0 AndAlso (toks(m).U = "FROM" OrElse toks(m).U = "INTO" OrElse toks(m).U = "UNION") Then fromAt = m : Exit For
        Next
        Dim items As New List(Of SelectItem)
        For Each r As Integer() In TSql.SplitCommas(toks, k, fromAt)
            Dim a As Integer = r(0), b As Integer = r(1)
            If b > a AndAlso TSql.IsOp(toks(b - 1), "*") AndAlso (b - a = 1 OrElse TSql.IsOp(toks(b - 2), ".")) Then Return Nothing
            Dim item As New SelectItem With {.Name = ""}
            Dim last As Tok = toks(b - 1)
            Dim isName As Boolean = (last.Kind = TK.Word OrElse last.Kind = TK.Name) AndAlso last.U <> "END"
            If b - a > 2 AndAlso (toks(a).Kind = TK.Word OrElse toks(a).Kind = TK.Name) AndAlso TSql.IsOp(toks(a + 1), "=") Then
                item.Name = toks(a).Text : a += 2
            ElseIf isName AndAlso b - a > 1 AndAlso toks(b - 2).U = "AS" Then
                item.Name = last.Text : b -= 2
            ElseIf isName AndAlso b - a > 1 AndAlso Not TSql.IsOp(toks(b - 2), ".") AndAlso (TSql.IsOp(toks(b - 2), ")") OrElse
                    toks(b - 2).Kind = TK.Str OrElse toks(b - 2).Kind = TK.Num OrElse toks(b - 2).Kind = TK.Word OrElse toks(b - 2).Kind = TK.Name) Then
                item.Name = last.Text : b -= 1
            ElseIf IsColumnRef(toks, a, b) Then
                item.Name = last.Text
            End If
            item.Decl = ExprDecl(toks, a, b)
            items.Add(item)
        Next
        Return items
    End Function

    Private Shared Function IsColumnRef(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As Boolean
        For m As Integer = s To e - 1
            Dim t As Tok = toks(m)
            If Not ((t.Kind = TK.Word AndAlso t.U <> "NULL") OrElse t.Kind = TK.Name OrElse TSql.IsOp(t, ".")) Then Return False
        Next
        Return e > s
    End Function

    Private Shared Function IsText(ByVal d As String) As Boolean
        Return d IsNot Nothing AndAlso Regex.IsMatch(d, "char|text|sysname", RegexOptions.IgnoreCase)
    End Function

    Private Shared Function IsWholeNumber(ByVal d As String) As Boolean
        Return d IsNot Nothing AndAlso Regex.IsMatch(d, "^\s*(tiny|small|big)?int", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The declared type the expression [s, e) takes; Nothing when unknown.</summary>
    Private Function ExprDecl(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        If s >= e Then Return Nothing
        Dim t As Tok = toks(s)
        ' ( expr ) or ( SELECT ... )
        If TSql.IsOp(t, "(") AndAlso TSql.Matching(toks, s, e) = e - 1 Then
            If toks(s + 1).U = "SELECT" Then
                Dim inner As List(Of SelectItem) = SelectItems(toks, s + 1, e - 1)
                Return If(inner Is Nothing OrElse inner.Count = 0, Nothing, inner(0).Decl)
            End If
            Return ExprDecl(toks, s + 1, e - 1)
        End If
        ' CASE ... END: the type of its first THEN, else of its ELSE
        If t.U = "CASE" AndAlso toks(e - 1).U = "END" Then Return CaseDecl(toks, s, e)
        ' Operands of + - * / % at the top level
        Dim parts As New List(Of Integer())
        Dim ops As New List(Of String)
        Dim depth As Integer = 0, caseDepth As Integer = 0, st As Integer = s
        Dim op As String = "+"
        For m As Integer = s To e - 1
            If TSql.IsOp(toks(m), "(") Then depth += 1
            If TSql.IsOp(toks(m), ")") Then depth -= 1
            If toks(m).U = "CASE" Then caseDepth += 1
            If toks(m).U = "END" Then caseDepth -= 1
            If depth = 0 AndAlso caseDepth = 0 AndAlso toks(m).Kind = TK.Op AndAlso "+-*/%".Contains(toks(m).Text) AndAlso toks(m).Text.Length = 1 Then
                If m > st Then parts.Add(New Integer() {st, m}) : ops.Add(op)
                op = toks(m).Text
                st = m + 1
            End If
        Next
        If st < e AndAlso parts.Count > 0 Then parts.Add(New Integer() {st, e}) : ops.Add(op)
        If parts.Count > 1 Then
            Dim decls As New List(Of String)
            For Each p As Integer() In parts
                decls.Add(ExprDecl(toks, p(0), p(1)))
            Next
            Return ArithmeticDecl(decls, ops)
        End If
        If parts.Count = 1 Then Return ExprDecl(toks, parts(0)(0), parts(0)(1))
        ' One operand
        Select Case t.Kind
            Case TK.Str : Return If(e - s = 1, "nvarchar", Nothing)
            Case TK.Num
                If e - s <> 1 Then Return Nothing
                If t.Text.Contains(".") Then Return "decimal(" & Math.Max(1, t.Text.Replace(".", "").TrimStart("0"c).Length) & "," & (t.Text.Length - t.Text.IndexOf("."c) - 1) & ")"
                ' A whole-number literal gives int here whatever its size, whereas SQL Server
                ' types an integer literal above the int range as decimal.
                Return "int"
            Case TK.Var
                Dim v As Object = VariableValue(t.Text)
                If TypeOf v Is String Then Return "nvarchar"
                If TypeOf v Is Date Then Return "datetime"
                If TypeOf v Is Decimal Then Return "money"
                If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return "int"
                Return Nothing
        End Select
        If t.Kind = TK.Word AndAlso e - s > 2 AndAlso TSql.IsOp(toks(s + 1), "(") AndAlso TSql.Matching(toks, s + 1, e) = e - 1 Then
            Return FunctionDecl(t.U, toks, s + 2, e - 1)
        End If
        If t.Kind = TK.Word AndAlso e - s = 1 AndAlso (t.U = "CURRENT_TIMESTAMP" OrElse t.U = "GETDATE") Then Return "datetime"
        If t.Kind = TK.Word AndAlso e - s = 1 AndAlso (t.U = "SYSTEM_USER" OrElse t.U = "CURRENT_USER") Then Return "nvarchar"
        If IsColumnRef(toks, s, e) Then Return ColumnDecl(toks(e - 1).Text)
        Return Nothing
    End Function

    ''' <summary>The type of operands joined by + - * / % (ops(i) stands before operand i), by SQL Server's rules:
    ''' text joins; a date stays a date; float before decimal before money before whole numbers; a decimal's precision and scale
    ''' as SQL Server works them out (e.g. int / 1440.0 gives decimal(17,6)).</summary>
    Private Shared Function ArithmeticDecl(ByVal decls As List(Of String), ByVal ops As List(Of String)) As String
        ' Any text operand makes the result nvarchar here, whereas SQL Server converts a string
        ' mixed with a number to the number's type because numbers rank higher, so 'a' + 1 is int
        ' there.
        If decls.Any(Function(d) IsText(d)) Then Return "nvarchar"
        If decls.Any(Function(d) d Is Nothing) Then Return Nothing
        If decls.Any(Function(d) Regex.IsMatch(d, "date")) Then Return "datetime"
        ' A real operand with no float beside it still gives float here, whereas SQL Server keeps
        ' real when real is the highest-ranked operand type.
        If decls.Any(Function(d) Regex.IsMatch(d, "float|real")) Then Return "float"
        Dim anyDecimal As Boolean = decls.Any(Function(d) Regex.IsMatch(d, "decimal|numeric"))
        If Not anyDecimal Then
            If decls.Any(Function(d) Regex.IsMatch(d, "money")) Then Return "money"
            If decls.Any(Function(d) Regex.IsMatch(d, "bigint")) Then Return "bigint"
            Return "int"
        End If
        Dim p As Integer = 0, sc As Integer = 0
        For i As Integer = 0 To decls.Count - 1
            Dim p2 As Integer, s2 As Integer
            Dim d As String = decls(i).ToLowerInvariant()
            Dim m As Match = Regex.Match(d, "(decimal|numeric)\s*(\(\s*(\d+)\s*(,\s*(\d+))?\s*\))?")
            If m.Success Then
                p2 = If(m.Groups(3).Value = "", 18, CInt(m.Groups(3).Value)) : s2 = If(m.Groups(5).Value = "", 0, CInt(m.Groups(5).Value))
            ElseIf d.Contains("money") Then
                p2 = 19 : s2 = 4
            Else
                p2 = If(d.Contains("bigint"), 19, If(d.Contains("smallint"), 5, If(d.Contains("tinyint"), 3, 10))) : s2 = 0
            End If
            If i = 0 Then p = p2 : sc = s2 : Continue For
            Dim np As Integer, ns As Integer
            Select Case ops(i)
                Case "*" : ns = sc + s2 : np = p + p2 + 1
                Case "/" : ns = Math.Max(6, sc + p2 + 1) : np = p - sc + s2 + ns
                Case "%" : ns = Math.Max(sc, s2) : np = Math.Min(p - sc, p2 - s2) + ns
                Case Else : ns = Math.Max(sc, s2) : np = Math.Max(p - sc, p2 - s2) + ns + 1
            End Select
            If np > 38 Then ns = Math.Max(Math.Min(ns, 6), ns - (np - 38)) : np = 38
            p = np : sc = ns
        Next
        Return "decimal(" & p & "," & sc & ")"
    End Function

    Private Function CaseDecl(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        Dim depth As Integer = 0, caseDepth As Integer = 0
        Dim branchStart As Integer = -1
        Dim found As String = Nothing
        For m As Integer = s + 1 To e - 1
            If TSql.IsOp(toks(m), "(") Then depth += 1
            If TSql.IsOp(toks(m), ")") Then depth -= 1
            Dim u As String = toks(m).U
            ' The first branch whose type is known decides here, whereas SQL Server types a CASE
            ' by the highest-precedence type among all of its THEN and ELSE results.
            If depth = 0 AndAlso caseDepth = 0 AndAlso (u = "WHEN" OrElse u = "ELSE" OrElse u = "END") AndAlso branchStart >= 0 Then
                Dim d As String = ExprDecl(toks, branchStart, m)
                If d IsNot Nothing Then Return d
                branchStart = -1
            End If
            If depth = 0 AndAlso caseDepth = 0 AndAlso (u = "THEN" OrElse u = "ELSE") Then branchStart = m + 1
            If u = "CASE" Then caseDepth += 1
            If u = "END" AndAlso m < e - 1 Then caseDepth -= 1
        Next
        Return found
    End Function

    ''' <summary>The type a function call gives; its arguments are [s, e).</summary>
    Private Function FunctionDecl(ByVal f As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        Dim args As List(Of Integer()) = TSql.SplitCommas(toks, s, e)
        Select Case f
            Case "COUNT", "LEN", "CHARINDEX", "DATEDIFF", "DATEPART", "YEAR", "MONTH", "DAY", "DATALENGTH", "IS_SRVROLEMEMBER", "IS_MEMBER"
                Return "int"
            ' NEWID gives nvarchar here, unlike SQL Server, where it returns uniqueidentifier; STR
            ' and SPACE return varchar there and CHAR returns char, not nvarchar.
            Case "SUBSTRING", "LEFT", "RIGHT", "LTRIM", "RTRIM", "UPPER", "LOWER", "REPLACE", "STR", "SPACE", "REPLICATE", "NEWID",
                 "SUSER_SNAME", "SUSER_NAME", "USER_NAME", "DB_NAME", "CHAR", "NCHAR", "DATENAME"
                Return "nvarchar"
            Case "GETDATE", "GETUTCDATE", "DATEADD"
                Return "datetime"
            Case "SUM", "AVG"
                Dim d As String = If(args.Count > 0, ExprDecl(toks, args(0)(0), args(0)(1)), Nothing)
                If d Is Nothing OrElse Regex.IsMatch(d, "^\s*bit", RegexOptions.IgnoreCase) Then Return Nothing
                If IsWholeNumber(d) AndAlso Not Regex.IsMatch(d, "bigint", RegexOptions.IgnoreCase) Then Return "int"
                ' A decimal argument keeps its own precision here, whereas SQL Server returns
                ' decimal(38, s) from SUM and decimal(38, max(s, 6)) from AVG.
                Return d
            Case "MIN", "MAX", "ABS", "ROUND", "FLOOR", "CEILING"
                Return If(args.Count > 0, ExprDecl(toks, args(0)(0), args(0)(1)), Nothing)
            Case "ISNULL", "COALESCE", "NULLIF"
                ' COALESCE takes the first argument whose type is known here, just as ISNULL does,
                ' whereas SQL Server gives COALESCE the highest-precedence type of all its
                ' arguments.
                For Each a As Integer() In args
                    Dim d As String = ExprDecl(toks, a(0), a(1))
                    If d IsNot Nothing Then Return d
                Next
                Return Nothing
            Case "CAST"
                For m As Integer = s To e - 1
                    If toks(m).U = "AS" Then Return TypeText(toks, m + 1, e)
                Next
                Return Nothing
            Case "CONVERT"
                Return If(args.Count > 0, TypeText(toks, args(0)(0), args(0)(1)), Nothing)
        End Select
        Return Nothing
    End Function

    ''' <summary>A type written in tokens (nvarchar(50), decimal(18, 2)) as text.</summary>
    Private Shared Function TypeText(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        Dim sb As New StringBuilder
        For m As Integer = s To e - 1
            sb.Append(toks(m).Text)
        Next
        Return sb.ToString().ToLowerInvariant()
    End Function

    ''' <summary>Keeps the types of a view's columns that are expressions, for result columns read through the view.</summary>
    Private Sub KeepViewColumns(ByVal view As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer)
        Server.Exec(Conn, "DELETE FROM __viewcols WHERE view = @v", "@v", view)
        If s >= e OrElse toks(s).U <> "SELECT" Then Return
        Dim items As List(Of SelectItem) = SelectItems(toks, s, e)
        If items Is Nothing Then Return
        For Each it As SelectItem In items
            If it.Name <> "" AndAlso it.Decl IsNot Nothing Then
                Server.Exec(Conn, "INSERT OR REPLACE INTO __viewcols (view, col, decl) VALUES (@v, @c, @d)", "@v", view, "@c", it.Name, "@d", it.Decl)
            End If
        Next
    End Sub
End Class
