' Reveals one menu item on this MDI parent form for a given form file name and gives it the
' caption passed in. sbrManageMenuByName takes that name and a caption and matches the name
' against fixed literals. On a match it writes the caption to that item's Text and sets Visible to
' True. A name with no matching case changes nothing. The method never sets Visible to False, so
' it can reveal items but cannot hide them. One item, mitOrganization, is revealed only when
' bSQLSysAdmin is True at the time of the call, so that flag must be set before this method runs
' for it to have effect.
Option Strict Off
Option Explicit On 

Imports System
Imports NebulaClassLibrary.clsNebulaCommonClass

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region "Procedure : Form Security Manager"

	''' <summary>
	''' sFormFile picks the menu item and sMenuText becomes its caption. Nothing is returned, and
	''' all the work is done on the form's own menu item fields. Calling again with the same name
	''' overwrites the caption, so the last call wins. For example, ("frmLogin", "Sign In") sets
	''' mitLogin.Text to "Sign In" and shows mitLogin.
	''' </summary>
	Private Sub sbrManageMenuByName(ByVal sFormFile As String, ByVal sMenuText As String)
		' The name is compared exactly as given against each literal, with no trimming or other
		' clean-up first. A Nothing string compares equal to an empty string in Visual Basic, so a
		' Nothing sFormFile matches no case and the method does nothing.
		Select Case sFormFile
			' Every case repeats the same two steps: the caption, then visibility. A new form that
			' needs a menu entry needs its own case here, naming the menu item field it controls.
			Case "frmChangePassword"
				'Tools
				mitChangePassword.Text = sMenuText
				mitChangePassword.Visible = True
			Case "frmLogin"
				'Tools
				mitLogin.Text = sMenuText
				mitLogin.Visible = True
			Case "frmSwitchOrganization"
				'Tools
				mitSwitchOrganization.Text = sMenuText
				mitSwitchOrganization.Visible = True
			Case "frmUserOption"
				'Tools
				mitUserOption.Text = sMenuText
				mitUserOption.Visible = True
			' Most menu item names match the form name with "frm" swapped for "mit", for example
			' frmCategory to mitCategory. Check each case anyway, because a few pairs use
			' different words.
			Case "frmCategory"
				'Initialisation
				mitCategory.Text = sMenuText
				mitCategory.Visible = True
			Case "frmDepartment"
				'Initialisation
				mitDepartment.Text = sMenuText
				mitDepartment.Visible = True
			Case "frmField"
				'Initialisation
				mitField.Text = sMenuText
				mitField.Visible = True
			' Here the names differ. ("frmCurrencyForex", "Exchange Rate") reaches this case and
			' sets the caption of mitExchangeRate, not an item named after CurrencyForex. Renaming
			' either side means editing this case by hand.
			Case "frmCurrencyForex"
				'Initialisation
				mitExchangeRate.Text = sMenuText
				mitExchangeRate.Visible = True
			Case "frmPayment"
				'Initialisation
				mitPayment.Text = sMenuText
				mitPayment.Visible = True
			Case "frmShip"
				'Initialisation
				mitShip.Text = sMenuText
				mitShip.Visible = True
			Case "frmBank"
				'Initialisation
				mitBank.Text = sMenuText
				mitBank.Visible = True
			Case "frmCompany"
				'Initialisation
				mitCompany.Text = sMenuText
				mitCompany.Visible = True
			Case "frmCustomer"
				'Initialisation
				mitCustomer.Text = sMenuText
				mitCustomer.Visible = True
			Case "frmDocument"
				'Initialisation
				mitDocument.Text = sMenuText
				mitDocument.Visible = True
			Case "frmEmployee"
				'Initialisation
				mitEmployee.Text = sMenuText
				mitEmployee.Visible = True
			Case "frmItem"
				'Initialisation
				mitItem.Text = sMenuText
				mitItem.Visible = True
			Case "frmMaterial"
				'Initialisation
				mitMaterial.Text = sMenuText
				mitMaterial.Visible = True
			Case "frmPerson"
				'Initialisation
				mitPerson.Text = sMenuText
				mitPerson.Visible = True
			Case "frmProduct"
				'Initialisation
				mitProduct.Text = sMenuText
				mitProduct.Visible = True
			Case "frmSignature"
				'Initialisation
				mitSignature.Text = sMenuText
				mitSignature.Visible = True
			Case "frmSupplier"
				'Initialisation
				mitSupplier.Text = sMenuText
				mitSupplier.Visible = True
			Case "frmAccount"
				'Initialisation
				mitAccount.Text = sMenuText
				mitAccount.Visible = True
			Case "frmMaterialQuote"
				'Initialisation
				mitMaterialQuote.Text = sMenuText
				mitMaterialQuote.Visible = True
			Case "frmProductContent"
				'Initialisation
				mitProductContent.Text = sMenuText
				mitProductContent.Visible = True
			Case "frmProductOffer"
				'Initialisation
				mitProductOffer.Text = sMenuText
				mitProductOffer.Visible = True
			' The transaction items are handled the same way. This method only labels and reveals
			' an item; nothing here opens a form or checks rights beyond whether the name is
			' matched.
			Case "frmBillPayment"
				'Transaction
				mitBillPayment.Text = sMenuText
				mitBillPayment.Visible = True
			Case "frmCustomerInvoice"
				'Transaction
				mitCustomerInvoice.Text = sMenuText
				mitCustomerInvoice.Visible = True
			Case "frmCustomerOrder"
				'Transaction
				mitCustomerOrder.Text = sMenuText
				mitCustomerOrder.Visible = True
			Case "frmDeliveryClearance"
				'Transaction
				mitDeliveryClearance.Text = sMenuText
				mitDeliveryClearance.Visible = True
			Case "frmDeliveryOrder"
				'Transaction
				mitDeliveryOrder.Text = sMenuText
				mitDeliveryOrder.Visible = True
			Case "frmDiscrepancyDebitNote"
				'Transaction
				mitDiscrepancyDebitNote.Text = sMenuText
				mitDiscrepancyDebitNote.Visible = True
			Case "frmDiscrepancyDispose"
				'Transaction
				mitDiscrepancyDispose.Text = sMenuText
				mitDiscrepancyDispose.Visible = True
			Case "frmDiscrepancyReplace"
				'Transaction
				mitDiscrepancyReplace.Text = sMenuText
				mitDiscrepancyReplace.Visible = True
			Case "frmDiscrepancyReturn"
				'Transaction
				mitDiscrepancyReturn.Text = sMenuText
				mitDiscrepancyReturn.Visible = True
			Case "frmInvoiceCollection"
				'Transaction
				mitInvoiceCollection.Text = sMenuText
				mitInvoiceCollection.Visible = True
			Case "frmMaterialBuy"
				'Transaction
				mitMaterialBuy.Text = sMenuText
				mitMaterialBuy.Visible = True
			Case "frmMaterialReceive"
				'Transaction
				mitMaterialReceive.Text = sMenuText
				mitMaterialReceive.Visible = True
			Case "frmMaterialWarehouse"
				'Transaction
				mitMaterialWarehouse.Text = sMenuText
				mitMaterialWarehouse.Visible = True
			Case "frmProductSale"
				'Transaction
				mitProductSale.Text = sMenuText
				mitProductSale.Visible = True
			Case "frmProductStore"
				'Transaction
				mitProductStore.Text = sMenuText
				mitProductStore.Visible = True
			Case "frmPurchaseOrder"
				'Transaction
				mitPurchaseOrder.Text = sMenuText
				mitPurchaseOrder.Visible = True
			Case "frmReceivingDiscrepancy"
				'Transaction
				mitReceivingDiscrepancy.Text = sMenuText
				mitReceivingDiscrepancy.Visible = True
			Case "frmRemittance"
				'Transaction
				mitRemittance.Text = sMenuText
				mitRemittance.Visible = True
			Case "frmStockTransfer"
				'Transaction
				mitStockTransfer.Text = sMenuText
				mitStockTransfer.Visible = True
			Case "frmSupplierBill"
				'Transaction
				mitSupplierBill.Text = sMenuText
				mitSupplierBill.Visible = True
			Case "frmVoucher"
				'Transaction
				mitVoucher.Text = sMenuText
				mitVoucher.Visible = True
			' The query cases follow the same pattern. frmExchangeRateQuery maps to
			' mitExchangeRateQuery, while the matching data-entry form is frmCurrencyForex, so
			' searching for only one of those words will not find both related entries.
			Case "frmAccountQuery"
				'Query
				mitAccountQuery.Text = sMenuText
				mitAccountQuery.Visible = True
			Case "frmBankQuery"
				'Query
				mitBankQuery.Text = sMenuText
				mitBankQuery.Visible = True
			Case "frmCompanyQuery"
				'Query
				mitCompanyQuery.Text = sMenuText
				mitCompanyQuery.Visible = True
			Case "frmCurrencyConverter"
				'Query
				mitCurrencyConverter.Text = sMenuText
				mitCurrencyConverter.Visible = True
			Case "frmCustomerInvoiceQuery"
				'Query
				mitCustomerInvoiceQuery.Text = sMenuText
				mitCustomerInvoiceQuery.Visible = True
			Case "frmCustomerOrderQuery"
				'Query
				mitCustomerOrderQuery.Text = sMenuText
				mitCustomerOrderQuery.Visible = True
			Case "frmCustomerQuery"
				'Query
				mitCustomerQuery.Text = sMenuText
				mitCustomerQuery.Visible = True
			Case "frmDeliveryOrderQuery"
				'Query
				mitDeliveryOrderQuery.Text = sMenuText
				mitDeliveryOrderQuery.Visible = True
			Case "frmEmployeeQuery"
				'Query
				mitEmployeeQuery.Text = sMenuText
				mitEmployeeQuery.Visible = True
			Case "frmExchangeRateQuery"
				'Query
				mitExchangeRateQuery.Text = sMenuText
				mitExchangeRateQuery.Visible = True
			Case "frmInstalmentQuery"
				'Query
				mitInstalmentQuery.Text = sMenuText
				mitInstalmentQuery.Visible = True
			Case "frmMaterialBuyQuery"
				'Query
				mitMaterialBuyQuery.Text = sMenuText
				mitMaterialBuyQuery.Visible = True
			Case "frmMaterialQuery"
				'Query
				mitMaterialQuery.Text = sMenuText
				mitMaterialQuery.Visible = True
			Case "frmMaterialCostQuery"
				'Query
				mitMaterialCostQuery.Text = sMenuText
				mitMaterialCostQuery.Visible = True
			Case "frmMaterialReceiveQuery"
				'Query
				mitMaterialReceiveQuery.Text = sMenuText
				mitMaterialReceiveQuery.Visible = True
			Case "frmMaterialWarehouseQuery"
				'Query
				mitMaterialWarehouseQuery.Text = sMenuText
				mitMaterialWarehouseQuery.Visible = True
			Case "frmPersonQuery"
				'Query
				mitPersonQuery.Text = sMenuText
				mitPersonQuery.Visible = True
			Case "frmProductContentQuery"
				'Query
				mitProductContentQuery.Text = sMenuText
				mitProductContentQuery.Visible = True
			Case "frmProductPriceQuery"
				'Query
				mitProductPriceQuery.Text = sMenuText
				mitProductPriceQuery.Visible = True
			Case "frmProductQuery"
				'Query
				mitProductQuery.Text = sMenuText
				mitProductQuery.Visible = True
			Case "frmProductSaleQuery"
				'Query
				mitProductSaleQuery.Text = sMenuText
				mitProductSaleQuery.Visible = True
			Case "frmProductStoreQuery"
				'Query
				mitProductStoreQuery.Text = sMenuText
				mitProductStoreQuery.Visible = True
			Case "frmPurchaseOrderQuery"
				'Query
				mitPurchaseOrderQuery.Text = sMenuText
				mitPurchaseOrderQuery.Visible = True
			Case "frmReceivingDiscrepancyQuery"
				'Query
				mitReceivingDiscrepancyQuery.Text = sMenuText
				mitReceivingDiscrepancyQuery.Visible = True
			Case "frmRemittanceQuery"
				'Query
				mitRemittanceQuery.Text = sMenuText
				mitRemittanceQuery.Visible = True
			Case "frmSupplierBillQuery"
				'Query
				mitSupplierBillQuery.Text = sMenuText
				mitSupplierBillQuery.Visible = True
			Case "frmSupplierQuery"
				'Query
				mitSupplierQuery.Text = sMenuText
				mitSupplierQuery.Visible = True
			Case "frmVoucherQuery"
				'Query
				mitVoucherQuery.Text = sMenuText
				mitVoucherQuery.Visible = True
			' The list group also holds the sheet and printer entries, such as frmChequePrinter
			' and frmEnvelopePrinter. They are matched by exact name just like the list forms.
			Case "frmAccountList"
				'List
				mitAccountList.Text = sMenuText
				mitAccountList.Visible = True
			Case "frmBankList"
				'List
				mitBankList.Text = sMenuText
				mitBankList.Visible = True
			Case "frmChequeBankIn"
				'List
				mitChequeBankIn.Text = sMenuText
				mitChequeBankIn.Visible = True
			Case "frmChequePrinter"
				'List
				mitChequePrinter.Text = sMenuText
				mitChequePrinter.Visible = True
			Case "frmCompanyList"
				'List
				mitCompanyList.Text = sMenuText
				mitCompanyList.Visible = True
			Case "frmCustomerInvoiceList"
				'List
				mitCustomerInvoiceList.Text = sMenuText
				mitCustomerInvoiceList.Visible = True
			Case "frmCustomerInvoiceSheet"
				'List
				mitCustomerInvoiceSheet.Text = sMenuText
				mitCustomerInvoiceSheet.Visible = True
			Case "frmCustomerList"
				'List
				mitCustomerList.Text = sMenuText
				mitCustomerList.Visible = True
			Case "frmCustomerOrderList"
				'List
				mitCustomerOrderList.Text = sMenuText
				mitCustomerOrderList.Visible = True
			Case "frmCustomerOrderSheet"
				'List
				mitCustomerOrderSheet.Text = sMenuText
				mitCustomerOrderSheet.Visible = True
			Case "frmDeliveryOrderList"
				'List
				mitDeliveryOrderList.Text = sMenuText
				mitDeliveryOrderList.Visible = True
			Case "frmDeliveryOrderSheet"
				'List
				mitDeliveryOrderSheet.Text = sMenuText
				mitDeliveryOrderSheet.Visible = True
			Case "frmEmployeeList"
				'List
				mitEmployeeList.Text = sMenuText
				mitEmployeeList.Visible = True
			Case "frmEnvelopePrinter"
				'List
				mitEnvelopePrinter.Text = sMenuText
				mitEnvelopePrinter.Visible = True
			Case "frmMaterialBuyList"
				'List
				mitMaterialBuyList.Text = sMenuText
				mitMaterialBuyList.Visible = True
			Case "frmMaterialCostList"
				'List
				mitMaterialCostList.Text = sMenuText
				mitMaterialCostList.Visible = True
			Case "frmMaterialList"
				'List
				mitMaterialList.Text = sMenuText
				mitMaterialList.Visible = True
			Case "frmMaterialReceiveList"
				'List
				mitMaterialReceiveList.Text = sMenuText
				mitMaterialReceiveList.Visible = True
			Case "frmMaterialStockList"
				'List
				mitMaterialStockList.Text = sMenuText
				mitMaterialStockList.Visible = True
			Case "frmOrganizationList"
				'List
				mitOrganizationList.Text = sMenuText
				mitOrganizationList.Visible = True
			Case "frmPersonList"
				'List
				mitPersonList.Text = sMenuText
				mitPersonList.Visible = True
			Case "frmProductContentList"
				'List
				mitProductContentList.Text = sMenuText
				mitProductContentList.Visible = True
			Case "frmProductList"
				'List
				mitProductList.Text = sMenuText
				mitProductList.Visible = True
			Case "frmProductOfferSheet"
				'List
				mitProductOfferSheet.Text = sMenuText
				mitProductOfferSheet.Visible = True
			Case "frmProductPriceList"
				'List
				mitProductPriceList.Text = sMenuText
				mitProductPriceList.Visible = True
			Case "frmProductSaleList"
				'List
				mitProductSaleList.Text = sMenuText
				mitProductSaleList.Visible = True
			' This is a separate entry from frmProductSaleList above. Because matching is exact, a
			' caller passing "frmProductSale" reaches the transaction item mitProductSale, not
			' either of the list or sheet items.
			Case "frmProductSaleSheet"
				mitProductSaleSheet.Text = sMenuText
				mitProductSaleSheet.Visible = True
			Case "frmProductStockList"
				'List
				mitProductStockList.Text = sMenuText
				mitProductStockList.Visible = True
			Case "frmPurchaseOrderList"
				'List
				mitPurchaseOrderList.Text = sMenuText
				mitPurchaseOrderList.Visible = True
			Case "frmPurchaseOrderSheet"
				mitPurchaseOrderSheet.Text = sMenuText
				mitPurchaseOrderSheet.Visible = True
			Case "frmReceivingDiscrepancySheet"
				mitReceivingDiscrepancySheet.Text = sMenuText
				mitReceivingDiscrepancySheet.Visible = True
			Case "frmSupplierBillList"
				'List
				mitSupplierBillList.Text = sMenuText
				mitSupplierBillList.Visible = True
			Case "frmSupplierList"
				'List
				mitSupplierList.Text = sMenuText
				mitSupplierList.Visible = True
			Case "frmTransactList"
				'List
				mitTransactList.Text = sMenuText
				mitTransactList.Visible = True
			' The reprint items use their own form names with a "frmReprint" prefix. Passing the
			' name of the original transaction form, such as "frmVoucher", reveals mitVoucher, not
			' mitReprintVoucher.
			Case "frmReprintCustomerInvoice"
				'Reprint
				mitReprintCustomerInvoice.Text = sMenuText
				mitReprintCustomerInvoice.Visible = True
			Case "frmReprintCustomerOrder"
				'Reprint
				mitReprintCustomerOrder.Text = sMenuText
				mitReprintCustomerOrder.Visible = True
			Case "frmReprintDeliveryOrder"
				'Reprint
				mitReprintDeliveryOrder.Text = sMenuText
				mitReprintDeliveryOrder.Visible = True
			Case "frmReprintDiscrepancyDebitNote"
				'Reprint
				mitReprintDiscrepancyDebitNote.Text = sMenuText
				mitReprintDiscrepancyDebitNote.Visible = True
			Case "frmReprintDiscrepancyReturn"
				'Reprint
				mitReprintDiscrepancyReturn.Text = sMenuText
				mitReprintDiscrepancyReturn.Visible = True
			Case "frmReprintProductSale"
				mitReprintProductSale.Text = sMenuText
				mitReprintProductSale.Visible = True
			Case "frmReprintPurchaseOrder"
				'Reprint
				mitReprintPurchaseOrder.Text = sMenuText
				mitReprintPurchaseOrder.Visible = True
			Case "frmReprintVoucher"
				'Reprint
				mitReprintVoucher.Text = sMenuText
				mitReprintVoucher.Visible = True
			' System items are revealed with no extra condition, except frmOrganization below.
			Case "frmInitialize"
				'System
				mitInitialize.Text = sMenuText
				mitInitialize.Visible = True
			Case "frmMenu"
				'System
				mitMenu.Text = sMenuText
				mitMenu.Visible = True
			Case "frmOption"
				'System
				mitOption.Text = sMenuText
				mitOption.Visible = True
			' This is the only case with a condition beyond the name match. frmOrganizationList
			' above has no such check.
			Case "frmOrganization"
				' When bSQLSysAdmin is False, the case is matched but neither the caption nor
				' visibility is touched. The item keeps whatever state it already had, and the
				' caption passed in is dropped.
				If bSQLSysAdmin Then
					mitOrganization.Text = sMenuText
					mitOrganization.Visible = True
				End If
			Case "frmUser"
				'System
				mitUser.Text = sMenuText
				mitUser.Visible = True
			' The help entries, including the ones that follow without group comments, are
			' revealed the same way.
			Case "frmAbout"
				'Help
				mitAbout.Text = sMenuText
				mitAbout.Visible = True
			Case "frmHowToStart"
				mitHowToStart.Text = sMenuText
				mitHowToStart.Visible = True
			Case "frmLicenseAgreement"
				mitLicenseAgreement.Text = sMenuText
				mitLicenseAgreement.Visible = True
			Case "frmSupport"
				mitSupport.Text = sMenuText
				mitSupport.Visible = True
			Case "frmWebBrowser"
				mitWebBrowser.Text = sMenuText
				mitWebBrowser.Visible = True
			Case "frmWebInfo"
				mitWebInfo.Text = sMenuText
				mitWebInfo.Visible = True

			'REPORT IMPORTER
			'SYSTEM
			Case "frmReportImporter"
				' This is the last case. A name matching none of the literals leaves the Select
				' without error and changes no menu item.
				mitReportImporter.Text = sMenuText
				mitReportImporter.Visible = True
		End Select

	End Sub
	
#End Region

#End Region

End Class
