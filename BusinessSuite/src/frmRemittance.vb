' Declares the state and the designer-built controls of a Windows Forms window that pairs a "from"
' and a "to" side, each with an account, a symbol, a transaction number, a description, a date and
' amount boxes, plus an exchange-rate box, a grid and a status bar. The constructor builds the
' controls, and Dispose releases the component container on an explicit dispose. The fields are
' plain members of the form, so they live exactly as long as the form instance that owns them.
Imports NebulaClassLibrary

Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each form instance builds its own helper objects when it is constructed, before the
    ''' constructor body runs.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Held as a Double, so unlike the Integer fields beside it, it can carry a fractional value.
    ''' </summary>
    Private iSecondAdd As Double
    ''' <summary>
    ''' The Integer fields below start at 0 until code assigns them.
    ''' </summary>
    Private iOrganizationCompanyID As Integer
    Private iRemitID As Integer
    Private iPersonID As Integer
    Private iFromTransactID As Integer
    Private iToTransactID As Integer
    ''' <summary>
    ''' A Decimal avoids binary rounding on money amounts and starts at 0.
    ''' </summary>
    Private mToBalance As Decimal
    ''' <summary>
    ''' The String fields, including the three format fields below, start as Nothing rather than an
    ''' empty string until they are assigned.
    ''' </summary>
    Private sTEMP As String
    Private sGroup As String
    ''' <summary>
    ''' Every Boolean flag in this block starts as False, so each condition reads as off until code
    ''' sets it.
    ''' </summary>
    Private bChequeOut As Boolean
    Private bChequeBook As Boolean
    Private bTransactNoUsed As Boolean
    Private bTransactUsed As Boolean
    Private bVoucherPrint As Boolean
    Private bTransactByOther As Boolean
    Private bGlobalUser As Boolean
    Private bRadioBoxCheckStatus As Boolean
    Private bGenerateTransactNo As Boolean
    Private sCurrencyFormat As String
    Private sExchangeRateFormat As String
    Private sDateFormat As String
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean
    Private bDataChanged As Boolean
    Private bRemoteEdit As Boolean

    ''' <summary>
    ''' These hold the answer of an OK/Cancel or a Yes/No message box so it can be tested after the
    ''' box closes.
    ''' </summary>
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    ''' <summary>
    ''' These are typed as the base Control class, so they can refer to the form itself or to any
    ''' container control.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' A new instance is created with each form rather than being passed in.
    ''' </summary>
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' InitializeComponent has to run first, because it creates the WithEvents controls that every
    ''' other member relies on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call; on the finalizer path
        ' they may already have been finalized.
        If disposing Then
            ' The container can be Nothing when the form holds no components that need one, so it
            ' is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whichever branch was taken, so the window handle and child
        ' controls are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a control to one attaches every
    ''' handler that names that field in a Handles clause.
    ''' </summary>
    Friend WithEvents fcbToAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFromSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFromAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbToSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCheque As System.Windows.Forms.Button
    Friend WithEvents fcbCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFromAccount As System.Windows.Forms.Label
    Friend WithEvents lblToAccount As System.Windows.Forms.Label
    Friend WithEvents btnEditCompany As System.Windows.Forms.Button
    Friend WithEvents txtRemitNote As System.Windows.Forms.TextBox
    Friend WithEvents txtFromTransactNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRemitNote As System.Windows.Forms.Label
    Friend WithEvents numCreditTo As RalleTro.NumberBox
    Friend WithEvents txtToTransactNo As System.Windows.Forms.TextBox
    Friend WithEvents fcbRemitOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblToTransactNo As System.Windows.Forms.Label
    Friend WithEvents chkAllOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents lblRemitOrganization As System.Windows.Forms.Label
    Friend WithEvents lblFromTransactDescription As System.Windows.Forms.Label
    ''' <summary>
    ''' These two panels sit inside barInfo and show text for the from and to sides.
    ''' </summary>
    Friend WithEvents pnlFromAccBal As System.Windows.Forms.StatusBarPanel
    Friend WithEvents dcbFromTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents pnlToAccBal As System.Windows.Forms.StatusBarPanel
    Friend WithEvents dcbToTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblFromRemitDate As System.Windows.Forms.Label
    Friend WithEvents dteFromRemitDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblToRemitDate As System.Windows.Forms.Label
    Friend WithEvents fcbFromAccountTypeWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents dteToRemitDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFromAccountTypeName As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblFromTransactNo As System.Windows.Forms.Label
    Friend WithEvents fcbToAccountTypeWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxRemitTo As System.Windows.Forms.GroupBox
    Friend WithEvents lblToAccountTypeName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblToTransactionDescription As System.Windows.Forms.Label
    Friend WithEvents btnEditAccount As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents gbxForFrom As System.Windows.Forms.GroupBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents chkIndividual As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents infPersonAccount As System.Windows.Forms.Label
    Friend WithEvents chkLeft As System.Windows.Forms.CheckBox
    Friend WithEvents fcbPersonAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents infGroup As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents chkDiscontinued As System.Windows.Forms.CheckBox
    Friend WithEvents numFromDebit As RalleTro.NumberBox
    Friend WithEvents numFromCredit As RalleTro.NumberBox
    Friend WithEvents lblExchangeRate As System.Windows.Forms.Label
    Friend WithEvents lblFromDebit As System.Windows.Forms.Label
    Friend WithEvents lblFromCredit As System.Windows.Forms.Label
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Radio buttons placed in the same container clear one another when one is checked.
    ''' </summary>
    Friend WithEvents radAccountNameNo As System.Windows.Forms.RadioButton
    Friend WithEvents gbxTransactRemitFrom As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid uses a custom control type instead of the standard DataGridView.
    ''' </summary>
    Friend WithEvents grdRemittance As EagleControlLibrary.RemittanceGrid
    Friend WithEvents lblRemitCredit As System.Windows.Forms.Label
    Friend WithEvents numExchangeRate As RalleTro.NumberBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents radSupplierNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents radUnspecified As System.Windows.Forms.RadioButton
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents radOrganizationNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radBankNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radAll As System.Windows.Forms.RadioButton

End Class
