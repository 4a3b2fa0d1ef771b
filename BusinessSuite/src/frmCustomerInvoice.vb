' Holds the state and controls of a Windows Forms invoice form. The constructor builds the control
' tree through InitializeComponent, and Dispose releases the designer component container before
' the base form cleans up. Class-level fields keep helper objects, format strings, lengths, ids,
' data rows and Boolean flags that persist between event handlers for the life of one form
' instance. Every control is a WithEvents field, so handlers bound with Handles clauses follow
' whichever control the field currently holds.
Imports System.Data.SqlClient
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmCustomerInvoice
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These three helpers are created by field initializers, which run after MyBase.New and before
    ''' InitializeComponent, so every new form gets its own instances rather than shared ones.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Byte holds only 0 to 255, and VB checks integer overflow by default, so assigning a larger
    ''' or negative value raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim alFinanceTool As Byte
    Dim iCurrencyDecimal As Byte
    ''' <summary>
    ''' Short holds -32768 to 32767, with the same overflow check as the Byte fields.
    ''' </summary>
    Dim iPaymentTerm As Short
    Dim iCustomerCurID As Short
    Dim iDeliveryID As Integer
    Dim iDeliveryInstID As Integer
    Dim iInvoiceID As Integer
    Dim iCountAdd As Integer
    Dim sInvoiceNo As String
    Dim sInvoiceAttention As String
    ''' <summary>
    ''' Decimal fields start at 0 until assigned.
    ''' </summary>
    Dim mSurcharge As Decimal
    ''' <summary>
    ''' Every Boolean flag starts as False on a new form instance.
    ''' </summary>
    Dim bInvoiceInstPrint As Boolean
    Dim bInstCollectionStart As Boolean
    Dim bContainInDataSet As Boolean
    Dim bPaySameHQ As Boolean
    Dim bLockPayment As Boolean
    Dim iPrefixLen As Short
    Dim iDigitLen As Short
    Dim iInvoiceNoLen As Short
    Dim sProductQuantityFormat As String
    Dim sCurrencyFormat As String
    Dim sPercentFormat As String
    Dim sDateFormat As String
    Dim sFirstInvoiceNo As String
    Dim bNotInitialize As Boolean
    Dim bKeyUpEvent As Boolean
    Dim bCellChange As Boolean
    Dim bReset As Boolean
    Dim bToTextSub As Boolean
    Dim bDeliveryNoSelect As Boolean
    Dim bOrderNoSelect As Boolean
    Dim bInstructionChanged As Boolean
    Dim bItemChanged As Boolean
    Dim bReadInstruction As Boolean
    ''' <summary>
    ''' Both rows start as Nothing, so reading a column before one is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim rwDeliveryOrder As DataRow
    Dim rwCustomerInvoice As DataRow
    Dim mbrOkCancel As MsgBoxResult
    Dim mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' In VB a shared As clause gives every listed name the same type, so ctlForm and ctlContainer
    ''' are both Control.
    ''' </summary>
    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' This initializer constructs a new mdiBusinessSuite each time this form is constructed.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New must run first so the Form base is ready before InitializeComponent creates
    ''' controls and adds them to it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, and managed components are released
        ' only on that path.
        If disposing Then
            ' components can stay Nothing when no designer component needed the container, so this
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True, so the Form always gets to release
        ' its own window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause for this field receive the control's
    ''' events. Assigning another control to the field detaches those handlers from the old control
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents fcbCustomerWithDeliveryUnCollect As EagleControlLibrary.FieldComboBox
    Friend WithEvents numInvoiceDiscountSum As RalleTro.NumberBox
    Friend WithEvents lblInvoiceInstAmount As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceDiscountSum As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTotalOrderDeposit As System.Windows.Forms.Label
    Friend WithEvents pnlOrderNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents numInvoiceExtended As RalleTro.NumberBox
    Friend WithEvents btnDeleteByOrder As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pnlProductNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents numTotalDeposit As RalleTro.NumberBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents fcbDeliveryNoToInvoice As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbOrderNoToInvoice As EagleControlLibrary.FieldComboBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblInvoiceExtended As System.Windows.Forms.Label
    Friend WithEvents btnAddByOrder As System.Windows.Forms.Button
    Friend WithEvents btnAddByDelivery As System.Windows.Forms.Button
    Friend WithEvents lblInvoiceAttention As System.Windows.Forms.Label
    Friend WithEvents btnDeductFromDeposit As System.Windows.Forms.Button
    Friend WithEvents lblInvoiceTo As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceRemark As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryNo As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents numInvoiceInstAmount As RalleTro.NumberBox
    Friend WithEvents numInvoiceInstReceived As RalleTro.NumberBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceRemark As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceInstReceived As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents fcbInvoiceNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents lblInvoiceCustomer As System.Windows.Forms.Label
    Friend WithEvents gbxInvoiceItem As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCustomerInvoice As System.Windows.Forms.GroupBox
    Friend WithEvents dteCollectionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlGST As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fcbInvoiceAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents dteInvoiceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtInvoiceTo As System.Windows.Forms.TextBox
    Friend WithEvents pnlTax As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblInvoiceDate As System.Windows.Forms.Label
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkShowCollectionDone As System.Windows.Forms.CheckBox
    Friend WithEvents txtInvoiceNote As System.Windows.Forms.TextBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents lblCollectionDate As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents grdCustomerInvoice As EagleControlLibrary.CustomerInvoiceGrid
    Friend WithEvents lblInvoiceAddress As System.Windows.Forms.Label
    Friend WithEvents grdDeliveryOrder As EagleControlLibrary.DeliveryOrderGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblInvoiceNote As System.Windows.Forms.Label
    Friend WithEvents btnDeleteByDelivery As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceAddress As System.Windows.Forms.TextBox

#End Region


End Class
