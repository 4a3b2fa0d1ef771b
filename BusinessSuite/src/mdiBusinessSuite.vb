Option Explicit On 

Imports System.Web
Imports System.Math
Imports System.Management
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32

Imports RalleTro
Imports NebulaClassLibrary
Imports EagleControlLibrary

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses on these fields; assigning a new
    ''' object to a field moves those handlers to it, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents mitPurchaseOrderList As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Friend makes these menu fields reachable from any code in the same assembly. Renaming one
    ''' breaks, at compile time, every Handles clause that names it. The field name never appears on
    ''' screen; the menu shows each item's Text property instead.
    ''' </summary>
    Friend WithEvents mitMaterialQuote As System.Windows.Forms.MenuItem
    Friend WithEvents mitWebInfo As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupport As System.Windows.Forms.MenuItem
    Friend WithEvents mlnLogInOut As System.Windows.Forms.MenuItem
    Friend WithEvents mitRemittanceQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitPersonList As System.Windows.Forms.MenuItem
    Friend WithEvents mitPersonQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitCompanyList As System.Windows.Forms.MenuItem
    Friend WithEvents mitCompanyQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductPriceQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialCostQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mlnSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mlnUser As System.Windows.Forms.MenuItem
    Friend WithEvents mlnPurchaseList As System.Windows.Forms.MenuItem
    Friend WithEvents mlnPurchaseQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mlnSaleList As System.Windows.Forms.MenuItem
    Friend WithEvents mlnSaleQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mlnSale As System.Windows.Forms.MenuItem
    Friend WithEvents mlnFinanceToolList As System.Windows.Forms.MenuItem
    Friend WithEvents mlnFinanceToolQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mlnFinanceTool As System.Windows.Forms.MenuItem
    Friend WithEvents mlnStandard As System.Windows.Forms.MenuItem
    Friend WithEvents mitShip As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Declaring a MenuItem field creates nothing visible by itself. An item shows only after it is
    ''' added to the MenuItems collection of a MainMenu, a ContextMenu or another MenuItem. An item
    ''' that holds children raises Popup before its list opens.
    ''' </summary>
    Friend WithEvents rmnList As System.Windows.Forms.MenuItem
    Friend WithEvents mitDatabaseSetup As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A StatusBarPanel is drawn only while it sits in the StatusBar's Panels collection. The
    ''' left-to-right order on screen follows that collection, not the order of these declarations.
    ''' </summary>
    Friend WithEvents pnlDatabase As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mitLicenseAgreement As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductOffer As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialReceive As System.Windows.Forms.MenuItem
    Friend WithEvents mitPayment As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialWarehouse As System.Windows.Forms.MenuItem
    Friend WithEvents mitProduct As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterial As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupplierBill As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomer As System.Windows.Forms.MenuItem
    Friend WithEvents mitBillPayment As System.Windows.Forms.MenuItem
    Friend WithEvents mitHowToStart As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupplier As System.Windows.Forms.MenuItem
    Friend WithEvents mitOrganization As System.Windows.Forms.MenuItem
    Friend WithEvents mitDiscrepancyReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mitDocument As System.Windows.Forms.MenuItem
    Friend WithEvents mitUser As System.Windows.Forms.MenuItem
    Friend WithEvents mitDiscrepancyDispose As System.Windows.Forms.MenuItem
    Friend WithEvents mitEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents mitDiscrepancyDebitNote As System.Windows.Forms.MenuItem
    Friend WithEvents mitSignature As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each panel keeps its own Text, so updating one panel leaves the others and the bar's own
    ''' Text unchanged.
    ''' </summary>
    Friend WithEvents pnlDataPeriod As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mitCustomerOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitInstalmentQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintDiscrepancyDebitNote As System.Windows.Forms.MenuItem
    Friend WithEvents mitSwitchOrganization As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductStore As System.Windows.Forms.MenuItem
    Friend WithEvents mitProgramUpgrade As System.Windows.Forms.MenuItem
    Friend WithEvents mitDatabaseManagement As System.Windows.Forms.MenuItem
    Friend WithEvents mitDeliveryClearance As System.Windows.Forms.MenuItem
    Friend WithEvents mitChangePassword As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A panel's AutoSize setting decides its width: None keeps the fixed Width, Contents fits the
    ''' text and Spring shares the leftover space. A long value here can push later panels out of
    ''' view unless one of them springs.
    ''' </summary>
    Friend WithEvents pnlSQLServer As System.Windows.Forms.StatusBarPanel
    Friend WithEvents rmnPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerInvoice As System.Windows.Forms.MenuItem
    Friend WithEvents rmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents rmnTool As System.Windows.Forms.MenuItem
    Friend WithEvents mitMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mitInvoiceCollection As System.Windows.Forms.MenuItem
    Friend WithEvents rmnReprint As System.Windows.Forms.MenuItem
    Friend WithEvents rmnSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductSale As System.Windows.Forms.MenuItem
    Friend WithEvents rmnQuery As System.Windows.Forms.MenuItem
    Friend WithEvents rmnProcessRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mitStockTransfer As System.Windows.Forms.MenuItem
    Friend WithEvents rmnMasterData As System.Windows.Forms.MenuItem
    Friend WithEvents rmnFile As System.Windows.Forms.MenuItem
    Friend WithEvents mitExchangeRateQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitBankQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitEmployeeQuery As System.Windows.Forms.MenuItem
    Friend WithEvents rmnAdministration As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' MenuItem14 is used as it stands. It behaves like every other MenuItem field here, and its
    ''' events reach a handler only through a Handles clause or AddHandler.
    ''' </summary>
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitLogout As System.Windows.Forms.MenuItem
    Friend WithEvents mitExchangeRate As System.Windows.Forms.MenuItem
    Friend WithEvents mitOrganizationInformation As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitReportImporter As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintProductSale As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintCustomerInvoice As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupplierQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintDeliveryOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintCustomerOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintPurchaseOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitReceivingDiscrepancySheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductContentQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitPurchaseOrderQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialReceiveQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialWarehouseQuery As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Setting a panel's Text repaints only that panel. Refreshing several values in a row
    ''' therefore needs one assignment per panel rather than one for the whole bar.
    ''' </summary>
    Friend WithEvents pnlOrganizationName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mitSupplierBillQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitBank As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerOrderQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitLogin As System.Windows.Forms.MenuItem
    Friend WithEvents mitDepartment As System.Windows.Forms.MenuItem
    Friend WithEvents mitReportConfiguration As System.Windows.Forms.MenuItem
    Friend WithEvents mitReceivingDiscrepancyQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitDeliveryOrderQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductStoreQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerInvoiceQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductSaleQuery As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The domain, network and user panels are separate fields, so code that clears the status
    ''' display must reset each one; clearing barStatus.Text does not touch them.
    ''' </summary>
    Friend WithEvents pnlDomainName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mitChequePrinter As System.Windows.Forms.MenuItem
    Friend WithEvents pnlNetwork As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUserName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mitChequeBankIn As System.Windows.Forms.MenuItem
    Friend WithEvents mitEnvelopePrinter As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductOfferSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerOrderSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitDiscrepancyReplace As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductContent As System.Windows.Forms.MenuItem
    Friend WithEvents mitPurchaseOrderSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitDeliveryOrderSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerInvoiceSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductSaleSheet As System.Windows.Forms.MenuItem
    Friend WithEvents mitInitialize As System.Windows.Forms.MenuItem
    Friend WithEvents mitOrganizationList As System.Windows.Forms.MenuItem
    Friend WithEvents mitEmployeeList As System.Windows.Forms.MenuItem
    Friend WithEvents mitBankList As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupplierList As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerList As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialList As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductList As System.Windows.Forms.MenuItem
    Friend WithEvents mitDeliveryOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductContentList As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialCostList As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialReceiveList As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialStockList As System.Windows.Forms.MenuItem
    Friend WithEvents mitSupplierBillList As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductPriceList As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerOrderList As System.Windows.Forms.MenuItem
    Friend WithEvents mitDeliveryOrderList As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductStockList As System.Windows.Forms.MenuItem
    Friend WithEvents mitCustomerInvoiceList As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Setting Enabled or Visible to False on a parent MenuItem also blocks or hides everything
    ''' beneath it. A child can stay Enabled and still be unreachable while its parent is disabled.
    ''' </summary>
    Friend WithEvents mitOption As System.Windows.Forms.MenuItem
    Friend WithEvents mitProductSaleList As System.Windows.Forms.MenuItem
    Friend WithEvents mitField As System.Windows.Forms.MenuItem
    Friend WithEvents mitReceivingDiscrepancy As System.Windows.Forms.MenuItem
    Friend WithEvents mitCurrencyConverter As System.Windows.Forms.MenuItem
    Friend WithEvents mitPurchaseOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mitUserOption As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialBuy As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A StatusBar shows its own Text and hides its panels unless ShowPanels is True, so the
    ''' organization, user, server, database and period panels appear only in that mode.
    ''' </summary>
    Friend WithEvents barStatus As System.Windows.Forms.StatusBar
    Friend WithEvents mitMaterialBuyQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitCategory As System.Windows.Forms.MenuItem
    Friend WithEvents mitMaterialBuyList As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears only once it is assigned to the form's Menu property. When an MDI child
    ''' with its own menu is active, the MergeType and MergeOrder values on both menus decide how
    ''' their items combine.
    ''' </summary>
    Friend WithEvents mmnMenu As System.Windows.Forms.MainMenu
    Friend WithEvents mitPerson As System.Windows.Forms.MenuItem
    Friend WithEvents mitAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mitExit As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintDiscrepancyReturn As System.Windows.Forms.MenuItem
    Friend WithEvents mitTransactList As System.Windows.Forms.MenuItem
    Friend WithEvents mitAccount As System.Windows.Forms.MenuItem
    Friend WithEvents mitAccountQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitAccountList As System.Windows.Forms.MenuItem
    Friend WithEvents mitCompany As System.Windows.Forms.MenuItem
    Friend WithEvents mitItem As System.Windows.Forms.MenuItem
    Friend WithEvents mitWebBrowser As System.Windows.Forms.MenuItem
    Friend WithEvents mitRemittance As System.Windows.Forms.MenuItem
    Friend WithEvents mitVoucher As System.Windows.Forms.MenuItem
    Friend WithEvents mitVoucherQuery As System.Windows.Forms.MenuItem
    Friend WithEvents mitReprintVoucher As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Dim at class level declares a Private field, so sKey, sTemp and bUseXML are visible only
    ''' inside this class. Across both parts of the partial class they stay one per form instance,
    ''' not shared between windows.
    ''' </summary>
    Dim sKey As String
    Dim sTemp As String
    Dim bUseXML As Boolean
    ''' <summary>
    ''' Integer counters start at 0 until assigned.
    ''' </summary>
    Dim iTotalModule As Integer
    ''' <summary>
    ''' These counters are separate Integer fields. Nothing in their declarations ties them
    ''' together, so any relation between the total and the main and support counts holds only if
    ''' the assigning code keeps it.
    ''' </summary>
    Dim iMainModule As Integer
    Dim iSupportModule As Integer
    ''' <summary>
    ''' Byte fields hold only 0 to 255; with the default overflow checks, assigning a negative
    ''' number or one above 255 raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim iAdminLevel As Byte
    ''' <summary>
    ''' Each of these per-area levels is a Byte with the overflow rule already noted. For example,
    ''' adding 1 to a level that holds 255 and storing the result back raises OverflowException
    ''' rather than producing 0.
    ''' </summary>
    Dim alPurchasing As Byte
    Dim alInvoicing As Byte
    Dim alWarehousing As Byte
    Dim alProductSale As Byte
    Dim alFinanceTool As Byte
    Dim alContact As Byte
    ''' <summary>
    ''' String fields start as Nothing. Calling an instance member such as Length or Trim on one
    ''' before assignment raises NullReferenceException, while VB functions like Len and Trim treat
    ''' Nothing as an empty string.
    ''' </summary>
    Dim sComputerName As String
    Dim sOrganizationName As String
    Dim sProgramName As String
    Dim sMainName As String
    Dim sSupportName As String
    ''' <summary>
    ''' Boolean fields start False, so every state flag here reads as not logged on and not ready
    ''' until code sets it.
    ''' </summary>
    Dim bLoggedOn As Boolean
    Dim bProgramReady As Boolean
    ''' <summary>
    ''' These flags are independent Booleans. Any combination, such as ready while not logged on, is
    ''' representable, so code must set each one explicitly rather than rely on another.
    ''' </summary>
    Dim bExclusive As Boolean
    Dim bSQLSysAdmin As Boolean
    Dim bIsWindowsAdmin As Boolean
    Dim bIsWindowsGuest As Boolean
    Dim bDatabaseReady As Boolean
    Dim bSingleModule As Boolean
    ''' <summary>
    ''' dirConfig is a private per-instance string, separate from the Shared CONFIG_PATH below.
    ''' Changing one does not change the other.
    ''' </summary>
    Dim dirConfig As String

    ''' <summary>
    ''' These MenuItem fields start as Nothing and each holds one reference at a time, so reusing
    ''' one for a new item replaces the earlier reference it held.
    ''' </summary>
    Dim mitRootMenu As MenuItem
    ''' <summary>
    ''' Reusing mitSubMenu for a new child while the previous item is still in a menu keeps that
    ''' item on screen; only this field's reference moves to the new one.
    ''' </summary>
    Dim mitSubMenu As MenuItem
    Dim cmiContextMenu As MenuItem
    ''' <summary>
    ''' A MsgBoxResult field starts at 0, which is not the value of any button result, so a fresh
    ''' field compares unequal to Yes, No, OK and Cancel until a MsgBox call assigns it.
    ''' </summary>
    Dim mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Each MsgBox call returns a fresh result, so a stored result reflects only the most recent
    ''' dialog whose answer was written to this field.
    ''' </summary>
    Dim mbrOkCancel As MsgBoxResult

    '************************************************************************************************************************************
    'SET UP GLOBAL VARIABLE TO BE USED IN THE PROGRAM
    '************************************************************************************************************************************

    Public Shared ORGANIZATION_ID As Short
    ''' <summary>
    ''' The Shared fields in this block belong to the type, not to one window, so every form in the
    ''' process reads the same login, folders and period; changing one changes it for all open
    ''' windows at once.
    ''' </summary>
    Public Shared CURRENCY_ID As Short
    ''' <summary>
    ''' Because EMPLOYEE_ID is an Integer and the two identifiers above are Short, copying
    ''' EMPLOYEE_ID into either of them narrows the value. That copy fails with OverflowException
    ''' once the value passes 32767.
    ''' </summary>
    Public Shared EMPLOYEE_ID As Integer
    ''' <summary>
    ''' Shared numeric fields start at 0 and Shared strings at Nothing until assigned, so anything
    ''' that reads the login, server or folder values before they are set gets those defaults rather
    ''' than an error.
    ''' </summary>
    Public Shared LOGIN_PERSON_ID As Integer
    ''' <summary>
    ''' These are plain Public Shared fields with no property code behind them. An assignment runs
    ''' nothing and notifies no one, and the next read anywhere in the process sees the new value.
    ''' </summary>
    Public Shared SERVER_NAME As String
    Public Shared DATABASE As String
    Public Shared USER_ID As String
    ''' <summary>
    ''' Public Shared makes this field readable and writable from any assembly that references this
    ''' type, and it stays in memory for the life of the process.
    ''' </summary>
    Public Shared PASSWORD As String
    ''' <summary>
    ''' DATA_PERIOD is kept as a String, so any comparison of periods against it is ordinal text
    ''' comparison unless the reading code converts it first.
    ''' </summary>
    Public Shared DATA_PERIOD As String
    Public Shared INSTANCE_NAME As String
    ''' <summary>
    ''' These path fields hold strings with no checks on format. Joining one with a file name by
    ''' plain concatenation depends on whether the stored value ends with a separator, whereas
    ''' System.IO.Path.Combine handles either form.
    ''' </summary>
    Public Shared PARAMETER_PATH As String
    Public Shared CONFIG_PATH As String
    Public Shared PROGRAM_DIRECTORY As String
    Public Shared APPLICATION_DATA_DIRECTORY As String
    Public Shared DOCUMENT_DIRECTORY As String
    Public Shared SYSTEM_DIRECTORY As String
    ''' <summary>
    ''' EAGLE_PROGRAM_DIRECTORY is independent of PROGRAM_DIRECTORY, so setting one never fills in
    ''' the other.
    ''' </summary>
    Public Shared EAGLE_PROGRAM_DIRECTORY As String
    ''' <summary>
    ''' Both datasets stay Nothing until assigned, so readers must test for Nothing before touching
    ''' their tables.
    ''' </summary>
    Public Shared TRANSLATE_DATASET As DataSet
    ''' <summary>
    ''' A DataSet that is assigned may still hold no tables. Readers should check both for Nothing
    ''' and for the table they need before indexing Tables.
    ''' </summary>
    Public Shared HELPTIP_DATASET As DataSet
    ''' <summary>
    ''' Both flags start False until set.
    ''' </summary>
    Public Shared SHOW_TOOL_TIP As Boolean
    ''' <summary>
    ''' Since DESIGN is Shared, setting it from one form changes it for every open form at the same
    ''' moment.
    ''' </summary>
    Public Shared DESIGN As Boolean

End Class
