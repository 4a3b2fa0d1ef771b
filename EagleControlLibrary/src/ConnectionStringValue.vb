''' <summary>
''' How the grids and combo boxes write a SQL login into their connection strings.
''' </summary>
Friend Module ConnectionStringValue

    ''' <summary>
    ''' A user ID or password as one connection string value: in double quotes, its own double quotes
    ''' doubled, so that a ; or = in it stays part of it.
    ''' </summary>
    Friend Function 取連線字串值(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", """""") & """"
    End Function

End Module
