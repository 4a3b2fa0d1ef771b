' Declares the working state and the control references of a Windows Forms sale-entry form. Each
' instance owns library class instances, an MDI helper, numeric, text and Boolean fields, a
' DataSet with two DataRow references, and message box results. The constructor leaves all control
' creation to InitializeComponent. Dispose releases the components container before the base form
' cleans up. Because the class is Partial, these fields are shared with every other declaration of
' the same class, so one set of state exists per form instance.
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports System.Drawing.Printing

Partial Public Class frmProductSale : Inherits System.Windows.Forms.Form
#Region "變數宣告"
    ' 類別 
    Dim clsEagle As New EagleClass
    ''' <summary>
    ''' Field initializers run as each form is constructed, before InitializeComponent is called, so
    ''' every form gets its own library instances rather than sharing one.
    ''' </summary>
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass


    ' 數值 
    Private alFinanceTool As Byte
    ''' <summary>
    ''' A Byte holds only 0 to 255; converting a larger or negative value into it raises an
    ''' OverflowException.
    ''' </summary>
    Private iCurrencyDecimal As Byte
    Private iSaleID As Int32
    Private iSaleInstID, iProductID As Int32
    Private iCountAdd As Int32

    ''' <summary>
    ''' Int16 holds -32768 to 32767, a narrower range than the Int32 fields above.
    ''' </summary>
    Private iCustomerCurID As Int16
    Private sSaleNo, sCurrencySymbol As String
    Private sSaleAttention, sSendAttention As String
    Private sTEMP As String
    ''' <summary>
    ''' Decimal keeps base-10 values exact, so 0.1 plus 0.2 is exactly 0.3 here, unlike with Double.
    ''' Every one of these fields starts at 0 until it is assigned.
    ''' </summary>
    Private mPrice, cCharge, mFee, dSaleQuantity, dQuantityOut, dProductBalance, dProductMOQ As Decimal
    Private cOfferTax, cOfferGST As Decimal
    Private mPaymentFee, cPaymentCharge, mShipFee, cShipCharge As Decimal
    Private dSaleSurcharge, dSaleDiscount As Decimal
    Private mSaleInstAmount, mSaleTaxedTotal, mAdjustmentLimit As Decimal
    ''' <summary>
    ''' Boolean fields start as False, so each of these flags reads as off until code sets it.
    ''' </summary>
    Private bSaleInstPrint, bSaleCollectionDone As Boolean
    Private bProductInSale, bSaleCollectionStart As Boolean
    Private bPaySameHQ, bShipSameHQ, bOptionShipFromStock, bOptionLockShipFromStock As Boolean
    Private bIntangibleItem, bDateMustSequent, bTabSelect As Boolean
    Private bWarehousingLic, bFinanceToolLic As Boolean

    ''' <summary>
    ''' Short is the same type as Int16, so these lengths share its -32768 to 32767 range.
    ''' </summary>
    Private iPrefixLen, iDigitLen As Short
    Private iSaleNoLen As Short
    Private sUnitPriceFormat, sProductQuantityFormat As String
    Private sCurrencyFormat, sExchangeRateFormat, sPercentFormat, sDateFormat As String
    Private sFirstSaleNo As String

    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bFieldSelect, bKeyUpEvent, bCellChange As Boolean
    Private bReset, bToTextSub As Boolean
    Private bInstructionChanged, bItemChanged As Boolean
    Private bReadInstruction As Boolean

    ' 資料集
    Private dsSaleDetail As DataSet

    ' DataRow 
    Private rwProductSale As DataRow
    Private rwSaleDetail As DataRow

    ''' <summary>
    ''' These start at 0, which matches no named MsgBoxResult member (Ok is 1). A comparison with
    ''' any named result is therefore False until a result is stored.
    ''' </summary>
    Dim mbrOkCancel As MsgBoxResult
    Dim mbrYesNo As MsgBoxResult

    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' New creates a separate mdiBusinessSuite instance for each sale form, distinct from any MDI
    ''' parent that may host it.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite
