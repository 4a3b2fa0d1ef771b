' A Windows Forms window for a product offer. It declares the screen's labels, buttons, date
' pickers, grids, combo boxes and status-bar panels, along with private state for the current
' offer, product, price, formats, flags and dialog results. Construction runs the base form
' constructor and then InitializeComponent. Dispose frees the component container only on an
' explicit dispose and then always calls the base form.
Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form

#Region "Designer"

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent. This means clsEagle,
    ''' clsNebula, clsMDI and MDI already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is True, the shared components container and everything registered in it are
    ''' released. When it is False, managed objects are left alone. MyBase.Dispose runs on both
    ''' paths, so the form's own handle and child controls are always cleaned up.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds components that need explicit disposal. It can be Nothing if nothing was added, which
    ''' is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so any Handles clause binds to it. Assigning a different
    ''' control to the field moves those handlers to the new object. Friend scope lets other classes
    ''' in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents numPrice As RalleTro.NumberBox
    Friend WithEvents lblOfferNo As System.Windows.Forms.Label
    Friend WithEvents lblOfferDate As System.Windows.Forms.Label
    Friend WithEvents dteOfferDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents grdProductPrice As EagleControlLibrary.ProductPriceGrid
    Friend WithEvents numMOQ As RalleTro.NumberBox
    Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
    Friend WithEvents chkStandardPrice As System.Windows.Forms.CheckBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlProductNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents pnlPriceRange As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEditProduct As System.Windows.Forms.Button
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents pnlOfferValidTill As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblDeliveryIn As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents nudDeliveryIn As RalleTro.NumberUpDown
    Friend WithEvents lblValidDay As System.Windows.Forms.Label
    Friend WithEvents txtPriceNote As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblPriceNote As System.Windows.Forms.Label
    Friend WithEvents fcbOfferAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblProductMOQ As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents nudProductTolerance As RalleTro.NumberUpDown
    Friend WithEvents nudOfferValid As RalleTro.NumberUpDown
    Friend WithEvents nudProductCharge As RalleTro.NumberUpDown
    Friend WithEvents nudOfferGST As RalleTro.NumberUpDown
    Friend WithEvents nudOfferTax As RalleTro.NumberUpDown
    Friend WithEvents lblPreGST As System.Windows.Forms.Label
    Friend WithEvents fcbCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblProductCharge As System.Windows.Forms.Label
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblProductFee As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents lblProductTolerance As System.Windows.Forms.Label
    Friend WithEvents lblOfferTax As System.Windows.Forms.Label
    Friend WithEvents lblOfferGST As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblOfferTo As System.Windows.Forms.Label
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents dtePriceWEFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPriceWEFrom As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblOfferAttention As System.Windows.Forms.Label
    Friend WithEvents lblPercent02 As System.Windows.Forms.Label
    Friend WithEvents lblPercent03 As System.Windows.Forms.Label
    Friend WithEvents numProductFee As RalleTro.NumberBox
    Friend WithEvents lblDeliveryVia As System.Windows.Forms.Label
    Friend WithEvents btnEditCompany As System.Windows.Forms.Button
    Friend WithEvents lblOfferRemark As System.Windows.Forms.Label
    Friend WithEvents txtOfferRemark As System.Windows.Forms.TextBox
    Friend WithEvents fcbOfferNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents gbxOffer As System.Windows.Forms.GroupBox
    Friend WithEvents gbxUnitPrice As System.Windows.Forms.GroupBox

#End Region

#Region "Variable declaration"

    ''' <summary>
    ''' Every form instance creates its own helper objects, so state inside them is not shared
    ''' between two open offer forms.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' This field is a Byte, so it holds only 0 to 255. Assigning 256 or a negative value raises an
    ''' OverflowException.
    ''' </summary>
    Private alProductSale As Byte
    ''' <summary>
    ''' Int16 fields such as this one and iPrefixLen, iDigitLen and iOfferNoLen are limited to
    ''' -32768 to 32767. Assigning a larger Integer raises an OverflowException.
    ''' </summary>
    Private iCurrencyID As Int16
    Private iProductID As Integer
    Private iPriceID As Integer
    Private iFrOfferID As Integer
    Private iFrCustomerID As Integer
    Private iLastOfferID As Integer
    Private iCountAdd As Integer
    ''' <summary>
    ''' VB date literals are read as month/day/year. This field starts with the literal's value,
    ''' while yMinPriceWEFrom starts at Date.MinValue until it is assigned.
    ''' </summary>
    Private yPriceWETill As Date = #12/31/2078#
    Private yMinPriceWEFrom As Date
    Private sCurrencySymbol As String
    Private sOfferNo As String
    Private sOfferAttention As String
    Private sTEMP As String
    ''' <summary>
    ''' The Decimal amounts and rates start at zero, so arithmetic on them before they are loaded
    ''' gives zero-based results rather than errors.
    ''' </summary>
    Private mPaymentFee As Decimal
    Private cPaymentCharge As Decimal
    Private mShipFee As Decimal
    Private cShipCharge As Decimal
    Private mProductFee As Decimal
    Private cProductCharge As Decimal
    Private cOfferTax As Decimal
    Private cOfferGST As Decimal
    Private mExchangeRate As Decimal
    ''' <summary>
    ''' All Boolean flags start False, so any condition that tests them treats an unloaded form as
    ''' "not set".
    ''' </summary>
    Private bOfferExpired As Boolean
    Private bOldOffer As Boolean
    Private bOfferUsed As Boolean
    Private bProductInOffer As Boolean
    Private bOldPrice As Boolean
    Private bPriceUsed As Boolean
    Private bIntangibleProduct As Boolean
    Private bDisconProduct As Boolean
    Private bOfferValidChanged As Boolean
    Private bEnableOfferTax As Boolean
    Private bEnableOfferGST As Boolean
    Private bPaySameHQ As Boolean
    Private bShipSameHQ As Boolean
    Private iPrefixLen As Int16
    Private iDigitLen As Int16
    Private iOfferNoLen As Int16
    Private sProductQuantityFormat As String
    Private sUnitPriceFormat As String
    Private sCurrencyFormat As String
    Private sExchangeRateFormat As String
    Private sPercentFormat As String
    Private sDateFormat As String
    Private sFirstOfferNo As String
    ''' <summary>
    ''' The DataSet and DataRow fields start as Nothing. Reading a column or table through them
    ''' before assignment raises a NullReferenceException.
    ''' </summary>
    Private dsUnitPrice As DataSet
    Private rwProductPrice As DataRow
    Private rwUnitPrice As DataRow

    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean

    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    ''' <summary>
    ''' MsgBoxResult fields default to 0, which matches no button result; MsgBoxResult.Ok is 1. A
    ''' check against a specific button therefore fails until the field is set.
    ''' </summary>
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Both names in this single declaration are typed Control, and both start as Nothing.
    ''' </summary>
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' A new mdiBusinessSuite object is constructed for each instance of this form.
    ''' </summary>
    Private MDI As New mdiBusinessSuite

#End Region

End Class
