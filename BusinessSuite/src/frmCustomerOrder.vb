' Declares the fields and lifetime handling of a Windows Form built from standard controls plus
' grid, combo-box and number-box controls from two external control libraries. Construction runs
' in a fixed order: the base Form is built, then the fields created with New are initialized, then
' InitializeComponent runs. Dispose releases the components container only on an explicit dispose
' and always passes the call on to the base form. The private fields below hold the form's working
' state; until assigned, numbers read 0, flags read False, and strings, data objects and controls
' read Nothing.
Imports EagleControlLibrary
Imports RalleTro

Partial Public Class frmCustomerOrder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Because of the explicit MyBase.New call, Visual Basic runs the field initializers for
    ''' clsEagle, clsNebula, clsMDI and MDI after the base Form exists but before
    ''' InitializeComponent, so those objects are ready before any control is set up.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called from code; on the finalizer path it is
        ' False and managed objects such as the container are left alone, since they may already
        ' have been finalized.
        If disposing Then
            ' components stays Nothing unless something assigns a container, so this check keeps
            ' Dispose from throwing a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so that Form can release its window handle and child
        ' controls whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Disposing this container in Dispose also disposes every component it holds, tying their
    ''' lifetime to the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses, and assigning a new
    ''' instance to a field moves those handlers to it; Friend makes each control reachable from
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents numOrderQuantity As RalleTro.NumberBox
    Friend WithEvents lblOrderQuantity As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dteOrderDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    ''' <summary>
    ''' A DataGridTableStyle applies to a DataGrid only when its MappingName matches the name of the
    ''' bound table, and each DataGridTextBoxColumn likewise matches a column through its own
    ''' MappingName.
    ''' </summary>
    Friend WithEvents dgsProduct As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colProductName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colProductNo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colProduceTime As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colCategoryID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colCustomerID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colProductUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdCustomerOrder As EagleControlLibrary.CustomerOrderGrid
    Friend WithEvents grdProductPrice As EagleControlLibrary.ProductPriceGrid
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents fcbDeliveryAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxOrderItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblOrderRemark As System.Windows.Forms.Label
    Friend WithEvents gbxCustomerOrder As System.Windows.Forms.GroupBox
    Friend WithEvents lblDeliveryAttention As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblInvoiceAttention As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceTo As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents tbcCustomerOrder As System.Windows.Forms.TabControl
    Friend WithEvents fcbInvoiceCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblDeliveryAddress As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txtDeliveryAddress As System.Windows.Forms.TextBox
    Friend WithEvents numOrderInstDeposit As RalleTro.NumberBox
    Friend WithEvents lblOrderInstDeposit As System.Windows.Forms.Label
    Friend WithEvents btnOrderDeposit As System.Windows.Forms.Button
    Friend WithEvents lblOrderNote As System.Windows.Forms.Label
    Friend WithEvents txtOrderNote As System.Windows.Forms.TextBox
    Friend WithEvents lblDeliveryCustomer As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryTo As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderRemark As System.Windows.Forms.TextBox
    Friend WithEvents fcbOrderNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbOrderAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryVia As System.Windows.Forms.Label
    ''' <summary>
    ''' ContextMenu and MenuItem are the classic Windows Forms menu classes; a MenuItem raises Click
    ''' when chosen, which a Handles clause on cmnHelp or cmnChangeLabel can receive.
    ''' </summary>
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents numOrderPrice As RalleTro.NumberBox
    Friend WithEvents numOrderFee As RalleTro.NumberBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents fcbCustomerWithOfferOrder As EagleControlLibrary.FieldComboBox
    Friend WithEvents numOrderExtended As RalleTro.NumberBox
    Friend WithEvents lblDeliveryTo As System.Windows.Forms.Label
    Friend WithEvents fcbDeliveryCustomer As EagleControlLibrary.FieldComboBox
    ''' <summary>
    ''' A StatusBarPanel shows its text only while the StatusBar holding it has ShowPanels set to
    ''' True.
    ''' </summary>
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblOrderExtended As System.Windows.Forms.Label
    Friend WithEvents fcbInvoiceAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents tabAddress As System.Windows.Forms.TabPage
    Friend WithEvents lblOrderPrice As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkInvoiceAfterInstClear As System.Windows.Forms.CheckBox
    Friend WithEvents nudOrderDiscount As RalleTro.NumberUpDown
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblOrderAttention As System.Windows.Forms.Label
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents lblOrderETA As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceAddress As System.Windows.Forms.Label
    Friend WithEvents lblOrderDiscount As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents nudOrderCharge As RalleTro.NumberUpDown
    Friend WithEvents pnlGST As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlTax As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tabParticular As System.Windows.Forms.TabPage
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceCustomer As System.Windows.Forms.Label
    Friend WithEvents dteOrderETA As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlProductNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents txtInvoiceTo As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblOrderCharge As System.Windows.Forms.Label
    Friend WithEvents numOrderDiscountSum As RalleTro.NumberBox
    Friend WithEvents lblOrderFee As System.Windows.Forms.Label
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents numOrderInstAmount As RalleTro.NumberBox
    Friend WithEvents lblOrderDiscountSum As System.Windows.Forms.Label
    Friend WithEvents lblOrderInstAmount As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Each form instance creates its own helper objects here, so two open copies of the form never
    ''' share these instances through these fields.
    ''' </summary>
    Private clsEagle As New EagleClass()
    Private clsNebula As New NebulaClassLibrary.NebulaClass()
    Private clsMDI As New clsMDIClass()
    Private iSecondAdd As Double
    ''' <summary>
    ''' Byte is unsigned, 0 to 255; with Visual Basic's default overflow checking, assigning a value
    ''' outside that range throws an OverflowException instead of wrapping.
    ''' </summary>
    Private alFinanceTool As Byte
    Private iCurrencyDecimal As Byte
    ''' <summary>
    ''' Short holds -32768 to 32767, so an assigned value beyond that range also throws an
    ''' OverflowException.
    ''' </summary>
    Private iInstCurrencyID As Short
    Private iPriceID As Integer
    Private iOfferID As Integer
    Private iProductID As Integer
    Private iOrderID As Integer
    Private iLastCustomerID As Integer
    Private iOrderInstID As Integer
    ''' <summary>
    ''' These strings start as Nothing, not an empty string, so code must assign them or allow for
    ''' Nothing before calling string methods on them.
    ''' </summary>
    Private sOrderNo As String
    Private sCurrencySymbol As String
    Private sOrderAttention As String
    Private sDeliveryAttention As String
    Private sInvoiceAttention As String
    Private sTEMP As String
    ''' <summary>
    ''' Decimal keeps 28 to 29 significant digits in base 10, so a value such as 0.1 is stored
    ''' exactly, and sums like 0.1 + 0.2 equal 0.3, which Double does not guarantee.
    ''' </summary>
    Private cOfferTax As Decimal
    Private cOfferGST As Decimal
    Private cOrderDiscount As Decimal
    Private mOrderSurcharge As Decimal
    Private mPaymentFee As Decimal
    Private cPaymentCharge As Decimal
    Private mShipFee As Decimal
    Private cShipCharge As Decimal
    Private dOrderQuantity As Decimal
    Private dDeliveryQuantity As Decimal
    ''' <summary>
    ''' Every Boolean flag in this group starts False, so any test of one before it is assigned
    ''' takes the False branch.
    ''' </summary>
    Private bDepositReceive As Boolean
    Private bPriceInOrder As Boolean
    Private bOrderInstPrint As Boolean
    Private bOrderInstClear As Boolean
    Private bInstStartDelivery As Boolean
    Private bOrderClear As Boolean
    Private bPaySameHQ As Boolean
    Private bShipSameHQ As Boolean
    Private bLockPayment As Boolean
    Private bLockShip As Boolean
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    Private bTabSelect As Boolean
    Private bChangeDate As Boolean
    ''' <summary>
    ''' These lengths are Short, so each must stay within -32768 to 32767.
    ''' </summary>
    Private iPrefixLen As Short
    Private iDigitLen As Short
    Private iOrderNoLen As Short
    ''' <summary>
    ''' Format strings start as Nothing; passing Nothing as the format to ToString or Format applies
    ''' the general format, for example 1234.5 prints as 1234.5.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sCurrencyFormat As String
    Private sUnitPriceFormat As String
    Private sExchangeRateFormat As String
    Private sDateFormat As String
    Private sPercentFormat As String
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean
    ''' <summary>
    ''' The DataSet and DataRow fields start as Nothing and must be assigned before any member is
    ''' read, or a NullReferenceException is thrown.
    ''' </summary>
    Private dsOrderID As DataSet
    Private rwCustomerOrder As DataRow
    Private rwOrderID As DataRow
    ''' <summary>
    ''' Each MsgBoxResult field holds the button value returned by a MsgBox call; until one is
    ''' stored it holds 0, which matches none of the MsgBoxResult members.
    ''' </summary>
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Both Control fields start as Nothing and hold only a reference to a control, so assigning or
    ''' clearing them neither creates nor disposes the control.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' A new mdiBusinessSuite is created for each instance of this form at construction, in the
    ''' same initializer step as the helper objects above.
    ''' </summary>
    Private MDI As New mdiBusinessSuite()

End Class
