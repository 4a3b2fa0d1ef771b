' Holds the organization information form: a Windows Forms dialog whose designer-declared controls
' cover organization details, address pickers, contact fields and a set of images with width and
' height settings. The constructor builds the controls, and Dispose releases the designer
' component container. The private fields keep the form's working state, including the last chosen
' country, state, city and field IDs, image bytes, strings, flags and message results. They also
' hold helper objects that are created once per form instance.
Imports System.Net.Mail
Imports System.Web.Services.Protocols
Imports EagleControlLibrary.EagleClass
Imports NebulaClassLibrary.NebulaClass

Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Calls the base Form constructor first and then InitializeComponent. Every WithEvents control
    ''' field below stays Nothing until that call assigns it, so any code that touches a control
    ''' must run after InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A disposing value of True means Dispose was called from code rather than from the finalizer.
    ''' Only in that case is the components container released, because managed objects may already
    ''' be finalized otherwise. The base call runs in both cases so the Form can release its own
    ''' resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a control attaches any handler
    ''' declared with Handles on that field. Assigning a different control detaches the handlers
    ''' from the old one.
    ''' </summary>
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents btnEditStateName As System.Windows.Forms.Button
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnEditCityName As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents btnClearImage As System.Windows.Forms.Button
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents chkLetterHeadImage As System.Windows.Forms.CheckBox
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents txtLocationContact As System.Windows.Forms.TextBox
    Friend WithEvents tabDetail As System.Windows.Forms.TabPage
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganizationName As System.Windows.Forms.Label
    Friend WithEvents lblLetterHead As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtOrganizationName As System.Windows.Forms.TextBox
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents infToBeOverride As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
    Friend WithEvents lblLogo01 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblAccreditor01 As System.Windows.Forms.Label
    Friend WithEvents lblCertificationBody01 As System.Windows.Forms.Label
    Friend WithEvents lblTradeMark01 As System.Windows.Forms.Label
    ''' <summary>
    ''' The NumberUpDown fields come in width and height pairs. Each pair shares its name stem with
    ''' one of the picture boxes: logo, trade mark, certification body, accreditor and artistic
    ''' name.
    ''' </summary>
    Friend WithEvents nudTradeMarkWidth As RalleTro.NumberUpDown
    Friend WithEvents nudTradeMarkHeight As RalleTro.NumberUpDown
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents nudCertificationBodyWidth As RalleTro.NumberUpDown
    Friend WithEvents nudCertificationBodyHeight As RalleTro.NumberUpDown
    Friend WithEvents lblRegNo As System.Windows.Forms.Label
    Friend WithEvents nudAccreditorHeight As RalleTro.NumberUpDown
    Friend WithEvents btnEditFieldName As System.Windows.Forms.Button
    Friend WithEvents fcbFieldName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents nudAccreditorWidth As RalleTro.NumberUpDown
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents infSelectImage As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents nudArtisticNameHeight As RalleTro.NumberUpDown
    Friend WithEvents txtOrganizationBranch As System.Windows.Forms.TextBox
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents ArtisticName01 As System.Windows.Forms.Label
    Friend WithEvents lnkSubmitDirectory As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents nudArtisticNameWidth As RalleTro.NumberUpDown
    Friend WithEvents lblOrganizationCode As System.Windows.Forms.Label
    Friend WithEvents txtOrganizationCode As System.Windows.Forms.TextBox
    Friend WithEvents nudLogoHeight As RalleTro.NumberUpDown
    Friend WithEvents txtOrganizationNote As System.Windows.Forms.TextBox
    Friend WithEvents tbcOrganization As System.Windows.Forms.TabControl
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picTradeMark As System.Windows.Forms.PictureBox
    Friend WithEvents lblTradeMark As System.Windows.Forms.Label
    Friend WithEvents nudLogoWidth As RalleTro.NumberUpDown
    Friend WithEvents gbxUpdateImage As System.Windows.Forms.GroupBox
    Friend WithEvents lblOrganizationBranch As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents tabImage As System.Windows.Forms.TabPage
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblCertificationBody As System.Windows.Forms.Label
    Friend WithEvents lblOrganizationNote As System.Windows.Forms.Label
    Friend WithEvents picArtisticName As System.Windows.Forms.PictureBox
    Friend WithEvents lblAccreditor As System.Windows.Forms.Label
    Friend WithEvents picCertificationBody As System.Windows.Forms.PictureBox
    Friend WithEvents picAccreditor As System.Windows.Forms.PictureBox
    Friend WithEvents lblArtisticName As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region
 
    ''' <summary>
    ''' Class-level Dim is Private. In Visual Basic these initializers run after MyBase.New and
    ''' before InitializeComponent, so each form instance gets its own helper objects before any
    ''' control exists.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' Stays Nothing until assigned, so code must test for Nothing before reading its Length.
    ''' </summary>
    Private gBlankImage As Byte()

    ''' <summary>
    ''' Byte holds only 0 to 255, and a larger value converted into it raises an overflow.
    ''' </summary>
    Private iAddressFormat As Byte

    ''' <summary>
    ''' These IDs are Short, limited to -32768 through 32767. Converting a larger database value
    ''' into one of them overflows. Each starts at 0 until set.
    ''' </summary>
    Private iLastCountryID As Short
    Private iLastStateID As Short
    Private iLastCityID As Short
    Private iOrganizationID As Short
    Private iLastFieldID As Short

    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private iCompanyID As Integer
    Private iCommunicationID As Integer

    ''' <summary>
    ''' All these strings start as Nothing rather than an empty string, so string methods called on
    ''' them before assignment fail.
    ''' </summary>
    Private sAddress As String
    Private sTargetPicture As String
    Private tMailAddress As String
    Private sMeasurement As String
    Private sSupportName As String
    Private sComma As String
    Private sQueryString As String

    ''' <summary>
    ''' The array is Nothing until it is assigned or ReDim'd, and its bounds are fixed only at that
    ''' point.
    ''' </summary>
    Private aRegMsg() As String

    ''' <summary>
    ''' A standalone PictureBox created with the form. This declaration does not place it in any
    ''' control collection.
    ''' </summary>
    Private picTargetPicture As New PictureBox

    ''' <summary>
    ''' In a single Dim or Private line, one As clause types every name before it, so both
    ''' bNotInitialize and bDataChanged are Boolean and start False.
    ''' </summary>
    Private bNotInitialize, bDataChanged As Boolean
    Private bmm As Boolean
    Private bErrorCaught As Boolean
    Private bSupportAdd As Boolean

    ''' <summary>
    ''' Both fields are MsgBoxResult. Their default value of 0 matches none of the enum's named
    ''' results, such as Ok = 1.
    ''' </summary>
    Private mbrOkCancel, mbrYesNo As MsgBoxResult

    Private ctlForm, ctlContainer As Control

    ''' <summary>
    ''' A non-generic Hashtable takes Object keys and values, so whatever is read back must be cast
    ''' by the caller.
    ''' </summary>
    Private htSI As New Hashtable

    ''' <summary>
    ''' New creates a separate frmStatus and mdiBusinessSuite for each instance of this form,
    ''' distinct from the Visual Basic default form instances.
    ''' </summary>
    Private StatusForm As New frmStatus
    Private MDI As New mdiBusinessSuite

End Class 'frmOrganizationInformation
