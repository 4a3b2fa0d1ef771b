' Stand-in for Crystal Reports: the CrystalDecisions.Shared types Business Suite uses (enums, parameter
' values and table logon information).

Namespace CrystalDecisions.Shared

    Public Enum ReportObjectKind
        FieldObject
        TextObject
        LineObject
        BoxObject
        BlobFieldObject
        PictureObject
    End Enum

    Public Enum Alignment
        DefaultAlign
        LeftAlign
        HorizontalCenterAlign
        RightAlign
        Justified
        [Decimal]
    End Enum

    Public Enum DayFormat
        NumericDay
        LeadingZeroNumericDay
    End Enum

    Public Enum MonthFormat
        NumericMonth
        LeadingZeroNumericMonth
        ShortMonth
    End Enum

    Public Enum YearFormat
        LongYear
        ShortYear
    End Enum

    Public Enum LineStyle
        SingleLine
        DashLine
        DotLine
    End Enum

    ''' <summary>
    ''' Only PDF is listed here, while the library's ExportFormatType also has other formats such as
    ''' Excel and Word.
    ''' </summary>
    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation
        Portrait
        Landscape
    End Enum

    Public Enum PaperSize
        DefaultPaperSize
        PaperA5
    End Enum

    Public Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue : Inherits ParameterValue
        Public Value As Object
    End Class

    Public Class ParameterValues : Inherits List(Of ParameterValue)
    End Class

    Public Class ParameterField
        Public ParameterFieldName As String
        Public ReadOnly CurrentValues As New ParameterValues
    End Class

    ''' <summary>
    ''' Parameter values handed to a report. A name given more than once takes its last value.
    ''' </summary>
    Public Class ParameterFields : Inherits List(Of ParameterField)

        Friend Function TryGetValue(ByVal sName As String, ByRef oValue As Object) As Boolean
            For i As Integer = Count - 1 To 0 Step -1
                If String.Equals(Item(i).ParameterFieldName, sName, StringComparison.OrdinalIgnoreCase) AndAlso Item(i).CurrentValues.Count > 0 Then
                    Dim oLast As ParameterValue = Item(i).CurrentValues(Item(i).CurrentValues.Count - 1)
                    If TypeOf oLast Is ParameterDiscreteValue Then oValue = DirectCast(oLast, ParameterDiscreteValue).Value
                    Return True
                End If
            Next
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Where the rows of a table are read. An empty UserID means Windows sign-in (integrated security).
    ''' </summary>
    Public Class ConnectionInfo
        Public ServerName As String = ""
        Public DatabaseName As String = ""
        Public UserID As String = ""
        Public Password As String = ""

        Friend Function ConnectionString() As String
            Dim sb As New System.Data.SqlClient.SqlConnectionStringBuilder
            sb.DataSource = ServerName
            sb.InitialCatalog = DatabaseName
            ' An empty UserID is what selects integrated security here, while the library's
            ' ConnectionInfo has its own IntegratedSecurity property for that.
            If UserID = "" Then
                sb.IntegratedSecurity = True
            Else
                sb.UserID = UserID
                sb.Password = Password
            End If
            Return sb.ConnectionString
        End Function
    End Class

    Public Class TableLogOnInfo
        Public ConnectionInfo As New ConnectionInfo
    End Class

End Namespace
