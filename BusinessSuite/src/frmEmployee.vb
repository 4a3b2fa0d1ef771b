' Defines an employee-record form: a tab control with a particulars page of name, salutation,
' gender, date, identity, number, note, photo and address-format controls, plus correct and delete
' buttons. The constructor runs the base Form setup and then InitializeComponent, which builds
' those controls. Dispose releases the designer component container before the base form cleans
' up. Helper objects, IDs, strings and Boolean flags are kept as form-level fields so every
' handler of the same form instance reads and writes one shared state.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Windows.Forms

Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' VB runs the field initializers (the helper classes, the PictureBox and the mdiBusinessSuite
    ''' instance) right after MyBase.New, so they already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer, so the
        ' component container is released only in that case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs on both paths, including when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and Friend
    ''' makes them visible to other code in the same assembly.
    ''' </summary>
    Friend WithEvents tbcEmployee As System.Windows.Forms.TabControl
    Friend WithEvents tabParticular As System.Windows.Forms.TabPage
    Friend WithEvents btnEditGenderName As System.Windows.Forms.Button
    Friend WithEvents btnEditSaluteName As System.Windows.Forms.Button
    Friend WithEvents lblGivenName As System.Windows.Forms.Label
    Friend WithEvents txtGivenName As System.Windows.Forms.TextBox
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents fcbSaluteName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents fcbGenderName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDateLeft As System.Windows.Forms.Label
    Friend WithEvents dteDateLeft As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDateJoin As System.Windows.Forms.Label
    Friend WithEvents lblDateBirth As System.Windows.Forms.Label
    Friend WithEvents dteDateJoin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtIdentityNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentityNo As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeNo As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents chkDisconEmployee As System.Windows.Forms.CheckBox
    Friend WithEvents lblEmployeeNote As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeNote As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployeePhoto As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
#End Region
    ''' <summary>
    ''' Each form instance creates its own helper objects, so their state is not shared between two
    ''' open employee forms.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClass
    Dim clsMDI As New clsMDIClass

#Region " Holder "

    ''' <summary>
    ''' A Byte holds only 0 to 255.
    ''' </summary>
    Dim iAddressFormat As Byte

    ''' <summary>
    ''' These Short fields hold -32768 to 32767, so an ID above 32767 overflows on assignment.
    ''' </summary>
    Dim iLastSaluteID As Short
    Dim iLastGenderID As Short
    Dim iLastDepartmentID As Short
    Dim iLastTitleID As Short
    Dim iLastCountryID As Short
    Dim iLastStateID As Short
    Dim iLastCityID As Short

    ''' <summary>
    ''' Integer IDs default to 0 until assigned.
    ''' </summary>
    Dim iEmployeeID As Integer
    Dim iPersonID As Integer
    Dim iPositionID As Integer
    Dim iCommunicationID As Integer

    Dim iCountAdd As Integer
    Dim iTEMP As Integer

    Dim sRadioButton As String
    Dim sNextEmployeeNo As String
    Dim sTargetPicture As String
    Dim tMailAddress As String
    Dim sSupportName As String
    Dim sComma As String

    Dim tPersonNote As String

    Dim bEmployeeUsed As Boolean
    Dim bEmployeeActive As Boolean
    Dim bOldPosition As Boolean
    Dim bDisconPerson As Boolean

    ''' <summary>
    ''' Stays Nothing until an array is assigned.
    ''' </summary>
    Dim gBlankImage() As Byte

    ''' <summary>
    ''' Both names get the Short type, because As applies to every name in the list.
    ''' </summary>
    Dim iPrefixLen, iDigitLen As Short
    Dim sFirstEmployeeNo As String

#End Region

#Region " Employee Variables "

    Dim sGender As String

#End Region

#Region " Employee Grid DDL "
    Friend WithEvents lblSaluteName As System.Windows.Forms.Label
    Dim sDateFormat As String
#End Region

#Region " Flag, Button Holder "

    ''' <summary>
    ''' Boolean flags start False for each new form instance.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCellChange As Boolean
    Dim bImport As Boolean
    Dim bReset As Boolean
    Dim bToTextSub As Boolean

    Dim bDataChanged As Boolean
    Dim bErrorCaught As Boolean
    Dim bNewClick As Boolean
    Dim bSupportAdd As Boolean

    ''' <summary>
    ''' Each field keeps only the most recent answer assigned to it.
    ''' </summary>
    Dim mbrOkCancel As MsgBoxResult
    Dim mbrYesNo As MsgBoxResult

    ''' <summary>
    ''' Control references stay Nothing until code assigns them.
    ''' </summary>
    Dim ctlForm As Control
    Dim ctlContainer As Control

#End Region
    ''' <summary>
    ''' A separate PictureBox is made for each form instance as the form is constructed.
    ''' </summary>
    Dim picTargetPicture As New PictureBox
    Dim ctlRadioButton As RadioButton
    ''' <summary>
    ''' Each constructed form creates its own new mdiBusinessSuite object.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite

End Class
