' Stand-in for WMI (System.Management): ManagementObjectSearcher, ManagementObjectCollection and
' ManagementObject, with only the members Business Suite calls. A query "SELECT * FROM <class>"
' returns the instances that Win32Classes.vb reads from this machine.

Imports System.Text.RegularExpressions

Namespace System.Management

    ''' <summary>
    ''' Runs a WQL query of the form "SELECT * FROM Win32_Xxx" against this machine.
    ''' </summary>
    Public Class ManagementObjectSearcher
        Private ReadOnly sQuery As String

        Public Sub New(ByVal queryString As String)
            sQuery = queryString
        End Sub

        ''' <summary>
        ''' The instances of the class named after FROM; an unknown class throws, as WMI does.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim mtFrom As Match = Regex.Match(If(sQuery, ""), "\bFROM\s+(\w+)", RegexOptions.IgnoreCase)
            If Not mtFrom.Success Then Throw New ArgumentException("Invalid query: " & sQuery)
            Return New ManagementObjectCollection(Win32Classes.Instances(mtFrom.Groups(1).Value))
        End Function
    End Class

    ''' <summary>
    ''' The instances a query returned, walked with For Each.
    ''' </summary>
    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly lstObjects As List(Of ManagementObject)

        Friend Sub New(ByVal objects As List(Of ManagementObject))
            lstObjects = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstObjects.GetEnumerator
        End Function
    End Class

    ''' <summary>
    ''' One instance of a WMI class: its properties by name. A property the machine does not tell
    ''' is Nothing, as a null WMI property.
    ''' </summary>
    Public Class ManagementObject
        Private ReadOnly sClassName As String
        Private ReadOnly htProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal className As String)
            sClassName = className
        End Sub

        Friend Sub SetProperty(ByVal propertyName As String, ByVal value As Object)
            htProperties(propertyName) = value
        End Sub

        ''' <summary>
        ''' The value of a property of the class; a name the class does not have throws "Not
        ''' found", as WMI does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If Not htProperties.ContainsKey(propertyName) Then Throw New ArgumentException("Not found: " & sClassName & "." & propertyName)
                Return htProperties(propertyName)
            End Get
        End Property
    End Class

End Namespace
