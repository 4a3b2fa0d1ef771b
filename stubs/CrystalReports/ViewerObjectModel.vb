' Stand-in for Crystal Reports: the page objects of CrystalDecisions.CrystalReports.ViewerObjectModel, one
' section instance for each section shown and one object instance for each object shown in it.

Namespace CrystalDecisions.CrystalReports.ViewerObjectModel

    Public Class ReportObjectInstance
        Public ReadOnly Name As String
        Public ToolTip As String = ""

        Friend Sub New(ByVal sName As String)
            Name = sName
        End Sub
    End Class

    Public Class SectionInstance
        Public ReadOnly Name As String
        Public ReadOnly ReportObjectInstances As New List(Of ReportObjectInstance)

        Friend Sub New(ByVal sName As String)
            Name = sName
        End Sub
    End Class

    Public Class PageObject
        Public ReadOnly SectionInstances As New List(Of SectionInstance)
    End Class

End Namespace

' The real library's CrystalDecisions.ReportSource namespace; Business Suite imports it but uses none of
' its members.
Namespace CrystalDecisions.ReportSource
End Namespace
