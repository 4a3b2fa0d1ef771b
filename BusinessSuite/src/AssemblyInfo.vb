Imports System.Reflection

''' <summary>The title, description and copyright the program's assembly carries (shown by About).</summary>
Public Class AssemblyInfo

    Private asmProgram As [Assembly] = GetType(AssemblyInfo).Assembly

    Public ReadOnly Property Title() As String
        Get
            Dim atrTitle() As Object = asmProgram.GetCustomAttributes(GetType(AssemblyTitleAttribute), False)
            If atrTitle.Length > 0 Then Return CType(atrTitle(0), AssemblyTitleAttribute).Title
            Return asmProgram.GetName.Name
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Dim atrDescription() As Object = asmProgram.GetCustomAttributes(GetType(AssemblyDescriptionAttribute), False)
            If atrDescription.Length > 0 Then Return CType(atrDescription(0), AssemblyDescriptionAttribute).Description
            Return ""
        End Get
    End Property

    Public ReadOnly Property Copyright() As String
        Get
            Dim atrCopyright() As Object = asmProgram.GetCustomAttributes(GetType(AssemblyCopyrightAttribute), False)
            If atrCopyright.Length > 0 Then Return CType(atrCopyright(0), AssemblyCopyrightAttribute).Copyright
            Return ""
        End Get
    End Property

End Class
