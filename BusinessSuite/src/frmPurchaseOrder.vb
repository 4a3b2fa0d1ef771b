' Declares the state of a Windows Forms window for purchase orders: the WithEvents controls it
' shows, the helper class instances it creates, and private fields for IDs, counters, flags,
' format strings, messages and data rows. The constructor only calls InitializeComponent, which
' must run before any control field is used, since until then each control field is Nothing.
' Dispose releases the components container when disposing is true and then always calls the base
' Form. No member here reads or writes the private fields; they are per-instance state, so each
' open copy of the form keeps its own values.
#Region " Imports Statements "

Imports NebulaClassLibrary.NebulaEnum
Imports NebulaClassLibrary.ExportToExcel
Imports NebulaClassLibrary.StringNumberFormat

#End Region

Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers such as clsEagle, clsNebula and MDI run before this body, because VB runs
    ''' instance initializers after the implicit base constructor call and before the remaining
    ''' constructor statements, so they already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WithEvents lets any method that names one of these fields in a Handles clause receive its
    ''' events, and assigning a new control to the field moves those handlers to the new control
    ''' automatically.
    ''' </summary>
    Friend WithEvents tbcPurchaseOrder As System.Windows.Forms.TabControl
    Friend WithEvents grdMaterialCost As EagleControlLibrary.MaterialCostGrid
    Friend WithEvents fcbPurchaseAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSupplierWithQuotePurchase As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPurchaseExtended As System.Windows.Forms.Label
    Friend WithEvents numPurchaseExtended As RalleTro.NumberBox
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkBillAfterInstClear As System.Windows.Forms.CheckBox
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnPurchaseDeposit As System.Windows.Forms.Button
    Friend WithEvents nudPurchaseDiscount As RalleTro.NumberUpDown
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents nudPurchaseCharge As RalleTro.NumberUpDown
    Friend WithEvents dtePurchaseETA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShipVia As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblPurchaseDiscountSum As System.Windows.Forms.Label
    Friend WithEvents colMaterialUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblPurchaseCharge As System.Windows.Forms.Label
    Friend WithEvents numPurchaseInstAmount As RalleTro.NumberBox
    Friend WithEvents colLeadTime As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPurchaseInstAmount As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents numPurchaseDiscountSum As RalleTro.NumberBox
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseFee As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents numPurchaseFee As RalleTro.NumberBox
    Friend WithEvents colMaterialNo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pnlTax As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlGST As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblPurchaseDiscount As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents colMaterialName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblPurchaseAttention As System.Windows.Forms.Label
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents colMaterialID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fcbShipOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblPurchaseRemark As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPurchaseETA As System.Windows.Forms.Label
    Friend WithEvents tabParticular As System.Windows.Forms.TabPage
    Friend WithEvents lblPurchaseCost As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseQuantity As System.Windows.Forms.Label
    Friend WithEvents fcbBillOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents gbxPurchaseOrder As System.Windows.Forms.GroupBox
    Friend WithEvents gbxPurchaseItem As System.Windows.Forms.GroupBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents txtPurchaseRemark As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchaseNo As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents grdPurchaseOrder As EagleControlLibrary.PurchaseOrderGrid
    Friend WithEvents numPurchaseCost As RalleTro.NumberBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents fcbPurchaseNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents dtePurchaseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents numPurchaseQuantity As RalleTro.NumberBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only the managed components container is released here, and only when disposing is true; on
    ''' the false path no other object is touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the form has no container-owned components, so this
            ' check avoids a NullReferenceException on Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Sits outside both If blocks, so base cleanup runs for disposing True and False alike and
        ' is never skipped.
        MyBase.Dispose(disposing)
    End Sub

#End Region


