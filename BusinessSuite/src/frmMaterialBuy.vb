' Declares a Windows Forms form whose constructor builds its controls through InitializeComponent,
' and whose Dispose override releases the designer's component container before handing off to the
' base Form. Friend WithEvents fields hold each control, so event handlers declared with Handles
' clauses attach as soon as InitializeComponent assigns the control. Below the designer region sit
' private working fields: four helper objects created with the form, plus numeric, text, flag,
' data-row and dialog-result variables. These working fields start at their type defaults, last as
' long as the form instance, and keep their values between calls, so they act as form-wide shared
' state. Controls exist only after InitializeComponent has run, so any code touching them must
' come after that point.
Partial Public Class frmMaterialBuy
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New runs first so the Form base is ready. VB then runs the field initializers,
    ''' including the four As New objects below, and only after that does InitializeComponent create
    ''' the controls and bind their Handles clauses. Setup that reads or writes a control belongs
    ''' after that call, where the placeholder comment sits.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True on an explicit Dispose call. On the finalizer path it is False, and
        ' managed objects such as the container are left alone because they may already have been
        ' finalized.
        If disposing Then
            ' components stays Nothing when the designer adds no container-based components, so
            ' this check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whatever the value of disposing, so the Form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and Friend exposes them to the rest
    ''' of the assembly. Each one is Nothing until InitializeComponent assigns it, so touching one
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblPercent02 As System.Windows.Forms.Label
    Friend WithEvents lblPercent03 As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents lblBuyInstAmount As System.Windows.Forms.Label
    Friend WithEvents numBuyInstAmount As RalleTro.NumberBox
    Friend WithEvents numBuySurcharge As RalleTro.NumberBox
    Friend WithEvents lblBuyFrom As System.Windows.Forms.Label
    Friend WithEvents lblBuyRemark As System.Windows.Forms.Label

    Friend WithEvents lblBuyFee As System.Windows.Forms.Label
    Friend WithEvents lblBuyCharge As System.Windows.Forms.Label
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents fcbSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents numBuyDiscountSum As RalleTro.NumberBox
    Friend WithEvents numBuyFee As RalleTro.NumberBox
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents lblBuyQuantity As System.Windows.Forms.Label
    Friend WithEvents numBuyQuantity As RalleTro.NumberBox
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblBuyDiscountSum As System.Windows.Forms.Label
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents nudBuyCharge As RalleTro.NumberUpDown
    Friend WithEvents lblBuyCost As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkShipToStock As System.Windows.Forms.CheckBox
    Friend WithEvents lblShipVia As System.Windows.Forms.Label
    Friend WithEvents numBuyExtended As RalleTro.NumberBox
    ''' <summary>
    ''' The numbered DataGridTableStyle and column fields describe grid layout; their numbers only
    ''' tell the designer-made instances apart.
    ''' </summary>
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblBuyExtended As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents gbxItem As System.Windows.Forms.GroupBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdMaterialCost As EagleControlLibrary.MaterialCostGrid
    Friend WithEvents btnEditCompany As System.Windows.Forms.Button
    Friend WithEvents btnBuySettled As System.Windows.Forms.Button
    Friend WithEvents lblReceptionBy As System.Windows.Forms.Label
    Friend WithEvents nudBuyDiscount As RalleTro.NumberUpDown
    Friend WithEvents txtReceivedBy As System.Windows.Forms.TextBox
    Friend WithEvents gbxMaterialBuy As System.Windows.Forms.GroupBox
    Friend WithEvents chkSupplierQuote As System.Windows.Forms.CheckBox
    Friend WithEvents txtBuyNote As System.Windows.Forms.TextBox
    Friend WithEvents lblBuyNote As System.Windows.Forms.Label
    Friend WithEvents numBuyCost As RalleTro.NumberBox
    Friend WithEvents lblBuyDiscount As System.Windows.Forms.Label
    Friend WithEvents lblBuyTax As System.Windows.Forms.Label
    Friend WithEvents lblBuyGST As System.Windows.Forms.Label
    Friend WithEvents chkShowBillPaymentDone As System.Windows.Forms.CheckBox
    Friend WithEvents nudBuyTax As RalleTro.NumberUpDown
    Friend WithEvents DataGridBoolColumn2 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents grdMaterialBuy As EagleControlLibrary.MaterialBuyGrid
    Friend WithEvents DataGridTextBoxColumn16 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn20 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridTextBoxColumn15 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn14 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn17 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nudBuyGST As RalleTro.NumberUpDown
    Friend WithEvents DataGridTextBoxColumn18 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn21 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txtPaymentNo As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTextBoxColumn19 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn13 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblPaymentNo As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridBoolColumn3 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents DataGridTextBoxColumn12 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents dteBuyDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblBuyDate As System.Windows.Forms.Label
    Friend WithEvents txtReceptionAddress As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTextBoxColumn11 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblReceptionAddress As System.Windows.Forms.Label
    Friend WithEvents lblBuyNo As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn22 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txtBuyRemark As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTextBoxColumn23 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn24 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn6 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblBuyInstPaid As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn7 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents numBuyInstPaid As RalleTro.NumberBox
    Friend WithEvents DataGridTextBoxColumn8 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fcbBuyNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents DataGridTextBoxColumn10 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridBoolColumn1 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents fcbReceptionOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbReceptionAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents DataGridTextBoxColumn9 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblReceptionAttention As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' As New creates a separate new instance of each of these four objects for every form
    ''' instance, during construction and before InitializeComponent runs, so two open forms never
    ''' share them.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim MDI As New mdiBusinessSuite

    ''' <summary>
    ''' A single As clause types every name in the list, so alFinanceTool is a Byte just like
    ''' iCurrencyDecimal. Both are limited to 0 to 255, and assigning a value outside that range
    ''' raises an OverflowException.
    ''' </summary>
    Dim alFinanceTool, iCurrencyDecimal As Byte
    ''' <summary>
    ''' iSecondAdd is a Double, so it can hold fractional values and starts at 0.
    ''' </summary>
    Dim iSecondAdd As Double
    ''' <summary>
    ''' Short spans -32768 to 32767, so an ID outside that range overflows when assigned to either
    ''' field.
    ''' </summary>
    Dim iReceptionOrgID, iSupplierCurID As Short
    Dim iBuyID, iMaterialID As Integer
    Dim sBuyNo, sCurrencySymbol, sBuyFrom, sReceptionAttention, sTEMP As String
    Dim mCost, cCharge, mFee As Decimal
    ''' <summary>
    ''' All seven names here are Decimal, including the d-prefixed quantity, balance and MOQ fields,
    ''' so they keep exact decimal fractions and all start at 0.
    ''' </summary>
    Dim dBuyQuantity, dQuantityOut, dMaterialBalance, dMaterialMOQ, mBuyInstAmount, mBuyTaxedTotal, mAdjustmentLimit As Decimal
    ''' <summary>
    ''' Every name in this list is Boolean and starts False until something sets it.
    ''' </summary>
    Dim bBuyPaymentDone, bMaterialInBuy, bBuyPaymentStart, bPaySameHQ, bShipSameHQ, bOptionShipToStock, bOptionLockShipToStock, bIntangibleItem, bDateMustSequent, bBuyInstAllHaveStock, bWarehousingLic, bFinanceToolLic, bGlobalUser As Boolean
    ''' <summary>
    ''' These three lengths are Short and start at 0.
    ''' </summary>
    Dim iPrefixLen, iDigitLen, iBuyNoLen As Short
    ''' <summary>
    ''' These strings start as Nothing, not as empty strings. The &amp; operator treats Nothing as
    ''' empty, but calling a String method on one throws a NullReferenceException.
    ''' </summary>
    Dim sUnitCostFormat, sMaterialQuantityFormat, sCurrencyFormat, sExchangeRateFormat, sPercentFormat, sDateFormat, sFirstBuyNo As String
    ''' <summary>
    ''' These flags are Boolean and start False.
    ''' </summary>
    Dim bNotInitialize, bFieldSelect, bKeyUpEvent, bCellChange, bReset, bToTextSub, bInstructionChanged, bItemChanged, bReadInstruction As Boolean
    ''' <summary>
    ''' dsBuyDetail, along with the rows on the next line, starts as Nothing and must be assigned
    ''' before any of its members are read.
    ''' </summary>
    Dim dsBuyDetail As DataSet
    Dim rwMaterialBuy, rwBuyDetail As DataRow
    ''' <summary>
    ''' Until they are assigned, both fields hold 0, which matches no named MsgBoxResult member
    ''' because the enum starts at Ok = 1.
    ''' </summary>
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Both Control references start as Nothing.
    ''' </summary>
    Dim ctlForm, ctlContainer As Control

End Class
