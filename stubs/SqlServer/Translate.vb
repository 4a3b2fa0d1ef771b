' Stand-in for SQL Server: reads T-SQL into tokens and writes it again as SQLite's SQL where the two
' differ ([names], N'...', TOP n, dates written as text, + joining strings, ISNULL, GETDATE, DATEADD,
' DATEDIFF, CAST/CONVERT, SUBSTRING, LEN, @@IDENTITY, dbo. owners, master's catalog tables read from
' other databases).

Public Enum TK
    Word
    Name
    Str
    Num
    Var
    Op
    Hex
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public IsN As Boolean
    Public Line As Integer
    Public ReadOnly Property U As String
        Get
            Return If(Kind = TK.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

Public Class TSql
    Public Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

#Region "Tokens"
    Public Shared Function Tokenize(ByVal sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i As Integer = 0
        Dim n As Integer = sql.Length
        Dim line As Integer = 1
        While i < n
            Dim c As Char = sql(i)
            If c = vbLf Then line += 1
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim e As Integer = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                If e < 0 Then e = n - 2
                For k As Integer = i To Math.Min(e + 1, n - 1)
                    If sql(k) = vbLf Then line += 1
                Next
                i = e + 2 : Continue While
            End If
            Dim t As New Tok With {.Line = line}
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c Then
                t.IsN = True : i += 1 : c = "'"c
            End If
            If c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    If sql(i) = vbLf Then line += 1
                    sb.Append(sql(i)) : i += 1
                End While
                ' An unclosed quote runs to the end of the text here, instead of raising SQL
                ' Server's unclosed-quotation-mark error.
                i += 1
                t.Kind = TK.Str : t.Text = sb.ToString()
            ElseIf c = "["c OrElse c = """"c Then
                Dim close As Char = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = close Then
                        If i + 1 < n AndAlso sql(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                t.Kind = TK.Name : t.Text = sb.ToString()
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                Dim s As Integer = i + 2
                i = s
                While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                t.Kind = TK.Hex : t.Text = sql.Substring(s, i - s)
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim s As Integer = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                t.Kind = TK.Num : t.Text = sql.Substring(s, i - s)
            ElseIf c = "@"c Then
                Dim s As Integer = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c) : i += 1 : End While
                t.Kind = TK.Var : t.Text = sql.Substring(s, i - s)
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim s As Integer = i
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c OrElse sql(i) = "@"c) : i += 1 : End While
                t.Kind = TK.Word : t.Text = sql.Substring(s, i - s)
            Else
                t.Kind = TK.Op
                Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse two = "||" Then
                    t.Text = two : i += 2
                Else
                    t.Text = c.ToString() : i += 1
                End If
            End If
            r.Add(t)
        End While
        Return r
    End Function

    ''' <summary>Index of the ")" matching the "(" at open.</summary>
    Public Shared Function Matching(ByVal toks As List(Of Tok), ByVal open As Integer, ByVal [end] As Integer) As Integer
        Dim depth As Integer = 0
        For k As Integer = open To [end] - 1
            If toks(k).Kind = TK.Op Then
                If toks(k).Text = "(" Then depth += 1
                If toks(k).Text = ")" Then
                    depth -= 1
                    If depth = 0 Then Return k
                End If
            End If
        Next
        Throw New TSqlError(102, "Incorrect syntax near '('.")
    End Function

    Public Shared Function IsOp(ByVal t As Tok, ByVal text As String) As Boolean
        Return t.Kind = TK.Op AndAlso t.Text = text
    End Function

    ''' <summary>Splits [s, e) at the commas outside parentheses.</summary>
    Public Shared Function SplitCommas(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As List(Of Integer())
        Dim r As New List(Of Integer())
        Dim depth As Integer = 0
        Dim st As Integer = s
        For k As Integer = s To e - 1
            If toks(k).Kind = TK.Op Then
                Select Case toks(k).Text
                    Case "(" : depth += 1
                    Case ")" : depth -= 1
                    Case ","
                        If depth = 0 Then r.Add(New Integer() {st, k}) : st = k + 1
                End Select
            End If
        Next
        If e > s Then r.Add(New Integer() {st, e})
        Return r
    End Function

    Public Shared Function Quote(ByVal s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>A name quoted for SQLite. Backticks, as SQLite would read an unknown "name" as a string.</summary>
    Public Shared Function QuoteName(ByVal s As String) As String
        Return "`" & s.Replace("`", "``") & "`"
    End Function
#End Region

#Region "Dates"
    Private Shared ReadOnly UsDate As New Regex("^\s*\d{1,2}/\d{1,2}/\d{2,4}(\s+\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?\s*([AaPp][Mm])?)?\s*$")
    Private Shared ReadOnly IsoDate As New Regex("^\s*\d{4}-\d{1,2}-\d{1,2}([ T]\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?)?\s*$")

    ''' <summary>A date written as text ('3/10/2024', '3/10/2024 1:05:00 PM', '2024-03-10') in the stored form; Nothing for other text.</summary>
    Public Shared Function DateText(ByVal s As String) As String
        If s Is Nothing OrElse s.Length > 40 Then Return Nothing
        If Not UsDate.IsMatch(s) AndAlso Not IsoDate.IsMatch(s) Then Return Nothing
        Dim d As Date
        If Date.TryParse(s.Trim(), CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d.ToString(IsoFormat, CultureInfo.InvariantCulture)
        Return Nothing
    End Function

    Public Shared Function ParseStoredDate(ByVal s As String) As Date
        Dim d As Date
        If Date.TryParseExact(s, New String() {IsoFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"}, _
                              CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return Date.Parse(s, CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Translation"
    Private ReadOnly _ses As Session

    Public Sub New(ByVal ses As Session)
        _ses = ses
    End Sub

    Private Enum IK
        Operand
        Plus
        Other
        Boundary
    End Enum

    Private Class Item
        Public Text As String
        Public Kind As IK
        Public Stringy As Boolean
    End Class

    Private Shared ReadOnly BoundaryWords As New HashSet(Of String)(New String() {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "IN", "IS", "LIKE", "BETWEEN", "ORDER", "GROUP", "BY",
        "HAVING", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "UNION", "ALL", "DISTINCT", "CASE", "WHEN",
        "THEN", "ELSE", "END", "SET", "VALUES", "INTO", "INSERT", "UPDATE", "DELETE", "ASC", "DESC", "EXISTS", "CREATE",
        "TABLE", "VIEW", "DROP", "ALTER", "ESCAPE", "WITH", "PRIMARY", "KEY", "DEFAULT", "INDEX", "UNIQUE", "EXCEPT",
        "INTERSECT", "ANY", "SOME", "TOP", "COLLATE", "ADD", "COLUMN", "CONSTRAINT", "CLUSTERED", "NONCLUSTERED"})

    Private Shared ReadOnly StringFunctions As New HashSet(Of String)(New String() {
        "SUBSTRING", "LEFT", "RIGHT", "LTRIM", "RTRIM", "UPPER", "LOWER", "REPLACE", "STR", "SPACE", "REPLICATE", "CHAR", "NCHAR"})

    Private Shared ReadOnly MasterTables As New HashSet(Of String)(New String() {"SYSXLOGINS", "SYSLOGINS", "SYSDATABASES"}, StringComparer.OrdinalIgnoreCase)

    ''' <summary>The tokens [s, e) as SQLite's SQL.</summary>
    Public Function Translate(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        Dim stringy As Boolean
        Return Range(toks, s, e, stringy)
    End Function

    Private Function Range(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByRef stringy As Boolean) As String
        Dim items As New List(Of Item)
        Dim limit As String = Nothing
        Dim i As Integer = s
        While i < e
            Dim t As Tok = toks(i)
            Select Case t.Kind
                Case TK.Str
                    ' A string literal that reads as a date is rewritten in the stored form, so
                    ' SELECT '3/10/2024' returns '2024-03-10 00:00:00.000' here while SQL Server
                    ' returns the text as written; the month is taken first whatever SET
                    ' DATEFORMAT says.
                    Dim d As String = DateText(t.Text)
                    items.Add(New Item With {.Text = Quote(If(d, t.Text)), .Kind = IK.Operand, .Stringy = True})
                Case TK.Num
                    items.Add(New Item With {.Text = t.Text, .Kind = IK.Operand})
                Case TK.Hex
                    items.Add(New Item With {.Text = "X'" & If(t.Text.Length Mod 2 = 1, "0", "") & t.Text & "'", .Kind = IK.Operand})
                Case TK.Var
                    items.Add(Variable(t))
                Case TK.Op
                    Select Case t.Text
                        Case "("
                            Dim j As Integer = Matching(toks, i, e)
                            Dim inner As Boolean
                            Dim txt As String = Range(toks, i + 1, j, inner)
                            items.Add(New Item With {.Text = "(" & txt & ")", .Kind = IK.Operand, .Stringy = inner})
                            i = j
                        Case "+"
                            items.Add(New Item With {.Text = "+", .Kind = IK.Plus})
                        Case "-", "*", "/", "%", "&", "|", "^", "~", "||"
                            items.Add(New Item With {.Text = t.Text, .Kind = IK.Other})
                        Case "!<"
                            items.Add(New Item With {.Text = ">=", .Kind = IK.Boundary})
                        Case "!>"
                            items.Add(New Item With {.Text = "<=", .Kind = IK.Boundary})
                        Case Else
                            items.Add(New Item With {.Text = t.Text, .Kind = IK.Boundary})
                    End Select
                Case TK.Word, TK.Name
                    Dim u As String = t.U
                    Dim nextIsParen As Boolean = i + 1 < e AndAlso IsOp(toks(i + 1), "(")
                    Dim prevU As String = If(i > s, toks(i - 1).U, "")
                    If t.Kind = TK.Word AndAlso u = "SELECT" Then
                        items.Add(New Item With {.Text = "SELECT", .Kind = IK.Boundary})
                        If i + 1 < e AndAlso (toks(i + 1).U = "DISTINCT" OrElse toks(i + 1).U = "ALL") Then
                            items.Add(New Item With {.Text = toks(i + 1).U, .Kind = IK.Boundary}) : i += 1
                        End If
                        If i + 1 < e AndAlso toks(i + 1).U = "TOP" Then
                            If IsOp(toks(i + 2), "(") Then
                                Dim j As Integer = Matching(toks, i + 2, e)
                                limit = Translate(toks, i + 3, j) : i = j
                            Else
                                limit = toks(i + 2).Text : i += 2
                            End If
                            ' TOP 100 PERCENT (views written with ORDER BY) limits nothing; other percentages are not kept.
                            If i + 1 < e AndAlso toks(i + 1).U = "PERCENT" Then i += 1 : limit = Nothing
                        End If
                    ElseIf t.Kind = TK.Word AndAlso u = "WITH" AndAlso nextIsParen AndAlso i + 2 < e AndAlso toks(i + 2).Kind = TK.Word AndAlso _
                           "NOLOCK ROWLOCK UPDLOCK HOLDLOCK READUNCOMMITTED TABLOCK".Contains(toks(i + 2).U) Then
                        ' Table hints such as WITH (NOLOCK) are dropped and have no effect here,
                        ' unlike SQL Server, which applies them.
                        i = Matching(toks, i + 1, e)
                    ElseIf t.Kind = TK.Word AndAlso (u = "CURRENT_TIMESTAMP" OrElse u = "GETDATE" AndAlso Not nextIsParen) Then
                        items.Add(New Item With {.Text = NowSql, .Kind = IK.Operand})
                    ElseIf t.Kind = TK.Word AndAlso (u = "SYSTEM_USER" OrElse u = "CURRENT_USER" OrElse u = "SESSION_USER") Then
                        items.Add(New Item With {.Text = Quote(If(u = "SYSTEM_USER", _ses.LoginName, _ses.DbUser)), .Kind = IK.Operand, .Stringy = True})
                    ElseIf t.Kind = TK.Word AndAlso u = "NULL" Then
                        items.Add(New Item With {.Text = "NULL", .Kind = IK.Operand})
                    ElseIf t.Kind = TK.Word AndAlso nextIsParen AndAlso (Not BoundaryWords.Contains(u) OrElse u = "LEFT" OrElse u = "RIGHT") AndAlso prevU <> "INTO" AndAlso prevU <> "TABLE" AndAlso prevU <> "VIEW" Then
                        Dim j As Integer = Matching(toks, i + 1, e)
                        items.Add(FunctionCall(u, t.Text, toks, i + 2, j))
                        i = j
                    ElseIf t.Kind = TK.Word AndAlso BoundaryWords.Contains(u) Then
                        items.Add(New Item With {.Text = u, .Kind = IK.Boundary})
                    Else
                        i = Identifier(toks, i, e, items)
                    End If
            End Select
            i += 1
        End While
        ' In a chain of operands joined by +, one string among them makes every + a joining of strings.
        stringy = False
        Dim chainStart As Integer = 0
        For k As Integer = 0 To items.Count
            If k = items.Count OrElse items(k).Kind = IK.Boundary Then
                Dim hasString As Boolean = False
                For m As Integer = chainStart To k - 1
                    If items(m).Kind = IK.Operand AndAlso items(m).Stringy Then hasString = True
                Next
                If hasString Then
                    For m As Integer = chainStart To k - 1
                        If items(m).Kind = IK.Plus Then items(m).Text = "||"
                    Next
                End If
                If chainStart = 0 AndAlso k = items.Count Then stringy = hasString
                chainStart = k + 1
            End If
        Next
        Dim sb As New StringBuilder
        For Each it As Item In items
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(it.Text)
        Next
        If limit IsNot Nothing Then sb.Append(" LIMIT ").Append(limit)
        Return sb.ToString()
    End Function

    Public Const NowSql As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"

    Private Function Variable(ByVal t As Tok) As Item
        Dim u As String = t.Text.ToUpperInvariant()
        Select Case u
            Case "@@IDENTITY"
                Return New Item With {.Text = If(_ses.LastIdentity Is Nothing, "NULL", _ses.LastIdentity.ToString()), .Kind = IK.Operand}
            Case "@@ROWCOUNT"
                Return New Item With {.Text = _ses.LastRowCount.ToString(), .Kind = IK.Operand}
            Case "@@TRANCOUNT"
                Return New Item With {.Text = _ses.TranCount.ToString(), .Kind = IK.Operand}
            Case "@@ERROR", "@@SPID"
                ' @@ERROR and @@SPID are always 0 here, while SQL Server gives the last
                ' statement's error number and the session id.
                Return New Item With {.Text = "0", .Kind = IK.Operand}
            Case "@@VERSION"
                ' @@VERSION is a fixed text here, not the running server's own.
                Return New Item With {.Text = Quote("Microsoft SQL Server  2000 - 8.00.194"), .Kind = IK.Operand, .Stringy = True}
            Case "@@SERVERNAME"
                Return New Item With {.Text = Quote(System.Net.Dns.GetHostName().ToUpperInvariant() & "\" & Server.InstanceName), .Kind = IK.Operand, .Stringy = True}
        End Select
        Dim v As Object = _ses.VariableValue(t.Text)
        Return New Item With {.Text = t.Text, .Kind = IK.Operand, .Stringy = TypeOf v Is String AndAlso DateText(CStr(v)) Is Nothing}
    End Function

    ''' <summary>A (dotted) name: owners dbo dropped, the current database's name dropped, master's tables read from master.</summary>
    Private Function Identifier(ByVal toks As List(Of Tok), ByVal i As Integer, ByVal e As Integer, ByVal items As List(Of Item)) As Integer
        Dim parts As New List(Of Tok)
        parts.Add(toks(i))
        While i + 1 < e AndAlso IsOp(toks(i + 1), ".")
            If i + 2 < e AndAlso IsOp(toks(i + 2), ".") Then
                parts.Add(Nothing) : i += 1
            ElseIf i + 2 < e Then
                parts.Add(toks(i + 2)) : i += 2
            Else
                Exit While
            End If
        End While
        ' db.owner.object or owner.object
        If parts.Count >= 3 Then
            Dim db As String = parts(0).Text
            parts.RemoveAt(1)
            If String.Equals(db, _ses.CurrentDatabase, StringComparison.OrdinalIgnoreCase) Then
                parts.RemoveAt(0)
            ElseIf String.Equals(db, "master", StringComparison.OrdinalIgnoreCase) AndAlso (_ses.InMaster OrElse MasterTables.Contains(parts(1).Text)) Then
                parts.RemoveAt(0)
            End If
        ElseIf parts.Count = 2 AndAlso parts(0) IsNot Nothing AndAlso String.Equals(parts(0).Text, "dbo", StringComparison.OrdinalIgnoreCase) Then
            parts.RemoveAt(0)
        End If
        Dim sb As New StringBuilder
        If parts.Count = 1 AndAlso MasterTables.Contains(parts(0).Text) AndAlso Not _ses.InMaster AndAlso (i + 1 >= e OrElse Not IsOp(toks(i + 1), "(")) Then
            ' Read from this connection's copy of master's table (Session.Command makes it).
            sb.Append("temp.")
        End If
        Dim stringy As Boolean = False
        For k As Integer = 0 To parts.Count - 1
            If k > 0 Then sb.Append("."c)
            Dim p As Tok = parts(k)
            If p Is Nothing Then Continue For
            If p.Kind = TK.Op Then
                sb.Append(p.Text)
            ElseIf p.Kind = TK.Name Then
                sb.Append(QuoteName(p.Text))
            Else
                sb.Append(p.Text)
            End If
            If k = parts.Count - 1 Then stringy = _ses.IsTextColumn(p.Text)
        Next
        If parts.Count = 1 AndAlso MasterTables.Contains(parts(0).Text) AndAlso String.Equals(parts(0).Text, "syslogins", StringComparison.OrdinalIgnoreCase) Then
            sb.Replace("syslogins", "sysxlogins")
        End If
        items.Add(New Item With {.Text = sb.ToString(), .Kind = IK.Operand, .Stringy = stringy})
        Return i
    End Function

    Private Function Arg(ByVal toks As List(Of Tok), ByVal r As Integer(), ByRef stringy As Boolean) As String
        Return Range(toks, r(0), r(1), stringy)
    End Function

    Private Function FunctionCall(ByVal u As String, ByVal name As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As Item
        Dim ranges As List(Of Integer()) = SplitCommas(toks, s, e)
        Dim a As New List(Of String)
        Dim st As New List(Of Boolean)
        Dim first As String = If(ranges.Count > 0, toks(ranges(0)(0)).Text.ToLowerInvariant(), "")
        ' The date functions and CONVERT take a keyword or a type first; CAST has "AS type" inside.
        Dim rawFirst As Boolean = (u = "DATEADD" OrElse u = "DATEDIFF" OrElse u = "DATEPART" OrElse u = "DATENAME" OrElse u = "CONVERT")
        If u <> "CAST" Then
            For k As Integer = 0 To ranges.Count - 1
                If k = 0 AndAlso rawFirst Then a.Add(first) : st.Add(False) : Continue For
                Dim sty As Boolean
                a.Add(Arg(toks, ranges(k), sty))
                st.Add(sty)
            Next
        End If
        Dim anyStr As Boolean = st.Contains(True)
        Dim txt As String
        Dim isStr As Boolean = StringFunctions.Contains(u)
        Select Case u
            Case "ISNULL" : txt = "IFNULL(" & String.Join(", ", a) & ")" : isStr = anyStr
            Case "COALESCE", "NULLIF", "MIN", "MAX" : txt = u & "(" & String.Join(", ", a) & ")" : isStr = anyStr
            Case "GETDATE" : txt = NowSql
            Case "GETUTCDATE" : txt = "strftime('%Y-%m-%d %H:%M:%f','now')"
            Case "LEN" : txt = "length(rtrim(" & a(0) & "))"
            Case "DATALENGTH" : txt = "length(CAST(" & a(0) & " AS BLOB))"
            Case "SUBSTRING" : txt = "substr(" & String.Join(", ", a) & ")"
            Case "LEFT" : txt = "substr(" & a(0) & ", 1, " & a(1) & ")"
            ' A length of 0 or less gives '' here, while SQL Server gives '' for 0 and raises an
            ' error for a negative length.
            Case "RIGHT" : txt = "(CASE WHEN (" & a(1) & ") > 0 THEN substr(" & a(0) & ", -(" & a(1) & ")) ELSE '' END)"
            Case "CHARINDEX"
                If a.Count > 2 Then
                    txt = "(CASE WHEN instr(substr(" & a(1) & ", " & a(2) & "), " & a(0) & ") > 0 THEN instr(substr(" & a(1) & ", " & a(2) & "), " & a(0) & ") + (" & a(2) & ") - 1 ELSE 0 END)"
                Else
                    txt = "instr(" & a(1) & ", " & a(0) & ")"
                End If
            Case "STR" : txt = "CAST(" & a(0) & " AS TEXT)"
            Case "SPACE" : txt = "printf('%*s', " & a(0) & ", '')"
            Case "REPLICATE" : txt = "replace(printf('%*s', " & a(1) & ", ''), ' ', " & a(0) & ")"
            Case "NEWID" : txt = "lower(hex(randomblob(16)))" : isStr = True
            Case "SCOPE_IDENTITY" : txt = If(_ses.LastIdentity Is Nothing, "NULL", _ses.LastIdentity.ToString())
            Case "IDENT_CURRENT" : txt = "(SELECT last FROM __identity WHERE tbl = " & a(0) & ")"
            Case "IS_SRVROLEMEMBER" : txt = If(_ses.InServerRole(a(0).Trim("'"c).ToLowerInvariant()), "1", "0")
            Case "IS_MEMBER" : txt = If(_ses.IsDbRoleMember(a(0).Trim("'"c)), "1", "0")
            Case "SUSER_SNAME", "SUSER_NAME" : txt = Quote(_ses.LoginName) : isStr = True
            Case "USER_NAME" : txt = Quote(_ses.DbUser) : isStr = True
            Case "DB_NAME" : txt = Quote(_ses.CurrentDatabase) : isStr = True
            Case "OBJECT_ID"
                txt = "(SELECT id FROM sysobjects WHERE name = " & Quote(BareName(toks(ranges(0)(0)).Text)) & ")"
            Case "CEILING" : txt = "(CAST(" & a(0) & " AS INTEGER) + ((" & a(0) & ") > CAST(" & a(0) & " AS INTEGER)))"
            Case "FLOOR" : txt = "(CAST(" & a(0) & " AS INTEGER) - ((" & a(0) & ") < CAST(" & a(0) & " AS INTEGER)))"
            Case "ROUND" : txt = "round(" & a(0) & ", " & a(1) & ")"
            Case "YEAR" : txt = "CAST(strftime('%Y', " & a(0) & ") AS INTEGER)"
            Case "MONTH" : txt = "CAST(strftime('%m', " & a(0) & ") AS INTEGER)"
            Case "DAY" : txt = "CAST(strftime('%d', " & a(0) & ") AS INTEGER)"
            ' DATENAME gives the same number as DATEPART here, while SQL Server returns names for
            ' month and weekday, such as March.
            Case "DATEPART", "DATENAME" : txt = DatePart(first, a(1))
            Case "DATEADD" : txt = DateAdd(first, a(1), a(2))
            Case "DATEDIFF" : txt = DateDiff(first, a(1), a(2))
            Case "CAST"
                Dim asAt As Integer = -1
                Dim depth As Integer = 0
                For k As Integer = s To e - 1
                    If IsOp(toks(k), "(") Then depth += 1
                    If IsOp(toks(k), ")") Then depth -= 1
                    If depth = 0 AndAlso toks(k).U = "AS" Then asAt = k
                Next
                If asAt < 0 Then Throw New TSqlError(102, "Incorrect syntax near 'CAST'.")
                Dim sty As Boolean
                Dim expr As String = Range(toks, s, asAt, sty)
                txt = CastTo(expr, toks, asAt + 1, e, Nothing, isStr)
            Case "CONVERT"
                Dim typeEnd As Integer = ranges(0)(1)
                txt = CastTo(a(1), toks, ranges(0)(0), typeEnd, If(a.Count > 2, a(2), Nothing), isStr)
            Case Else
                txt = name & "(" & String.Join(", ", a) & ")"
        End Select
        Return New Item With {.Text = txt, .Kind = IK.Operand, .Stringy = isStr}
    End Function

    Private Shared Function BareName(ByVal s As String) As String
        Dim p As String() = s.Split("."c)
        Return p(p.Length - 1).Trim("["c, "]"c, """"c)
    End Function

    ''' <summary>CAST(expr AS type) for the type tokens [s, e); style as CONVERT's third argument.</summary>
    Private Function CastTo(ByVal expr As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal style As String, ByRef isStr As Boolean) As String
        Dim typ As String = toks(s).Text.ToLowerInvariant()
        Dim size As String = Nothing
        Dim scale As String = Nothing
        If s + 1 < e AndAlso IsOp(toks(s + 1), "(") Then
            size = toks(s + 2).Text
            If s + 4 < e AndAlso IsOp(toks(s + 3), ",") Then scale = toks(s + 4).Text
        End If
        isStr = False
        Select Case typ
            Case "int", "integer", "smallint", "tinyint", "bigint", "bit"
                Return "CAST(" & expr & " AS INTEGER)"
            Case "decimal", "numeric"
                ' DECIMAL, NUMERIC and MONEY become rounded floating values (REAL) here, while SQL
                ' Server keeps them as exact decimals.
                If scale IsNot Nothing Then Return "round(CAST(" & expr & " AS REAL), " & scale & ")"
                Return "round(CAST(" & expr & " AS REAL))"
            Case "money", "smallmoney"
                Return "round(CAST(" & expr & " AS REAL), 4)"
            Case "float", "real"
                Return "CAST(" & expr & " AS REAL)"
            Case "datetime", "smalldatetime"
                Return "strftime('%Y-%m-%d %H:%M:%f', " & expr & ")"
            Case "date"
                Return "strftime('%Y-%m-%d 00:00:00.000', " & expr & ")"
            Case "varbinary", "binary", "image"
                Return "CAST(" & expr & " AS BLOB)"
            Case Else
                isStr = True
                Dim r As String
                Dim fmt As String = Nothing
                Select Case If(style, "").Trim()
                    Case "101" : fmt = "%m/%d/%Y"
                    Case "103" : fmt = "%d/%m/%Y"
                    Case "102" : fmt = "%Y.%m.%d"
                    Case "104" : fmt = "%d.%m.%Y"
                    Case "105" : fmt = "%d-%m-%Y"
                    Case "108" : fmt = "%H:%M:%S"
                    Case "111" : fmt = "%Y/%m/%d"
                    Case "112" : fmt = "%Y%m%d"
                    ' Styles other than these are ignored and the value is cast as text, while SQL
                    ' Server formats each style it defines, such as 100 or 109.
                    Case "120", "20" : fmt = "%Y-%m-%d %H:%M:%S"
                    Case "121", "21" : fmt = "%Y-%m-%d %H:%M:%f"
                End Select
                If fmt IsNot Nothing Then
                    r = "strftime('" & fmt & "', " & expr & ")"
                Else
                    r = "CAST(" & expr & " AS TEXT)"
                End If
                ' Without a length, the text is not cut here, whereas SQL Server's CAST or CONVERT
                ' to varchar with no length keeps 30 characters.
                If size IsNot Nothing AndAlso size.ToLowerInvariant() <> "max" Then r = "substr(" & r & ", 1, " & size & ")"
                Return r
        End Select
    End Function

    Private Shared Function Unit(ByVal part As String) As String
        Select Case part
            Case "year", "yy", "yyyy" : Return "years"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "months"
            Case "week", "wk", "ww" : Return "week"
            Case "day", "dd", "d", "dayofyear", "dy", "y", "weekday", "dw" : Return "days"
            Case "hour", "hh" : Return "hours"
            Case "minute", "mi", "n" : Return "minutes"
            Case "second", "ss", "s" : Return "seconds"
            Case "millisecond", "ms" : Return "ms"
        End Select
        Throw New TSqlError(155, "'" & part & "' is not a recognized datepart option.")
    End Function

    Private Shared Function DateAdd(ByVal part As String, ByVal n As String, ByVal d As String) As String
        Dim u As String = Unit(part)
        Dim amount As String = "(" & n & ")"
        Select Case u
            Case "quarter" : amount = "((" & n & ") * 3)" : u = "months"
            Case "week" : amount = "((" & n & ") * 7)" : u = "days"
            Case "ms" : amount = "((" & n & ") / 1000.0)" : u = "seconds"
        End Select
        Return "strftime('%Y-%m-%d %H:%M:%f', " & d & ", " & amount & " || ' " & u & "')"
    End Function

    Private Shared Function DateDiff(ByVal part As String, ByVal a As String, ByVal b As String) As String
        Dim y As String = "(CAST(strftime('%Y', " & b & ") AS INTEGER) - CAST(strftime('%Y', " & a & ") AS INTEGER))"
        Dim m As String = "(CAST(strftime('%m', " & b & ") AS INTEGER) - CAST(strftime('%m', " & a & ") AS INTEGER))"
        Select Case Unit(part)
            Case "years" : Return y
            Case "months" : Return "(" & y & " * 12 + " & m & ")"
            Case "quarter" : Return "(" & y & " * 4 + ((CAST(strftime('%m', " & b & ") AS INTEGER) + 2) / 3) - ((CAST(strftime('%m', " & a & ") AS INTEGER) + 2) / 3))"
            Case "days" : Return "CAST(round(julianday(date(" & b & ")) - julianday(date(" & a & "))) AS INTEGER)"
            Case "week" : Return "CAST(round((julianday(date(" & b & ", '-' || strftime('%w', " & b & ") || ' days')) - julianday(date(" & a & ", '-' || strftime('%w', " & a & ") || ' days'))) / 7) AS INTEGER)"
            Case "hours" : Return "CAST(round((julianday(strftime('%Y-%m-%d %H:00:00', " & b & ")) - julianday(strftime('%Y-%m-%d %H:00:00', " & a & "))) * 24) AS INTEGER)"
            Case "minutes" : Return "CAST(round((julianday(strftime('%Y-%m-%d %H:%M:00', " & b & ")) - julianday(strftime('%Y-%m-%d %H:%M:00', " & a & "))) * 1440) AS INTEGER)"
            Case "seconds" : Return "CAST(round((julianday(strftime('%Y-%m-%d %H:%M:%S', " & b & ")) - julianday(strftime('%Y-%m-%d %H:%M:%S', " & a & "))) * 86400) AS INTEGER)"
            Case Else : Return "CAST(round((julianday(" & b & ") - julianday(" & a & ")) * 86400000) AS INTEGER)"
        End Select
    End Function

    Private Shared Function DatePart(ByVal part As String, ByVal d As String) As String
        Select Case part
            Case "year", "yy", "yyyy" : Return "CAST(strftime('%Y', " & d & ") AS INTEGER)"
            Case "quarter", "qq", "q" : Return "((CAST(strftime('%m', " & d & ") AS INTEGER) + 2) / 3)"
            Case "month", "mm", "m" : Return "CAST(strftime('%m', " & d & ") AS INTEGER)"
            Case "dayofyear", "dy", "y" : Return "CAST(strftime('%j', " & d & ") AS INTEGER)"
            Case "day", "dd", "d" : Return "CAST(strftime('%d', " & d & ") AS INTEGER)"
            ' %W counts weeks from the year's first Monday, starting at 0, so this number can
            ' differ from SQL Server's, which counts from January 1 with weeks starting on Sunday
            ' by default.
            Case "week", "wk", "ww" : Return "(CAST(strftime('%W', " & d & ") AS INTEGER) + 1)"
            Case "weekday", "dw" : Return "(CAST(strftime('%w', " & d & ") AS INTEGER) + 1)"
            Case "hour", "hh" : Return "CAST(strftime('%H', " & d & ") AS INTEGER)"
            Case "minute", "mi", "n" : Return "CAST(strftime('%M', " & d & ") AS INTEGER)"
            Case "second", "ss", "s" : Return "CAST(strftime('%S', " & d & ") AS INTEGER)"
        End Select
        ' DatePart has no millisecond case, so DATEPART(ms, ...) raises error 155 here, while SQL
        ' Server accepts it.
        Throw New TSqlError(155, "'" & part & "' is not a recognized datepart option.")
    End Function
#End Region
End Class

''' <summary>An error sent back to the client as SQL Server's ERROR token.</summary>
Public Class TSqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Byte
    Public ReadOnly State As Byte

    Public Sub New(ByVal number As Integer, ByVal message As String, Optional ByVal severity As Byte = 16, Optional ByVal state As Byte = 1)
        MyBase.New(message)
        Me.Number = number
        Me.Severity = severity
        Me.State = state
    End Sub
End Class