#Region " Declare Variables for Classes "

    ''' <summary>
    ''' New instances are built per form object, so two open copies of this form never share these
    ''' helper objects.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

#End Region


#Region " Construct Variables for Result/Parameter "

    ''' <summary>
    ''' Byte fields accept only 0 to 255; assigning a larger or negative value raises an
    ''' OverflowException under VB's default overflow checking.
    ''' </summary>
    Private alFinanceTool As Byte
    Private iCurrencyDecimal As Byte

    ''' <summary>
    ''' Short holds -32768 to 32767, so any organization ID assigned here must fit that range or the
    ''' assignment overflows.
    ''' </summary>
    Private iShipOrgID As Short     'Verify Source of Supplier Currency
    Private iBillOrgID As Short     'Verify Source of Organization Currency

    Private iInstCurrencyID As Short
    Private iCostID As Integer
    ''' <summary>
    ''' Both names share one As clause, so iQuoteID and iMaterialID are each Integer, and both start
    ''' at 0.
    ''' </summary>
    Private iQuoteID, iMaterialID As Integer
    Private iPurchaseID As Integer
    Private iLastSupplierID As Integer
    Private iPurchaseInstID As Integer

    Private iCountAdd As Integer
    ''' <summary>
    ''' Until assigned this holds Date's default, its minimum value, so any comparison against it
    ''' before a real value is set treats every date as later.
    ''' </summary>
    Private yEffectiveDate As Date      'Verify must be a Supplier Currency before Payment Date

    Private sPurchaseNo As String
    Private sCurrencySymbol As String
    Private sPurchaseAttention As String
    Private sShipAttention As String
    Private sBillAttention As String
    Private sTEMP As String

    ''' <summary>
    ''' Decimal fields start at 0, so arithmetic using them before assignment yields 0 rather than
    ''' raising an error.
    ''' </summary>
    Private cQuoteTax As Decimal
    Private cQuoteGST As Decimal
    Private dReceiveQuantity As Decimal

    ''' <summary>
    ''' Every Boolean flag in this region starts False when the form is constructed.
    ''' </summary>
    Private bGlobalUser As Boolean
    Private bDepositPay As Boolean
    Private bPurchaseInstPrint As Boolean
    Private bPurchaseInstClear As Boolean
    Private bCostInPurchase As Boolean
    Private bInstStartReceive As Boolean
    Private bPurchaseClear As Boolean

    ''' <summary>
    ''' These three lengths are Short, so they start at 0 and must stay within the Short range when
    ''' set.
    ''' </summary>
    Private iPrefixLen As Short
    Private iDigitLen As Short
    Private iPurchaseNoLen As Short

#End Region


#Region " Construct Variables for Format "

    Private sMaterialQuantityFormat As String
    Private sCurrencyFormat As String
    Private sUnitCostFormat As String
    Private sExchangeRateFormat As String
    Private sPercentFormat As String
    Private sDateFormat As String
    Private sFirstPurchaseNo As String

#End Region


#Region " Construct Variables for Application "

    ''' <summary>
    ''' Dim at class level declares a Private field in VB, so these three behave like the Private
    ''' flags below.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bFieldSelect As Boolean
    Dim bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    Private bTabSelect As Boolean
    Private bChangeDate As Boolean
    Private bPaySameHQ As Boolean
    Private bShipSameHQ As Boolean

#End Region


#Region " Construct Variables for Messages "

    ''' <summary>
    ''' The DataSet and both DataRow fields start as Nothing; code reading rwPurchaseOrder or
    ''' rwPurchaseID must assign them first or a NullReferenceException follows.
    ''' </summary>
    Private dsPurchaseID As DataSet

    Private rwPurchaseOrder As DataRow
    Private rwPurchaseID As DataRow

    ''' <summary>
    ''' Each holds the result of a separate prompt, so a Yes/No answer stored in mbrYesNo never
    ''' overwrites an OK/Cancel answer in mbrOkCancel.
    ''' </summary>
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult


#End Region


#Region " Declare Variables for MDI Form "

    ''' <summary>
    ''' Both fields are typed as the base Control, so any form or container can be stored in them,
    ''' and both start as Nothing.
    ''' </summary>
    Private ctlForm As System.Windows.Forms.Control     'To allow only one copy of same form for duplication confict
    Private ctlContainer As System.Windows.Forms.Control

    ''' <summary>
    ''' A new mdiBusinessSuite object is constructed with each frmPurchaseOrder, so it is a
    ''' different instance from any mdiBusinessSuite window already open.
    ''' </summary>
    Private MDI As New mdiBusinessSuite             'Declare variable with MDI form

#End Region


End Class