#End Region

#Region " Windows Form 設計工具產生的程式碼 "

    ''' <summary>
    ''' All control creation and property setup happens in InitializeComponent, so controls are not
    ''' ready for use until this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing argument is True for an explicit Dispose call and False from finalization.
    ''' Managed components are released only in the first case, since during finalization they may
    ''' already have been collected.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components.Dispose is never reached while components is
        ' Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last so the base Form still releases its window handle and controls after the
        ' container is gone.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' Stays Nothing unless assigned, which is why Dispose tests it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblSendAddress As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSaleTax As System.Windows.Forms.Label
    Friend WithEvents lblSaleGST As System.Windows.Forms.Label
    Friend WithEvents nudSaleTax As RalleTro.NumberUpDown
    Friend WithEvents txtSendAddress As System.Windows.Forms.TextBox
    Friend WithEvents nudSaleGST As RalleTro.NumberUpDown
    Friend WithEvents numSaleExtended As RalleTro.NumberBox
    Friend WithEvents lblSaleExtended As System.Windows.Forms.Label
    Friend WithEvents numSaleInstReceived As RalleTro.NumberBox
    Friend WithEvents nudSaleDiscount As RalleTro.NumberUpDown
    Friend WithEvents fcbSendAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents nudSaleCharge As RalleTro.NumberUpDown
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnReceive As System.Windows.Forms.Button
    Friend WithEvents lblSaleInstAmount As System.Windows.Forms.Label
    Friend WithEvents lblSaleInstReceive As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblSaleCharge As System.Windows.Forms.Label
    Friend WithEvents fcbSaleNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSendAttention As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents numSaleInstAmount As RalleTro.NumberBox
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents numSaleDiscountSum As RalleTro.NumberBox
    Friend WithEvents lblSaleAddress As System.Windows.Forms.Label
    Friend WithEvents txtSaleAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblSaleDiscountSum As System.Windows.Forms.Label
    Friend WithEvents lblSaleAttention As System.Windows.Forms.Label
    Friend WithEvents numSaleSurcharge As RalleTro.NumberBox
    Friend WithEvents lblSaleDiscount As System.Windows.Forms.Label
    Friend WithEvents lblSaleRemark As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents lblCollectionNo As System.Windows.Forms.Label
    Friend WithEvents lblSalePrice As System.Windows.Forms.Label
    Friend WithEvents lblSaleFee As System.Windows.Forms.Label
    Friend WithEvents numSaleFee As RalleTro.NumberBox
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPercent02 As System.Windows.Forms.Label
    Friend WithEvents lblPercent03 As System.Windows.Forms.Label
    Friend WithEvents chkShipFromStock As System.Windows.Forms.CheckBox
    Friend WithEvents numSalePrice As RalleTro.NumberBox
    Friend WithEvents txtSaleRemark As System.Windows.Forms.TextBox
    Friend WithEvents gbxSaleItem As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSale As System.Windows.Forms.GroupBox
    Friend WithEvents lblDeliveryVia As System.Windows.Forms.Label

    '工作列
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents numSaleQuantity As RalleTro.NumberBox
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents pnlProductNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents fcbSaleAttention As EagleControlLibrary.FieldComboBox
    ''' <summary>
    ''' Both grids come from EagleControlLibrary rather than being plain DataGridView controls.
    ''' </summary>
    Friend WithEvents grdProductSale As EagleControlLibrary.ProductSaleGrid
    Friend WithEvents grdProductPrice As EagleControlLibrary.ProductPriceGrid
    Friend WithEvents dteSaleDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    ''' <summary>
    ''' Uses the older ContextMenu and MenuItem types, so its entries are MenuItem objects such as
    ''' cmnChangeLabel and cmnHelp.
    ''' </summary>
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents lblSaleQuantity As System.Windows.Forms.Label
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblSaleDate As System.Windows.Forms.Label
    Friend WithEvents lblSaleNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
End Class
