' Stand-in for Crystal Reports: turns a Crystal record selection formula (or a table link) into a SQL
' condition whose values are SqlParameters, e.g.
'   {Account.OrganizationID}=3 AND NOT {Account.DisconAccount} AND {T.D} IN DATETIME (2024,1,1,0,0,0) TO DATETIME (2024,1,31,0,0,0)
' gives
'   [Account].[OrganizationID]=@p0 AND NOT ([Account].[DisconAccount] = 1) AND [T].[D] BETWEEN @p1 AND @p2

Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Class SelectionFormula

        Private Enum eToken
            Field
            Value
            Word
            Symbol
        End Enum

        Private Class Token
            Public Kind As eToken
            Public Text As String
            Public Value As Object
            Public Sub New(ByVal eKind As eToken, ByVal sText As String, Optional ByVal oValue As Object = Nothing)
                Kind = eKind
                Text = sText
                Value = oValue
            End Sub
        End Class

        ''' <summary>"{Table.Field}" (braces optional) as "[Table].[Field]".</summary>
        Friend Shared Function FieldToSql(ByVal sField As String) As String
            Dim aPart() As String = sField.Trim("{"c, "}"c, " "c).Split(New Char() {"."c}, 2)
            If aPart.Length = 1 Then Return "[" & aPart(0) & "]"
            Return "[" & aPart(0) & "].[" & aPart(1) & "]"
        End Function

        ''' <summary>
        ''' The SQL condition for sFormula; values become parameters of cmd, and "{?Name}" takes the
        ''' parameter value given to the report.
        ''' </summary>
        Friend Shared Function ToSql(ByVal sFormula As String, ByVal cmd As SqlCommand, ByVal objParameters As ParameterFields) As String
            Dim lstToken As List(Of Token) = Tokenize(sFormula)
            Dim sb As New StringBuilder

            For i As Integer = 0 To lstToken.Count - 1
                Dim tok As Token = lstToken(i)
                Select Case tok.Kind
                    Case eToken.Field
                        If tok.Text.StartsWith("?") Then
                            Dim oValue As Object = Nothing
                            ' A report parameter that has no value becomes a NULL SQL parameter
                            ' here, whereas Crystal Reports stops with a missing parameter values
                            ' error.
                            objParameters.TryGetValue(tok.Text.Substring(1), oValue)
                            sb.Append(AddValue(cmd, oValue))
                        ElseIf IsBare(lstToken, i) Then
                            ' A yes/no field standing alone, as in "NOT {Warehouse.OldRecord}".
                            sb.Append("(" & FieldToSql(tok.Text) & " = 1)")
                        Else
                            sb.Append(FieldToSql(tok.Text))
                        End If
                    Case eToken.Value
                        sb.Append(AddValue(cmd, tok.Value))
                    Case eToken.Word
                        Select Case tok.Text
                            Case "IN"
                                If i + 1 < lstToken.Count AndAlso lstToken(i + 1).Text = "[" Then
                                    sb.Append(" IN ")
                                Else
                                    sb.Append(" BETWEEN ")
                                End If
                            Case "TO"
                                sb.Append(" AND ")
                            Case Else
                                sb.Append(" " & tok.Text & " ")
                        End Select
                    Case eToken.Symbol
                        Select Case tok.Text
                            Case "[" : sb.Append("(")
                            Case "]" : sb.Append(")")
                            Case Else : sb.Append(tok.Text)
                        End Select
                End Select
            Next
            Return sb.ToString.Trim
        End Function

        Private Shared Function AddValue(ByVal cmd As SqlCommand, ByVal oValue As Object) As String
            Dim sName As String = "@p" & cmd.Parameters.Count
            If oValue Is Nothing Then oValue = DBNull.Value
            cmd.Parameters.AddWithValue(sName, oValue)
            Return sName
        End Function

        Private Shared Function IsBare(ByVal lstToken As List(Of Token), ByVal i As Integer) As Boolean
            Dim sBefore As String = If(i > 0, lstToken(i - 1).Text, "(")
            Dim sAfter As String = If(i + 1 < lstToken.Count, lstToken(i + 1).Text, ")")
            Return (sBefore = "(" Or sBefore = "AND" Or sBefore = "OR" Or sBefore = "NOT") And (sAfter = ")" Or sAfter = "AND" Or sAfter = "OR")
        End Function

        Private Shared Function Tokenize(ByVal s As String) As List(Of Token)
            Dim lst As New List(Of Token)
            Dim i As Integer = 0
            Do While i < s.Length
                Dim c As Char = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "{"c Then
                    Dim j As Integer = s.IndexOf("}"c, i)
                    If j < 0 Then Throw New FormatException("Missing } in the selection formula: " & s)
                    lst.Add(New Token(eToken.Field, s.Substring(i + 1, j - i - 1).Trim))
                    i = j + 1
                ElseIf c = "'"c Or c = """"c Then
                    ' A quote written twice stands for one quote inside the text.
                    Dim sb As New StringBuilder
                    Dim j As Integer = i + 1
                    Do
                        If j >= s.Length Then Throw New FormatException("Missing closing quote in the selection formula: " & s)
                        If s(j) = c Then
                            If j + 1 < s.Length AndAlso s(j + 1) = c Then
                                sb.Append(c)
                                j += 2
                            Else
                                Exit Do
                            End If
                        Else
                            sb.Append(s(j))
                            j += 1
                        End If
                    Loop
                    lst.Add(New Token(eToken.Value, "'", sb.ToString))
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = s.IndexOf("#"c, i + 1)
                    If j < 0 Then Throw New FormatException("Missing closing # in the selection formula: " & s)
                    lst.Add(New Token(eToken.Value, "#", Date.Parse(s.Substring(i + 1, j - i - 1), CultureInfo.CurrentCulture)))
                    i = j + 1
                ElseIf Char.IsDigit(c) Or (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                    Dim j As Integer = i
                    Do While j < s.Length AndAlso (Char.IsDigit(s(j)) Or s(j) = "."c)
                        j += 1
                    Loop
                    Dim sNumber As String = s.Substring(i, j - i)
                    If sNumber.Contains(".") Then
                        lst.Add(New Token(eToken.Value, sNumber, Decimal.Parse(sNumber, CultureInfo.InvariantCulture)))
                    ElseIf sNumber.Length < 10 Then
                        lst.Add(New Token(eToken.Value, sNumber, Integer.Parse(sNumber, CultureInfo.InvariantCulture)))
                    Else
                        lst.Add(New Token(eToken.Value, sNumber, Long.Parse(sNumber, CultureInfo.InvariantCulture)))
                    End If
                    i = j
                ElseIf Char.IsLetter(c) Or c = "_"c Then
                    Dim j As Integer = i
                    Do While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) Or s(j) = "_"c)
                        j += 1
                    Loop
                    Dim sWord As String = s.Substring(i, j - i).ToUpperInvariant
                    i = j
                    Select Case sWord
                        Case "AND", "OR", "NOT", "IN", "TO"
                            lst.Add(New Token(eToken.Word, sWord))
                        Case "TRUE", "FALSE"
                            lst.Add(New Token(eToken.Value, sWord, sWord = "TRUE"))
                        Case "DATETIME", "DATE", "DATETIMEVALUE", "DATEVALUE"
                            ' DateTime (yyyy, mm, dd[, hh, nn, ss]); a following #...# or quoted
                            ' date is read as it stands.
                            Dim k As Integer = i
                            Do While k < s.Length AndAlso Char.IsWhiteSpace(s(k))
                                k += 1
                            Loop
                            If k < s.Length AndAlso s(k) = "("c Then
                                Dim iClose As Integer = s.IndexOf(")"c, k)
                                If iClose < 0 Then Throw New FormatException("Missing ) in the selection formula: " & s)
                                Dim aNumber() As String = s.Substring(k + 1, iClose - k - 1).Split(","c)
                                Dim n(5) As Integer
                                For m As Integer = 0 To Math.Min(aNumber.Length, 6) - 1
                                    n(m) = Integer.Parse(aNumber(m).Trim, CultureInfo.InvariantCulture)
                                Next
                                lst.Add(New Token(eToken.Value, sWord, New Date(n(0), n(1), n(2), n(3), n(4), n(5))))
                                i = iClose + 1
                            End If
                        Case Else
                            ' Any other word throws, so formula functions such as ToText or
                            ' UpperCase and operators such as Like, StartsWith or the exclusive
                            ' ranges _to and to_ fail here, although Crystal Reports accepts them.
                            Throw New FormatException("'" & sWord & "' is not understood in the selection formula: " & s)
                    End Select
                ElseIf c = "<"c Or c = ">"c Or c = "="c Then
                    If i + 1 < s.Length AndAlso (s(i + 1) = "="c Or (c = "<"c And s(i + 1) = ">"c)) Then
                        lst.Add(New Token(eToken.Symbol, s.Substring(i, 2)))
                        i += 2
                    Else
                        lst.Add(New Token(eToken.Symbol, c))
                        i += 1
                    End If
                ElseIf "()[],-+".IndexOf(c) >= 0 Then
                    lst.Add(New Token(eToken.Symbol, c))
                    i += 1
                Else
                    ' Any character outside this set throws, so Crystal's other operators such as
                    ' *, /, & and ^, and // comments, are rejected here although Crystal Reports
                    ' accepts them.
                    Throw New FormatException("'" & c & "' is not understood in the selection formula: " & s)
                End If
            Loop
            Return lst
        End Function

    End Class

End Namespace
