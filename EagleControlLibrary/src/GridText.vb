''' <summary>
''' How the grids and combo boxes write a SQL login into their connection strings and typed text
''' into their row filters.
''' </summary>
Friend Module GridText

    ''' <summary>
    ''' A user ID or password as one connection string value: in double quotes, its own double quotes
    ''' doubled, so that a ; or = in it stays part of it.
    ''' </summary>
    Friend Function 取連線字串值(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", """""") & """"
    End Function

    ''' <summary>
    ''' Quotes doubled and the DataView wildcards * % [ ] bracketed, so the text is matched as typed.
    ''' </summary>
    Friend Function fcnLikeText(ByVal sValue As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In sValue
            Select Case c
                Case "'"c : sb.Append("''")
                Case "*"c, "%"c, "["c, "]"c : sb.Append("[").Append(c).Append("]")
                Case Else : sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

End Module
