' Holds the form class's state: library objects whose events it can handle, lookup hashtables,
' product identifiers, and class-wide shared tables. It also holds the designer constructor and
' the Dispose override.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Imports System.Web.HttpUtility
Imports Microsoft.Win32

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

    'Variables
    '---------
    Public WithEvents clsEagle As New EagleClass
    Public WithEvents clsNebula As New NebulaClassLibrary.NebulaClass
    Public WithEvents clsMDI As New clsMDIClass
    Dim sVersion As String = "1.4.3"
    Dim htAccessMenu As New Hashtable
    Dim htBSVersion As New Hashtable
    Dim htBSTip As New Hashtable
    Dim htModule As New Hashtable

    ''' <summary>
    ''' Mirrors sVersion with the dots removed, so 1.4.3 becomes 143.
    ''' </summary>
    Public Shared PRODUCT_VERSION As Integer = 143
    Public Shared PRODUCT_ID As Integer = 3
    ''' <summary>
    ''' Shared fields belong to the class, so every instance sees the same tables and list.
    ''' </summary>
    Public Shared PARAMETER_HASHTABLE As New Hashtable
    Public Shared CONFIG_HASHTABLE As New Hashtable
    Public Shared FORM_OPEN_ARRAYLIST As New ArrayList

    ''' <summary>
    ''' Read once when the class initialises; Nothing if the variable is unset.
    ''' </summary>
    Public Shared SA_PASSWORD As String = Environment.GetEnvironmentVariable("SA_PASSWORD")
    Public Shared DOMAIN As String = "http://www.vendor.example"
    Public Shared SECURE_DOMAIN As String = "https://secure.vendor.example"

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, not during finalisation.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
