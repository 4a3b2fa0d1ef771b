Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(mdiBusinessSuite))
        Me.mmnMenu = New System.Windows.Forms.MainMenu
        Me.rmnFile = New System.Windows.Forms.MenuItem
        Me.mitLogin = New System.Windows.Forms.MenuItem
        Me.mitLogout = New System.Windows.Forms.MenuItem
        Me.mlnLogInOut = New System.Windows.Forms.MenuItem
        Me.mitUserOption = New System.Windows.Forms.MenuItem
        Me.mitSwitchOrganization = New System.Windows.Forms.MenuItem
        Me.mitChangePassword = New System.Windows.Forms.MenuItem
        Me.mlnUser = New System.Windows.Forms.MenuItem
        Me.mitDatabaseSetup = New System.Windows.Forms.MenuItem
        Me.mitProgramUpgrade = New System.Windows.Forms.MenuItem
        Me.mlnSetup = New System.Windows.Forms.MenuItem
        Me.mitExit = New System.Windows.Forms.MenuItem
        Me.rmnMasterData = New System.Windows.Forms.MenuItem
        Me.mitPerson = New System.Windows.Forms.MenuItem
        Me.mitCompany = New System.Windows.Forms.MenuItem
        Me.mitItem = New System.Windows.Forms.MenuItem
        Me.mitEmployee = New System.Windows.Forms.MenuItem
        Me.mitSignature = New System.Windows.Forms.MenuItem
        Me.mitDocument = New System.Windows.Forms.MenuItem
        Me.mitSupplier = New System.Windows.Forms.MenuItem
        Me.mitCustomer = New System.Windows.Forms.MenuItem
        Me.mitMaterial = New System.Windows.Forms.MenuItem
        Me.mitProduct = New System.Windows.Forms.MenuItem
        Me.mitProductContent = New System.Windows.Forms.MenuItem
        Me.mitBank = New System.Windows.Forms.MenuItem
        Me.mitAccount = New System.Windows.Forms.MenuItem
        Me.mlnStandard = New System.Windows.Forms.MenuItem
        Me.mitField = New System.Windows.Forms.MenuItem
        Me.mitCategory = New System.Windows.Forms.MenuItem
        Me.mitDepartment = New System.Windows.Forms.MenuItem
        Me.mitExchangeRate = New System.Windows.Forms.MenuItem
        Me.mitPayment = New System.Windows.Forms.MenuItem
        Me.mitShip = New System.Windows.Forms.MenuItem
        Me.rmnProcessRecord = New System.Windows.Forms.MenuItem
        Me.mitMaterialQuote = New System.Windows.Forms.MenuItem
        Me.mitPurchaseOrder = New System.Windows.Forms.MenuItem
        Me.mitMaterialReceive = New System.Windows.Forms.MenuItem
        Me.mitMaterialWarehouse = New System.Windows.Forms.MenuItem
        Me.mitSupplierBill = New System.Windows.Forms.MenuItem
        Me.mitBillPayment = New System.Windows.Forms.MenuItem
        Me.mitMaterialBuy = New System.Windows.Forms.MenuItem
        Me.mitReceivingDiscrepancy = New System.Windows.Forms.MenuItem
        Me.mitDiscrepancyReturn = New System.Windows.Forms.MenuItem
        Me.mitDiscrepancyDispose = New System.Windows.Forms.MenuItem
        Me.mitDiscrepancyDebitNote = New System.Windows.Forms.MenuItem
        Me.mitDiscrepancyReplace = New System.Windows.Forms.MenuItem
        Me.mlnSale = New System.Windows.Forms.MenuItem
        Me.mitProductOffer = New System.Windows.Forms.MenuItem
        Me.mitCustomerOrder = New System.Windows.Forms.MenuItem
        Me.mitDeliveryOrder = New System.Windows.Forms.MenuItem
        Me.mitProductStore = New System.Windows.Forms.MenuItem
        Me.mitDeliveryClearance = New System.Windows.Forms.MenuItem
        Me.mitCustomerInvoice = New System.Windows.Forms.MenuItem
        Me.mitInvoiceCollection = New System.Windows.Forms.MenuItem
        Me.mitProductSale = New System.Windows.Forms.MenuItem
        Me.mlnFinanceTool = New System.Windows.Forms.MenuItem
        Me.mitStockTransfer = New System.Windows.Forms.MenuItem
        Me.mitRemittance = New System.Windows.Forms.MenuItem
        Me.mitVoucher = New System.Windows.Forms.MenuItem
        Me.rmnQuery = New System.Windows.Forms.MenuItem
        Me.mitExchangeRateQuery = New System.Windows.Forms.MenuItem
        Me.mitCurrencyConverter = New System.Windows.Forms.MenuItem
        Me.mitCompanyQuery = New System.Windows.Forms.MenuItem
        Me.mitPersonQuery = New System.Windows.Forms.MenuItem
        Me.mitBankQuery = New System.Windows.Forms.MenuItem
        Me.mitAccountQuery = New System.Windows.Forms.MenuItem
        Me.mitEmployeeQuery = New System.Windows.Forms.MenuItem
        Me.mitMaterialQuery = New System.Windows.Forms.MenuItem
        Me.mitProductQuery = New System.Windows.Forms.MenuItem
        Me.mitSupplierQuery = New System.Windows.Forms.MenuItem
        Me.mitCustomerQuery = New System.Windows.Forms.MenuItem
        Me.mitProductContentQuery = New System.Windows.Forms.MenuItem
        Me.mlnPurchaseQuery = New System.Windows.Forms.MenuItem
        Me.mitMaterialCostQuery = New System.Windows.Forms.MenuItem
        Me.mitPurchaseOrderQuery = New System.Windows.Forms.MenuItem
        Me.mitMaterialReceiveQuery = New System.Windows.Forms.MenuItem
        Me.mitMaterialWarehouseQuery = New System.Windows.Forms.MenuItem
        Me.mitSupplierBillQuery = New System.Windows.Forms.MenuItem
        Me.mitMaterialBuyQuery = New System.Windows.Forms.MenuItem
        Me.mitReceivingDiscrepancyQuery = New System.Windows.Forms.MenuItem
        Me.mlnSaleQuery = New System.Windows.Forms.MenuItem
        Me.mitProductPriceQuery = New System.Windows.Forms.MenuItem
        Me.mitCustomerOrderQuery = New System.Windows.Forms.MenuItem
        Me.mitDeliveryOrderQuery = New System.Windows.Forms.MenuItem
        Me.mitProductStoreQuery = New System.Windows.Forms.MenuItem
        Me.mitCustomerInvoiceQuery = New System.Windows.Forms.MenuItem
        Me.mitProductSaleQuery = New System.Windows.Forms.MenuItem
        Me.mlnFinanceToolQuery = New System.Windows.Forms.MenuItem
        Me.mitRemittanceQuery = New System.Windows.Forms.MenuItem
        Me.mitInstalmentQuery = New System.Windows.Forms.MenuItem
        Me.mitVoucherQuery = New System.Windows.Forms.MenuItem
        Me.rmnPrint = New System.Windows.Forms.MenuItem
        Me.mitChequePrinter = New System.Windows.Forms.MenuItem
        Me.mitChequeBankIn = New System.Windows.Forms.MenuItem
        Me.mitEnvelopePrinter = New System.Windows.Forms.MenuItem
        Me.rmnSheet = New System.Windows.Forms.MenuItem
        Me.mitProductOfferSheet = New System.Windows.Forms.MenuItem
        Me.mitCustomerOrderSheet = New System.Windows.Forms.MenuItem
        Me.mitPurchaseOrderSheet = New System.Windows.Forms.MenuItem
        Me.mitDeliveryOrderSheet = New System.Windows.Forms.MenuItem
        Me.mitCustomerInvoiceSheet = New System.Windows.Forms.MenuItem
        Me.mitProductSaleSheet = New System.Windows.Forms.MenuItem
        Me.mitReceivingDiscrepancySheet = New System.Windows.Forms.MenuItem
        Me.rmnList = New System.Windows.Forms.MenuItem
        Me.mitOrganizationList = New System.Windows.Forms.MenuItem
        Me.mitEmployeeList = New System.Windows.Forms.MenuItem
        Me.mitCompanyList = New System.Windows.Forms.MenuItem
        Me.mitPersonList = New System.Windows.Forms.MenuItem
        Me.mitBankList = New System.Windows.Forms.MenuItem
        Me.mitAccountList = New System.Windows.Forms.MenuItem
        Me.mitSupplierList = New System.Windows.Forms.MenuItem
        Me.mitCustomerList = New System.Windows.Forms.MenuItem
        Me.mitMaterialList = New System.Windows.Forms.MenuItem
        Me.mitProductList = New System.Windows.Forms.MenuItem
        Me.mitProductContentList = New System.Windows.Forms.MenuItem
        Me.mlnPurchaseList = New System.Windows.Forms.MenuItem
        Me.mitMaterialCostList = New System.Windows.Forms.MenuItem
        Me.mitPurchaseOrderList = New System.Windows.Forms.MenuItem
        Me.mitMaterialReceiveList = New System.Windows.Forms.MenuItem
        Me.mitMaterialStockList = New System.Windows.Forms.MenuItem
        Me.mitSupplierBillList = New System.Windows.Forms.MenuItem
        Me.mitMaterialBuyList = New System.Windows.Forms.MenuItem
        Me.mlnSaleList = New System.Windows.Forms.MenuItem
        Me.mitProductPriceList = New System.Windows.Forms.MenuItem
        Me.mitCustomerOrderList = New System.Windows.Forms.MenuItem
        Me.mitDeliveryOrderList = New System.Windows.Forms.MenuItem
        Me.mitProductStockList = New System.Windows.Forms.MenuItem
        Me.mitCustomerInvoiceList = New System.Windows.Forms.MenuItem
        Me.mitProductSaleList = New System.Windows.Forms.MenuItem
        Me.mlnFinanceToolList = New System.Windows.Forms.MenuItem
        Me.mitTransactList = New System.Windows.Forms.MenuItem
        Me.rmnReprint = New System.Windows.Forms.MenuItem
        Me.mitReprintPurchaseOrder = New System.Windows.Forms.MenuItem
        Me.mitReprintCustomerOrder = New System.Windows.Forms.MenuItem
        Me.mitReprintDeliveryOrder = New System.Windows.Forms.MenuItem
        Me.mitReprintCustomerInvoice = New System.Windows.Forms.MenuItem
        Me.mitReprintProductSale = New System.Windows.Forms.MenuItem
        Me.mitReprintVoucher = New System.Windows.Forms.MenuItem
        Me.mitReprintDiscrepancyDebitNote = New System.Windows.Forms.MenuItem
        Me.mitReprintDiscrepancyReturn = New System.Windows.Forms.MenuItem
        Me.rmnAdministration = New System.Windows.Forms.MenuItem
        Me.mitOrganizationInformation = New System.Windows.Forms.MenuItem
        Me.mitOrganization = New System.Windows.Forms.MenuItem
        Me.mitInitialize = New System.Windows.Forms.MenuItem
        Me.mitOption = New System.Windows.Forms.MenuItem
        Me.mitUser = New System.Windows.Forms.MenuItem
        Me.mitDatabaseManagement = New System.Windows.Forms.MenuItem
        Me.mitMenu = New System.Windows.Forms.MenuItem
        Me.rmnTool = New System.Windows.Forms.MenuItem
        Me.mitReportConfiguration = New System.Windows.Forms.MenuItem
        Me.mitReportImporter = New System.Windows.Forms.MenuItem
        Me.rmnHelp = New System.Windows.Forms.MenuItem
        Me.mitWebInfo = New System.Windows.Forms.MenuItem
        Me.mitWebBrowser = New System.Windows.Forms.MenuItem
        Me.mitLicenseAgreement = New System.Windows.Forms.MenuItem
        Me.mitHowToStart = New System.Windows.Forms.MenuItem
        Me.mitSupport = New System.Windows.Forms.MenuItem
        Me.mitAbout = New System.Windows.Forms.MenuItem
        Me.barStatus = New System.Windows.Forms.StatusBar
        Me.pnlOrganizationName = New System.Windows.Forms.StatusBarPanel
        Me.pnlDomainName = New System.Windows.Forms.StatusBarPanel
        Me.pnlSQLServer = New System.Windows.Forms.StatusBarPanel
        Me.pnlDatabase = New System.Windows.Forms.StatusBarPanel
        Me.pnlUserName = New System.Windows.Forms.StatusBarPanel
        Me.pnlNetwork = New System.Windows.Forms.StatusBarPanel
        Me.pnlDataPeriod = New System.Windows.Forms.StatusBarPanel
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        CType(Me.pnlOrganizationName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDomainName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSQLServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUserName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlNetwork, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDataPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mmnMenu
        '
        Me.mmnMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.rmnFile, Me.rmnMasterData, Me.rmnProcessRecord, Me.rmnQuery, Me.rmnPrint, Me.rmnSheet, Me.rmnList, Me.rmnReprint, Me.rmnAdministration, Me.rmnTool, Me.rmnHelp})
        '
        'rmnFile
        '
        Me.rmnFile.Index = 0
        Me.rmnFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitLogin, Me.mitLogout, Me.mlnLogInOut, Me.mitUserOption, Me.mitSwitchOrganization, Me.mitChangePassword, Me.mlnUser, Me.mitDatabaseSetup, Me.mitProgramUpgrade, Me.mlnSetup, Me.mitExit})
        Me.rmnFile.Text = "File"
        '
        'mitLogin
        '
        Me.mitLogin.Index = 0
        Me.mitLogin.Text = "Login"
        '
        'mitLogout
        '
        Me.mitLogout.Index = 1
        Me.mitLogout.Text = "Logout"
        '
        'mlnLogInOut
        '
        Me.mlnLogInOut.Index = 2
        Me.mlnLogInOut.Text = "-"
        '
        'mitUserOption
        '
        Me.mitUserOption.Index = 3
        Me.mitUserOption.Text = "User Option"
        '
        'mitSwitchOrganization
        '
        Me.mitSwitchOrganization.Index = 4
        Me.mitSwitchOrganization.Text = "Switch Organization"
        '
        'mitChangePassword
        '
        Me.mitChangePassword.Index = 5
        Me.mitChangePassword.Text = "Change Password"
        '
        'mlnUser
        '
        Me.mlnUser.Index = 6
        Me.mlnUser.Text = "-"
        '
        'mitDatabaseSetup
        '
        Me.mitDatabaseSetup.Index = 7
        Me.mitDatabaseSetup.Text = "Database Setup"
        '
        'mitProgramUpgrade
        '
        Me.mitProgramUpgrade.Index = 8
        Me.mitProgramUpgrade.Text = "Program Upgrade"
        '
        'mlnSetup
        '
        Me.mlnSetup.Index = 9
        Me.mlnSetup.Text = "-"
        '
        'mitExit
        '
        Me.mitExit.Index = 10
        Me.mitExit.Text = "E&xit"
        '
        'rmnMasterData
        '
        Me.rmnMasterData.Index = 1
        Me.rmnMasterData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitPerson, Me.mitCompany, Me.mitItem, Me.mitEmployee, Me.mitSignature, Me.mitDocument, Me.mitSupplier, Me.mitCustomer, Me.mitMaterial, Me.mitProduct, Me.mitProductContent, Me.mitBank, Me.mitAccount, Me.mlnStandard, Me.mitField, Me.mitCategory, Me.mitDepartment, Me.mitExchangeRate, Me.mitPayment, Me.mitShip})
        Me.rmnMasterData.Text = "Master Data"
        '
        'mitPerson
        '
        Me.mitPerson.Index = 0
        Me.mitPerson.Text = "Person Editor"
        '
        'mitCompany
        '
        Me.mitCompany.Index = 1
        Me.mitCompany.Text = "Company Editor"
        '
        'mitItem
        '
        Me.mitItem.Index = 2
        Me.mitItem.Text = "Item Editor"
        '
        'mitEmployee
        '
        Me.mitEmployee.Index = 3
        Me.mitEmployee.Text = "Employee Editor"
        '
        'mitSignature
        '
        Me.mitSignature.Index = 4
        Me.mitSignature.Text = "Signature Editor"
        '
        'mitDocument
        '
        Me.mitDocument.Index = 5
        Me.mitDocument.Text = "Document Editor"
        '
        'mitSupplier
        '
        Me.mitSupplier.Index = 6
        Me.mitSupplier.Text = "Supplier Editor"
        '
        'mitCustomer
        '
        Me.mitCustomer.Index = 7
        Me.mitCustomer.Text = "Customer Editor"
        '
        'mitMaterial
        '
        Me.mitMaterial.Index = 8
        Me.mitMaterial.Text = "Material Editor"
        '
        'mitProduct
        '
        Me.mitProduct.Index = 9
        Me.mitProduct.Text = "Product Editor"
        '
        'mitProductContent
        '
        Me.mitProductContent.Index = 10
        Me.mitProductContent.Text = "Product BOM"
        '
        'mitBank
        '
        Me.mitBank.Index = 11
        Me.mitBank.Text = "Bank Editor"
        '
        'mitAccount
        '
        Me.mitAccount.Index = 12
        Me.mitAccount.Text = "Account Editor"
        '
        'mlnStandard
        '
        Me.mlnStandard.Index = 13
        Me.mlnStandard.Text = "-"
        '
        'mitField
        '
        Me.mitField.Index = 14
        Me.mitField.Text = "Field Editor"
        '
        'mitCategory
        '
        Me.mitCategory.Index = 15
        Me.mitCategory.Text = "Category Editor"
        '
        'mitDepartment
        '
        Me.mitDepartment.Index = 16
        Me.mitDepartment.Text = "Department Editor"
        '
        'mitExchangeRate
        '
        Me.mitExchangeRate.Index = 17
        Me.mitExchangeRate.Text = "Exchange Rate Editor"
        '
        'mitPayment
        '
        Me.mitPayment.Index = 18
        Me.mitPayment.Text = "Payment Method Editor"
        '
        'mitShip
        '
        Me.mitShip.Index = 19
        Me.mitShip.Text = "Shipping Method Editor"
        '
        'rmnProcessRecord
        '
        Me.rmnProcessRecord.Index = 2
        Me.rmnProcessRecord.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitMaterialQuote, Me.mitPurchaseOrder, Me.mitMaterialReceive, Me.mitMaterialWarehouse, Me.mitSupplierBill, Me.mitBillPayment, Me.mitMaterialBuy, Me.mitReceivingDiscrepancy, Me.mitDiscrepancyReturn, Me.mitDiscrepancyDispose, Me.mitDiscrepancyDebitNote, Me.mitDiscrepancyReplace, Me.mlnSale, Me.mitProductOffer, Me.mitCustomerOrder, Me.mitDeliveryOrder, Me.mitProductStore, Me.mitDeliveryClearance, Me.mitCustomerInvoice, Me.mitInvoiceCollection, Me.mitProductSale, Me.mlnFinanceTool, Me.mitStockTransfer, Me.mitRemittance, Me.mitVoucher})
        Me.rmnProcessRecord.Text = "Process Record"
        '
        'mitMaterialQuote
        '
        Me.mitMaterialQuote.Index = 0
        Me.mitMaterialQuote.Text = "Material Quotation"
        '
        'mitPurchaseOrder
        '
        Me.mitPurchaseOrder.Index = 1
        Me.mitPurchaseOrder.Text = "Purchase Order"
        '
        'mitMaterialReceive
        '
        Me.mitMaterialReceive.Index = 2
        Me.mitMaterialReceive.Text = "Material Receive"
        '
        'mitMaterialWarehouse
        '
        Me.mitMaterialWarehouse.Index = 3
        Me.mitMaterialWarehouse.Text = "Material Warehouse"
        '
        'mitSupplierBill
        '
        Me.mitSupplierBill.Index = 4
        Me.mitSupplierBill.Text = "Supplier Bill"
        '
        'mitBillPayment
        '
        Me.mitBillPayment.Index = 5
        Me.mitBillPayment.Text = "Bill Payment"
        '
        'mitMaterialBuy
        '
        Me.mitMaterialBuy.Index = 6
        Me.mitMaterialBuy.Text = "Material Buying"
        '
        'mitReceivingDiscrepancy
        '
        Me.mitReceivingDiscrepancy.Index = 7
        Me.mitReceivingDiscrepancy.Text = "Receiving Discrepancy"
        '
        'mitDiscrepancyReturn
        '
        Me.mitDiscrepancyReturn.Index = 8
        Me.mitDiscrepancyReturn.Text = "Discrepancy Return"
        '
        'mitDiscrepancyDispose
        '
        Me.mitDiscrepancyDispose.Index = 9
        Me.mitDiscrepancyDispose.Text = "Discrepancy Dispose"
        '
        'mitDiscrepancyDebitNote
        '
        Me.mitDiscrepancyDebitNote.Index = 10
        Me.mitDiscrepancyDebitNote.Text = "Discrepancy Debit Note"
        '
        'mitDiscrepancyReplace
        '
        Me.mitDiscrepancyReplace.Index = 11
        Me.mitDiscrepancyReplace.Text = "Discrepancy Replacement"
        '
        'mlnSale
        '
        Me.mlnSale.Index = 12
        Me.mlnSale.Text = "-"
        '
        'mitProductOffer
        '
        Me.mitProductOffer.Index = 13
        Me.mitProductOffer.Text = "Product Offer"
        '
        'mitCustomerOrder
        '
        Me.mitCustomerOrder.Index = 14
        Me.mitCustomerOrder.Text = "Customer Order"
        '
        'mitDeliveryOrder
        '
        Me.mitDeliveryOrder.Index = 15
        Me.mitDeliveryOrder.Text = "Delivery Order"
        '
        'mitProductStore
        '
        Me.mitProductStore.Index = 16
        Me.mitProductStore.Text = "Product Store"
        '
        'mitDeliveryClearance
        '
        Me.mitDeliveryClearance.Index = 17
        Me.mitDeliveryClearance.Text = "Delivery Clearance"
        '
        'mitCustomerInvoice
        '
        Me.mitCustomerInvoice.Index = 18
        Me.mitCustomerInvoice.Text = "Customer Invoice"
        '
        'mitInvoiceCollection
        '
        Me.mitInvoiceCollection.Index = 19
        Me.mitInvoiceCollection.Text = "Invoice Collection"
        '
        'mitProductSale
        '
        Me.mitProductSale.Index = 20
        Me.mitProductSale.Text = "Product Sale"
        '
        'mlnFinanceTool
        '
        Me.mlnFinanceTool.Index = 21
        Me.mlnFinanceTool.Text = "-"
        '
        'mitStockTransfer
        '
        Me.mitStockTransfer.Index = 22
        Me.mitStockTransfer.Text = "Stock Transfer"
        '
        'mitRemittance
        '
        Me.mitRemittance.Index = 23
        Me.mitRemittance.Text = "Transaction / Remittance"
        '
        'mitVoucher
        '
        Me.mitVoucher.Index = 24
        Me.mitVoucher.Text = "Receipt / Payment Voucher"
        '
        'rmnQuery
        '
        Me.rmnQuery.Index = 3
        Me.rmnQuery.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitExchangeRateQuery, Me.mitCurrencyConverter, Me.mitCompanyQuery, Me.mitPersonQuery, Me.mitBankQuery, Me.mitAccountQuery, Me.mitEmployeeQuery, Me.mitMaterialQuery, Me.mitProductQuery, Me.mitSupplierQuery, Me.mitCustomerQuery, Me.mitProductContentQuery, Me.mlnPurchaseQuery, Me.mitMaterialCostQuery, Me.mitPurchaseOrderQuery, Me.mitMaterialReceiveQuery, Me.mitMaterialWarehouseQuery, Me.mitSupplierBillQuery, Me.mitMaterialBuyQuery, Me.mitReceivingDiscrepancyQuery, Me.mlnSaleQuery, Me.mitProductPriceQuery, Me.mitCustomerOrderQuery, Me.mitDeliveryOrderQuery, Me.mitProductStoreQuery, Me.mitCustomerInvoiceQuery, Me.mitProductSaleQuery, Me.mlnFinanceToolQuery, Me.mitRemittanceQuery, Me.mitInstalmentQuery, Me.mitVoucherQuery})
        Me.rmnQuery.Text = "Query"
        '
        'mitExchangeRateQuery
        '
        Me.mitExchangeRateQuery.Index = 0
        Me.mitExchangeRateQuery.Text = "Exchange Rate Query"
        '
        'mitCurrencyConverter
        '
        Me.mitCurrencyConverter.Index = 1
        Me.mitCurrencyConverter.Text = "Currency Converter"
        '
        'mitCompanyQuery
        '
        Me.mitCompanyQuery.Index = 2
        Me.mitCompanyQuery.Text = "Company Query"
        '
        'mitPersonQuery
        '
        Me.mitPersonQuery.Index = 3
        Me.mitPersonQuery.Text = "Person Query"
        '
        'mitBankQuery
        '
        Me.mitBankQuery.Index = 4
        Me.mitBankQuery.Text = "Bank Query"
        '
        'mitAccountQuery
        '
        Me.mitAccountQuery.Index = 5
        Me.mitAccountQuery.Text = "Account Query"
        '
        'mitEmployeeQuery
        '
        Me.mitEmployeeQuery.Index = 6
        Me.mitEmployeeQuery.Text = "Employee Query"
        '
        'mitMaterialQuery
        '
        Me.mitMaterialQuery.Index = 7
        Me.mitMaterialQuery.Text = "Material Query"
        '
        'mitProductQuery
        '
        Me.mitProductQuery.Index = 8
        Me.mitProductQuery.Text = "Product Query"
        '
        'mitSupplierQuery
        '
        Me.mitSupplierQuery.Index = 9
        Me.mitSupplierQuery.Text = "Supplier Query"
        '
        'mitCustomerQuery
        '
        Me.mitCustomerQuery.Index = 10
        Me.mitCustomerQuery.Text = "Customer Query"
        '
        'mitProductContentQuery
        '
        Me.mitProductContentQuery.Index = 11
        Me.mitProductContentQuery.Text = "Product BOM Query"
        '
        'mlnPurchaseQuery
        '
        Me.mlnPurchaseQuery.Index = 12
        Me.mlnPurchaseQuery.Text = "-"
        '
        'mitMaterialCostQuery
        '
        Me.mitMaterialCostQuery.Index = 13
        Me.mitMaterialCostQuery.Text = "Material Cost Query"
        '
        'mitPurchaseOrderQuery
        '
        Me.mitPurchaseOrderQuery.Index = 14
        Me.mitPurchaseOrderQuery.Text = "Purchase Order Query"
        '
        'mitMaterialReceiveQuery
        '
        Me.mitMaterialReceiveQuery.Index = 15
        Me.mitMaterialReceiveQuery.Text = "Material Receive Query"
        '
        'mitMaterialWarehouseQuery
        '
        Me.mitMaterialWarehouseQuery.Index = 16
        Me.mitMaterialWarehouseQuery.Text = "Material Warehouse Query"
        '
        'mitSupplierBillQuery
        '
        Me.mitSupplierBillQuery.Index = 17
        Me.mitSupplierBillQuery.Text = "Supplier Bill Query"
        '
        'mitMaterialBuyQuery
        '
        Me.mitMaterialBuyQuery.Index = 18
        Me.mitMaterialBuyQuery.Text = "Material Buying Query"
        '
        'mitReceivingDiscrepancyQuery
        '
        Me.mitReceivingDiscrepancyQuery.Index = 19
        Me.mitReceivingDiscrepancyQuery.Text = "Receiving Discrepancy Query"
        '
        'mlnSaleQuery
        '
        Me.mlnSaleQuery.Index = 20
        Me.mlnSaleQuery.Text = "-"
        '
        'mitProductPriceQuery
        '
        Me.mitProductPriceQuery.Index = 21
        Me.mitProductPriceQuery.Text = "Product Price Query"
        '
        'mitCustomerOrderQuery
        '
        Me.mitCustomerOrderQuery.Index = 22
        Me.mitCustomerOrderQuery.Text = "Customer Order Query"
        '
        'mitDeliveryOrderQuery
        '
        Me.mitDeliveryOrderQuery.Index = 23
        Me.mitDeliveryOrderQuery.Text = "Delivery Order Query"
        '
        'mitProductStoreQuery
        '
        Me.mitProductStoreQuery.Index = 24
        Me.mitProductStoreQuery.Text = "Product Store Query"
        '
        'mitCustomerInvoiceQuery
        '
        Me.mitCustomerInvoiceQuery.Index = 25
        Me.mitCustomerInvoiceQuery.Text = "Customer Invoice Query"
        '
        'mitProductSaleQuery
        '
        Me.mitProductSaleQuery.Index = 26
        Me.mitProductSaleQuery.Text = "Product Sale Query"
        '
        'mlnFinanceToolQuery
        '
        Me.mlnFinanceToolQuery.Index = 27
        Me.mlnFinanceToolQuery.Text = "-"
        '
        'mitRemittanceQuery
        '
        Me.mitRemittanceQuery.Index = 28
        Me.mitRemittanceQuery.Text = "Transaction / Remittance Query"
        '
        'mitInstalmentQuery
        '
        Me.mitInstalmentQuery.Index = 29
        Me.mitInstalmentQuery.Text = "Instalment Query"
        '
        'mitVoucherQuery
        '
        Me.mitVoucherQuery.Index = 30
        Me.mitVoucherQuery.Text = "Receipt / Payment Voucher Query"
        '
        'rmnPrint
        '
        Me.rmnPrint.Index = 4
        Me.rmnPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitChequePrinter, Me.mitChequeBankIn, Me.mitEnvelopePrinter})
        Me.rmnPrint.Text = "Print"
        '
        'mitChequePrinter
        '
        Me.mitChequePrinter.Index = 0
        Me.mitChequePrinter.Text = "Cheque Printer"
        '
        'mitChequeBankIn
        '
        Me.mitChequeBankIn.Index = 1
        Me.mitChequeBankIn.Text = "Cheque Bank In"
        '
        'mitEnvelopePrinter
        '
        Me.mitEnvelopePrinter.Index = 2
        Me.mitEnvelopePrinter.Text = "Envelope Printer"
        '
        'rmnSheet
        '
        Me.rmnSheet.Index = 5
        Me.rmnSheet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitProductOfferSheet, Me.mitCustomerOrderSheet, Me.mitPurchaseOrderSheet, Me.mitDeliveryOrderSheet, Me.mitCustomerInvoiceSheet, Me.mitProductSaleSheet, Me.mitReceivingDiscrepancySheet})
        Me.rmnSheet.Text = "Sheet"
        '
        'mitProductOfferSheet
        '
        Me.mitProductOfferSheet.Index = 0
        Me.mitProductOfferSheet.Text = "Product Offer Sheet"
        '
        'mitCustomerOrderSheet
        '
        Me.mitCustomerOrderSheet.Index = 1
        Me.mitCustomerOrderSheet.Text = "Customer Order Sheet"
        '
        'mitPurchaseOrderSheet
        '
        Me.mitPurchaseOrderSheet.Index = 2
        Me.mitPurchaseOrderSheet.Text = "Purchase Order Sheet"
        '
        'mitDeliveryOrderSheet
        '
        Me.mitDeliveryOrderSheet.Index = 3
        Me.mitDeliveryOrderSheet.Text = "Delivery Order Sheet"
        '
        'mitCustomerInvoiceSheet
        '
        Me.mitCustomerInvoiceSheet.Index = 4
        Me.mitCustomerInvoiceSheet.Text = "Customer Invoice Sheet"
        '
        'mitProductSaleSheet
        '
        Me.mitProductSaleSheet.Index = 5
        Me.mitProductSaleSheet.Text = "Product Sale Sheet"
        '
        'mitReceivingDiscrepancySheet
        '
        Me.mitReceivingDiscrepancySheet.Index = 6
        Me.mitReceivingDiscrepancySheet.Text = "Receiving Discrepancy Sheet"
        '
        'rmnList
        '
        Me.rmnList.Index = 6
        Me.rmnList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitOrganizationList, Me.mitEmployeeList, Me.mitCompanyList, Me.mitPersonList, Me.mitBankList, Me.mitAccountList, Me.mitSupplierList, Me.mitCustomerList, Me.mitMaterialList, Me.mitProductList, Me.mitProductContentList, Me.mlnPurchaseList, Me.mitMaterialCostList, Me.mitPurchaseOrderList, Me.mitMaterialReceiveList, Me.mitMaterialStockList, Me.mitSupplierBillList, Me.mitMaterialBuyList, Me.mlnSaleList, Me.mitProductPriceList, Me.mitCustomerOrderList, Me.mitDeliveryOrderList, Me.mitProductStockList, Me.mitCustomerInvoiceList, Me.mitProductSaleList, Me.mlnFinanceToolList, Me.mitTransactList})
        Me.rmnList.Text = "List"
        '
        'mitOrganizationList
        '
        Me.mitOrganizationList.Index = 0
        Me.mitOrganizationList.Text = "Organization List"
        '
        'mitEmployeeList
        '
        Me.mitEmployeeList.Index = 1
        Me.mitEmployeeList.Text = "Employee List"
        '
        'mitCompanyList
        '
        Me.mitCompanyList.Index = 2
        Me.mitCompanyList.Text = "Company List"
        '
        'mitPersonList
        '
        Me.mitPersonList.Index = 3
        Me.mitPersonList.Text = "Person List"
        '
        'mitBankList
        '
        Me.mitBankList.Index = 4
        Me.mitBankList.Text = "Bank List"
        '
        'mitAccountList
        '
        Me.mitAccountList.Index = 5
        Me.mitAccountList.Text = "Account List"
        '
        'mitSupplierList
        '
        Me.mitSupplierList.Index = 6
        Me.mitSupplierList.Text = "Supplier List"
        '
        'mitCustomerList
        '
        Me.mitCustomerList.Index = 7
        Me.mitCustomerList.Text = "Customer List"
        '
        'mitMaterialList
        '
        Me.mitMaterialList.Index = 8
        Me.mitMaterialList.Text = "Material List"
        '
        'mitProductList
        '
        Me.mitProductList.Index = 9
        Me.mitProductList.Text = "Product List"
        '
        'mitProductContentList
        '
        Me.mitProductContentList.Index = 10
        Me.mitProductContentList.Text = "Product BOM  List"
        '
        'mlnPurchaseList
        '
        Me.mlnPurchaseList.Index = 11
        Me.mlnPurchaseList.Text = "-"
        '
        'mitMaterialCostList
        '
        Me.mitMaterialCostList.Index = 12
        Me.mitMaterialCostList.Text = "Material Cost List"
        '
        'mitPurchaseOrderList
        '
        Me.mitPurchaseOrderList.Index = 13
        Me.mitPurchaseOrderList.Text = "Purchase Order List"
        '
        'mitMaterialReceiveList
        '
        Me.mitMaterialReceiveList.Index = 14
        Me.mitMaterialReceiveList.Text = "Material Receive List"
        '
        'mitMaterialStockList
        '
        Me.mitMaterialStockList.Index = 15
        Me.mitMaterialStockList.Text = "Material Stock List"
        '
        'mitSupplierBillList
        '
        Me.mitSupplierBillList.Index = 16
        Me.mitSupplierBillList.Text = "Supplier Bill List"
        '
        'mitMaterialBuyList
        '
        Me.mitMaterialBuyList.Index = 17
        Me.mitMaterialBuyList.Text = "Material Buying List"
        '
        'mlnSaleList
        '
        Me.mlnSaleList.Index = 18
        Me.mlnSaleList.Text = "-"
        '
        'mitProductPriceList
        '
        Me.mitProductPriceList.Index = 19
        Me.mitProductPriceList.Text = "Product Price List"
        '
        'mitCustomerOrderList
        '
        Me.mitCustomerOrderList.Index = 20
        Me.mitCustomerOrderList.Text = "Customer Order List"
        '
        'mitDeliveryOrderList
        '
        Me.mitDeliveryOrderList.Index = 21
        Me.mitDeliveryOrderList.Text = "Delivery Order List"
        '
        'mitProductStockList
        '
        Me.mitProductStockList.Index = 22
        Me.mitProductStockList.Text = "Product Stock List"
        '
        'mitCustomerInvoiceList
        '
        Me.mitCustomerInvoiceList.Index = 23
        Me.mitCustomerInvoiceList.Text = "Customer Invoice List"
        '
        'mitProductSaleList
        '
        Me.mitProductSaleList.Index = 24
        Me.mitProductSaleList.Text = "Product Sale List"
        '
        'mlnFinanceToolList
        '
        Me.mlnFinanceToolList.Index = 25
        Me.mlnFinanceToolList.Text = "-"
        '
        'mitTransactList
        '
        Me.mitTransactList.Index = 26
        Me.mitTransactList.Text = "Transaction List"
        '
        'rmnReprint
        '
        Me.rmnReprint.Index = 7
        Me.rmnReprint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitReprintPurchaseOrder, Me.mitReprintCustomerOrder, Me.mitReprintDeliveryOrder, Me.mitReprintCustomerInvoice, Me.mitReprintProductSale, Me.mitReprintVoucher, Me.mitReprintDiscrepancyDebitNote, Me.mitReprintDiscrepancyReturn})
        Me.rmnReprint.Text = "Reprint"
        '
        'mitReprintPurchaseOrder
        '
        Me.mitReprintPurchaseOrder.Index = 0
        Me.mitReprintPurchaseOrder.Text = "Reprint Purchase Order"
        '
        'mitReprintCustomerOrder
        '
        Me.mitReprintCustomerOrder.Index = 1
        Me.mitReprintCustomerOrder.Text = "Reprint Customer Order"
        '
        'mitReprintDeliveryOrder
        '
        Me.mitReprintDeliveryOrder.Index = 2
        Me.mitReprintDeliveryOrder.Text = "Reprint Delivery Order"
        '
        'mitReprintCustomerInvoice
        '
        Me.mitReprintCustomerInvoice.Index = 3
        Me.mitReprintCustomerInvoice.Text = "Reprint Customer Invoice"
        '
        'mitReprintProductSale
        '
        Me.mitReprintProductSale.Index = 4
        Me.mitReprintProductSale.Text = "Reprint Product Sale"
        '
        'mitReprintVoucher
        '
        Me.mitReprintVoucher.Index = 5
        Me.mitReprintVoucher.Text = "Reprint Receipt / Payment Voucher"
        '
        'mitReprintDiscrepancyDebitNote
        '
        Me.mitReprintDiscrepancyDebitNote.Index = 6
        Me.mitReprintDiscrepancyDebitNote.Text = "Reprint Discrepancy Debit Note"
        '
        'mitReprintDiscrepancyReturn
        '
        Me.mitReprintDiscrepancyReturn.Index = 7
        Me.mitReprintDiscrepancyReturn.Text = "Reprint Discrepancy Return"
        '
        'rmnAdministration
        '
        Me.rmnAdministration.Index = 8
        Me.rmnAdministration.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitOrganizationInformation, Me.mitOrganization, Me.mitInitialize, Me.mitOption, Me.mitUser, Me.mitDatabaseManagement, Me.mitMenu})
        Me.rmnAdministration.Text = "Administration"
        '
        'mitOrganizationInformation
        '
        Me.mitOrganizationInformation.Index = 0
        Me.mitOrganizationInformation.Text = "Organization Information"
        '
        'mitOrganization
        '
        Me.mitOrganization.Index = 1
        Me.mitOrganization.Text = "Organization Editor"
        '
        'mitInitialize
        '
        Me.mitInitialize.Index = 2
        Me.mitInitialize.Text = "Initialize"
        '
        'mitOption
        '
        Me.mitOption.Index = 3
        Me.mitOption.Text = "Options"
        '
        'mitUser
        '
        Me.mitUser.Index = 4
        Me.mitUser.Text = "User Editor"
        '
        'mitDatabaseManagement
        '
        Me.mitDatabaseManagement.Index = 5
        Me.mitDatabaseManagement.Text = "Database Management"
        '
        'mitMenu
        '
        Me.mitMenu.Index = 6
        Me.mitMenu.Text = "Menu Editor"
        '
        'rmnTool
        '
        Me.rmnTool.Index = 9
        Me.rmnTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitReportConfiguration, Me.mitReportImporter})
        Me.rmnTool.Text = "Tool"
        '
        'mitReportConfiguration
        '
        Me.mitReportConfiguration.Index = 0
        Me.mitReportConfiguration.Text = "Report Configuration"
        Me.mitReportConfiguration.Visible = False
        '
        'mitReportImporter
        '
        Me.mitReportImporter.Index = 1
        Me.mitReportImporter.Text = "Report Importer"
        '
        'rmnHelp
        '
        Me.rmnHelp.Index = 10
        Me.rmnHelp.MdiList = True
        Me.rmnHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitWebInfo, Me.mitWebBrowser, Me.mitLicenseAgreement, Me.mitHowToStart, Me.mitSupport, Me.mitAbout})
        Me.rmnHelp.Text = "Help"
        '
        'mitWebInfo
        '
        Me.mitWebInfo.Index = 0
        Me.mitWebInfo.Text = "New And Message"
        Me.mitWebInfo.Visible = False
        '
        'mitWebBrowser
        '
        Me.mitWebBrowser.Index = 1
        Me.mitWebBrowser.Text = "Web Browser"
        '
        'mitLicenseAgreement
        '
        Me.mitLicenseAgreement.Index = 2
        Me.mitLicenseAgreement.Text = "License Agreement"
        '
        'mitHowToStart
        '
        Me.mitHowToStart.Index = 3
        Me.mitHowToStart.Text = "How To Start"
        '
        'mitSupport
        '
        Me.mitSupport.Index = 4
        Me.mitSupport.Text = "Support"
        '
        'mitAbout
        '
        Me.mitAbout.Index = 5
        Me.mitAbout.Text = "About"
        '
        'barStatus
        '
        Me.barStatus.Location = New System.Drawing.Point(0, 694)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlOrganizationName, Me.pnlDomainName, Me.pnlSQLServer, Me.pnlDatabase, Me.pnlUserName, Me.pnlNetwork, Me.pnlDataPeriod})
        Me.barStatus.ShowPanels = True
        Me.barStatus.Size = New System.Drawing.Size(1024, 22)
        Me.barStatus.TabIndex = 1
        '
        'pnlOrganizationName
        '
        Me.pnlOrganizationName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlOrganizationName.Width = 948
        '
        'pnlDomainName
        '
        Me.pnlDomainName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlDomainName.Width = 10
        '
        'pnlSQLServer
        '
        Me.pnlSQLServer.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlSQLServer.Width = 10
        '
        'pnlDatabase
        '
        Me.pnlDatabase.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlDatabase.Width = 10
        '
        'pnlUserName
        '
        Me.pnlUserName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUserName.Width = 10
        '
        'pnlNetwork
        '
        Me.pnlNetwork.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlNetwork.Width = 10
        '
        'pnlDataPeriod
        '
        Me.pnlDataPeriod.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlDataPeriod.Width = 10
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = -1
        Me.MenuItem14.Text = ""
        '
        'mdiBusinessSuite
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1024, 716)
        Me.Controls.Add(Me.barStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.mmnMenu
        Me.MinimumSize = New System.Drawing.Size(1032, 743)
        Me.Name = "mdiBusinessSuite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnlOrganizationName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDomainName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSQLServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUserName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlNetwork, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDataPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
