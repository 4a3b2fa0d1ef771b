' Holds the state of an instalment form: the designer-declared controls, helper objects,
' per-record keys and flags, and Friend fields that other code in the same assembly can assign.
' The constructor runs the base Form setup and then InitializeComponent. Dispose releases the
' designer's component container before the base cleanup. Field initializers create the helper
' objects and a new main window object each time the form is constructed.
Imports System.Data.OleDb
Imports NebulaClassLibrary.NebulaClass
Imports Business_Suite.clsMDIClass
Partial Public Class frmInstalment
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Instance field initializers run right after MyBase.New and before InitializeComponent, so
    ''' the helper objects below already exist when the designer code runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True, meaning an explicit Dispose
    ''' call rather than finalization. The null test covers a form whose container was never
    ''' created. MyBase.Dispose runs in both cases, so the base Form always gets its cleanup.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' These fields are WithEvents, so any Handles clauses on them attach when a control is
    ''' assigned. If a field is later reassigned, those handlers move to the new control.
    ''' </summary>
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents numFromExchangeRate As RalleTro.NumberBox
    Friend WithEvents fcbSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents numToExchangeRate As RalleTro.NumberBox
    Friend WithEvents lblToExchangeRate As System.Windows.Forms.Label
    Friend WithEvents lblToCurrency As System.Windows.Forms.Label
    Friend WithEvents lblTransactNote As System.Windows.Forms.Label
    Friend WithEvents fcbToSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents fcbFromSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbToAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents pnlGrandTotal As System.Windows.Forms.StatusBarPanel
    Friend WithEvents nudDepositPercent As RalleTro.NumberUpDown
    Friend WithEvents lblDepositPercent As System.Windows.Forms.Label
    Friend WithEvents pnlTotalInstalment As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlTotalBalance As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnReceiptVoucher As System.Windows.Forms.Button
    Friend WithEvents grdInstalment As EagleControlLibrary.InstalmentGrid
    Friend WithEvents fcbFromAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFromCurrency As System.Windows.Forms.Label
    Friend WithEvents txtTransactNote As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the container that Dispose above releases when disposing is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Initializations "


    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private iCurrencyDecimal As Byte
    Private iSecondAdd As Double
    'Public Key Variables
    Private iInstalmentID As Integer
    ''' <summary>
    ''' These numeric keys hold 0 until they are assigned.
    ''' </summary>
    Private iPersonID As Integer
    Private iFromTransactID As Integer
    Private iToTransactID As Integer

    'Inter-Process Variables
    Private iInstalmentPerID As Integer
    Private iRemitID As Integer
    Private sInstalmentTo As String
    Private sInstalmentAttention As String
    Private tInstalmentAddress As String
    Private mThisInstDebit As Decimal
    Private mThisInstCredit As Decimal

    'Privately Used
    Private bTransactNoUsed As Boolean
    Private bGlobalUser As Boolean
    Private bMultiCurrency As Boolean
    Private bSameFromCurrency As Boolean
    Private bSameToCurrency As Boolean
    Private bChequeOut As Boolean
    Private bPayVoucherIssued As Boolean
    Private bReceiptIssued As Boolean


    Private sCurrencyFormat As String
    Private sExchangeRateFormat As String
    Private sDateFormat As String
    ''' <summary>
    ''' Each of these flags starts False for every new instance of the form.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean
    Private bDataChanged As Boolean
    ''' <summary>
    ''' This stays Nothing until a row is assigned to it.
    ''' </summary>
    Private rwInstalmentTransact As DataRow
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control

    'Public Properties
    Friend rsUnregCompany As String
    Friend riInstCurrencyID As Short
    Friend riFromCompanyID As Integer
    Friend riToCompanyID As Integer
    Friend riPersonID As Integer
    Friend riPurchaseInstID As Integer
    Friend riBillInstID As Integer
    Friend riBuyInstID As Integer
    Friend riOrderInstID As Integer
    Friend riInvoiceInstID As Integer
    Friend riSaleInstID As Integer
    Friend rsCurrencySymbol As String
    Friend rmInstAmount As Decimal
    Friend rdInstDepositUsed As Decimal
    Friend rdTotalInstDebit As Decimal
    Friend rdTotalInstCredit As Decimal
    ''' <summary>
    ''' Until it is assigned, this holds the enum's zero value.
    ''' </summary>
    Friend reTransactType As eTransactType

    ''' <summary>
    ''' Dim at class level makes this field Private. Each form instance builds its own new
    ''' mdiBusinessSuite object rather than referring to one that is already open.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite
#End Region

End Class
