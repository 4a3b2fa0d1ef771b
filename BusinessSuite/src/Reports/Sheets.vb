' Sheets: one document printed on the organization's letterhead, its header from the document's
' instruction table and its lines from the line table. The sheet forms pass the title (infTitle) and a
' note (infRemark) and select the document by its ID.

#Region "Letterhead"

''' <summary>The organization's letterhead; its object positions are the ones every sheet takes.</summary>
Public Class shLetterHead : Inherits EagleReport
    ''' <summary>
    ''' Adds no tables of its own. Every other sheet in this file calls sbrAddLetterHead with the
    ''' name of the first table it added, after its sorts and before its page header section.
    ''' </summary>
    Public Sub New()
        sbrAddLetterHead("")
    End Sub
End Class

#End Region

#Region "Offers and prices"

''' <summary>
''' Prints one row per UnitPrice row linked to the Offer by OfferID. Around those rows it looks up
''' the offer's customer and company address, payment mode, shipping method and the signing
''' employee.
''' </summary>
Public Class shProductOffer : Inherits EagleReport
    Public Sub New()
        AddTable("Offer")
        AddTable("UnitPrice", "{Offer.OfferID} = {UnitPrice.OfferID}")
        AddTable("Product", "{UnitPrice.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Currency", "{UnitPrice.CurrencyID} = {Currency.CurrencyID}", True)
        AddTable("Customer", "{Offer.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        ' Communication is linked from the customer's Company, not from the Offer, and supplies
        ' the Address entry (Place). Like Payment, Ship, Employee and Person, it gets True.
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Payment", "{Offer.PaymentID} = {Payment.PaymentID}", True)
        AddTable("Ship", "{Offer.ShipID} = {Ship.ShipID}", True)
        AddTable("Employee", "{Offer.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines sort by Item.ItemName. The other document sheets here sort by their line table's
        ' ID instead.
        AddSort("{Item.ItemName}")
        ' Gets "Offer", the first table added above, just as each sheet below gets its own first
        ' table.
        sbrAddLetterHead("Offer")
        ' The AddField and sbrAddEntry calls from here up to AddSection("secReportFooter") are the
        ' page header's content, and the column row is added in this stretch too.
        AddSection("secPageHeader")
        ' The title is the {?pfnTitle} parameter the sheet form passes. It spans x 0 to 7200,
        ' where the right-hand number block begins.
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        ' Entries take a name, caption, field, x, y and width. The left block sits at x 0, 5040
        ' wide, with one row every 240 from To at 240 down to Address at 1200.
        sbrAddEntry("CompanyName", "To", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("OfferAttention", "Attention", "{Offer.OfferAttention}", 0, 480, 5040)
        sbrAddEntry("PaymentMode", "Payment", "{Payment.PaymentMode}", 0, 720, 5040)
        sbrAddEntry("ShipMethod", "Delivery", "{Ship.ShipMethod}", 0, 960, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 1200, 5040)
        ' The right block starts at x 7200 and is 2640 wide, so it ends at 9840. Its rows also
        ' step by 240, starting at 0 beside the title.
        sbrAddEntry("OfferNo", "Offer No.", "{Offer.OfferNo}", 7200, 0, 2640)
        sbrAddEntry("OfferDate", "Date", "{Offer.OfferDate}", 7200, 240, 2640)
        sbrAddEntry("OfferValid", "Valid (days)", "{Offer.OfferValid}", 7200, 480, 2640)
        ' The columns start at 1920, 720 below the last left entry at 1200. The widths add to
        ' 11520 (2880+1440+600+1200+1080+600+1080+720+1920), the total most sheets here use, so
        ' widening one column means narrowing another to keep the span.
        sbrAddColumns(1920, "ItemName|Product|{Item.ItemName}|2880", "ItemNo|Item No.|{Item.ItemNo}|1440", "Symbol|Cur.|{Currency.Symbol}|600", _
            "Price|Price|{UnitPrice.Price}|1200", "ProductFee|Fee|{UnitPrice.ProductFee}|1080", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "ProductMOQ|MOQ|{UnitPrice.ProductMOQ}|1080", "DeliveryIn|Days|{UnitPrice.DeliveryIn}|720", "PriceNote|Note|{UnitPrice.PriceNote}|1920")
        ' Calls from here on belong to the report footer, and their y values count from the
        ' footer's own top.
        AddSection("secReportFooter")
        ' Tax % and GST % share the row at 240: one at x 0, the other at x 3600, each 1200 wide.
        ' They show the offer's OfferTax and OfferGST fields.
        sbrAddEntry("OfferTaxPercent", "Tax %", "{Offer.OfferTax}", 0, 240, 1200)
        sbrAddEntry("OfferGSTPercent", "GST %", "{Offer.OfferGST}", 3600, 240, 1200)
        AddField("fieOfferRemark", "{Offer.OfferRemark}", 0, 480, 7200)
        ' Every sheet here that has its own remark field places the passed {?pfnRemark} 240 below
        ' it and the signature image 240 below that. Moving one of them shifts the others.
        AddField("infRemark", "{?pfnRemark}", 0, 720, 7200)
        ' The signature image sits at x 7920 and is 2880 wide, ending at 10800. In every sheet the
        ' signer's FullName field goes 720 below the image's top, here 960 + 720 = 1680.
        AddBlobField("imgSignature", 7920, 960, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1680, 2880)
    End Sub
End Class

''' <summary>The standard prices of the organization's products (the unit prices of OfferID 0).</summary>
Public Class shProductStandardPrice : Inherits EagleReport
    ''' <summary>
    ''' Prints one row per UnitPrice row with its product, category, unit and currency. It has no
    ''' customer, payment or signer joins.
    ''' </summary>
    Public Sub New()
        AddTable("UnitPrice")
        AddTable("Product", "{UnitPrice.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Currency", "{UnitPrice.CurrencyID} = {Currency.CurrencyID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        ' Gets "UnitPrice", the first table this sheet added.
        sbrAddLetterHead("UnitPrice")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        ' The columns start at 480, two rows below the title at 0, because this sheet has no
        ' header entries. The widths add to 11640 (1680+2880+1440+600+1200+1080+600+1080+1080).
        sbrAddColumns(480, "CategoryName|Category|{Category.CategoryName}|1680", "ItemName|Product|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "Symbol|Cur.|{Currency.Symbol}|600", "Price|Price|{UnitPrice.Price}|1200", _
            "ProductFee|Fee|{UnitPrice.ProductFee}|1080", "UnitSign|Unit|{Unit.UnitSign}|600", "ProductMOQ|MOQ|{UnitPrice.ProductMOQ}|1080", _
            "PriceWEFrom|From|{UnitPrice.PriceWEFrom}|1080")
        AddSection("secReportFooter")
        ' The footer holds only the passed remark, at 240, with no amounts, signature or signer
        ' name.
        AddField("infRemark", "{?pfnRemark}", 0, 240, 7200)
    End Sub
End Class

#End Region

#Region "Purchasing"

''' <summary>
''' Prints PurchaseOrder lines under their instruction. Each line reaches Item through Material
''' rather than Product, and the supplier's Company and Communication supply the address.
''' </summary>
Public Class shPurchaseOrder : Inherits EagleReport
    Public Sub New()
        AddTable("PurchaseOrderInstruction")
        AddTable("PurchaseOrder", "{PurchaseOrderInstruction.PurchaseInstID} = {PurchaseOrder.PurchaseInstID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{PurchaseOrderInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Payment", "{PurchaseOrderInstruction.PaymentID} = {Payment.PaymentID}", True)
        AddTable("Ship", "{PurchaseOrderInstruction.ShipID} = {Ship.ShipID}", True)
        AddTable("Employee", "{PurchaseOrderInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in PurchaseOrder.PurchaseID order.
        AddSort("{PurchaseOrder.PurchaseID}")
        sbrAddLetterHead("PurchaseOrderInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        ' The supplier rows run from 240 to 720. Row 960 stays empty before the Ship To and Bill
        ' To blocks start at 1200.
        sbrAddEntry("CompanyName", "Supplier", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("PurchaseAttention", "Attention", "{PurchaseOrderInstruction.PurchaseAttention}", 0, 480, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 720, 5040)
        ' Ship To at x 0 and Bill To at x 5760 are each 3600 wide, on rows 1200 to 1680. Bill To
        ' reaches 9360, across the number block's x 7200, and the two share that strip only
        ' because the number block ends at row 720.
        sbrAddEntry("ShipTo", "Ship To", "{PurchaseOrderInstruction.ShipTo}", 0, 1200, 3600)
        sbrAddEntry("ShipAttention", "Attention", "{PurchaseOrderInstruction.ShipAttention}", 0, 1440, 3600)
        sbrAddEntry("ShipAddress", "Address", "{PurchaseOrderInstruction.ShipAddress}", 0, 1680, 3600)
        sbrAddEntry("BillTo", "Bill To", "{PurchaseOrderInstruction.BillTo}", 5760, 1200, 3600)
        sbrAddEntry("BillAttention", "Attention", "{PurchaseOrderInstruction.BillAttention}", 5760, 1440, 3600)
        sbrAddEntry("BillAddress", "Address", "{PurchaseOrderInstruction.BillAddress}", 5760, 1680, 3600)
        sbrAddEntry("PurchaseNo", "Purchase No.", "{PurchaseOrderInstruction.PurchaseNo}", 7200, 0, 2640)
        sbrAddEntry("PurchaseDate", "Date", "{PurchaseOrderInstruction.PurchaseDate}", 7200, 240, 2640)
        sbrAddEntry("PaymentMode", "Payment", "{Payment.PaymentMode}", 7200, 480, 2640)
        sbrAddEntry("ShipMethod", "Ship By", "{Ship.ShipMethod}", 7200, 720, 2640)
        ' The columns start at 2400, 720 below the last address row at 1680. The widths add to
        ' 11520 (2880+1440+1200+600+1200+1080+1080+2040).
        sbrAddColumns(2400, "ItemName|Material|{Item.ItemName}|2880", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "PurchaseQuantity|Quantity|{PurchaseOrder.PurchaseQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "PurchaseCost|Cost|{PurchaseOrder.PurchaseCost}|1200", "PurchaseFee|Fee|{PurchaseOrder.PurchaseFee}|1080", _
            "PurchaseETA|ETA|{PurchaseOrder.PurchaseETA}|1080", "PurchaseNote|Note|{PurchaseOrder.PurchaseNote}|2040")
        AddSection("secReportFooter")
        ' Discount % and Amount sit at x 5760, 2160 wide. They end at 7920, where the signature
        ' column begins.
        sbrAddEntry("PurchaseDiscountPercent", "Discount %", "{PurchaseOrderInstruction.PurchaseDiscount}", 5760, 240, 2160)
        sbrAddEntry("PurchaseInstAmount", "Amount", "{PurchaseOrderInstruction.PurchaseInstAmount}", 5760, 480, 2160)
        ' The purchase remark sits at 960, the passed remark at 1200, the signature at 1440 and
        ' the name at 2160 (1440 + 720), keeping the 240 and 720 steps the other sheets use.
        AddField("fiePurchaseRemark", "{PurchaseOrderInstruction.PurchaseRemark}", 0, 960, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 1200, 7200)
        AddBlobField("imgSignature", 7920, 1440, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 2160, 2880)
    End Sub
End Class

''' <summary>A receiving discrepancy: the receipt lines found wrong and what is to be done with them.</summary>
Public Class shReceiveDiscrepancy : Inherits EagleReport
    ''' <summary>
    ''' Prints the receipt lines gathered under one discrepancy. MaterialReceive rows carry the
    ''' DiscrepancyInstID, MaterialReceiveInstruction gives each one its receive number, and
    ''' PurchaseOrder leads through Material to the Item.
    ''' </summary>
    Public Sub New()
        AddTable("MaterialDiscrepancyInstruction")
        AddTable("MaterialReceive", "{MaterialDiscrepancyInstruction.DiscrepancyInstID} = {MaterialReceive.DiscrepancyInstID}")
        AddTable("MaterialReceiveInstruction", "{MaterialReceive.ReceiveInstID} = {MaterialReceiveInstruction.ReceiveInstID}")
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' The supplier comes from the discrepancy instruction's own SupplierID, not through the
        ' purchase order.
        AddTable("Supplier", "{MaterialDiscrepancyInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Employee", "{MaterialDiscrepancyInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        AddSort("{MaterialReceive.ReceiveID}")
        sbrAddLetterHead("MaterialDiscrepancyInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "Supplier", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 480, 5040)
        sbrAddEntry("DiscrepancyNo", "Discrepancy No.", "{MaterialDiscrepancyInstruction.DiscrepancyNo}", 7200, 0, 2640)
        sbrAddEntry("DiscrepancyDate", "Date", "{MaterialDiscrepancyInstruction.DiscrepancyDate}", 7200, 240, 2640)
        ' The Quantity formula negates ReceiveQuantity, so a stored -5 prints as 5 and a stored 5
        ' prints as -5; the debit note and return sheets use the same formula. Debit, Return,
        ' Replace and Dispose are 720 wide each, and the widths add to 11520.
        sbrAddColumns(1200, "ReceiveNo|Receive No.|{MaterialReceiveInstruction.ReceiveNo}|1440", "ItemName|Material|{Item.ItemName}|2640", _
            "ItemNo|Item No.|{Item.ItemNo}|1200", "ReceiveQuantity|Quantity|-{MaterialReceive.ReceiveQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "ToDebit|Debit|{MaterialReceive.ToDebit}|720", "ToReturn|Return|{MaterialReceive.ToReturn}|720", _
            "ToReplace|Replace|{MaterialReceive.ToReplace}|720", "ToDispose|Dispose|{MaterialReceive.ToDispose}|720", _
            "ReceiveNote|Note|{MaterialReceive.ReceiveNote}|1560")
        AddSection("secReportFooter")
        ' The discrepancy remark is at 240, the passed remark at 480, the signature at 720 and the
        ' name at 1440.
        AddField("fieDiscrepancyRemark", "{MaterialDiscrepancyInstruction.DiscrepancyRemark}", 0, 240, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 480, 7200)
        AddBlobField("imgSignature", 7920, 720, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1440, 2880)
    End Sub
End Class

''' <summary>A debit note to a supplier for discrepant goods (a supplier bill carrying a debit no.).</summary>
Public Class shDiscrepancyDebitNote : Inherits EagleReport
    ''' <summary>
    ''' Prints SupplierBill lines under their instruction. Each line is tied by ReceiveID to a
    ''' MaterialReceive row, then through PurchaseOrder and Material to the Item.
    ''' </summary>
    Public Sub New()
        AddTable("SupplierBillInstruction")
        AddTable("SupplierBill", "{SupplierBillInstruction.BillInstID} = {SupplierBill.BillInstID}")
        AddTable("MaterialReceive", "{SupplierBill.ReceiveID} = {MaterialReceive.ReceiveID}")
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{SupplierBillInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Employee", "{SupplierBillInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in SupplierBill.BillID order.
        AddSort("{SupplierBill.BillID}")
        sbrAddLetterHead("SupplierBillInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "To", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 480, 5040)
        ' The number in the right block is the instruction's DebitNo, captioned Debit No.
        sbrAddEntry("DebitNo", "Debit No.", "{SupplierBillInstruction.DebitNo}", 7200, 0, 2640)
        sbrAddEntry("BillDate", "Date", "{SupplierBillInstruction.BillDate}", 7200, 240, 2640)
        ' Cost is the purchase order's PurchaseCost, Amount is the bill line's BillDiscountSum,
        ' and Quantity is the negated receive quantity. The widths add to 11520
        ' (2880+1440+1200+600+1200+1200+3000).
        sbrAddColumns(1200, "ItemName|Material|{Item.ItemName}|2880", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "ReceiveQuantity|Quantity|-{MaterialReceive.ReceiveQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "PurchaseCost|Cost|{PurchaseOrder.PurchaseCost}|1200", "BillDiscountSum|Amount|{SupplierBill.BillDiscountSum}|1200", _
            "BillNote|Note|{SupplierBill.BillNote}|3000")
        AddSection("secReportFooter")
        ' Only BillInstAmount appears in the footer, at x 5760 and 2160 wide like the other
        ' sheets' amounts. The remark follows at 480.
        sbrAddEntry("BillInstAmount", "Amount", "{SupplierBillInstruction.BillInstAmount}", 5760, 240, 2160)
        AddField("fieBillRemark", "{SupplierBillInstruction.BillRemark}", 0, 480, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 720, 7200)
        AddBlobField("imgSignature", 7920, 960, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1680, 2880)
    End Sub
End Class

''' <summary>Discrepant goods returned to the supplier.</summary>
Public Class shDiscrepancyReturn : Inherits EagleReport
    ''' <summary>
    ''' Prints MaterialReceive rows linked to the return instruction directly by ReturnInstID, then
    ''' through PurchaseOrder and Material to the Item for the name and unit.
    ''' </summary>
    Public Sub New()
        AddTable("MaterialReturnInstruction")
        AddTable("MaterialReceive", "{MaterialReturnInstruction.ReturnInstID} = {MaterialReceive.ReturnInstID}")
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{MaterialReturnInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Employee", "{MaterialReturnInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        AddSort("{MaterialReceive.ReceiveID}")
        sbrAddLetterHead("MaterialReturnInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "To", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 480, 5040)
        sbrAddEntry("ReturnNo", "Return No.", "{MaterialReturnInstruction.ReturnNo}", 7200, 0, 2640)
        sbrAddEntry("ReturnDate", "Date", "{MaterialReturnInstruction.ReturnDate}", 7200, 240, 2640)
        ' Five columns with a 4920-wide Note. The widths add to 11520 (3360+1440+1200+600+4920),
        ' and Quantity again negates ReceiveQuantity.
        sbrAddColumns(1200, "ItemName|Material|{Item.ItemName}|3360", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "ReceiveQuantity|Quantity|-{MaterialReceive.ReceiveQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "ReceiveNote|Note|{MaterialReceive.ReceiveNote}|4920")
        AddSection("secReportFooter")
        ' The footer positions match the discrepancy sheet: remark at 240, passed remark at 480,
        ' signature at 720, name at 1440.
        AddField("fieReturnRemark", "{MaterialReturnInstruction.ReturnRemark}", 0, 240, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 480, 7200)
        AddBlobField("imgSignature", 7920, 720, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1440, 2880)
    End Sub
End Class

#End Region

#Region "Sales"

''' <summary>
''' Follows the purchase order's layout with the customer side: Deliver To and Invoice To take the
''' places of Ship To and Bill To, and the CustomerOrder lines reach Item through Product.
''' </summary>
Public Class shCustomerOrder : Inherits EagleReport
    Public Sub New()
        AddTable("CustomerOrderInstruction")
        AddTable("CustomerOrder", "{CustomerOrderInstruction.OrderInstID} = {CustomerOrder.OrderInstID}")
        AddTable("Product", "{CustomerOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{CustomerOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Payment", "{CustomerOrderInstruction.PaymentID} = {Payment.PaymentID}", True)
        AddTable("Ship", "{CustomerOrderInstruction.ShipID} = {Ship.ShipID}", True)
        AddTable("Employee", "{CustomerOrderInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in CustomerOrder.OrderID order.
        AddSort("{CustomerOrder.OrderID}")
        sbrAddLetterHead("CustomerOrderInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "Customer", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("OrderAttention", "Attention", "{CustomerOrderInstruction.OrderAttention}", 0, 480, 5040)
        sbrAddEntry("Place", "Address", "{Communication.Place}", 0, 720, 5040)
        ' Deliver To at x 0 and Invoice To at x 5760 are 3600 wide each, on rows 1200 to 1680, the
        ' same grid as the purchase sheet.
        sbrAddEntry("DeliveryTo", "Deliver To", "{CustomerOrderInstruction.DeliveryTo}", 0, 1200, 3600)
        sbrAddEntry("DeliveryAttention", "Attention", "{CustomerOrderInstruction.DeliveryAttention}", 0, 1440, 3600)
        sbrAddEntry("DeliveryAddress", "Address", "{CustomerOrderInstruction.DeliveryAddress}", 0, 1680, 3600)
        sbrAddEntry("InvoiceTo", "Invoice To", "{CustomerOrderInstruction.InvoiceTo}", 5760, 1200, 3600)
        sbrAddEntry("InvoiceAttention", "Attention", "{CustomerOrderInstruction.InvoiceAttention}", 5760, 1440, 3600)
        sbrAddEntry("InvoiceAddress", "Address", "{CustomerOrderInstruction.InvoiceAddress}", 5760, 1680, 3600)
        sbrAddEntry("OrderNo", "Order No.", "{CustomerOrderInstruction.OrderNo}", 7200, 0, 2640)
        sbrAddEntry("OrderDate", "Date", "{CustomerOrderInstruction.OrderDate}", 7200, 240, 2640)
        sbrAddEntry("PaymentMode", "Payment", "{Payment.PaymentMode}", 7200, 480, 2640)
        sbrAddEntry("ShipMethod", "Delivery", "{Ship.ShipMethod}", 7200, 720, 2640)
        ' The columns start at 2400, 720 below row 1680. The widths add to 11520
        ' (2880+1440+1200+600+1200+1080+1080+2040).
        sbrAddColumns(2400, "ItemName|Product|{Item.ItemName}|2880", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "OrderQuantity|Quantity|{CustomerOrder.OrderQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "OrderPrice|Price|{CustomerOrder.OrderPrice}|1200", "OrderFee|Fee|{CustomerOrder.OrderFee}|1080", _
            "OrderETA|ETA|{CustomerOrder.OrderETA}|1080", "OrderNote|Note|{CustomerOrder.OrderNote}|2040")
        AddSection("secReportFooter")
        ' Four footer entries step by 240 from 240 to 960 at x 5760, and the order remark follows
        ' at 1200. Adding one entry means moving the remark, passed remark, signature and name
        ' down 240 each.
        sbrAddEntry("OrderDiscountPercent", "Discount %", "{CustomerOrderInstruction.OrderDiscount}", 5760, 240, 2160)
        sbrAddEntry("OrderSurchargeAmount", "Surcharge", "{CustomerOrderInstruction.OrderSurcharge}", 5760, 480, 2160)
        sbrAddEntry("OrderInstAmount", "Amount", "{CustomerOrderInstruction.OrderInstAmount}", 5760, 720, 2160)
        sbrAddEntry("OrderInstDeposit", "Deposit", "{CustomerOrderInstruction.OrderInstDeposit}", 5760, 960, 2160)
        AddField("fieOrderRemark", "{CustomerOrderInstruction.OrderRemark}", 0, 1200, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 1440, 7200)
        AddBlobField("imgSignature", 7920, 1680, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 2400, 2880)
    End Sub
End Class

''' <summary>
''' Prints DeliveryOrder lines. Each is linked by OrderID to its CustomerOrder and on to that
''' order's instruction, both with True, which is where the Order No. column comes from.
''' </summary>
Public Class shDeliveryOrder : Inherits EagleReport
    Public Sub New()
        AddTable("DeliveryOrderInstruction")
        AddTable("DeliveryOrder", "{DeliveryOrderInstruction.DeliveryInstID} = {DeliveryOrder.DeliveryInstID}")
        AddTable("Product", "{DeliveryOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("CustomerOrder", "{DeliveryOrder.OrderID} = {CustomerOrder.OrderID}", True)
        AddTable("CustomerOrderInstruction", "{CustomerOrder.OrderInstID} = {CustomerOrderInstruction.OrderInstID}", True)
        ' The customer is taken from the delivery instruction's own CustomerID, not from the
        ' linked customer order.
        AddTable("Customer", "{DeliveryOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Ship", "{DeliveryOrderInstruction.ShipID} = {Ship.ShipID}", True)
        AddTable("Employee", "{DeliveryOrderInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in DeliveryOrder.DeliveryID order.
        AddSort("{DeliveryOrder.DeliveryID}")
        sbrAddLetterHead("DeliveryOrderInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "Customer", "{Company.CompanyName}", 0, 240, 5040)
        ' The deliver-to rows run from 480 to 960 under the company at 240, and the columns start
        ' at 1920.
        sbrAddEntry("DeliveryTo", "Deliver To", "{DeliveryOrderInstruction.DeliveryTo}", 0, 480, 5040)
        sbrAddEntry("DeliveryAttention", "Attention", "{DeliveryOrderInstruction.DeliveryAttention}", 0, 720, 5040)
        sbrAddEntry("DeliveryAddress", "Address", "{DeliveryOrderInstruction.DeliveryAddress}", 0, 960, 5040)
        sbrAddEntry("DeliveryNo", "Delivery No.", "{DeliveryOrderInstruction.DeliveryNo}", 7200, 0, 2640)
        sbrAddEntry("DeliveryDate", "Date", "{DeliveryOrderInstruction.DeliveryDate}", 7200, 240, 2640)
        sbrAddEntry("ShipMethod", "Delivery", "{Ship.ShipMethod}", 7200, 480, 2640)
        ' Order No. reads CustomerOrderInstruction.OrderNo through the delivery line's OrderID.
        ' The widths add to 11520 (1440+3120+1440+1200+600+3720).
        sbrAddColumns(1920, "OrderNo|Order No.|{CustomerOrderInstruction.OrderNo}|1440", "ItemName|Product|{Item.ItemName}|3120", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "DeliveryQuantity|Quantity|{DeliveryOrder.DeliveryQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "DeliveryNote|Note|{DeliveryOrder.DeliveryNote}|3720")
        AddSection("secReportFooter")
        AddField("fieDeliveryRemark", "{DeliveryOrderInstruction.DeliveryRemark}", 0, 240, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 480, 7200)
        AddBlobField("imgSignature", 7920, 720, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1440, 2880)
        ' The received-by caption sits at x 0, y 1440, 4320 wide. It is level with the signer's
        ' name at x 7920 on the same row 1440.
        AddText("nblReceivedBy", "Goods received in good order by", 0, 1440, 4320)
    End Sub
End Class

''' <summary>An invoice: its lines are the delivery lines invoiced, priced as ordered.</summary>
Public Class shCustomerInvoice : Inherits EagleReport
    ''' <summary>
    ''' Invoice lines are CustomerInvoice rows, each linked by DeliveryID to a DeliveryOrder line.
    ''' The product comes from that delivery line, and the price and fee come from the customer
    ''' order it points to.
    ''' </summary>
    Public Sub New()
        AddTable("CustomerInvoiceInstruction")
        AddTable("CustomerInvoice", "{CustomerInvoiceInstruction.InvoiceInstID} = {CustomerInvoice.InvoiceInstID}")
        AddTable("DeliveryOrder", "{CustomerInvoice.DeliveryID} = {DeliveryOrder.DeliveryID}")
        AddTable("DeliveryOrderInstruction", "{DeliveryOrder.DeliveryInstID} = {DeliveryOrderInstruction.DeliveryInstID}")
        ' CustomerOrder is linked through DeliveryOrder.OrderID with True, so Price and Fee follow
        ' the delivery line's order and not any order of the invoice itself.
        AddTable("CustomerOrder", "{DeliveryOrder.OrderID} = {CustomerOrder.OrderID}", True)
        AddTable("Product", "{DeliveryOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{CustomerInvoiceInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Payment", "{CustomerInvoiceInstruction.PaymentID} = {Payment.PaymentID}", True)
        AddTable("Employee", "{CustomerInvoiceInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in CustomerInvoice.InvoiceID order.
        AddSort("{CustomerInvoice.InvoiceID}")
        sbrAddLetterHead("CustomerInvoiceInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("CompanyName", "Customer", "{Company.CompanyName}", 0, 240, 5040)
        sbrAddEntry("InvoiceTo", "Invoice To", "{CustomerInvoiceInstruction.InvoiceTo}", 0, 480, 5040)
        sbrAddEntry("InvoiceAttention", "Attention", "{CustomerInvoiceInstruction.InvoiceAttention}", 0, 720, 5040)
        sbrAddEntry("InvoiceAddress", "Address", "{CustomerInvoiceInstruction.InvoiceAddress}", 0, 960, 5040)
        sbrAddEntry("InvoiceNo", "Invoice No.", "{CustomerInvoiceInstruction.InvoiceNo}", 7200, 0, 2640)
        sbrAddEntry("InvoiceDate", "Date", "{CustomerInvoiceInstruction.InvoiceDate}", 7200, 240, 2640)
        sbrAddEntry("PaymentMode", "Payment", "{Payment.PaymentMode}", 7200, 480, 2640)
        ' CollectionDate carries the caption Due Date here; it is the same field the invoice list
        ' sorts on first.
        sbrAddEntry("CollectionDate", "Due Date", "{CustomerInvoiceInstruction.CollectionDate}", 7200, 720, 2640)
        ' The widths add to 10800 (1440+2880+1200+1200+600+1200+1080+1200). Amount is the invoice
        ' line's own InvoiceDiscountSum.
        sbrAddColumns(1920, "DeliveryNo|Delivery No.|{DeliveryOrderInstruction.DeliveryNo}|1440", "ItemName|Product|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1200", "DeliveryQuantity|Quantity|{DeliveryOrder.DeliveryQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "OrderPrice|Price|{CustomerOrder.OrderPrice}|1200", _
            "OrderFee|Fee|{CustomerOrder.OrderFee}|1080", "InvoiceDiscountSum|Amount|{CustomerInvoice.InvoiceDiscountSum}|1200")
        AddSection("secReportFooter")
        ' Amount and Received sit at x 5760 on rows 240 and 480. The remark follows at 720, the
        ' passed remark at 960, the signature at 1200 and the name at 1920.
        sbrAddEntry("InvoiceInstAmount", "Amount", "{CustomerInvoiceInstruction.InvoiceInstAmount}", 5760, 240, 2160)
        sbrAddEntry("InvoiceInstReceived", "Received", "{CustomerInvoiceInstruction.InvoiceInstReceived}", 5760, 480, 2160)
        AddField("fieInvoiceRemark", "{CustomerInvoiceInstruction.InvoiceRemark}", 0, 720, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 960, 7200)
        AddBlobField("imgSignature", 7920, 1200, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1920, 2880)
    End Sub
End Class

''' <summary>
''' Prints ProductSale lines under their instruction. The buyer and the ship-to party print from the
''' instruction's own SaleTo and SendTo text fields, and no Customer or Company table is joined.
''' </summary>
Public Class shProductSale : Inherits EagleReport
    Public Sub New()
        AddTable("ProductSaleInstruction")
        AddTable("ProductSale", "{ProductSaleInstruction.SaleInstID} = {ProductSale.SaleInstID}")
        AddTable("Product", "{ProductSale.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' Currency is linked from the instruction's single CurrencyID, so every line of one sale
        ' prints the same symbol.
        AddTable("Currency", "{ProductSaleInstruction.CurrencyID} = {Currency.CurrencyID}", True)
        AddTable("Payment", "{ProductSaleInstruction.PaymentID} = {Payment.PaymentID}", True)
        AddTable("Ship", "{ProductSaleInstruction.ShipID} = {Ship.ShipID}", True)
        AddTable("Employee", "{ProductSaleInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Lines print in ProductSale.SaleID order.
        AddSort("{ProductSale.SaleID}")
        sbrAddLetterHead("ProductSaleInstruction")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        sbrAddEntry("SaleTo", "Sold To", "{ProductSaleInstruction.SaleTo}", 0, 240, 5040)
        sbrAddEntry("SaleAttention", "Attention", "{ProductSaleInstruction.SaleAttention}", 0, 480, 5040)
        sbrAddEntry("SaleAddress", "Address", "{ProductSaleInstruction.SaleAddress}", 0, 720, 5040)
        ' The Send To block sits at x 0, 5040 wide, on rows 1200 to 1680 below the sold-to rows
        ' that end at 720.
        sbrAddEntry("SendTo", "Send To", "{ProductSaleInstruction.SendTo}", 0, 1200, 5040)
        sbrAddEntry("SendAttention", "Attention", "{ProductSaleInstruction.SendAttention}", 0, 1440, 5040)
        sbrAddEntry("SendAddress", "Address", "{ProductSaleInstruction.SendAddress}", 0, 1680, 5040)
        sbrAddEntry("SaleNo", "Sale No.", "{ProductSaleInstruction.SaleNo}", 7200, 0, 2640)
        sbrAddEntry("SaleDate", "Date", "{ProductSaleInstruction.SaleDate}", 7200, 240, 2640)
        sbrAddEntry("PaymentMode", "Payment", "{Payment.PaymentMode}", 7200, 480, 2640)
        sbrAddEntry("ShipMethod", "Delivery", "{Ship.ShipMethod}", 7200, 720, 2640)
        ' The columns start at 2400. The widths add to 11520
        ' (3120+1440+1200+600+600+1200+1080+2280), with a 600-wide Cur. column before Price.
        sbrAddColumns(2400, "ItemName|Product|{Item.ItemName}|3120", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "SaleQuantity|Quantity|{ProductSale.SaleQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "Symbol|Cur.|{Currency.Symbol}|600", "SalePrice|Price|{ProductSale.SalePrice}|1200", _
            "SaleFee|Fee|{ProductSale.SaleFee}|1080", "SaleNote|Note|{ProductSale.SaleNote}|2280")
        AddSection("secReportFooter")
        ' Six footer entries step by 240 from 240 to 1440 at x 5760. The sale remark follows at
        ' 1680, the passed remark at 1920, the signature at 2160 and the name at 2880.
        sbrAddEntry("SaleDiscountPercent", "Discount %", "{ProductSaleInstruction.SaleDiscount}", 5760, 240, 2160)
        sbrAddEntry("SaleSurchargeAmount", "Surcharge", "{ProductSaleInstruction.SaleSurcharge}", 5760, 480, 2160)
        sbrAddEntry("SaleTaxPercent", "Tax %", "{ProductSaleInstruction.SaleTax}", 5760, 720, 2160)
        sbrAddEntry("SaleGSTPercent", "GST %", "{ProductSaleInstruction.SaleGST}", 5760, 960, 2160)
        sbrAddEntry("SaleInstAmount", "Amount", "{ProductSaleInstruction.SaleInstAmount}", 5760, 1200, 2160)
        sbrAddEntry("SaleInstReceived", "Received", "{ProductSaleInstruction.SaleInstReceived}", 5760, 1440, 2160)
        AddField("fieSaleRemark", "{ProductSaleInstruction.SaleRemark}", 0, 1680, 7200)
        AddField("infRemark", "{?pfnRemark}", 0, 1920, 7200)
        AddBlobField("imgSignature", 7920, 2160, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 2880, 2880)
    End Sub
End Class

#End Region
