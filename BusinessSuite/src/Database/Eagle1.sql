-- Business Suite database (Eagle1): the tables, views and fixed rows the program reads and writes.
-- Run top to bottom, batch by batch (a line holding only GO ends a batch), by clsEagle.執行SQL碼
-- on a new, empty database. It holds no sample rows.

-- ===== Core: version, options, translation, help, forms, users and rights, numbering, organization =====

-- The versions the database has been brought to; the newest row is the database version.
CREATE TABLE [DBVersion] (
    [DBVersionID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Major] smallint NOT NULL DEFAULT (0),
    [Minor] smallint NOT NULL DEFAULT (0),
    [Revision] smallint NOT NULL DEFAULT (0),
    [UpdateDate] datetime NULL
)
GO
INSERT INTO [DBVersion] ([Major], [Minor], [Revision]) VALUES (1, 4, 3)
GO
-- Options per organization, by control name (combo boxes as Name|Index); organization 0 holds the standard values.
CREATE TABLE [OptionSetting] (
    [OptionID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [OptionName] nvarchar(200) NOT NULL DEFAULT (''),
    [OptionValue] nvarchar(max) NULL
)
GO
-- The standard text of every control (read by LanguageGrid).
CREATE TABLE [Language] (
    [ControlName] nvarchar(100) NOT NULL DEFAULT (''),
    [ControlType] nvarchar(50) NOT NULL DEFAULT (''),
    [ClassName] nvarchar(100) NOT NULL DEFAULT (''),
    [English] nvarchar(max) NOT NULL DEFAULT (''),
    [Simplified] nvarchar(max) NOT NULL DEFAULT (''),
    [Traditional] nvarchar(max) NOT NULL DEFAULT (''),
    [UserLanguage] nvarchar(max) NOT NULL DEFAULT ('')
)
GO
-- The users' own texts for controls and sentences, per organization.
CREATE TABLE [Translate] (
    [TranslateID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ControlName] nvarchar(100) NOT NULL DEFAULT (''),
    [OriginalText] nvarchar(max) NULL,
    [UserText] nvarchar(max) NULL,
    [ShortForm] nvarchar(100) NULL
)
GO
-- The forms the menus open, with the access level each module needs (0: not in that module).
CREATE TABLE [Form] (
    [FormID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FormTypeID] smallint NOT NULL DEFAULT (0),
    [FormName] nvarchar(100) NOT NULL DEFAULT (''),
    [FormFile] nvarchar(100) NOT NULL DEFAULT (''),
    [MenuText] nvarchar(100) NOT NULL DEFAULT (''),
    [Purchasing] tinyint NOT NULL DEFAULT (0),
    [Invoicing] tinyint NOT NULL DEFAULT (0),
    [Warehousing] tinyint NOT NULL DEFAULT (0),
    [ProductSale] tinyint NOT NULL DEFAULT (0),
    [FinanceTool] tinyint NOT NULL DEFAULT (0),
    [Contact] tinyint NOT NULL DEFAULT (0),
    [IsGlobal] bit NOT NULL DEFAULT (0),
    [HideMenu] bit NOT NULL DEFAULT (0)
)
GO
-- Help of a form's controls (CommonHelp: for the control on every form).
CREATE TABLE [HelpTip] (
    [HelpTipID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FormID] smallint NOT NULL DEFAULT (0),
    [ControlName] nvarchar(100) NOT NULL DEFAULT (''),
    [HelpTitle] nvarchar(200) NOT NULL DEFAULT (''),
    [HelpNote] nvarchar(max) NULL,
    [CommonHelp] bit NOT NULL DEFAULT (0),
    [HelpUsed] bit NOT NULL DEFAULT (1)
)
GO
-- Access levels of a user (a person with a user name): 0 none, 1 query, 2 list, 3 record, 4 reprint and tools, 5 administration.
CREATE TABLE [UserAccess] (
    [PersonID] int NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [Purchasing] tinyint NOT NULL DEFAULT (0),
    [Invoicing] tinyint NOT NULL DEFAULT (0),
    [Warehousing] tinyint NOT NULL DEFAULT (0),
    [ProductSale] tinyint NOT NULL DEFAULT (0),
    [FinanceTool] tinyint NOT NULL DEFAULT (0),
    [Contact] tinyint NOT NULL DEFAULT (0),
    [IsGlobal] bit NOT NULL DEFAULT (0)
)
GO
-- The access levels the User Editor gives a module (0, none, is no entry).
CREATE TABLE [AccessLevel] (
    [AccessID] tinyint NOT NULL PRIMARY KEY,
    [UserLevel] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
INSERT INTO [AccessLevel] ([AccessID], [UserLevel]) VALUES (1, 'Query')
INSERT INTO [AccessLevel] ([AccessID], [UserLevel]) VALUES (2, 'List')
INSERT INTO [AccessLevel] ([AccessID], [UserLevel]) VALUES (3, 'Master Data and Process Record')
INSERT INTO [AccessLevel] ([AccessID], [UserLevel]) VALUES (4, 'Reprint and Tool')
INSERT INTO [AccessLevel] ([AccessID], [UserLevel]) VALUES (5, 'Administration')
GO
-- Automatic numbering per organization (e.g. "Purchase No"): the first number, its prefix and running digits.
CREATE TABLE [AutoNumber] (
    [AutoNumberID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [NumberName] nvarchar(50) NOT NULL DEFAULT (''),
    [FirstNo] nvarchar(30) NOT NULL DEFAULT (''),
    [PrefixLength] smallint NOT NULL DEFAULT (0),
    [DigitLength] smallint NOT NULL DEFAULT (0)
)
GO
-- The reports whose objects have print settings (ReportID 1 is the cheque).
CREATE TABLE [Report] (
    [ReportID] smallint NOT NULL PRIMARY KEY,
    [ReportName] nvarchar(100) NOT NULL DEFAULT ('')
)
GO
-- Print settings of report objects per organization, report and document (positions and sizes in twips).
CREATE TABLE [PrintSetting] (
    [ReportObjectID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ReportID] smallint NOT NULL DEFAULT (0),
    [DocumentID] smallint NOT NULL DEFAULT (0),
    [ReportObject] nvarchar(100) NOT NULL DEFAULT (''),
    [ReportObjectName] nvarchar(200) NOT NULL DEFAULT (''),
    [ObjectLeft] int NOT NULL DEFAULT (0),
    [ObjectTop] int NOT NULL DEFAULT (0),
    [ObjectWidth] int NOT NULL DEFAULT (0),
    [ObjectHeight] int NOT NULL DEFAULT (0),
    [FontName] nvarchar(100) NOT NULL DEFAULT (''),
    [FontSize] real NOT NULL DEFAULT (0),
    [FontStyleCode] int NOT NULL DEFAULT (0),
    [FontColor] nvarchar(50) NOT NULL DEFAULT (''),
    [Alignment] nvarchar(50) NOT NULL DEFAULT (''),
    [DecimalPlace] smallint NOT NULL DEFAULT (0),
    [ObjectType] nvarchar(50) NOT NULL DEFAULT (''),
    [ShowObject] bit NOT NULL DEFAULT (1),
    [BackPage] bit NOT NULL DEFAULT (0)
)
GO
-- Organizations (0 is the head office): the company they are, their currency, letterhead text and logos (sizes in twips).
CREATE TABLE [Organization] (
    [OrganizationID] smallint NOT NULL PRIMARY KEY,
    [CompanyID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [OrganizationNote] nvarchar(max) NULL,
    [LocationContact] nvarchar(max) NULL,
    [DisconOrganization] bit NOT NULL DEFAULT (0),
    [Logo] image NULL,
    [ArtisticName] image NULL,
    [Accreditor] image NULL,
    [CertificationBody] image NULL,
    [TradeMark] image NULL,
    [LogoWidth] int NOT NULL DEFAULT (0),
    [LogoHeight] int NOT NULL DEFAULT (0),
    [ArtisticNameWidth] int NOT NULL DEFAULT (0),
    [ArtisticNameHeight] int NOT NULL DEFAULT (0),
    [AccreditorWidth] int NOT NULL DEFAULT (0),
    [AccreditorHeight] int NOT NULL DEFAULT (0),
    [CertificationBodyWidth] int NOT NULL DEFAULT (0),
    [CertificationBodyHeight] int NOT NULL DEFAULT (0),
    [TradeMarkWidth] int NOT NULL DEFAULT (0),
    [TradeMarkHeight] int NOT NULL DEFAULT (0)
)
GO
-- Currencies (0 is the local currency).
CREATE TABLE [Currency] (
    [CurrencyID] smallint NOT NULL PRIMARY KEY,
    [CountryID] smallint NOT NULL DEFAULT (0),
    [Symbol] nvarchar(10) NOT NULL DEFAULT (''),
    [CurrencyName] nvarchar(50) NOT NULL DEFAULT (''),
    [SmallerUnit] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
-- The reports, in the order the program loads them.
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (1, 'prCheque')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (2, 'prChequeBack')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (3, 'lsOrganizationDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (4, 'lsOrganizationLabel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (5, 'lsBankDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (6, 'lsBankIncharge')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (7, 'lsBankLabel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (8, 'lsAccountByCompany')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (9, 'lsAccountByType')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (10, 'lsMaterialDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (11, 'lsProductDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (12, 'lsSupplierDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (13, 'lsSupplierIncharge')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (14, 'lsSupplierLabel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (15, 'lsCustomerDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (16, 'lsCustomerIncharge')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (17, 'lsCustomerLabel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (18, 'lsEmployeeDetail')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (19, 'lsEmployeeLabel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (20, 'lsEmployeeByPosition')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (21, 'lsMaterialCostByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (22, 'lsMaterialCostBySupplier')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (23, 'lsProductPriceByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (24, 'lsProductPriceByCustomer')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (25, 'lsProductContent')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (26, 'lsPurchaseOrderByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (27, 'lsPurchaseOrderBySupplier')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (28, 'lsPurchaseOrderSummary')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (29, 'lsMaterialReceiveByMaterial')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (30, 'lsMaterialReceiveBySupplier')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (31, 'lsMaterialInOut')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (32, 'lsMaterialStock')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (33, 'lsMaterialStockAverageValue')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (34, 'lsMaterialStockStandardValue')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (35, 'lsSupplierBill')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (36, 'lsMaterialBuyByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (37, 'lsMaterialBuyByEmployee')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (38, 'lsMaterialBuyBySupplier')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (39, 'lsMaterialBuySummary')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (40, 'rcDiscrepancyDispose')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (41, 'lsCustomerOrderByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (42, 'lsCustomerOrderByCustomer')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (43, 'lsCustomerOrderByEmployee')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (44, 'lsCustomerOrderSummary')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (45, 'lsDeliveryOrderByProduct')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (46, 'lsDeliveryOrderByCustomer')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (47, 'lsProductInOut')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (48, 'lsProductStock')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (49, 'lsProductStockAverageValue')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (50, 'lsProductStockStandardValue')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (51, 'lsCustomerInvoice')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (52, 'lsProductSaleByCategory')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (53, 'lsProductSaleByCustomer')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (54, 'lsProductSaleByEmployee')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (55, 'lsProductSaleSummary')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (56, 'lsTransactByAccount')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (57, 'lsTransactByCompany')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (58, 'lsAccessLevel')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (59, 'lsUserAccess')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (60, 'prEnvelope_10')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (61, 'prEnvelope_C4')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (62, 'prEnvelope_C5')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (63, 'prEnvelope_C6')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (64, 'shLetterHead')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (65, 'shProductOffer')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (66, 'shProductStandardPrice')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (67, 'shPurchaseOrder')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (68, 'shReceiveDiscrepancy')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (69, 'shDiscrepancyDebitNote')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (70, 'shDiscrepancyReturn')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (71, 'shCustomerOrder')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (72, 'shDeliveryOrder')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (73, 'shCustomerInvoice')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (74, 'shProductSale')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (75, 'shPaymentVoucher')
INSERT INTO [Report] ([ReportID], [ReportName]) VALUES (76, 'shReceipt')
GO
-- The standard option values (organization 0), as the Options form shows them before any change.
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkShowToolTip', 'True')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkShowNebulaURL', 'True')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLetterHeadImage', 'True')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudCurrencyDecimal', '2')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudPercentDecimal', '1')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudExchangeRateDecimal', '6')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudUnitCostDecimal', '2')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudUnitPriceDecimal', '2')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudMaterialQuantityDecimal', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudProductQuantityDecimal', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudQuantityDecimal', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudSmallerUnitDecimal', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'dfbDateFormat|Index', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'dfbDateFormat', '')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'rfbReportDateFormat|Index', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'afbAddressFormat|Index', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radmm', 'True')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radInch', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radPrefixCurrency', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radSuffixCurrency', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radPrefixSmallerUnit', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'radSuffixSmallerUnit', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'txtReportFontName', '')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'txtComma', '')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'txtJoin', 'And')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'txtEnding', 'Only')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'numFee', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'numSurcharge', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'numAmountExample', '1234567.89')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudCharge', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudChargeStep', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudTax', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudTaxStep', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudGST', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudGSTStep', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudDiscount', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'nudDiscountStep', '0')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkPaySameHQ', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkShipSameHQ', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkInventoryDateMustSequent', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkShipToStock', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkShipFromStock', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockShipToStock', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockShipFromStock', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkProductFee', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkProductCharge', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkOfferTax', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkOfferGST', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkOrderDiscount', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockPrice', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockFee', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockCharge', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockTax', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockGST', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockDiscount', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockPayment', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockShip', 'False')
INSERT INTO [OptionSetting] ([OrganizationID], [OptionName], [OptionValue]) VALUES (0, 'chkLockSurcharge', 'False')
GO
-- The forms the menus open (the same rows as Form.xml).
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (1, 'Change Password', 'frmChangePassword', 'Change Password', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (1, 'Login', 'frmLogin', 'Login', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (1, 'Switch Organization', 'frmSwitchOrganization', 'Switch Organization', 1, 1, 1, 1, 1, 1, 1, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (1, 'User Option', 'frmUserOption', 'User Option', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Category Editor', 'frmCategory', 'Category Editor', 3, 3, 3, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Department Editor', 'frmDepartment', 'Department Editor', 3, 3, 3, 3, 3, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Field Editor', 'frmField', 'Field Editor', 3, 3, 3, 3, 3, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Exchange Rate Editor', 'frmCurrencyForex', 'Exchange Rate Editor', 3, 3, 0, 3, 4, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Payment Method Editor', 'frmPayment', 'Payment Method Editor', 3, 3, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Shipping Method Editor', 'frmShip', 'Shipping Method Editor', 3, 3, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Bank Editor', 'frmBank', 'Bank Editor', 0, 0, 0, 0, 3, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Company Editor', 'frmCompany', 'Company Editor', 3, 3, 0, 0, 0, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Customer Editor', 'frmCustomer', 'Customer Editor', 0, 3, 0, 3, 0, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Document Editor', 'frmDocument', 'Document Editor', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Employee Editor', 'frmEmployee', 'Employee Editor', 3, 3, 3, 3, 3, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Item Editor', 'frmItem', 'Item Editor', 3, 3, 3, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Material Editor', 'frmMaterial', 'Material Editor', 3, 0, 3, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Person Editor', 'frmPerson', 'Person Editor', 0, 0, 0, 0, 0, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Product Editor', 'frmProduct', 'Product Editor', 0, 3, 3, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Signature Editor', 'frmSignature', 'Signature Editor', 3, 3, 3, 3, 3, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Supplier Editor', 'frmSupplier', 'Supplier Editor', 3, 0, 0, 0, 0, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Account Editor', 'frmAccount', 'Account Editor', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Material Quotation', 'frmMaterialQuote', 'Material Quotation', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (2, 'Product BOM', 'frmProductContent', 'Product BOM', 0, 3, 3, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Product Offer', 'frmProductOffer', 'Product Offer', 0, 3, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Bill Payment', 'frmBillPayment', 'Bill Payment', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Customer Invoice', 'frmCustomerInvoice', 'Customer Invoice', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Customer Order', 'frmCustomerOrder', 'Customer Order', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Delivery Clearance', 'frmDeliveryClearance', 'Delivery Clearance', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Delivery Order', 'frmDeliveryOrder', 'Delivery Order', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Discrepancy Debit Note', 'frmDiscrepancyDebitNote', 'Discrepancy Debit Note', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Discrepancy Dispose', 'frmDiscrepancyDispose', 'Discrepancy Dispose', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Discrepancy Replacement', 'frmDiscrepancyReplace', 'Discrepancy Replacement', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Discrepancy Return', 'frmDiscrepancyReturn', 'Discrepancy Return', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Invoice Collection', 'frmInvoiceCollection', 'Invoice Collection', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Material Buying', 'frmMaterialBuy', 'Material Buying', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Material Receive', 'frmMaterialReceive', 'Material Receive', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Material Warehouse', 'frmMaterialWarehouse', 'Material Warehouse', 0, 0, 3, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Product Sale', 'frmProductSale', 'Product Sale', 0, 0, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Product Store', 'frmProductStore', 'Product Store', 0, 0, 3, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Purchase Order', 'frmPurchaseOrder', 'Purchase Order', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Receiving Discrepancy', 'frmReceivingDiscrepancy', 'Receiving Discrepancy', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Transaction / Remittance', 'frmRemittance', 'Transaction / Remittance', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Stock Transfer', 'frmStockTransfer', 'Stock Transfer', 0, 0, 3, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Supplier Bill', 'frmSupplierBill', 'Supplier Bill', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (3, 'Receipt / Payment Voucher', 'frmVoucher', 'Receipt / Payment Voucher', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Account Query', 'frmAccountQuery', 'Account Query', 0, 0, 0, 0, 1, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Bank Query', 'frmBankQuery', 'Bank Query', 0, 0, 0, 0, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Company Query', 'frmCompanyQuery', 'Company Query', 0, 0, 0, 0, 0, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Currency Converter', 'frmCurrencyConverter', 'Currency Converter', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Customer Invoice Query', 'frmCustomerInvoiceQuery', 'Customer Invoice Query', 0, 1, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Customer Order Query', 'frmCustomerOrderQuery', 'Customer Order Query', 0, 1, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Customer Query', 'frmCustomerQuery', 'Customer Query', 0, 1, 0, 1, 0, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Delivery Order Query', 'frmDeliveryOrderQuery', 'Delivery Order Query', 0, 1, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Employee Query', 'frmEmployeeQuery', 'Employee Query', 0, 0, 0, 0, 0, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Exchange Rate Query', 'frmExchangeRateQuery', 'Exchange Rate Query', 0, 0, 0, 0, 1, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Instalment Query', 'frmInstalmentQuery', 'Instalment Query', 0, 0, 0, 0, 1, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Material Buying Query', 'frmMaterialBuyQuery', 'Material Buying Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Material Query', 'frmMaterialQuery', 'Material Query', 1, 0, 1, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Material Cost Query', 'frmMaterialCostQuery', 'Material Cost Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Material Receive Query', 'frmMaterialReceiveQuery', 'Material Receive Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Material Warehouse Query', 'frmMaterialWarehouseQuery', 'Material Warehouse Query', 0, 0, 1, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Person Query', 'frmPersonQuery', 'Person Query', 0, 0, 0, 0, 0, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Product BOM Query', 'frmProductContentQuery', 'Product BOM Query', 0, 1, 1, 1, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Product Price Query', 'frmProductPriceQuery', 'Product Price Query', 0, 1, 0, 1, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Product Query', 'frmProductQuery', 'Product Query', 0, 1, 1, 1, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Product Sale Query', 'frmProductSaleQuery', 'Product Sale Query', 0, 0, 0, 1, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Product Store Query', 'frmProductStoreQuery', 'Product Store Query', 0, 0, 1, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Purchase Order Query', 'frmPurchaseOrderQuery', 'Purchase Order Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Receiving Discrepancy Query', 'frmReceivingDiscrepancyQuery', 'Receiving Discrepancy Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Transaction / Remittance Query', 'frmRemittanceQuery', 'Transaction / Remittance Query', 0, 0, 0, 0, 1, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Supplier Bill Query', 'frmSupplierBillQuery', 'Supplier Bill Query', 1, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Supplier Query', 'frmSupplierQuery', 'Supplier Query', 1, 0, 0, 0, 0, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (4, 'Receipt / Payment Voucher Query', 'frmVoucherQuery', 'Receipt / Payment Voucher Query', 0, 0, 0, 0, 1, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Account List', 'frmAccountList', 'Account List', 0, 0, 0, 0, 2, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Bank List', 'frmBankList', 'Bank List', 0, 0, 0, 0, 2, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (6, 'Cheque Bank In', 'frmChequeBankIn', 'Cheque Bank In', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (6, 'Cheque Printer', 'frmChequePrinter', 'Cheque Printer', 0, 0, 0, 0, 3, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Company List', 'frmCompanyList', 'Company List', 0, 0, 0, 0, 0, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Customer Invoice List', 'frmCustomerInvoiceList', 'Customer Invoice List', 0, 2, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Customer Invoice Sheet', 'frmCustomerInvoiceSheet', 'Customer Invoice Sheet', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Customer List', 'frmCustomerList', 'Customer List', 0, 2, 0, 2, 0, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Customer Order List', 'frmCustomerOrderList', 'Customer Order List', 0, 2, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Customer Order Sheet', 'frmCustomerOrderSheet', 'Customer Order Sheet', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Delivery Order List', 'frmDeliveryOrderList', 'Delivery Order List', 0, 2, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Delivery Order Sheet', 'frmDeliveryOrderSheet', 'Delivery Order Sheet', 0, 3, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Employee List', 'frmEmployeeList', 'Employee List', 0, 0, 0, 0, 0, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (6, 'Envelope Printer', 'frmEnvelopePrinter', 'Envelope Printer', 0, 0, 0, 0, 0, 3, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Material Buying List', 'frmMaterialBuyList', 'Material Buying List', 2, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Material Cost List', 'frmMaterialCostList', 'Material Cost List', 2, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Material List', 'frmMaterialList', 'Material List', 2, 0, 2, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Material Receive List', 'frmMaterialReceiveList', 'Material Receive List', 2, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Material Stock List', 'frmMaterialStockList', 'Material Stock List', 0, 0, 2, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Organization List', 'frmOrganizationList', 'Organization List', 2, 2, 2, 2, 2, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Person List', 'frmPersonList', 'Person List', 0, 0, 0, 0, 0, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Product BOM List', 'frmProductContentList', 'Product BOM List', 0, 2, 2, 2, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Product List', 'frmProductList', 'Product List', 0, 2, 2, 2, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Product Offer Sheet', 'frmProductOfferSheet', 'Product Offer Sheet', 0, 3, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Product Price List', 'frmProductPriceList', 'Product Price List', 0, 2, 0, 2, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Product Sale List', 'frmProductSaleList', 'Product Sale List', 0, 0, 0, 2, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Product Sale Sheet', 'frmProductSaleSheet', 'Product Sale Sheet', 0, 0, 0, 3, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Product Stock List', 'frmProductStockList', 'Product Stock List', 0, 0, 2, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Purchase Order List', 'frmPurchaseOrderList', 'Purchase Order List', 2, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Purchase Order Sheet', 'frmPurchaseOrderSheet', 'Purchase Order Sheet', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (7, 'Receiving Discrepancy Sheet', 'frmReceivingDiscrepancySheet', 'Receiving Discrepancy Sheet', 3, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Supplier Bill List', 'frmSupplierBillList', 'Supplier Bill List', 2, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Supplier List', 'frmSupplierList', 'Supplier List', 2, 0, 0, 0, 0, 2, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (5, 'Transaction List', 'frmTransactList', 'Transaction List', 0, 0, 0, 0, 2, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Customer Invoice', 'frmReprintCustomerInvoice', 'Reprint Customer Invoice', 0, 4, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Customer Order', 'frmReprintCustomerOrder', 'Reprint Customer Order', 0, 4, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Delivery Order', 'frmReprintDeliveryOrder', 'Reprint Delivery Order', 0, 4, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Discrepancy Debit Note', 'frmReprintDiscrepancyDebitNote', 'Reprint Discrepancy Debit Note', 4, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Discrepancy Return', 'frmReprintDiscrepancyReturn', 'Reprint Discrepancy Return', 4, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Product Sale', 'frmReprintProductSale', 'Reprint Product Sale', 0, 0, 0, 4, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Purchase Order', 'frmReprintPurchaseOrder', 'Reprint Purchase Order', 4, 0, 0, 0, 0, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (8, 'Reprint Receipt / Payment Voucher', 'frmReprintVoucher', 'Reprint Receipt / Payment Voucher', 0, 0, 0, 0, 4, 0, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (9, 'Initialize', 'frmInitialize', 'Initialize', 5, 5, 5, 5, 5, 5, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (9, 'Menu Editor', 'frmMenu', 'Menu Editor', 5, 5, 5, 5, 5, 5, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (9, 'Options', 'frmOption', 'Options', 5, 5, 5, 5, 5, 5, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (9, 'Organization Editor', 'frmOrganization', 'Organization Editor', 5, 5, 5, 5, 5, 5, 1, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (9, 'User Editor', 'frmUser', 'User Editor', 5, 5, 5, 5, 5, 5, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'About', 'frmAbout', 'About', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'How To Start', 'frmHowToStart', 'How To Start', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'License Agreement', 'frmLicenseAgreement', 'License Agreement', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'Support', 'frmSupport', 'Support', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'Web Browser', 'frmWebBrowser', 'Web Browser', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (11, 'New And Message', 'frmWebInfo', 'New And Message', 1, 1, 1, 1, 1, 1, 0, 0)
INSERT INTO [Form] ([FormTypeID], [FormName], [FormFile], [MenuText], [Purchasing], [Invoicing], [Warehousing], [ProductSale], [FinanceTool], [Contact], [IsGlobal], [HideMenu]) VALUES (10, 'Report Importer', 'frmReportImporter', 'Report Importer', 4, 4, 4, 4, 4, 4, 0, 0)
GO
-- Help of each form (FormID as the Form rows above are numbered) and of the buttons every form has.
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (1, 'frmChangePassword', 'Change Password', 'Change Password.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (2, 'frmLogin', 'Login', 'Login.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (3, 'frmSwitchOrganization', 'Switch Organization', 'Switch Organization.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (4, 'frmUserOption', 'User Option', 'User Option.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (5, 'frmCategory', 'Category Editor', 'Add, correct and delete Category records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (6, 'frmDepartment', 'Department Editor', 'Add, correct and delete Department records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (7, 'frmField', 'Field Editor', 'Add, correct and delete Field records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (8, 'frmCurrencyForex', 'Exchange Rate Editor', 'Add, correct and delete Exchange Rate records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (9, 'frmPayment', 'Payment Method Editor', 'Add, correct and delete Payment Method records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (10, 'frmShip', 'Shipping Method Editor', 'Add, correct and delete Shipping Method records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (11, 'frmBank', 'Bank Editor', 'Add, correct and delete Bank records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (12, 'frmCompany', 'Company Editor', 'Add, correct and delete Company records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (13, 'frmCustomer', 'Customer Editor', 'Add, correct and delete Customer records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (14, 'frmDocument', 'Document Editor', 'Add, correct and delete Document records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (15, 'frmEmployee', 'Employee Editor', 'Add, correct and delete Employee records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (16, 'frmItem', 'Item Editor', 'Add, correct and delete Item records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (17, 'frmMaterial', 'Material Editor', 'Add, correct and delete Material records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (18, 'frmPerson', 'Person Editor', 'Add, correct and delete Person records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (19, 'frmProduct', 'Product Editor', 'Add, correct and delete Product records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (20, 'frmSignature', 'Signature Editor', 'Add, correct and delete Signature records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (21, 'frmSupplier', 'Supplier Editor', 'Add, correct and delete Supplier records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (22, 'frmAccount', 'Account Editor', 'Add, correct and delete Account records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (23, 'frmMaterialQuote', 'Material Quotation', 'Record Material Quotation documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (24, 'frmProductContent', 'Product BOM', 'Add, correct and delete Product BOM records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (25, 'frmProductOffer', 'Product Offer', 'Record Product Offer documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (26, 'frmBillPayment', 'Bill Payment', 'Record Bill Payment documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (27, 'frmCustomerInvoice', 'Customer Invoice', 'Record Customer Invoice documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (28, 'frmCustomerOrder', 'Customer Order', 'Record Customer Order documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (29, 'frmDeliveryClearance', 'Delivery Clearance', 'Record Delivery Clearance documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (30, 'frmDeliveryOrder', 'Delivery Order', 'Record Delivery Order documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (31, 'frmDiscrepancyDebitNote', 'Discrepancy Debit Note', 'Record Discrepancy Debit Note documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (32, 'frmDiscrepancyDispose', 'Discrepancy Dispose', 'Record Discrepancy Dispose documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (33, 'frmDiscrepancyReplace', 'Discrepancy Replacement', 'Record Discrepancy Replacement documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (34, 'frmDiscrepancyReturn', 'Discrepancy Return', 'Record Discrepancy Return documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (35, 'frmInvoiceCollection', 'Invoice Collection', 'Record Invoice Collection documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (36, 'frmMaterialBuy', 'Material Buying', 'Record Material Buying documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (37, 'frmMaterialReceive', 'Material Receive', 'Record Material Receive documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (38, 'frmMaterialWarehouse', 'Material Warehouse', 'Record Material Warehouse documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (39, 'frmProductSale', 'Product Sale', 'Record Product Sale documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (40, 'frmProductStore', 'Product Store', 'Record Product Store documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (41, 'frmPurchaseOrder', 'Purchase Order', 'Record Purchase Order documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (42, 'frmReceivingDiscrepancy', 'Receiving Discrepancy', 'Record Receiving Discrepancy documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (43, 'frmRemittance', 'Transaction / Remittance', 'Record Transaction / Remittance documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (44, 'frmStockTransfer', 'Stock Transfer', 'Record Stock Transfer documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (45, 'frmSupplierBill', 'Supplier Bill', 'Record Supplier Bill documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (46, 'frmVoucher', 'Receipt / Payment Voucher', 'Record Receipt / Payment Voucher documents: New, Update and Remove a document, Add, Correct and Delete its lines, then Print it.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (47, 'frmAccountQuery', 'Account Query', 'Look up Account records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (48, 'frmBankQuery', 'Bank Query', 'Look up Bank records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (49, 'frmCompanyQuery', 'Company Query', 'Look up Company records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (50, 'frmCurrencyConverter', 'Currency Converter', 'Look up Currency Converter records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (51, 'frmCustomerInvoiceQuery', 'Customer Invoice Query', 'Look up Customer Invoice records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (52, 'frmCustomerOrderQuery', 'Customer Order Query', 'Look up Customer Order records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (53, 'frmCustomerQuery', 'Customer Query', 'Look up Customer records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (54, 'frmDeliveryOrderQuery', 'Delivery Order Query', 'Look up Delivery Order records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (55, 'frmEmployeeQuery', 'Employee Query', 'Look up Employee records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (56, 'frmExchangeRateQuery', 'Exchange Rate Query', 'Look up Exchange Rate records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (57, 'frmInstalmentQuery', 'Instalment Query', 'Look up Instalment records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (58, 'frmMaterialBuyQuery', 'Material Buying Query', 'Look up Material Buying records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (59, 'frmMaterialQuery', 'Material Query', 'Look up Material records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (60, 'frmMaterialCostQuery', 'Material Cost Query', 'Look up Material Cost records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (61, 'frmMaterialReceiveQuery', 'Material Receive Query', 'Look up Material Receive records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (62, 'frmMaterialWarehouseQuery', 'Material Warehouse Query', 'Look up Material Warehouse records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (63, 'frmPersonQuery', 'Person Query', 'Look up Person records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (64, 'frmProductContentQuery', 'Product BOM Query', 'Look up Product BOM records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (65, 'frmProductPriceQuery', 'Product Price Query', 'Look up Product Price records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (66, 'frmProductQuery', 'Product Query', 'Look up Product records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (67, 'frmProductSaleQuery', 'Product Sale Query', 'Look up Product Sale records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (68, 'frmProductStoreQuery', 'Product Store Query', 'Look up Product Store records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (69, 'frmPurchaseOrderQuery', 'Purchase Order Query', 'Look up Purchase Order records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (70, 'frmReceivingDiscrepancyQuery', 'Receiving Discrepancy Query', 'Look up Receiving Discrepancy records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (71, 'frmRemittanceQuery', 'Transaction / Remittance Query', 'Look up Transaction / Remittance records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (72, 'frmSupplierBillQuery', 'Supplier Bill Query', 'Look up Supplier Bill records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (73, 'frmSupplierQuery', 'Supplier Query', 'Look up Supplier records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (74, 'frmVoucherQuery', 'Receipt / Payment Voucher Query', 'Look up Receipt / Payment Voucher records by the filters chosen.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (75, 'frmAccountList', 'Account List', 'Preview and print a list of Account records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (76, 'frmBankList', 'Bank List', 'Preview and print a list of Bank records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (77, 'frmChequeBankIn', 'Cheque Bank In', 'Preview and print Cheque Bank In.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (78, 'frmChequePrinter', 'Cheque Printer', 'Preview and print Cheque Printer.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (79, 'frmCompanyList', 'Company List', 'Preview and print a list of Company records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (80, 'frmCustomerInvoiceList', 'Customer Invoice List', 'Preview and print a list of Customer Invoice records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (81, 'frmCustomerInvoiceSheet', 'Customer Invoice Sheet', 'Preview and print Customer Invoice.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (82, 'frmCustomerList', 'Customer List', 'Preview and print a list of Customer records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (83, 'frmCustomerOrderList', 'Customer Order List', 'Preview and print a list of Customer Order records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (84, 'frmCustomerOrderSheet', 'Customer Order Sheet', 'Preview and print Customer Order.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (85, 'frmDeliveryOrderList', 'Delivery Order List', 'Preview and print a list of Delivery Order records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (86, 'frmDeliveryOrderSheet', 'Delivery Order Sheet', 'Preview and print Delivery Order.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (87, 'frmEmployeeList', 'Employee List', 'Preview and print a list of Employee records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (88, 'frmEnvelopePrinter', 'Envelope Printer', 'Preview and print Envelope Printer.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (89, 'frmMaterialBuyList', 'Material Buying List', 'Preview and print a list of Material Buying records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (90, 'frmMaterialCostList', 'Material Cost List', 'Preview and print a list of Material Cost records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (91, 'frmMaterialList', 'Material List', 'Preview and print a list of Material records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (92, 'frmMaterialReceiveList', 'Material Receive List', 'Preview and print a list of Material Receive records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (93, 'frmMaterialStockList', 'Material Stock List', 'Preview and print a list of Material Stock records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (94, 'frmOrganizationList', 'Organization List', 'Preview and print a list of Organization records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (95, 'frmPersonList', 'Person List', 'Preview and print a list of Person records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (96, 'frmProductContentList', 'Product BOM List', 'Preview and print a list of Product BOM records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (97, 'frmProductList', 'Product List', 'Preview and print a list of Product records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (98, 'frmProductOfferSheet', 'Product Offer Sheet', 'Preview and print Product Offer.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (99, 'frmProductPriceList', 'Product Price List', 'Preview and print a list of Product Price records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (100, 'frmProductSaleList', 'Product Sale List', 'Preview and print a list of Product Sale records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (101, 'frmProductSaleSheet', 'Product Sale Sheet', 'Preview and print Product Sale.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (102, 'frmProductStockList', 'Product Stock List', 'Preview and print a list of Product Stock records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (103, 'frmPurchaseOrderList', 'Purchase Order List', 'Preview and print a list of Purchase Order records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (104, 'frmPurchaseOrderSheet', 'Purchase Order Sheet', 'Preview and print Purchase Order.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (105, 'frmReceivingDiscrepancySheet', 'Receiving Discrepancy Sheet', 'Preview and print Receiving Discrepancy.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (106, 'frmSupplierBillList', 'Supplier Bill List', 'Preview and print a list of Supplier Bill records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (107, 'frmSupplierList', 'Supplier List', 'Preview and print a list of Supplier records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (108, 'frmTransactList', 'Transaction List', 'Preview and print a list of Transaction records.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (109, 'frmReprintCustomerInvoice', 'Reprint Customer Invoice', 'Unlock a printed Customer Invoice so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (110, 'frmReprintCustomerOrder', 'Reprint Customer Order', 'Unlock a printed Customer Order so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (111, 'frmReprintDeliveryOrder', 'Reprint Delivery Order', 'Unlock a printed Delivery Order so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (112, 'frmReprintDiscrepancyDebitNote', 'Reprint Discrepancy Debit Note', 'Unlock a printed Discrepancy Debit Note so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (113, 'frmReprintDiscrepancyReturn', 'Reprint Discrepancy Return', 'Unlock a printed Discrepancy Return so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (114, 'frmReprintProductSale', 'Reprint Product Sale', 'Unlock a printed Product Sale so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (115, 'frmReprintPurchaseOrder', 'Reprint Purchase Order', 'Unlock a printed Purchase Order so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (116, 'frmReprintVoucher', 'Reprint Receipt / Payment Voucher', 'Unlock a printed Receipt / Payment Voucher so that it can be changed and printed again.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (117, 'frmInitialize', 'Initialize', 'Administration: Initialize.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (118, 'frmMenu', 'Menu Editor', 'Administration: Menu Editor.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (119, 'frmOption', 'Options', 'Administration: Options.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (120, 'frmOrganization', 'Organization Editor', 'Administration: Organization Editor.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (121, 'frmUser', 'User Editor', 'Administration: User Editor.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (122, 'frmAbout', 'About', 'About.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (123, 'frmHowToStart', 'How To Start', 'How To Start.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (124, 'frmLicenseAgreement', 'License Agreement', 'License Agreement.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (125, 'frmSupport', 'Support', 'Support.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (126, 'frmWebBrowser', 'Web Browser', 'Web Browser.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (127, 'frmWebInfo', 'New And Message', 'New And Message.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (128, 'frmReportImporter', 'Report Importer', 'Report Importer.', 0, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnNew', 'New', 'Start a new document.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnAdd', 'Add', 'Add the record shown.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnCorrect', 'Correct', 'Save the changes to the selected record.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnDelete', 'Delete', 'Delete the selected record.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnUpdate', 'Update', 'Save the changes to the document.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnRemove', 'Remove', 'Remove the document.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnPrint', 'Print', 'Print the document.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnPreview', 'Preview', 'Preview the report.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnClear', 'Clear', 'Clear the entries.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnNext', 'Next', 'Show the next record.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnOK', 'OK', 'Save and close.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnCancel', 'Cancel', 'Close without saving.', 1, 1)
INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [HelpNote], [CommonHelp], [HelpUsed]) VALUES (0, 'btnExit', 'Exit', 'Close this form.', 1, 1)
GO
-- Help tips with the form they belong to (read by HelpTipGrid and clsEagle.讀幫助).
CREATE VIEW [vHelpTip] AS SELECT h.FormID, f.FormName, h.CommonHelp, h.ControlName, h.HelpTitle, h.HelpNote, h.HelpUsed, f.FormTypeID, f.FormFile, h.HelpTipID FROM HelpTip h LEFT JOIN Form f ON h.FormID = f.FormID
GO
-- The core members also read these columns of later sections' tables: Person.UserName, Person.Online (users);
-- Company.CompanyName, Company.CompanyBranch, Company.CommunicationID, Communication.MailAddress (organization names
-- and address); Employee.EmployeeNo, Employee.OrganizationID; Item.ItemCode (numbering).

-- ===== End of Core =====

-- ===== Master data: contacts, items, lookups, currencies =====
-- Places and the other names the editors pick from (the city, state and country of the last address keep their links).
CREATE TABLE [Country] (
    [CountryID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CountryName] nvarchar(50) NOT NULL DEFAULT (''),
    [AddressFormat] tinyint NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [State] (
    [StateID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StateName] nvarchar(50) NOT NULL DEFAULT (''),
    [CountryID] smallint NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [City] (
    [CityID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CityName] nvarchar(50) NOT NULL DEFAULT (''),
    [StateID] smallint NOT NULL DEFAULT (0),
    [CountryID] smallint NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Salute] (
    [SaluteID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SaluteName] nvarchar(30) NOT NULL DEFAULT ('')
)
GO
-- Genders are fixed; the editor only renames them.
CREATE TABLE [Gender] (
    [GenderID] tinyint NOT NULL PRIMARY KEY,
    [GenderName] nvarchar(30) NOT NULL DEFAULT ('')
)
GO
INSERT INTO [Gender] ([GenderID], [GenderName]) VALUES (1, 'Male')
INSERT INTO [Gender] ([GenderID], [GenderName]) VALUES (2, 'Female')
GO
CREATE TABLE [Title] (
    [TitleID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TitleName] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
CREATE TABLE [AccountType] (
    [AccountTypeID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccountTypeName] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
-- Report types (Report.ReportTypeID, added at the end of this section); type 1 holds the program's own reports.
CREATE TABLE [ReportType] (
    [ReportTypeID] smallint NOT NULL PRIMARY KEY,
    [ReportTypeName] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
INSERT INTO [ReportType] ([ReportTypeID], [ReportTypeName]) VALUES (1, 'Eagle')
GO
-- Business fields, item categories and departments (FieldGrid, CategoryGrid, DepartmentGrid read these as they are).
CREATE TABLE [Field] (
    [FieldID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FieldName] nvarchar(50) NOT NULL DEFAULT (''),
    [FieldNote] nvarchar(max) NOT NULL DEFAULT (''),
    [FieldIcon] image NULL
)
GO
CREATE TABLE [Category] (
    [CategoryID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CategoryName] nvarchar(50) NOT NULL DEFAULT (''),
    [CategoryNote] nvarchar(max) NOT NULL DEFAULT (''),
    [CategoryIcon] image NULL
)
GO
CREATE TABLE [Department] (
    [DepartmentID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DepartmentName] nvarchar(50) NOT NULL DEFAULT (''),
    [DepartmentNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DepartmentIcon] image NULL
)
GO
CREATE TABLE [Unit] (
    [UnitID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UnitSign] nvarchar(20) NOT NULL DEFAULT (''),
    [UnitName] nvarchar(50) NOT NULL DEFAULT ('')
)
GO
-- Addresses and numbers, shared by companies and persons.
CREATE TABLE [Communication] (
    [CommunicationID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Place] nvarchar(max) NOT NULL DEFAULT (''),
    [PostalCode] nvarchar(20) NOT NULL DEFAULT (''),
    [CityID] smallint NOT NULL DEFAULT (0),
    [StateID] smallint NOT NULL DEFAULT (0),
    [CountryID] smallint NOT NULL DEFAULT (0),
    [WebSite] nvarchar(100) NOT NULL DEFAULT (''),
    [PhoneNo] nvarchar(50) NOT NULL DEFAULT (''),
    [Handphone] nvarchar(50) NOT NULL DEFAULT (''),
    [FaxNo] nvarchar(50) NOT NULL DEFAULT (''),
    [Email] nvarchar(100) NOT NULL DEFAULT (''),
    [MailAddress] nvarchar(max) NOT NULL DEFAULT (''),
    [AddressFormat] tinyint NOT NULL DEFAULT (0)
)
GO
-- Companies are shared by all organizations; each organization has its own banks, suppliers and customers of them.
CREATE TABLE [Company] (
    [CompanyID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CommunicationID] int NOT NULL DEFAULT (0),
    [FieldID] smallint NOT NULL DEFAULT (0),
    [CompanyCode] nvarchar(30) NOT NULL DEFAULT (''),
    [CompanyName] nvarchar(100) NOT NULL DEFAULT (''),
    [CompanyBranch] nvarchar(100) NOT NULL DEFAULT (''),
    [RegistrationNo] nvarchar(50) NOT NULL DEFAULT (''),
    [CompanyNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconCompany] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Person] (
    [PersonID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CommunicationID] int NOT NULL DEFAULT (0),
    [SaluteID] smallint NOT NULL DEFAULT (0),
    [GenderID] tinyint NOT NULL DEFAULT (0),
    [FullName] nvarchar(100) NOT NULL DEFAULT (''),
    [GivenName] nvarchar(50) NOT NULL DEFAULT (''),
    [Surname] nvarchar(50) NOT NULL DEFAULT (''),
    [IdentityNo] nvarchar(50) NOT NULL DEFAULT (''),
    [PersonNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconPerson] bit NOT NULL DEFAULT (0),
    [UserName] nvarchar(50) NOT NULL DEFAULT (''),
    [Online] bit NOT NULL DEFAULT (0)
)
GO
-- The persons in charge at a company.
CREATE TABLE [Incharge] (
    [InchargeID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PersonID] int NOT NULL DEFAULT (0),
    [CompanyID] int NOT NULL DEFAULT (0),
    [DepartmentID] smallint NOT NULL DEFAULT (0),
    [TitleID] smallint NOT NULL DEFAULT (0),
    [InchargeNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconIncharge] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Bank] (
    [BankID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CompanyID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [BankNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconBank] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Supplier] (
    [SupplierID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CompanyID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [SupplierNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconSupplier] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Customer] (
    [CustomerID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CompanyID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [CustomerNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconCustomer] bit NOT NULL DEFAULT (0)
)
GO
-- Employees of an organization, and their positions (the current one has OldPosition 0).
CREATE TABLE [Employee] (
    [EmployeeID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PersonID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [EmployeeNo] nvarchar(30) NOT NULL DEFAULT (''),
    [DateBirth] datetime NULL,
    [DateJoin] datetime NULL,
    [DateLeft] datetime NULL,
    [EmergencyContact] nvarchar(max) NOT NULL DEFAULT (''),
    [ContactPerson] nvarchar(100) NOT NULL DEFAULT (''),
    [EmployeeNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconEmployee] bit NOT NULL DEFAULT (0),
    [EmployeePhoto] image NULL,
    [Signature] image NULL
)
GO
CREATE TABLE [JobPosition] (
    [PositionID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [EmployeeID] int NOT NULL DEFAULT (0),
    [DepartmentID] smallint NOT NULL DEFAULT (0),
    [TitleID] smallint NOT NULL DEFAULT (0),
    [PositionWEFrom] datetime NULL,
    [PositionWETill] datetime NULL,
    [PositionNote] nvarchar(max) NOT NULL DEFAULT (''),
    [OldPosition] bit NOT NULL DEFAULT (0)
)
GO
-- Pre-printed documents (e.g. a bank's cheque form) of a report, with the pictures of their two sides.
CREATE TABLE [Document] (
    [DocumentID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReportID] smallint NOT NULL DEFAULT (0),
    [DocumentName] nvarchar(100) NOT NULL DEFAULT (''),
    [DocumentImageFront] image NULL,
    [DocumentImageBack] image NULL,
    [DisconDocument] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Account] (
    [AccountID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccountTypeID] smallint NOT NULL DEFAULT (0),
    [CompanyID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [ReportID] smallint NOT NULL DEFAULT (0),
    [DocumentID] smallint NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [AccountCode] nvarchar(30) NOT NULL DEFAULT (''),
    [AccountName] nvarchar(100) NOT NULL DEFAULT (''),
    [AccountNo] nvarchar(50) NOT NULL DEFAULT (''),
    [Repay] nvarchar(100) NOT NULL DEFAULT (''),
    [RepayNote] nvarchar(max) NOT NULL DEFAULT (''),
    [AccountNote] nvarchar(max) NOT NULL DEFAULT (''),
    [ChequeBook] bit NOT NULL DEFAULT (0),
    [DisconAccount] bit NOT NULL DEFAULT (0)
)
GO
-- Payment and shipping methods; OrganizationID 0 holds the standard (head office) methods.
CREATE TABLE [Payment] (
    [PaymentID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [PaymentMode] nvarchar(50) NOT NULL DEFAULT (''),
    [PaymentTerm] smallint NOT NULL DEFAULT (0),
    [PaymentFee] money NOT NULL DEFAULT (0),
    [PaymentCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [PaymentNote] nvarchar(max) NOT NULL DEFAULT ('')
)
GO
CREATE TABLE [Ship] (
    [ShipID] smallint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ShipMethod] nvarchar(50) NOT NULL DEFAULT (''),
    [ShipFee] money NOT NULL DEFAULT (0),
    [ShipCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [ShipNote] nvarchar(max) NOT NULL DEFAULT ('')
)
GO
-- Items are shared by all organizations; each organization keeps its own materials (bought) and products (sold) of them.
CREATE TABLE [Item] (
    [ItemID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UnitID] smallint NOT NULL DEFAULT (0),
    [CategoryID] smallint NOT NULL DEFAULT (0),
    [ItemCode] nvarchar(30) NOT NULL DEFAULT (''),
    [ItemName] nvarchar(100) NOT NULL DEFAULT (''),
    [ItemNo] nvarchar(100) NOT NULL DEFAULT (''),
    [IntangibleItem] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Material] (
    [MaterialID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ItemID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [MaterialLevel] decimal(18,4) NOT NULL DEFAULT (0),
    [MaterialNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconMaterial] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [Product] (
    [ProductID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ItemID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ProductLevel] decimal(18,4) NOT NULL DEFAULT (0),
    [ProductNote] nvarchar(max) NOT NULL DEFAULT (''),
    [DisconProduct] bit NOT NULL DEFAULT (0)
)
GO
-- Bill of material: how much of each material one unit of a product takes.
CREATE TABLE [ProductContent] (
    [ProductContentID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ProductID] int NOT NULL DEFAULT (0),
    [MaterialID] int NOT NULL DEFAULT (0),
    [MaterialVolume] decimal(18,4) NOT NULL DEFAULT (0)
)
GO
-- Exchange rates of a currency to the local currency, each in force from RateWEFrom; older rates have OldRate 1 and a RateWETill.
CREATE TABLE [Forex] (
    [RateID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [ExchangeRate] decimal(28,10) NOT NULL DEFAULT (1),
    [RateWEFrom] datetime NULL,
    [RateWETill] datetime NULL,
    [OldRate] bit NOT NULL DEFAULT (0)
)
GO
-- Persons with their address and names (PersonGrid); a person in charge at a bank, supplier or customer, or an employee,
-- carries that ID and its organization.
CREATE VIEW [vPerson_Communication] AS SELECT p.PersonID, p.SaluteID, p.GenderID, m.CityID, m.StateID, m.CountryID, p.CommunicationID, p.FullName, p.IdentityNo, CASE WHEN p.IdentityNo = '' THEN p.FullName ELSE p.FullName + ' (' + p.IdentityNo + ')' END AS FullNameIdentity, ISNULL(g.GenderName, '') AS GenderName, p.GivenName, p.Surname, ISNULL(s.SaluteName, '') AS SaluteName, m.Place, m.PostalCode, ISNULL(ci.CityName, '') AS CityName, ISNULL(st.StateName, '') AS StateName, ISNULL(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email, m.Handphone AS HandPhone, m.WebSite, p.PersonNote, m.MailAddress, m.AddressFormat, p.DisconPerson, p.UserName, b.BankID, b.OrganizationID AS BankOrgID, su.SupplierID, su.OrganizationID AS SupplierOrgID, cu.CustomerID, cu.OrganizationID AS CustomerOrgID, e.EmployeeID, e.OrganizationID AS EmployeeOrgID FROM Person p INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID LEFT JOIN Gender g ON p.GenderID = g.GenderID LEFT JOIN Salute s ON p.SaluteID = s.SaluteID LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID LEFT JOIN Incharge i ON p.PersonID = i.PersonID LEFT JOIN Bank b ON i.CompanyID = b.CompanyID LEFT JOIN Supplier su ON i.CompanyID = su.CompanyID LEFT JOIN Customer cu ON i.CompanyID = cu.CompanyID LEFT JOIN Employee e ON p.PersonID = e.PersonID
GO
-- Persons as users (UserGrid): the company they are in charge at, the company of the organization they work for,
-- their current department and title.
CREATE VIEW [vPerson_Incharge_Employee] AS SELECT p.PersonID, p.FullName, p.UserName, p.IdentityNo, p.Online, p.DisconPerson, i.CompanyID AS InchargeComID, o.CompanyID AS OrganizationComID, ISNULL(j.DepartmentID, i.DepartmentID) AS DepartmentID, ISNULL(j.TitleID, i.TitleID) AS TitleID, b.BankID, b.OrganizationID AS BankOrgID, su.SupplierID, su.OrganizationID AS SupplierOrgID, cu.CustomerID, cu.OrganizationID AS CustomerOrgID, e.EmployeeID, e.OrganizationID AS EmployeeOrgID FROM Person p LEFT JOIN Incharge i ON p.PersonID = i.PersonID LEFT JOIN Bank b ON i.CompanyID = b.CompanyID LEFT JOIN Supplier su ON i.CompanyID = su.CompanyID LEFT JOIN Customer cu ON i.CompanyID = cu.CompanyID LEFT JOIN Employee e ON p.PersonID = e.PersonID LEFT JOIN Organization o ON e.OrganizationID = o.OrganizationID LEFT JOIN JobPosition j ON e.EmployeeID = j.EmployeeID AND j.OldPosition = 0
GO
ALTER TABLE [Report] ADD [ReportTypeID] smallint NOT NULL DEFAULT (1)
GO

-- ===== End of Master data =====

-- ===== Purchasing and warehousing =====

-- Supplier quotations (the standard costs use QuoteID 0, which has no Quotation row) and their cost lines.
CREATE TABLE [Quotation] (
    [QuoteID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [QuoteNo] nvarchar(30) NOT NULL DEFAULT (''),
    [QuoteDate] datetime NULL,
    [QuoteValid] smallint NOT NULL DEFAULT (0),
    [QuoteTax] decimal(9,4) NOT NULL DEFAULT (0),
    [QuoteGST] decimal(9,4) NOT NULL DEFAULT (0),
    [QuoteRemark] nvarchar(max) NULL,
    [QuoteExpired] bit NOT NULL DEFAULT (0),
    [OldQuote] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [UnitCost] (
    [CostID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [QuoteID] int NOT NULL DEFAULT (0),
    [MaterialID] int NOT NULL DEFAULT (0),
    [SupplierID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [Cost] money NOT NULL DEFAULT (0),
    [MaterialFee] money NOT NULL DEFAULT (0),
    [MaterialCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [MaterialMOQ] decimal(18,4) NOT NULL DEFAULT (0),
    [MaterialTolerance] decimal(9,4) NOT NULL DEFAULT (0),
    [ShipIn] smallint NOT NULL DEFAULT (0),
    [CostWEFrom] datetime NULL,
    [CostWETill] datetime NULL,
    [CostNote] nvarchar(max) NULL,
    [OldCost] bit NOT NULL DEFAULT (0)
)
GO
-- Purchase orders: the instruction (header) and its lines.
CREATE TABLE [PurchaseOrderInstruction] (
    [PurchaseInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [PurchasePerID] int NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [PurchaseNo] nvarchar(30) NOT NULL DEFAULT (''),
    [PurchaseDate] datetime NULL,
    [PurchaseInstAmount] money NOT NULL DEFAULT (0),
    [PurchaseDiscount] decimal(9,4) NOT NULL DEFAULT (0),
    [PurchaseAttention] nvarchar(100) NULL,
    [ShipOrgID] smallint NOT NULL DEFAULT (0),
    [ShipPerID] int NOT NULL DEFAULT (0),
    [ShipAttention] nvarchar(100) NULL,
    [ShipTo] nvarchar(100) NULL,
    [ShipAddress] nvarchar(max) NULL,
    [BillOrgID] smallint NOT NULL DEFAULT (0),
    [BillPerID] int NOT NULL DEFAULT (0),
    [BillAttention] nvarchar(100) NULL,
    [BillTo] nvarchar(100) NULL,
    [BillAddress] nvarchar(max) NULL,
    [PurchaseRemark] nvarchar(max) NULL,
    [BillAfterInstClear] bit NOT NULL DEFAULT (0),
    [PurchaseInstPrint] bit NOT NULL DEFAULT (0),
    [PurchaseInstClear] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [PurchaseOrder] (
    [PurchaseID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PurchaseInstID] int NOT NULL DEFAULT (0),
    [CostID] int NOT NULL DEFAULT (0),
    [MaterialID] int NOT NULL DEFAULT (0),
    [PurchaseQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [PurchaseCost] money NOT NULL DEFAULT (0),
    [PurchaseFee] money NOT NULL DEFAULT (0),
    [PurchaseCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [PurchaseETA] datetime NULL,
    [PurchaseNote] nvarchar(max) NULL,
    [ClearQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [PurchaseClear] bit NOT NULL DEFAULT (0)
)
GO
-- Material receipts (supplier delivery orders) and their lines; discrepancy lines carry a DiscrepancyInstID.
CREATE TABLE [MaterialReceiveInstruction] (
    [ReceiveInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ReceiveNo] nvarchar(30) NOT NULL DEFAULT (''),
    [ReceiveDate] datetime NULL,
    [ReceiveRemark] nvarchar(max) NULL,
    [BillDone] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [MaterialReceive] (
    [ReceiveID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReceiveInstID] int NOT NULL DEFAULT (0),
    [PurchaseID] int NOT NULL DEFAULT (0),
    [ReceiveQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [ReceiveNote] nvarchar(max) NULL,
    [ShipToStock] bit NOT NULL DEFAULT (0),
    [BillDone] bit NOT NULL DEFAULT (0),
    [DiscrepancyInstID] int NOT NULL DEFAULT (0),
    [DiscrepancyClear] bit NOT NULL DEFAULT (0),
    [ToDebit] bit NOT NULL DEFAULT (0),
    [ToReturn] bit NOT NULL DEFAULT (0),
    [ToReplace] bit NOT NULL DEFAULT (0),
    [ToDispose] bit NOT NULL DEFAULT (0),
    [ReturnInstID] int NOT NULL DEFAULT (0),
    [ReplaceInstID] int NOT NULL DEFAULT (0),
    [DisposeInstID] int NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [MaterialDiscrepancyInstruction] (
    [DiscrepancyInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [DiscrepancyNo] nvarchar(30) NOT NULL DEFAULT (''),
    [DiscrepancyDate] datetime NULL,
    [DiscrepancyRemark] nvarchar(max) NULL
)
GO
CREATE TABLE [MaterialReturnInstruction] (
    [ReturnInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ReturnNo] nvarchar(30) NOT NULL DEFAULT (''),
    [ReturnDate] datetime NULL,
    [ReturnRemark] nvarchar(max) NULL,
    [ReturnInstPrint] bit NOT NULL DEFAULT (0)
)
GO
-- Supplier bills (and discrepancy debit notes, which carry a DebitNo) and their lines, one per receipt line.
CREATE TABLE [SupplierBillInstruction] (
    [BillInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [BillNo] nvarchar(30) NOT NULL DEFAULT (''),
    [DebitNo] nvarchar(30) NULL,
    [BillDate] datetime NULL,
    [PaymentDate] datetime NULL,
    [BillRemark] nvarchar(max) NULL,
    [BillInstAmount] money NOT NULL DEFAULT (0),
    [BillInstPaid] money NOT NULL DEFAULT (0),
    [BillPaymentDone] bit NOT NULL DEFAULT (0),
    [DebitInstPrint] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [SupplierBill] (
    [BillID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BillInstID] int NOT NULL DEFAULT (0),
    [ReceiveID] int NOT NULL DEFAULT (0),
    [BillDiscountSum] money NOT NULL DEFAULT (0),
    [BillNote] nvarchar(max) NULL
)
GO
-- Direct material buying: the instruction and its lines.
CREATE TABLE [MaterialBuyInstruction] (
    [BuyInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [BuyFrom] nvarchar(100) NULL,
    [BuyNo] nvarchar(30) NOT NULL DEFAULT (''),
    [BuyDate] datetime NULL,
    [BuyTax] decimal(9,4) NOT NULL DEFAULT (0),
    [BuyGST] decimal(9,4) NOT NULL DEFAULT (0),
    [BuySurcharge] money NOT NULL DEFAULT (0),
    [BuyDiscount] decimal(9,4) NOT NULL DEFAULT (0),
    [ReceptionOrgID] smallint NOT NULL DEFAULT (0),
    [ReceptionPerID] int NOT NULL DEFAULT (0),
    [ReceptionAttention] nvarchar(100) NULL,
    [ReceptionOrganization] nvarchar(100) NULL,
    [ReceptionAddress] nvarchar(max) NULL,
    [PaymentNo] nvarchar(50) NULL,
    [BuyRemark] nvarchar(max) NULL,
    [UseQuoteCost] bit NOT NULL DEFAULT (0),
    [BuyInstAmount] money NOT NULL DEFAULT (0),
    [BuyInstPaid] money NOT NULL DEFAULT (0),
    [BuyPaymentDone] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [MaterialBuy] (
    [BuyID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BuyInstID] int NOT NULL DEFAULT (0),
    [MaterialID] int NOT NULL DEFAULT (0),
    [BuyQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [BuyCost] money NOT NULL DEFAULT (0),
    [BuyFee] money NOT NULL DEFAULT (0),
    [BuyCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [BuyNote] nvarchar(max) NULL,
    [ShipToStock] bit NOT NULL DEFAULT (0)
)
GO
-- Stock movements, one running balance per material (product) and organization; the latest row has OldRecord 0.
CREATE TABLE [Warehouse] (
    [WarehouseID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MaterialID] int NOT NULL DEFAULT (0),
    [ProductID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [WarehouseDate] datetime NULL,
    [MaterialIn] decimal(18,4) NOT NULL DEFAULT (0),
    [MaterialOut] decimal(18,4) NOT NULL DEFAULT (0),
    [MaterialBalance] decimal(18,4) NOT NULL DEFAULT (0),
    [WarehouseReference] nvarchar(50) NULL,
    [WarehouseNote] nvarchar(max) NULL,
    [OldRecord] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [ProductStore] (
    [ProductStoreID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ProductID] int NOT NULL DEFAULT (0),
    [MaterialID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [ProductStoreDate] datetime NULL,
    [ProductIn] decimal(18,4) NOT NULL DEFAULT (0),
    [ProductOut] decimal(18,4) NOT NULL DEFAULT (0),
    [ProductBalance] decimal(18,4) NOT NULL DEFAULT (0),
    [ProductStoreReference] nvarchar(50) NULL,
    [ProductStoreNote] nvarchar(max) NULL,
    [OldRecord] bit NOT NULL DEFAULT (0)
)
GO

-- Views of this area. Item names read "name (number)", companies "name - branch"; amounts: extended = quantity x cost x (1 + charge) + fee (before
-- tax), discount sum = extended x (1 - discount) x (1 + duty + VAT); surcharge = the charge and fee part. A receipt line
-- bears the line's fee in proportion to the quantity it receives.
CREATE VIEW [vMaterial_Cost_Warehouse] AS SELECT uc.CostID, uc.QuoteID, i.CategoryID, uc.MaterialID, uc.SupplierID, uc.CurrencyID,
    COALESCE(q.EmployeeID, 0) AS EmployeeID, uc.OrganizationID, COALESCE(q.PaymentID, 0) AS PaymentID, COALESCE(q.ShipID, 0) AS ShipID,
    COALESCE(cu.Symbol, '') AS Symbol, uc.Cost, uc.MaterialCharge, uc.MaterialFee, COALESCE(q.QuoteTax, 0) AS QuoteTax,
    COALESCE(q.QuoteGST, 0) AS QuoteGST, uc.MaterialMOQ, uc.MaterialTolerance, COALESCE(cu.CurrencyName, '') AS CurrencyName,
    COALESCE(q.QuoteNo, '') AS QuoteNo, COALESCE(q.QuoteDate, uc.CostWEFrom) AS QuoteDate, w.WarehouseDate,
    COALESCE(c.CompanyCode, '') AS SupplierCode, COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '') AS CompanyNameBranch, CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS MaterialNameNo,
    COALESCE(p.PaymentMode, '') AS PaymentMode, COALESCE(sh.ShipMethod, '') AS ShipMethod, uc.ShipIn, uc.CostWEFrom, uc.CostWETill,
    w.MaterialBalance, COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(q.QuoteRemark, '') AS QuoteRemark, COALESCE(uc.CostNote, '') AS CostNote,
    uc.OldCost, m.DisconMaterial, COALESCE(q.QuoteExpired, 0) AS QuoteExpired, i.IntangibleItem, COALESCE(c.FieldID, 0) AS FieldID
    FROM UnitCost uc LEFT JOIN Quotation q ON uc.QuoteID = q.QuoteID
    INNER JOIN Material m ON uc.MaterialID = m.MaterialID INNER JOIN Item i ON m.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Supplier s ON uc.SupplierID = s.SupplierID LEFT JOIN Company c ON s.CompanyID = c.CompanyID
    LEFT JOIN Currency cu ON uc.CurrencyID = cu.CurrencyID LEFT JOIN Payment p ON q.PaymentID = p.PaymentID LEFT JOIN Ship sh ON q.ShipID = sh.ShipID
    LEFT JOIN Warehouse w ON uc.MaterialID = w.MaterialID AND w.OldRecord = 0
GO
CREATE VIEW [vPurchaseOrder_Cost_Warehouse] AS SELECT po.PurchaseID, po.PurchaseInstID, pi.SupplierID, i.CategoryID, po.MaterialID,
    COALESCE(uc.QuoteID, 0) AS QuoteID, po.CostID, pi.EmployeeID, pi.PurchaseNo, COALESCE(q.QuoteNo, '') AS QuoteNo, pi.PurchaseDate,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '') AS CompanyNameBranch, CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS MaterialNameNo, po.PurchaseQuantity, COALESCE(un.UnitSign, '') AS UnitSign,
    COALESCE(cu.Symbol, '') AS Symbol, COALESCE(cu.CurrencyName, '') AS CurrencyName, po.PurchaseCost, po.PurchaseFee, po.PurchaseCharge,
    pi.PurchaseDiscount, po.PurchaseQuantity * po.PurchaseCost * po.PurchaseCharge + po.PurchaseFee AS PurchaseSurcharge,
    COALESCE(q.QuoteTax, 0) AS QuoteTax, COALESCE(q.QuoteGST, 0) AS QuoteGST,
    po.PurchaseQuantity * po.PurchaseCost * (1 + po.PurchaseCharge) + po.PurchaseFee AS PurchaseExtended,
    (po.PurchaseQuantity * po.PurchaseCost * (1 + po.PurchaseCharge) + po.PurchaseFee) * (1 - pi.PurchaseDiscount)
        * (1 + COALESCE(q.QuoteTax, 0) + COALESCE(q.QuoteGST, 0)) AS PurchaseDiscountSum,
    po.PurchaseETA, w.WarehouseDate, COALESCE(uc.MaterialMOQ, 0) AS MaterialMOQ, po.ClearQuantity,
    po.PurchaseQuantity - po.ClearQuantity AS PurchaseBalance, w.MaterialBalance, COALESCE(uc.MaterialTolerance, 0) AS MaterialTolerance,
    COALESCE(po.PurchaseNote, '') AS PurchaseNote, po.PurchaseClear, i.IntangibleItem, pi.OrganizationID, w.OrganizationID AS WarehouseOrgID,
    pi.ShipOrgID, pi.BillOrgID, COALESCE(c.FieldID, 0) AS FieldID, pi.PurchaseInstPrint, pi.PurchaseInstClear, pi.BillAfterInstClear,
    pi.PaymentID, pi.ShipID, COALESCE(uc.CurrencyID, 0) AS CurrencyID
    FROM PurchaseOrder po INNER JOIN PurchaseOrderInstruction pi ON po.PurchaseInstID = pi.PurchaseInstID
    LEFT JOIN UnitCost uc ON po.CostID = uc.CostID LEFT JOIN Quotation q ON uc.QuoteID = q.QuoteID
    INNER JOIN Material m ON po.MaterialID = m.MaterialID INNER JOIN Item i ON m.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Supplier s ON pi.SupplierID = s.SupplierID LEFT JOIN Company c ON s.CompanyID = c.CompanyID
    LEFT JOIN Currency cu ON uc.CurrencyID = cu.CurrencyID LEFT JOIN Warehouse w ON po.MaterialID = w.MaterialID AND w.OldRecord = 0
GO
CREATE VIEW [vMaterialReceive_PurchaseOrder] AS SELECT mr.ReceiveID, mr.ReceiveInstID, mr.DiscrepancyInstID, mr.PurchaseID, po.PurchaseInstID,
    ri.SupplierID, po.MaterialID, po.CurrencyID, po.QuoteID, po.PaymentID, ri.EmployeeID, ri.OrganizationID, ri.ReceiveNo, ri.ReceiveDate,
    COALESCE(di.DiscrepancyNo, '') AS DiscrepancyNo,
    mr.ReceiveQuantity * po.PurchaseCost * (1 + po.PurchaseCharge) + CASE WHEN po.PurchaseQuantity = 0 THEN 0 ELSE po.PurchaseFee * mr.ReceiveQuantity / po.PurchaseQuantity END AS ReceiveExtended,
    (mr.ReceiveQuantity * po.PurchaseCost * (1 + po.PurchaseCharge) + CASE WHEN po.PurchaseQuantity = 0 THEN 0 ELSE po.PurchaseFee * mr.ReceiveQuantity / po.PurchaseQuantity END) * (1 - po.PurchaseDiscount)
        * (1 + po.QuoteTax + po.QuoteGST) AS ReceiveDiscountSum,
    mr.ReceiveQuantity, po.PurchaseNo, po.PurchaseQuantity, po.ClearQuantity, po.PurchaseBalance, po.MaterialTolerance, po.CompanyNameBranch,
    po.MaterialNameNo, po.UnitSign, COALESCE(mr.ReceiveNote, '') AS ReceiveNote, po.Symbol, po.PurchaseCost, po.QuoteTax, po.QuoteGST,
    po.PurchaseCharge, po.PurchaseFee, po.PurchaseDiscount, po.PurchaseSurcharge, COALESCE(p.PaymentMode, '') AS PaymentMode,
    COALESCE(p.PaymentTerm, 0) AS PaymentTerm, mr.ShipToStock, po.PurchaseClear, mr.DiscrepancyClear, mr.BillDone, po.BillAfterInstClear,
    po.PurchaseInstClear, po.IntangibleItem, mr.ToDebit, mr.ToReturn, mr.ToReplace, mr.ToDispose, po.CategoryID, po.FieldID, po.BillOrgID,
    mr.ReturnInstID, mr.ReplaceInstID, mr.DisposeInstID, po.PurchaseDate
    FROM MaterialReceive mr INNER JOIN MaterialReceiveInstruction ri ON mr.ReceiveInstID = ri.ReceiveInstID
    INNER JOIN vPurchaseOrder_Cost_Warehouse po ON mr.PurchaseID = po.PurchaseID
    LEFT JOIN MaterialDiscrepancyInstruction di ON mr.DiscrepancyInstID = di.DiscrepancyInstID LEFT JOIN Payment p ON po.PaymentID = p.PaymentID
GO
CREATE VIEW [vWarehouse_Material] AS SELECT w.WarehouseID, w.MaterialID, w.EmployeeID, i.CategoryID, w.OrganizationID,
    COALESCE((SELECT MIN(pr.ProductID) FROM Product pr WHERE pr.ItemID = m.ItemID AND pr.OrganizationID = w.OrganizationID), 0) AS ProductID,
    w.WarehouseDate, w.MaterialIn, w.MaterialOut, w.MaterialBalance, COALESCE(w.WarehouseReference, '') AS WarehouseReference,
    COALESCE(w.WarehouseNote, '') AS WarehouseNote, CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS MaterialNameNo, COALESCE(un.UnitSign, '') AS UnitSign, w.OldRecord,
    m.DisconMaterial
    FROM Warehouse w INNER JOIN Material m ON w.MaterialID = m.MaterialID INNER JOIN Item i ON m.ItemID = i.ItemID
    LEFT JOIN Unit un ON i.UnitID = un.UnitID
GO
CREATE VIEW [vProductStore_Product] AS SELECT ps.ProductStoreID, ps.ProductID, ps.EmployeeID, i.CategoryID, ps.OrganizationID,
    COALESCE((SELECT MIN(m.MaterialID) FROM Material m WHERE m.ItemID = pr.ItemID AND m.OrganizationID = ps.OrganizationID), 0) AS MaterialID,
    ps.ProductStoreDate, ps.ProductIn, ps.ProductOut, ps.ProductBalance, COALESCE(ps.ProductStoreReference, '') AS ProductStoreReference,
    COALESCE(ps.ProductStoreNote, '') AS ProductStoreNote, CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo, COALESCE(un.UnitSign, '') AS UnitSign, ps.OldRecord,
    pr.DisconProduct
    FROM ProductStore ps INNER JOIN Product pr ON ps.ProductID = pr.ProductID INNER JOIN Item i ON pr.ItemID = i.ItemID
    LEFT JOIN Unit un ON i.UnitID = un.UnitID
GO
CREATE VIEW [vWarehouse_Stock_Cost] AS SELECT w.MaterialID, w.OrganizationID, i.CategoryID, m.DisconMaterial,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS MaterialNameNo, COALESCE(un.UnitSign, '') AS UnitSign,
    w.WarehouseDate, w.MaterialBalance, COALESCE(AVG(uc.Cost), 0) AS AverageCost, w.MaterialBalance * COALESCE(AVG(uc.Cost), 0) AS StockValue
    FROM Warehouse w INNER JOIN Material m ON w.MaterialID = m.MaterialID INNER JOIN Item i ON m.ItemID = i.ItemID
    LEFT JOIN Unit un ON i.UnitID = un.UnitID LEFT JOIN UnitCost uc ON w.MaterialID = uc.MaterialID AND uc.OldCost = 0
    WHERE w.OldRecord = 0
    GROUP BY w.MaterialID, w.OrganizationID, i.CategoryID, m.DisconMaterial, i.ItemNo, i.ItemName, un.UnitSign, w.WarehouseDate, w.MaterialBalance
GO

-- Dispose notes for discrepant goods (the lines are the MaterialReceive discrepancy lines with its DisposeInstID).
CREATE TABLE [MaterialDisposeInstruction] (
    [DisposeInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SupplierID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [DisposeNo] nvarchar(30) NOT NULL DEFAULT (''),
    [DisposeDate] datetime NULL,
    [DisposeRemark] nvarchar(max) NULL
)
GO

-- ===== End of Purchasing and warehousing =====

-- ===== Sales: offers, customer orders, deliveries, invoices, product sale =====

-- Customer offers (the standard prices use OfferID 0, which has no Offer row) and their price lines.
CREATE TABLE [Offer] (
    [OfferID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CustomerID] int NOT NULL DEFAULT (0),
    [OfferPerID] int NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [OfferNo] nvarchar(30) NOT NULL DEFAULT (''),
    [OfferDate] datetime NULL,
    [OfferValid] smallint NOT NULL DEFAULT (0),
    [OfferAttention] nvarchar(100) NULL,
    [OfferTax] decimal(9,4) NOT NULL DEFAULT (0),
    [OfferGST] decimal(9,4) NOT NULL DEFAULT (0),
    [OfferRemark] nvarchar(max) NULL,
    [OfferExpired] bit NOT NULL DEFAULT (0),
    [OldOffer] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [UnitPrice] (
    [PriceID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OfferID] int NOT NULL DEFAULT (0),
    [ProductID] int NOT NULL DEFAULT (0),
    [CustomerID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [Price] money NOT NULL DEFAULT (0),
    [ProductFee] money NOT NULL DEFAULT (0),
    [ProductCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [ProductMOQ] decimal(18,4) NOT NULL DEFAULT (0),
    [ProductTolerance] decimal(9,4) NOT NULL DEFAULT (0),
    [DeliveryIn] smallint NOT NULL DEFAULT (0),
    [PriceWEFrom] datetime NULL,
    [PriceWETill] datetime NULL,
    [PriceNote] nvarchar(max) NULL,
    [OldPrice] bit NOT NULL DEFAULT (0)
)
GO
-- Customer orders: the instruction (header) and its lines, one per offered price.
CREATE TABLE [CustomerOrderInstruction] (
    [OrderInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CustomerID] int NOT NULL DEFAULT (0),
    [OrderPerID] int NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [OrderNo] nvarchar(30) NOT NULL DEFAULT (''),
    [OrderDate] datetime NULL,
    [OrderSurcharge] money NOT NULL DEFAULT (0),
    [OrderDiscount] decimal(9,4) NOT NULL DEFAULT (0),
    [OrderAttention] nvarchar(100) NULL,
    [DeliveryCusID] int NOT NULL DEFAULT (0),
    [DeliveryPerID] int NOT NULL DEFAULT (0),
    [DeliveryAttention] nvarchar(100) NULL,
    [DeliveryTo] nvarchar(100) NULL,
    [DeliveryAddress] nvarchar(max) NULL,
    [InvoiceCusID] int NOT NULL DEFAULT (0),
    [InvoicePerID] int NOT NULL DEFAULT (0),
    [InvoiceAttention] nvarchar(100) NULL,
    [InvoiceTo] nvarchar(100) NULL,
    [InvoiceAddress] nvarchar(max) NULL,
    [OrderRemark] nvarchar(max) NULL,
    [InvoiceAfterInstClear] bit NOT NULL DEFAULT (0),
    [OrderInstAmount] money NOT NULL DEFAULT (0),
    [OrderInstDeposit] money NOT NULL DEFAULT (0),
    [OrderInstPrint] bit NOT NULL DEFAULT (0),
    [OrderInstClear] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [CustomerOrder] (
    [OrderID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [OrderInstID] int NOT NULL DEFAULT (0),
    [PriceID] int NOT NULL DEFAULT (0),
    [ProductID] int NOT NULL DEFAULT (0),
    [OrderQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [OrderPrice] money NOT NULL DEFAULT (0),
    [OrderFee] money NOT NULL DEFAULT (0),
    [OrderCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [OrderETA] datetime NULL,
    [OrderNote] nvarchar(max) NULL,
    [Forecast] bit NOT NULL DEFAULT (0),
    [ClearQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [OrderClear] bit NOT NULL DEFAULT (0)
)
GO
-- Product deliveries (delivery orders) and their lines, one per customer order line delivered; the delivery is
-- invoiced to the customer its orders name (InvoiceCusID).
CREATE TABLE [DeliveryOrderInstruction] (
    [DeliveryInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CustomerID] int NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [DeliveryNo] nvarchar(30) NOT NULL DEFAULT (''),
    [DeliveryDate] datetime NULL,
    [DeliveryPerID] int NOT NULL DEFAULT (0),
    [DeliveryAttention] nvarchar(100) NULL,
    [DeliveryTo] nvarchar(100) NULL,
    [DeliveryAddress] nvarchar(max) NULL,
    [DeliveryRemark] nvarchar(max) NULL,
    [InvoiceCusID] int NOT NULL DEFAULT (0),
    [DeliveryInstPrint] bit NOT NULL DEFAULT (0),
    [DeliveryInstClear] bit NOT NULL DEFAULT (0),
    [InvoiceDone] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [DeliveryOrder] (
    [DeliveryID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DeliveryInstID] int NOT NULL DEFAULT (0),
    [OrderID] int NOT NULL DEFAULT (0),
    [ProductID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [DeliveryQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [DeliveryNote] nvarchar(max) NULL,
    [ShipFromStock] bit NOT NULL DEFAULT (0),
    [DeliveryClear] bit NOT NULL DEFAULT (0),
    [InvoiceDone] bit NOT NULL DEFAULT (0)
)
GO
-- Customer invoices and their lines, one per delivery line; an invoiced delivery line is marked InvoiceDone.
CREATE TABLE [CustomerInvoiceInstruction] (
    [InvoiceInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CustomerID] int NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [InvoiceNo] nvarchar(30) NOT NULL DEFAULT (''),
    [InvoiceDate] datetime NULL,
    [CollectionDate] datetime NULL,
    [InvoicePerID] int NOT NULL DEFAULT (0),
    [InvoiceAttention] nvarchar(100) NULL,
    [InvoiceTo] nvarchar(100) NULL,
    [InvoiceAddress] nvarchar(max) NULL,
    [InvoiceRemark] nvarchar(max) NULL,
    [InvoiceInstAmount] money NOT NULL DEFAULT (0),
    [InvoiceInstReceived] money NOT NULL DEFAULT (0),
    [CollectionDone] bit NOT NULL DEFAULT (0),
    [InvoiceInstPrint] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [CustomerInvoice] (
    [InvoiceID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [InvoiceInstID] int NOT NULL DEFAULT (0),
    [DeliveryID] int NOT NULL DEFAULT (0),
    [InvoiceDiscountSum] money NOT NULL DEFAULT (0),
    [InvoiceNote] nvarchar(max) NULL
)
GO
-- Direct product sales: the instruction and its lines.
CREATE TABLE [ProductSaleInstruction] (
    [SaleInstID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CustomerID] int NOT NULL DEFAULT (0),
    [CurrencyID] smallint NOT NULL DEFAULT (0),
    [ShipID] smallint NOT NULL DEFAULT (0),
    [PaymentID] smallint NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [SaleNo] nvarchar(30) NOT NULL DEFAULT (''),
    [SaleDate] datetime NULL,
    [SaleTax] decimal(9,4) NOT NULL DEFAULT (0),
    [SaleGST] decimal(9,4) NOT NULL DEFAULT (0),
    [SaleSurcharge] money NOT NULL DEFAULT (0),
    [SaleDiscount] decimal(9,4) NOT NULL DEFAULT (0),
    [SalePerID] int NOT NULL DEFAULT (0),
    [SaleAttention] nvarchar(100) NULL,
    [SaleTo] nvarchar(100) NULL,
    [SaleAddress] nvarchar(max) NULL,
    [SendCusID] int NOT NULL DEFAULT (0),
    [SendPerID] int NOT NULL DEFAULT (0),
    [SendAttention] nvarchar(100) NULL,
    [SendTo] nvarchar(100) NULL,
    [SendAddress] nvarchar(max) NULL,
    [CollectionNo] nvarchar(50) NULL,
    [SaleRemark] nvarchar(max) NULL,
    [UseOfferPrice] bit NOT NULL DEFAULT (0),
    [SaleInstAmount] money NOT NULL DEFAULT (0),
    [SaleInstReceived] money NOT NULL DEFAULT (0),
    [SaleCollectionDone] bit NOT NULL DEFAULT (0),
    [SaleInstPrint] bit NOT NULL DEFAULT (0)
)
GO
CREATE TABLE [ProductSale] (
    [SaleID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SaleInstID] int NOT NULL DEFAULT (0),
    [ProductID] int NOT NULL DEFAULT (0),
    [SaleQuantity] decimal(18,4) NOT NULL DEFAULT (0),
    [SalePrice] money NOT NULL DEFAULT (0),
    [SaleFee] money NOT NULL DEFAULT (0),
    [SaleCharge] decimal(9,4) NOT NULL DEFAULT (0),
    [SaleNote] nvarchar(max) NULL,
    [ShipFromStock] bit NOT NULL DEFAULT (0)
)
GO

-- What the customer order grid (CustomerOrderGrid) reads: each order line with its price, offer, customer,
-- product and the product's latest stock in each organization (ProductStoreOrgID NULL: no stock yet).
CREATE VIEW [vCustomerOrder_Price_Store] AS SELECT co.OrderID, co.OrderInstID, ci.CustomerID, ci.DeliveryCusID, co.ProductID,
    ISNULL(up.OfferID, 0) AS OfferID, ISNULL(up.OfferID, 0) AS OfferInstID, co.PriceID, ci.EmployeeID, ci.DeliveryPerID, ci.OrganizationID,
    ps.OrganizationID AS ProductStoreOrgID, ci.PaymentID, ci.ShipID, ci.OrderNo, ISNULL(o.OfferNo, '') AS OfferNo, ci.OrderDate, cm.FieldID,
    ISNULL(cm.CompanyName, '') + ' ' + ISNULL(cm.CompanyBranch, '') AS CompanyNameBranch, i.CategoryID, i.ItemName, i.ItemNo,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo, co.OrderQuantity, co.OrderQuantity - co.ClearQuantity AS OrderBalance,
    co.ClearQuantity, ps.ProductStoreDate, ps.ProductBalance, ISNULL(up.ProductTolerance, 0) AS ProductTolerance,
    ISNULL(up.ProductMOQ, 0) AS ProductMOQ, ISNULL(u.UnitSign, '') AS UnitSign, co.OrderETA, ISNULL(cu.Symbol, '') AS Symbol,
    ISNULL(cu.CurrencyName, '') AS CurrencyName, co.OrderPrice, co.OrderFee, co.OrderCharge, ISNULL(o.OfferTax, 0) AS OfferTax,
    ISNULL(o.OfferGST, 0) AS OfferGST, co.OrderQuantity * co.OrderPrice * (1 + co.OrderCharge) + co.OrderFee AS OrderExtended,
    (co.OrderQuantity * co.OrderPrice * (1 + co.OrderCharge) + co.OrderFee) * (1 - ci.OrderDiscount) AS OrderDiscountSum,
    ISNULL(co.OrderNote, '') AS OrderNote, ISNULL(ci.DeliveryAttention, '') AS DeliveryAttention, ISNULL(ci.DeliveryTo, '') AS DeliveryTo,
    ISNULL(ci.DeliveryAddress, '') AS DeliveryAddress, co.OrderClear, co.Forecast, ISNULL(i.IntangibleItem, 0) AS IntangibleItem
    FROM CustomerOrder co INNER JOIN CustomerOrderInstruction ci ON co.OrderInstID = ci.OrderInstID
    LEFT JOIN UnitPrice up ON co.PriceID = up.PriceID LEFT JOIN Offer o ON up.OfferID = o.OfferID
    LEFT JOIN Currency cu ON up.CurrencyID = cu.CurrencyID LEFT JOIN Customer c ON ci.CustomerID = c.CustomerID
    LEFT JOIN Company cm ON c.CompanyID = cm.CompanyID LEFT JOIN Product p ON co.ProductID = p.ProductID
    LEFT JOIN Item i ON p.ItemID = i.ItemID LEFT JOIN Unit u ON i.UnitID = u.UnitID
    LEFT JOIN ProductStore ps ON co.ProductID = ps.ProductID AND ps.OldRecord = 0
GO
-- What the delivery order grid (DeliveryOrderGrid) reads: each delivery line with its order line, the delivered
-- share of the line's amount (the fee in proportion to the quantity), and whom the order is invoiced to.
CREATE VIEW [vDeliveryOrder_CustomerOrder] AS SELECT d.DeliveryID, d.DeliveryInstID, co.OrderInstID, d.OrderID, di.CustomerID, d.ProductID,
    ISNULL(up.OfferID, 0) AS OfferID, ci.PaymentID, ci.InvoiceCusID, ci.InvoicePerID, di.EmployeeID, di.OrganizationID, cm.FieldID,
    ISNULL(cm.CompanyName, '') + ' ' + ISNULL(cm.CompanyBranch, '') AS CompanyNameBranch, ci.OrderNo, di.DeliveryNo, di.DeliveryDate,
    i.CategoryID, i.ItemName, i.ItemNo, CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo, co.OrderQuantity,
    d.DeliveryQuantity, co.OrderQuantity - co.ClearQuantity AS OrderBalance, co.ClearQuantity, ISNULL(up.ProductTolerance, 0) AS ProductTolerance,
    ISNULL(u.UnitSign, '') AS UnitSign, ISNULL(cu.Symbol, '') AS Symbol, co.OrderPrice, co.OrderFee, co.OrderCharge,
    d.DeliveryQuantity * co.OrderPrice * (1 + co.OrderCharge) + CASE WHEN co.OrderQuantity = 0 THEN 0 ELSE co.OrderFee * d.DeliveryQuantity / co.OrderQuantity END AS DeliveryExtended,
    (d.DeliveryQuantity * co.OrderPrice * (1 + co.OrderCharge) + CASE WHEN co.OrderQuantity = 0 THEN 0 ELSE co.OrderFee * d.DeliveryQuantity / co.OrderQuantity END) * (1 - ci.OrderDiscount) AS DeliveryDiscountSum,
    ISNULL(o.OfferTax, 0) AS OfferTax, ISNULL(o.OfferGST, 0) AS OfferGST, ISNULL(d.DeliveryNote, '') AS DeliveryNote,
    ISNULL(pm.PaymentMode, '') AS PaymentMode, ISNULL(pm.PaymentTerm, 0) AS PaymentTerm, ISNULL(ci.InvoiceAttention, '') AS InvoiceAttention,
    ISNULL(ci.InvoiceTo, '') AS InvoiceTo, ISNULL(ci.InvoiceAddress, '') AS InvoiceAddress, d.ShipFromStock, co.OrderClear, d.DeliveryClear,
    d.InvoiceDone, di.DeliveryInstPrint, ci.InvoiceAfterInstClear, ci.OrderInstClear, ISNULL(i.IntangibleItem, 0) AS IntangibleItem
    FROM DeliveryOrder d INNER JOIN DeliveryOrderInstruction di ON d.DeliveryInstID = di.DeliveryInstID
    INNER JOIN CustomerOrder co ON d.OrderID = co.OrderID INNER JOIN CustomerOrderInstruction ci ON co.OrderInstID = ci.OrderInstID
    LEFT JOIN UnitPrice up ON co.PriceID = up.PriceID LEFT JOIN Offer o ON up.OfferID = o.OfferID
    LEFT JOIN Currency cu ON up.CurrencyID = cu.CurrencyID LEFT JOIN Payment pm ON ci.PaymentID = pm.PaymentID
    LEFT JOIN Customer c ON di.CustomerID = c.CustomerID LEFT JOIN Company cm ON c.CompanyID = cm.CompanyID
    LEFT JOIN Product p ON d.ProductID = p.ProductID LEFT JOIN Item i ON p.ItemID = i.ItemID LEFT JOIN Unit u ON i.UnitID = u.UnitID
GO

-- ===== End of Sales =====

-- ===== Finance tools: transactions, remittance, instalments, vouchers, cheques =====

-- Account transactions: money out of an account is a debit, money in a credit, in the account's currency
-- (Transact...) and in the instruction's currency (System...). Contra transactions use a deposit already held.
-- A cheque written from an account has Cheque 1, its number in ChequeNo and the account in FromAccountID.
CREATE TABLE [Transact] (
    [TransactID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccountID] smallint NOT NULL DEFAULT (0),
    [CompanyID] int NOT NULL DEFAULT (0),
    [PersonID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [TransactDate] datetime NULL,
    [TransactNo] nvarchar(50) NULL,
    [TransactionDescription] nvarchar(200) NULL,
    [SystemDebit] money NOT NULL DEFAULT (0),
    [SystemCredit] money NOT NULL DEFAULT (0),
    [TransactDebit] money NOT NULL DEFAULT (0),
    [TransactCredit] money NOT NULL DEFAULT (0),
    [TransactNote] nvarchar(max) NULL,
    [Contra] bit NOT NULL DEFAULT (0),
    [Cheque] bit NOT NULL DEFAULT (0),
    [ChequeNo] nvarchar(50) NULL,
    [FromAccountID] smallint NOT NULL DEFAULT (0)
)
GO
-- A transfer between two accounts: the paying (from) and the receiving (to) transaction.
CREATE TABLE [Remittance] (
    [RemitID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FromTransactID] int NOT NULL DEFAULT (0),
    [ToTransactID] int NOT NULL DEFAULT (0),
    [RemitNote] nvarchar(max) NULL
)
GO
-- Payments and collections of an instruction (purchase order, bill, buying, customer order, invoice, sale).
CREATE TABLE [Instalment] (
    [InstalmentID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PurchaseInstID] int NOT NULL DEFAULT (0),
    [BillInstID] int NOT NULL DEFAULT (0),
    [BuyInstID] int NOT NULL DEFAULT (0),
    [OrderInstID] int NOT NULL DEFAULT (0),
    [InvoiceInstID] int NOT NULL DEFAULT (0),
    [SaleInstID] int NOT NULL DEFAULT (0),
    [FromTransactID] int NOT NULL DEFAULT (0),
    [ToTransactID] int NOT NULL DEFAULT (0)
)
GO
-- Receipts (VoucherType 1) and payment vouchers (2), one per transaction, to the transaction's company.
CREATE TABLE [Voucher] (
    [VoucherID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TransactID] int NOT NULL DEFAULT (0),
    [CompanyID] int NOT NULL DEFAULT (0),
    [EmployeeID] int NOT NULL DEFAULT (0),
    [OrganizationID] smallint NOT NULL DEFAULT (0),
    [VoucherDate] datetime NULL,
    [VoucherNo] nvarchar(30) NOT NULL DEFAULT (''),
    [VoucherPerID] int NOT NULL DEFAULT (0),
    [VoucherAttention] nvarchar(100) NULL,
    [VoucherTo] nvarchar(100) NULL,
    [VoucherAddress] nvarchar(max) NULL,
    [VoucherNote] nvarchar(max) NULL,
    [VoucherType] smallint NOT NULL DEFAULT (1),
    [VoucherPrint] bit NOT NULL DEFAULT (0)
)
GO

-- ===== End of Finance tools =====

-- ===== Views (after every table they read) =====

-- Product stock (the latest store balance) at the average of the product's current prices (purchasing and warehousing).
CREATE VIEW [vProductStore_Stock_Price] AS SELECT ps.ProductID, ps.OrganizationID, i.CategoryID, pr.DisconProduct,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo, COALESCE(un.UnitSign, '') AS UnitSign,
    ps.ProductStoreDate, ps.ProductBalance, COALESCE(AVG(up.Price), 0) AS AveragePrice, ps.ProductBalance * COALESCE(AVG(up.Price), 0) AS StockValue
    FROM ProductStore ps INNER JOIN Product pr ON ps.ProductID = pr.ProductID INNER JOIN Item i ON pr.ItemID = i.ItemID
    LEFT JOIN Unit un ON i.UnitID = un.UnitID LEFT JOIN UnitPrice up ON ps.ProductID = up.ProductID AND up.OldPrice = 0
    WHERE ps.OldRecord = 0
    GROUP BY ps.ProductID, ps.OrganizationID, i.CategoryID, pr.DisconProduct, i.ItemNo, i.ItemName, un.UnitSign, ps.ProductStoreDate, ps.ProductBalance
GO
-- Master-data grids (helper gridsmaster): EmployeeGrid, SupplierGrid, CustomerGrid, CompanyGrid, BankGrid, OrganizationGrid,
-- MaterialGrid, ProductGrid, AccountGrid, ProductContentGrid, PositionGrid, InchargeGrid, CurrencyForexGrid (ShipGrid and
-- PaymentGrid read their tables). Item has no feature, specification or photo, Material no lead time and Product no produce
-- time yet: those columns read as empty here.
CREATE VIEW [vEmployee_Person_Communication] AS SELECT e.EmployeeID, e.PersonID, p.CommunicationID, p.SaluteID, p.GenderID,
    m.CityID, m.StateID, m.CountryID, e.EmployeeNo, p.FullName, p.GivenName, p.Surname, p.IdentityNo,
    COALESCE(sa.SaluteName, '') AS SaluteName, COALESCE(g.GenderName, '') AS GenderName, COALESCE(t.TitleName, '') AS PositionName,
    e.DateBirth, e.DateJoin, e.DateLeft, m.Place, m.PostalCode, COALESCE(ci.CityName, '') AS CityName,
    COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email,
    m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat, e.EmergencyContact, e.ContactPerson, e.EmployeeNote,
    p.PersonNote, e.DisconEmployee, p.DisconPerson, e.EmployeePhoto, e.Signature, e.OrganizationID
    FROM Employee e INNER JOIN Person p ON e.PersonID = p.PersonID INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID
    LEFT JOIN Salute sa ON p.SaluteID = sa.SaluteID LEFT JOIN Gender g ON p.GenderID = g.GenderID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
    LEFT JOIN JobPosition j ON e.EmployeeID = j.EmployeeID AND j.OldPosition = 0 LEFT JOIN Title t ON j.TitleID = t.TitleID
GO
CREATE VIEW [vSupplier_Company_Communication] AS SELECT su.SupplierID, su.CompanyID, c.CommunicationID, c.FieldID, su.CurrencyID,
    su.PaymentID, m.CityID, m.StateID, m.CountryID, c.CompanyCode, c.CompanyName, c.CompanyBranch,
    CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END AS CompanyNameBranch,
    c.RegistrationNo, COALESCE(f.FieldName, '') AS FieldName, COALESCE(cr.CurrencyName, '') AS CurrencyName,
    COALESCE(pa.PaymentMode, '') AS PaymentMode, m.Place, m.PostalCode, COALESCE(ci.CityName, '') AS CityName,
    COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email,
    m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat, c.CompanyNote, su.SupplierNote, c.DisconCompany,
    su.DisconSupplier, su.OrganizationID
    FROM Supplier su INNER JOIN Company c ON su.CompanyID = c.CompanyID INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID
    LEFT JOIN Field f ON c.FieldID = f.FieldID LEFT JOIN Currency cr ON su.CurrencyID = cr.CurrencyID LEFT JOIN Payment pa ON su.PaymentID = pa.PaymentID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
GO
CREATE VIEW [vCustomer_Company_Communication] AS SELECT cu.CustomerID, cu.CompanyID, c.CommunicationID, c.FieldID, cu.CurrencyID,
    cu.PaymentID, m.CityID, m.StateID, m.CountryID, c.CompanyCode, c.CompanyName, c.CompanyBranch,
    CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END AS CompanyNameBranch,
    c.RegistrationNo, COALESCE(f.FieldName, '') AS FieldName, COALESCE(cr.CurrencyName, '') AS CurrencyName,
    COALESCE(pa.PaymentMode, '') AS PaymentMode, m.Place, m.PostalCode, COALESCE(ci.CityName, '') AS CityName,
    COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email,
    m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat, c.CompanyNote, cu.CustomerNote, c.DisconCompany,
    cu.DisconCustomer, cu.OrganizationID
    FROM Customer cu INNER JOIN Company c ON cu.CompanyID = c.CompanyID INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID
    LEFT JOIN Field f ON c.FieldID = f.FieldID LEFT JOIN Currency cr ON cu.CurrencyID = cr.CurrencyID LEFT JOIN Payment pa ON cu.PaymentID = pa.PaymentID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
GO
-- One row per company and bank / supplier / customer / organization link (CompanyGrid reads it DISTINCT).
CREATE VIEW [vCompany_Communication] AS SELECT c.CompanyID, c.CommunicationID, c.FieldID, m.CityID, m.StateID, m.CountryID,
    c.CompanyCode, c.CompanyName, c.CompanyBranch,
    CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END AS CompanyNameBranch,
    c.RegistrationNo, COALESCE(f.FieldName, '') AS FieldName, m.Place, m.PostalCode, COALESCE(ci.CityName, '') AS CityName,
    COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email,
    m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat, c.CompanyNote, c.DisconCompany,
    b.BankID, b.OrganizationID AS BankOrgID, su.SupplierID, su.OrganizationID AS SupplierOrgID, cu.CustomerID,
    cu.OrganizationID AS CustomerOrgID, o.OrganizationID
    FROM Company c INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID LEFT JOIN Field f ON c.FieldID = f.FieldID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
    LEFT JOIN Bank b ON c.CompanyID = b.CompanyID LEFT JOIN Supplier su ON c.CompanyID = su.CompanyID
    LEFT JOIN Customer cu ON c.CompanyID = cu.CompanyID LEFT JOIN Organization o ON c.CompanyID = o.CompanyID
GO
CREATE VIEW [vBank_Company_Communication] AS SELECT b.BankID, b.CompanyID, c.CommunicationID, c.FieldID, m.CityID, m.StateID,
    m.CountryID, c.CompanyCode, c.CompanyName, c.CompanyBranch,
    CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END AS CompanyNameBranch,
    c.RegistrationNo, COALESCE(f.FieldName, '') AS FieldName, m.Place, m.PostalCode, COALESCE(ci.CityName, '') AS CityName,
    COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName, m.PhoneNo, m.FaxNo, m.Email,
    m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat, c.CompanyNote, b.BankNote, c.DisconCompany,
    b.DisconBank, b.OrganizationID
    FROM Bank b INNER JOIN Company c ON b.CompanyID = c.CompanyID INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID
    LEFT JOIN Field f ON c.FieldID = f.FieldID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
GO
CREATE VIEW [vOrganization_Company_Communication] AS SELECT o.OrganizationID, o.CompanyID, c.CommunicationID, c.FieldID,
    o.CurrencyID, m.CityID, m.StateID, m.CountryID, c.CompanyCode, c.CompanyName, c.CompanyBranch, c.RegistrationNo,
    COALESCE(f.FieldName, '') AS FieldName, COALESCE(cr.CurrencyName, '') AS CurrencyName, m.Place, m.PostalCode,
    COALESCE(ci.CityName, '') AS CityName, COALESCE(st.StateName, '') AS StateName, COALESCE(co.CountryName, '') AS CountryName,
    m.PhoneNo, m.FaxNo, m.Email, m.Handphone AS HandPhone, m.WebSite, m.MailAddress, m.AddressFormat,
    COALESCE(o.OrganizationNote, '') AS OrganizationNote, COALESCE(o.LocationContact, '') AS LocationContact, c.DisconCompany,
    o.DisconOrganization, o.Logo, o.ArtisticName, o.Accreditor, o.CertificationBody, o.TradeMark, o.LogoWidth, o.LogoHeight,
    o.ArtisticNameWidth, o.ArtisticNameHeight, o.AccreditorWidth, o.AccreditorHeight, o.CertificationBodyWidth,
    o.CertificationBodyHeight, o.TradeMarkWidth, o.TradeMarkHeight
    FROM Organization o INNER JOIN Company c ON o.CompanyID = c.CompanyID INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID
    LEFT JOIN Field f ON c.FieldID = f.FieldID LEFT JOIN Currency cr ON o.CurrencyID = cr.CurrencyID
    LEFT JOIN City ci ON m.CityID = ci.CityID LEFT JOIN State st ON m.StateID = st.StateID LEFT JOIN Country co ON m.CountryID = co.CountryID
GO
CREATE VIEW [vMaterial_Item] AS SELECT ma.MaterialID, ma.ItemID, i.CategoryID, i.UnitID, 0 AS LeadTime, i.ItemCode, i.ItemName, i.ItemNo,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ItemNameNo,
    COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(ca.CategoryName, '') AS CategoryName, '' AS ItemFeature,
    '' AS ItemSpecification, ma.MaterialNote, i.IntangibleItem, ma.DisconMaterial, NULL AS ItemPhoto, ma.OrganizationID
    FROM Material ma INNER JOIN Item i ON ma.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Category ca ON i.CategoryID = ca.CategoryID
GO
CREATE VIEW [vProduct_Item] AS SELECT pr.ProductID, pr.ItemID, i.CategoryID, i.UnitID, 0 AS ProduceTime, i.ItemCode, i.ItemName, i.ItemNo,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ItemNameNo,
    COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(ca.CategoryName, '') AS CategoryName, '' AS ItemFeature,
    '' AS ItemSpecification, pr.ProductNote, i.IntangibleItem, pr.DisconProduct, NULL AS ItemPhoto, pr.OrganizationID
    FROM Product pr INNER JOIN Item i ON pr.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Category ca ON i.CategoryID = ca.CategoryID
GO
-- The group an account's company belongs to in the account's organization, as the name of the radio button the Account editor
-- checks for it.
CREATE VIEW [vAccount_Company] AS SELECT a.AccountID, a.AccountTypeID, a.CompanyID, a.CurrencyID, a.DocumentID, a.AccountCode,
    a.AccountName, a.AccountNo,
    CASE WHEN b.BankID IS NOT NULL THEN 'radBankNameBranch' WHEN su.SupplierID IS NOT NULL THEN 'radSupplierNameBranch'
    WHEN cu.CustomerID IS NOT NULL THEN 'radCustomerNameBranch' WHEN o.OrganizationID IS NOT NULL THEN 'radOrganizationNameBranch'
    ELSE 'radUnspecified' END AS AccountGroup,
    a.Repay, COALESCE(t.AccountTypeName, '') AS AccountTypeName,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '') AS CompanyNameBranch,
    COALESCE(cr.CurrencyName, '') AS CurrencyName, a.AccountNote, a.RepayNote, a.ChequeBook, a.DisconAccount, a.OrganizationID,
    b.OrganizationID AS BankOrgID, su.OrganizationID AS SupplierOrgID, cu.OrganizationID AS CustomerOrgID, o.OrganizationID AS CompanyOrgID
    FROM Account a LEFT JOIN Company c ON a.CompanyID = c.CompanyID LEFT JOIN AccountType t ON a.AccountTypeID = t.AccountTypeID
    LEFT JOIN Currency cr ON a.CurrencyID = cr.CurrencyID
    LEFT JOIN Bank b ON a.CompanyID = b.CompanyID AND a.OrganizationID = b.OrganizationID
    LEFT JOIN Supplier su ON a.CompanyID = su.CompanyID AND a.OrganizationID = su.OrganizationID
    LEFT JOIN Customer cu ON a.CompanyID = cu.CompanyID AND a.OrganizationID = cu.OrganizationID
    LEFT JOIN Organization o ON a.CompanyID = o.CompanyID
GO
CREATE VIEW [vProduct_Content_Material] AS SELECT pc.ProductContentID, pc.ProductID, pc.MaterialID, pr.ItemID AS ProductItemID,
    ma.ItemID AS MaterialItemID,
    CASE WHEN pi.ItemNo = '' THEN pi.ItemName ELSE pi.ItemName + ' (' + pi.ItemNo + ')' END AS ProductNameNo,
    CASE WHEN mi.ItemNo = '' THEN mi.ItemName ELSE mi.ItemName + ' (' + mi.ItemNo + ')' END AS MaterialNameNo,
    pc.MaterialVolume, COALESCE(mu.UnitSign, '') AS MatUnitSign, COALESCE(pu.UnitSign, '') AS PrdUnitSign, '' AS ProductFeature,
    '' AS ProductSpecification, '' AS MaterialFeature, '' AS MaterialSpecification, pr.OrganizationID AS ItemOrgID
    FROM ProductContent pc INNER JOIN Product pr ON pc.ProductID = pr.ProductID INNER JOIN Item pi ON pr.ItemID = pi.ItemID
    INNER JOIN Material ma ON pc.MaterialID = ma.MaterialID INNER JOIN Item mi ON ma.ItemID = mi.ItemID
    LEFT JOIN Unit pu ON pi.UnitID = pu.UnitID LEFT JOIN Unit mu ON mi.UnitID = mu.UnitID
GO
CREATE VIEW [vJobPosition_Department_Title] AS SELECT j.PositionID, j.EmployeeID, COALESCE(d.DepartmentName, '') AS DepartmentName,
    COALESCE(t.TitleName, '') AS TitleName, j.PositionWEFrom, j.PositionWETill, j.PositionNote, j.OldPosition
    FROM JobPosition j LEFT JOIN Department d ON j.DepartmentID = d.DepartmentID LEFT JOIN Title t ON j.TitleID = t.TitleID
GO
-- One row per person in charge and bank / supplier / customer link of the company (InchargeGrid reads it DISTINCT).
CREATE VIEW [vIncharge_Person_Communication] AS SELECT i.InchargeID, i.PersonID, i.CompanyID, p.FullName,
    COALESCE(d.DepartmentName, '') AS DepartmentName, COALESCE(t.TitleName, '') AS TitleName, m.PhoneNo, m.Handphone AS HandPhone,
    m.Email, p.DisconPerson, b.BankID, b.OrganizationID AS BankOrgID, su.SupplierID, su.OrganizationID AS SupplierOrgID,
    cu.CustomerID, cu.OrganizationID AS CustomerOrgID
    FROM Incharge i INNER JOIN Person p ON i.PersonID = p.PersonID INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID
    LEFT JOIN Department d ON i.DepartmentID = d.DepartmentID LEFT JOIN Title t ON i.TitleID = t.TitleID
    LEFT JOIN Bank b ON i.CompanyID = b.CompanyID LEFT JOIN Supplier su ON i.CompanyID = su.CompanyID
    LEFT JOIN Customer cu ON i.CompanyID = cu.CompanyID
GO
CREATE VIEW [vCurrency_Forex] AS SELECT c.CurrencyID, f.RateID, c.CountryID, c.Symbol, c.CurrencyName, c.SmallerUnit,
    COALESCE(co.CountryName, '') AS CountryName, f.ExchangeRate, f.RateWEFrom, f.OldRate
    FROM Currency c INNER JOIN Forex f ON c.CurrencyID = f.CurrencyID LEFT JOIN Country co ON c.CountryID = co.CountryID
GO
-- Trade grids (helper gridstrade). ProductPriceGrid: each price line with its offer (standard prices: OfferID 0, dated by
-- PriceWEFrom), customer, product and the product's latest stock in the price's organization.
CREATE VIEW [vProduct_Price_Store] AS SELECT up.PriceID, up.OfferID, up.ProductID, up.CustomerID, up.CurrencyID,
    COALESCE(o.PaymentID, 0) AS PaymentID, COALESCE(o.ShipID, 0) AS ShipID, i.CategoryID, up.OrganizationID,
    COALESCE(c.FieldID, 0) AS FieldID, COALESCE(o.OfferNo, '') AS OfferNo, COALESCE(o.OfferDate, up.PriceWEFrom) AS OfferDate,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '') AS CompanyNameBranch,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo,
    COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(cr.Symbol, '') AS Symbol, up.Price, up.ProductFee, up.ProductCharge,
    COALESCE(o.OfferTax, 0) AS OfferTax, COALESCE(o.OfferGST, 0) AS OfferGST, up.ProductMOQ, up.ProductTolerance, up.DeliveryIn,
    up.PriceWEFrom, up.PriceWETill, COALESCE(up.PriceNote, '') AS PriceNote, ps.ProductBalance, up.OldPrice,
    COALESCE(o.OfferExpired, 0) AS OfferExpired, pr.DisconProduct, i.IntangibleItem
    FROM UnitPrice up LEFT JOIN Offer o ON up.OfferID = o.OfferID
    INNER JOIN Product pr ON up.ProductID = pr.ProductID INNER JOIN Item i ON pr.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Customer cu ON up.CustomerID = cu.CustomerID LEFT JOIN Company c ON cu.CompanyID = c.CompanyID
    LEFT JOIN Currency cr ON up.CurrencyID = cr.CurrencyID
    LEFT JOIN ProductStore ps ON up.ProductID = ps.ProductID AND ps.OrganizationID = up.OrganizationID AND ps.OldRecord = 0
GO
-- SupplierBillGrid: each bill line with the receipt line it bills (amount before tax as received; DebitNo '' for bills).
CREATE VIEW [vSupplierBill_MaterialReceive] AS SELECT sb.BillID, sb.BillInstID, sb.ReceiveID, mr.ReceiveInstID, mr.PurchaseInstID,
    bi.SupplierID, mr.MaterialID, mr.CategoryID, mr.FieldID, bi.OrganizationID, bi.PaymentID, bi.BillNo, COALESCE(bi.DebitNo, '') AS DebitNo,
    bi.BillDate, bi.PaymentDate, mr.CompanyNameBranch, mr.PurchaseNo, mr.ReceiveNo, mr.ReceiveDate, mr.MaterialNameNo, mr.ReceiveQuantity,
    mr.UnitSign, mr.Symbol, mr.PurchaseCost, mr.QuoteTax, mr.QuoteGST, mr.ReceiveExtended AS BillExtended, sb.BillDiscountSum,
    COALESCE(sb.BillNote, '') AS BillNote, bi.BillPaymentDone, mr.IntangibleItem
    FROM SupplierBill sb INNER JOIN SupplierBillInstruction bi ON sb.BillInstID = bi.BillInstID
    INNER JOIN vMaterialReceive_PurchaseOrder mr ON sb.ReceiveID = mr.ReceiveID
GO
-- CustomerInvoiceGrid: each invoice line with the delivery line it invoices (amount before tax as delivered).
CREATE VIEW [vCustomerInvoice_Delivery] AS SELECT ci.InvoiceID, ci.InvoiceInstID, ci.DeliveryID, d.DeliveryInstID, d.OrderInstID, d.OrderID,
    ii.CustomerID, d.ProductID, d.CategoryID, COALESCE(d.FieldID, 0) AS FieldID, ii.OrganizationID, ii.PaymentID, ii.InvoiceNo, ii.InvoiceDate,
    ii.CollectionDate, d.CompanyNameBranch, d.OrderNo, d.DeliveryNo, d.ProductNameNo, d.DeliveryQuantity, d.UnitSign, d.Symbol, d.OfferTax,
    d.OfferGST, d.DeliveryExtended AS InvoiceExtended, ci.InvoiceDiscountSum, COALESCE(ci.InvoiceNote, '') AS InvoiceNote, ii.CollectionDone,
    d.IntangibleItem
    FROM CustomerInvoice ci INNER JOIN CustomerInvoiceInstruction ii ON ci.InvoiceInstID = ii.InvoiceInstID
    INNER JOIN vDeliveryOrder_CustomerOrder d ON ci.DeliveryID = d.DeliveryID
GO
-- MaterialBuyGrid: each bought material line; extended = quantity x cost x (1 + charge) + fee, discount sum = extended
-- x (1 - discount) x (1 + duty) x (1 + VAT).
CREATE VIEW [vMaterialBuy_Material] AS SELECT mb.BuyID, mb.BuyInstID, bi.SupplierID, mb.MaterialID, i.CategoryID, COALESCE(c.FieldID, 0) AS FieldID,
    bi.OrganizationID, bi.CurrencyID, bi.BuyNo, bi.BuyDate,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, COALESCE(bi.BuyFrom, '')) AS CompanyNameBranch,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS MaterialNameNo, mb.BuyQuantity,
    COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(cu.Symbol, '') AS Symbol, mb.BuyCost, mb.BuyFee, mb.BuyCharge, bi.BuyTax, bi.BuyGST,
    bi.BuyDiscount, mb.BuyQuantity * mb.BuyCost * (1 + mb.BuyCharge) + mb.BuyFee AS BuyExtended,
    (mb.BuyQuantity * mb.BuyCost * (1 + mb.BuyCharge) + mb.BuyFee) * (1 - bi.BuyDiscount) * (1 + bi.BuyTax) * (1 + bi.BuyGST) AS BuyDiscountSum,
    COALESCE(mb.BuyNote, '') AS BuyNote, mb.ShipToStock, bi.BuyPaymentDone, i.IntangibleItem
    FROM MaterialBuy mb INNER JOIN MaterialBuyInstruction bi ON mb.BuyInstID = bi.BuyInstID
    INNER JOIN Material m ON mb.MaterialID = m.MaterialID INNER JOIN Item i ON m.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Supplier s ON bi.SupplierID = s.SupplierID LEFT JOIN Company c ON s.CompanyID = c.CompanyID
    LEFT JOIN Currency cu ON bi.CurrencyID = cu.CurrencyID
GO
-- ProductSaleGrid: each sold product line, amounts as for material buying.
CREATE VIEW [vProductSale_Product] AS SELECT ps.SaleID, ps.SaleInstID, si.CustomerID, ps.ProductID, i.CategoryID, COALESCE(c.FieldID, 0) AS FieldID,
    si.OrganizationID, si.CurrencyID, si.SaleNo, si.SaleDate,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, COALESCE(si.SaleTo, '')) AS CompanyNameBranch,
    CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ProductNameNo, ps.SaleQuantity,
    COALESCE(un.UnitSign, '') AS UnitSign, COALESCE(cu.Symbol, '') AS Symbol, ps.SalePrice, ps.SaleFee, ps.SaleCharge, si.SaleTax, si.SaleGST,
    si.SaleDiscount, ps.SaleQuantity * ps.SalePrice * (1 + ps.SaleCharge) + ps.SaleFee AS SaleExtended,
    (ps.SaleQuantity * ps.SalePrice * (1 + ps.SaleCharge) + ps.SaleFee) * (1 - si.SaleDiscount) * (1 + si.SaleTax) * (1 + si.SaleGST) AS SaleDiscountSum,
    COALESCE(ps.SaleNote, '') AS SaleNote, ps.ShipFromStock, si.SaleCollectionDone, i.IntangibleItem
    FROM ProductSale ps INNER JOIN ProductSaleInstruction si ON ps.SaleInstID = si.SaleInstID
    INNER JOIN Product pr ON ps.ProductID = pr.ProductID INNER JOIN Item i ON pr.ItemID = i.ItemID LEFT JOIN Unit un ON i.UnitID = un.UnitID
    LEFT JOIN Customer cu2 ON si.CustomerID = cu2.CustomerID LEFT JOIN Company c ON cu2.CompanyID = c.CompanyID
    LEFT JOIN Currency cu ON si.CurrencyID = cu.CurrencyID
GO
-- VoucherGrid: each transaction with its voucher (VoucherID 0 while it has none); the account gives the currency and
-- organization. IsReceipt: VoucherType 1.
CREATE VIEW [vVoucher_Transact] AS SELECT t.TransactID, COALESCE(v.VoucherID, 0) AS VoucherID, t.AccountID,
    COALESCE(v.CompanyID, t.CompanyID) AS CompanyID, t.PersonID, COALESCE(v.VoucherPerID, 0) AS VoucherPerID,
    COALESCE(a.CurrencyID, 0) AS CurrencyID, COALESCE(a.OrganizationID, 0) AS AccountOrgID,
    COALESCE(v.OrganizationID, a.OrganizationID, 0) AS VoucherOrgID, COALESCE(v.VoucherNo, '') AS VoucherNo, v.VoucherDate,
    COALESCE(v.VoucherType, 0) AS VoucherType, CASE WHEN v.VoucherType = 1 THEN 1 ELSE 0 END AS IsReceipt,
    COALESCE(v.VoucherTo, '') AS VoucherTo, COALESCE(v.VoucherAttention, '') AS VoucherAttention,
    COALESCE(v.VoucherAddress, '') AS VoucherAddress, COALESCE(v.VoucherNote, t.TransactNote, '') AS TransactVoucherNote,
    COALESCE(t.TransactionDescription, '') AS TransactDescription, t.TransactDate, COALESCE(t.TransactNo, '') AS TransactNo,
    t.TransactDebit, t.TransactCredit, t.Contra, COALESCE(v.VoucherPrint, 0) AS VoucherPrint,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, COALESCE(v.VoucherTo, '')) AS CompanyNameBranch,
    COALESCE(c.DisconCompany, 0) AS DisconCompany, COALESCE(p.DisconPerson, 0) AS DisconPerson, COALESCE(cu.Symbol, '') AS Symbol
    FROM Transact t LEFT JOIN Voucher v ON t.TransactID = v.TransactID LEFT JOIN Account a ON t.AccountID = a.AccountID
    LEFT JOIN Company c ON COALESCE(v.CompanyID, t.CompanyID) = c.CompanyID LEFT JOIN Person p ON t.PersonID = p.PersonID
    LEFT JOIN Currency cu ON a.CurrencyID = cu.CurrencyID
GO
-- InvoiceCollectionGrid: each customer invoice with what is received and what is left to collect.
CREATE VIEW [vCustomerInvoiceInstruction_Collection] AS SELECT ii.InvoiceInstID, ii.CustomerID, ii.OrganizationID, ii.InvoiceNo,
    ii.InvoiceDate, ii.CollectionDate,
    COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '') AS CompanyNameBranch,
    ii.InvoiceInstAmount, ii.InvoiceInstReceived, ii.InvoiceInstAmount - ii.InvoiceInstReceived AS InvoiceInstBalance, ii.CollectionDone
    FROM CustomerInvoiceInstruction ii LEFT JOIN Customer cu ON ii.CustomerID = cu.CustomerID LEFT JOIN Company c ON cu.CompanyID = c.CompanyID
GO
-- RemittanceGrid: each transaction of an account (the From side) with the remittance it pays and the receiving (To)
-- transaction; RemitID 0, ToOrgID -1 and empty To values for a transaction that is no remittance.
CREATE VIEW [vRemittance_Transact] AS SELECT f.TransactID AS FromTransactID, COALESCE(r.RemitID, 0) AS RemitID,
    COALESCE(r.ToTransactID, 0) AS ToTransactID, f.AccountID AS FromAccID, COALESCE(fa.OrganizationID, 0) AS FromOrgID,
    COALESCE(t.AccountID, 0) AS ToAccountID, COALESCE(ta.OrganizationID, -1) AS ToOrgID, f.CompanyID, f.PersonID,
    f.TransactDate AS FromTransactDate, t.TransactDate AS ToTransactDate, COALESCE(f.TransactNo, '') AS FromTransactNo,
    COALESCE(t.TransactNo, '') AS ToTransactNo, COALESCE(f.TransactionDescription, '') AS FromTransactDescription,
    COALESCE(t.TransactionDescription, '') AS ToTransactDescription, f.TransactDebit AS FromTransactDebit,
    f.TransactCredit AS FromTransactCredit, COALESCE(t.TransactCredit, 0) AS TransactCredit,
    COALESCE(r.RemitNote, f.TransactNote, '') AS TransactRemitNote, f.Contra, CASE WHEN f.Cheque = 1 AND f.TransactDebit > 0 THEN 1 ELSE 0 END AS ChequeOut,
    COALESCE(ta.AccountName, COALESCE(CASE WHEN c.CompanyBranch = '' THEN c.CompanyName ELSE c.CompanyName + ' - ' + c.CompanyBranch END, '')) AS ToName,
    COALESCE(fc.Symbol, '') AS Symbol
    FROM Transact f LEFT JOIN Remittance r ON f.TransactID = r.FromTransactID LEFT JOIN Transact t ON r.ToTransactID = t.TransactID
    LEFT JOIN Account fa ON f.AccountID = fa.AccountID LEFT JOIN Account ta ON t.AccountID = ta.AccountID
    LEFT JOIN Company c ON f.CompanyID = c.CompanyID LEFT JOIN Currency fc ON fa.CurrencyID = fc.CurrencyID
GO
-- InstalmentGrid: each instalment with its paying (From: debit) and receiving (To: credit) transaction and the numbers of
-- the instructions it belongs to.
CREATE VIEW [vInstalment_Transact] AS SELECT i.InstalmentID, i.PurchaseInstID, i.BillInstID, i.BuyInstID, i.OrderInstID,
    i.InvoiceInstID, i.SaleInstID, i.FromTransactID, i.ToTransactID, COALESCE(f.AccountID, 0) AS FromAccID,
    COALESCE(t.AccountID, 0) AS ToAccID, COALESCE(fa.CurrencyID, 0) AS FromCurrencyID, COALESCE(ta.CurrencyID, 0) AS ToCurrencyID,
    COALESCE(fc.Symbol, '') AS FromSymbol, COALESCE(tc.Symbol, '') AS ToSymbol, f.TransactDate AS FromTransactDate,
    t.TransactDate AS ToTransactDate, COALESCE(f.TransactDate, t.TransactDate) AS TransactDate,
    COALESCE(f.TransactNo, '') AS FromTransactNo, COALESCE(t.TransactNo, '') AS ToTransactNo,
    COALESCE(f.TransactionDescription, '') AS FromTransactDescription, COALESCE(t.TransactionDescription, '') AS ToTransactDescription,
    COALESCE(f.TransactNote, '') AS FromTransactNote, COALESCE(t.TransactNote, '') AS ToTransactNote,
    COALESCE(f.TransactDebit, 0) AS TransactDebit, COALESCE(t.TransactCredit, 0) AS TransactCredit,
    COALESCE(fa.AccountName, '') AS FromAccountName, COALESCE(ta.AccountName, '') AS ToAccountName,
    COALESCE(ii.InvoiceNo, '') AS InvoiceNo, COALESCE(bi.BillNo, '') AS BillNo, COALESCE(pi.PurchaseNo, '') AS PurchaseNo,
    COALESCE(oi.OrderNo, '') AS OrderNo
    FROM Instalment i LEFT JOIN Transact f ON i.FromTransactID = f.TransactID LEFT JOIN Transact t ON i.ToTransactID = t.TransactID
    LEFT JOIN Account fa ON f.AccountID = fa.AccountID LEFT JOIN Account ta ON t.AccountID = ta.AccountID
    LEFT JOIN Currency fc ON fa.CurrencyID = fc.CurrencyID LEFT JOIN Currency tc ON ta.CurrencyID = tc.CurrencyID
    LEFT JOIN CustomerInvoiceInstruction ii ON i.InvoiceInstID = ii.InvoiceInstID LEFT JOIN SupplierBillInstruction bi ON i.BillInstID = bi.BillInstID
    LEFT JOIN PurchaseOrderInstruction pi ON i.PurchaseInstID = pi.PurchaseInstID LEFT JOIN CustomerOrderInstruction oi ON i.OrderInstID = oi.OrderInstID
GO
-- OrderInstalmentGrid: the deposits received on customer orders (instalments of an order, no invoice yet; the To
-- transaction) for each invoice that bills deliveries of that order.
CREATE VIEW [vCustomerOrder_Instalment] AS SELECT DISTINCT i.InstalmentID, i.OrderInstID, ci.InvoiceInstID, t.AccountID,
    COALESCE(a.CurrencyID, 0) AS CurrencyID, COALESCE(cu.Symbol, '') AS Symbol, COALESCE(a.AccountName, '') AS AccountName,
    oi.OrderNo, ii.InvoiceNo, t.TransactDate, t.TransactCredit, oi.OrganizationID
    FROM Instalment i INNER JOIN Transact t ON i.ToTransactID = t.TransactID INNER JOIN CustomerOrderInstruction oi ON i.OrderInstID = oi.OrderInstID
    INNER JOIN CustomerOrder co ON co.OrderInstID = i.OrderInstID INNER JOIN DeliveryOrder d ON d.OrderID = co.OrderID
    INNER JOIN CustomerInvoice ci ON ci.DeliveryID = d.DeliveryID INNER JOIN CustomerInvoiceInstruction ii ON ci.InvoiceInstID = ii.InvoiceInstID
    LEFT JOIN Account a ON t.AccountID = a.AccountID LEFT JOIN Currency cu ON a.CurrencyID = cu.CurrencyID
    WHERE i.OrderInstID > 0 AND i.InvoiceInstID = 0
GO
-- PurchaseInstalmentGrid: the deposits paid on purchase orders (instalments of an order, no bill yet; the From
-- transaction) for each bill that bills receipts of that order.
CREATE VIEW [vPurchaseOrder_Instalment] AS SELECT DISTINCT i.InstalmentID, i.PurchaseInstID, sb.BillInstID, f.AccountID,
    COALESCE(a.CurrencyID, 0) AS CurrencyID, COALESCE(cu.Symbol, '') AS Symbol, COALESCE(a.AccountName, '') AS AccountName,
    pi.PurchaseNo, bi.BillNo, f.TransactDate, f.TransactDebit, pi.OrganizationID
    FROM Instalment i INNER JOIN Transact f ON i.FromTransactID = f.TransactID INNER JOIN PurchaseOrderInstruction pi ON i.PurchaseInstID = pi.PurchaseInstID
    INNER JOIN PurchaseOrder po ON po.PurchaseInstID = i.PurchaseInstID INNER JOIN MaterialReceive mr ON mr.PurchaseID = po.PurchaseID
    INNER JOIN SupplierBill sb ON sb.ReceiveID = mr.ReceiveID INNER JOIN SupplierBillInstruction bi ON sb.BillInstID = bi.BillInstID
    LEFT JOIN Account a ON f.AccountID = a.AccountID LEFT JOIN Currency cu ON a.CurrencyID = cu.CurrencyID
    WHERE i.PurchaseInstID > 0 AND i.BillInstID = 0
GO
-- ReportSettingGrid: the print settings of report objects with their positions and sizes (stored in twips) in
-- millimetres and inches, as the print setup edits them.
CREATE VIEW [vReport_PrintSetting] AS SELECT ps.ReportObjectID, ps.OrganizationID, ps.ReportID, ps.DocumentID, ps.ReportObject,
    ps.ReportObjectName, CAST(ps.ObjectLeft AS float) * 25.4 / 1440 AS mmLeft, CAST(ps.ObjectTop AS float) * 25.4 / 1440 AS mmTop,
    CAST(ps.ObjectWidth AS float) * 25.4 / 1440 AS mmWidth, CAST(ps.ObjectHeight AS float) * 25.4 / 1440 AS mmHeight,
    CAST(ps.ObjectLeft AS float) / 1440 AS InchLeft, CAST(ps.ObjectTop AS float) / 1440 AS InchTop,
    CAST(ps.ObjectWidth AS float) / 1440 AS InchWidth, CAST(ps.ObjectHeight AS float) / 1440 AS InchHeight, ps.FontName,
    ps.FontSize, ps.FontStyleCode, ps.FontColor, ps.Alignment, ps.DecimalPlace, ps.ObjectType, ps.ShowObject, ps.BackPage,
    COALESCE(r.ReportName, '') AS ReportName
    FROM PrintSetting ps LEFT JOIN Report r ON ps.ReportID = r.ReportID
GO
-- ===== End of Views =====
