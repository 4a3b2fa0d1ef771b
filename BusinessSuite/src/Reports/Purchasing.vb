' Lists of purchasing and warehousing: purchase orders, material receipts, supplier bills, material
' buying, material stock, and the record of disposed discrepant goods.

#Region "Purchase orders"

''' <summary>
''' Defines purchasing and warehousing report classes, each built in its constructor from
''' EagleReport calls: AddTable and its joins, AddSort keys, columns, optional sbrAddTotals, then
''' the footer. Each join condition names only tables already added. The order, receipt and buying
''' lists start from an instruction table and join its line table, then the material, item and unit.
''' The summaries and the bill list read the instruction table with no line table. Every
''' sbrAddTotals call names a column by the first part of its spec. rcDiscrepancyDispose instead
''' builds a letter-style layout with sections, parameter fields and a signature image.
''' </summary>
Public Class lsPurchaseOrderBySupplier : Inherits EagleReport
    Public Sub New()
        ' PurchaseOrderInstruction is the head table; each PurchaseOrder line joins back to it by
        ' PurchaseInstID and reaches its material through MaterialID.
        AddTable("PurchaseOrderInstruction")
        AddTable("PurchaseOrder", "{PurchaseOrderInstruction.PurchaseInstID} = {PurchaseOrder.PurchaseInstID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' Supplier and Company are joined from the instruction, not the line, so every line of one
        ' purchase shows the same supplier. No True flag is passed here, unlike in the buying
        ' lists.
        AddTable("Supplier", "{PurchaseOrderInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        ' Sort keys are the supplier's company name, then the purchase date; no key is added for
        ' the lines within one purchase.
        AddSort("{Company.CompanyName}")
        AddSort("{PurchaseOrderInstruction.PurchaseDate}")
        sbrAddListHeader()
        ' Both the ordered and the cleared quantity are shown in the item's unit; the nine
        ' trailing numbers total 12000.
        sbrAddColumns(720, "CompanyName|Supplier|{Company.CompanyName}|2160", "PurchaseNo|Purchase No.|{PurchaseOrderInstruction.PurchaseNo}|1440", _
            "PurchaseDate|Date|{PurchaseOrderInstruction.PurchaseDate}|1080", "ItemName|Material|{Item.ItemName}|2160", _
            "PurchaseQuantity|Quantity|{PurchaseOrder.PurchaseQuantity}|1200", "ClearQuantity|Cleared|{PurchaseOrder.ClearQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "PurchaseCost|Cost|{PurchaseOrder.PurchaseCost}|1080", "PurchaseETA|ETA|{PurchaseOrder.PurchaseETA}|1080")
        sbrAddPageFooter()
    End Sub
End Class

Public Class lsPurchaseOrderByCategory : Inherits EagleReport
    Public Sub New()
        AddTable("PurchaseOrderInstruction")
        AddTable("PurchaseOrder", "{PurchaseOrderInstruction.PurchaseInstID} = {PurchaseOrder.PurchaseInstID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        ' Category is added here for the category sort and column; lsPurchaseOrderBySupplier
        ' leaves it out.
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{PurchaseOrderInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        ' Three sort keys are added: category name, item name and purchase date.
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        AddSort("{PurchaseOrderInstruction.PurchaseDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Material|{Item.ItemName}|2160", _
            "PurchaseNo|Purchase No.|{PurchaseOrderInstruction.PurchaseNo}|1440", "PurchaseDate|Date|{PurchaseOrderInstruction.PurchaseDate}|1080", _
            "CompanyName|Supplier|{Company.CompanyName}|1920", "PurchaseQuantity|Quantity|{PurchaseOrder.PurchaseQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "PurchaseCost|Cost|{PurchaseOrder.PurchaseCost}|1080", "PurchaseETA|ETA|{PurchaseOrder.PurchaseETA}|1080")
        ' The name passed matches the first part of the Quantity column's spec, which is how every
        ' sbrAddTotals call in this file names its columns.
        sbrAddTotals("PurchaseQuantity")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>One line a purchase order with its amount.</summary>
Public Class lsPurchaseOrderSummary : Inherits EagleReport
    Public Sub New()
        ' Only the instruction and its supplier are read, so each purchase gives one row, carrying
        ' PurchaseInstAmount from the head record.
        AddTable("PurchaseOrderInstruction")
        AddTable("Supplier", "{PurchaseOrderInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddSort("{PurchaseOrderInstruction.PurchaseDate}")
        AddSort("{PurchaseOrderInstruction.PurchaseNo}")
        sbrAddListHeader()
        ' Five columns whose trailing numbers total 8760 (1440 + 1080 + 2880 + 1920 + 1440).
        sbrAddColumns(720, "PurchaseNo|Purchase No.|{PurchaseOrderInstruction.PurchaseNo}|1440", "PurchaseDate|Date|{PurchaseOrderInstruction.PurchaseDate}|1080", _
            "CompanyName|Supplier|{Company.CompanyName}|2880", "PurchaseAttention|Attention|{PurchaseOrderInstruction.PurchaseAttention}|1920", _
            "PurchaseInstAmount|Amount|{PurchaseOrderInstruction.PurchaseInstAmount}|1440")
        ' Totals the Amount column, named PurchaseInstAmount in its spec above.
        sbrAddTotals("PurchaseInstAmount")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Material receipts"

Public Class lsMaterialReceiveByMaterial : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialReceiveInstruction")
        ' Receipts have the same head-and-line shape: each MaterialReceive line joins its
        ' instruction by ReceiveInstID.
        AddTable("MaterialReceive", "{MaterialReceiveInstruction.ReceiveInstID} = {MaterialReceive.ReceiveInstID}")
        ' The material comes from the purchase order line that the receipt's PurchaseID points to,
        ' not from a field on the receipt itself.
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' The supplier is read from the receipt instruction's SupplierID, not from the purchase
        ' order's instruction.
        AddTable("Supplier", "{MaterialReceiveInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        ' Sort keys are the item name, then the receipt date.
        AddSort("{Item.ItemName}")
        AddSort("{MaterialReceiveInstruction.ReceiveDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "ItemName|Material|{Item.ItemName}|2400", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "ReceiveNo|Receive No.|{MaterialReceiveInstruction.ReceiveNo}|1440", "ReceiveDate|Date|{MaterialReceiveInstruction.ReceiveDate}|1080", _
            "CompanyName|Supplier|{Company.CompanyName}|2400", "ReceiveQuantity|Quantity|{MaterialReceive.ReceiveQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600")
        ' Receive quantities are totalled only in this material-first list; the supplier-first
        ' list below calls no sbrAddTotals.
        sbrAddTotals("ReceiveQuantity")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same joins as lsMaterialReceiveByMaterial; only the sort keys and the column order
''' change.
''' </summary>
Public Class lsMaterialReceiveBySupplier : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialReceiveInstruction")
        AddTable("MaterialReceive", "{MaterialReceiveInstruction.ReceiveInstID} = {MaterialReceive.ReceiveInstID}")
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{MaterialReceiveInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddSort("{Company.CompanyName}")
        AddSort("{MaterialReceiveInstruction.ReceiveDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "CompanyName|Supplier|{Company.CompanyName}|2400", _
            "ReceiveNo|Receive No.|{MaterialReceiveInstruction.ReceiveNo}|1440", "ReceiveDate|Date|{MaterialReceiveInstruction.ReceiveDate}|1080", _
            "ItemName|Material|{Item.ItemName}|2400", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "ReceiveQuantity|Quantity|{MaterialReceive.ReceiveQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Discrepant goods that were disposed of: the receipt lines marked with a dispose instruction.
''' </summary>
Public Class rcDiscrepancyDispose : Inherits EagleReport
    Public Sub New()
        ' Starts from MaterialReceive lines, so each row is one receipt line; its instruction is
        ' joined after it through ReceiveInstID.
        AddTable("MaterialReceive")
        AddTable("MaterialReceiveInstruction", "{MaterialReceive.ReceiveInstID} = {MaterialReceiveInstruction.ReceiveInstID}")
        AddTable("PurchaseOrder", "{MaterialReceive.PurchaseID} = {PurchaseOrder.PurchaseID}")
        AddTable("Material", "{PurchaseOrder.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{MaterialReceiveInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        ' The only sort key is DisposeInstID, so lines that share a dispose instruction come
        ' together.
        AddSort("{MaterialReceive.DisposeInstID}")
        ' The letterhead is given the table name MaterialReceiveInstruction as text. This report
        ' calls neither sbrAddListHeader nor sbrAddPageFooter.
        sbrAddLetterHead("MaterialReceiveInstruction")
        ' The header is built field by field: the title at 0 and the supplier's company name at
        ' 240 in the third argument, both passing 7200 last.
        AddSection("secPageHeader")
        ' {?pfnTitle}, like {?pfnRemark} below, refers to no table added above, unlike the
        ' {Table.Field} formulas.
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 240, 7200)
        ' Seven columns totalling 11520 (1440 + 1080 + 2880 + 1440 + 1200 + 600 + 2880), ending
        ' with the line's ReceiveNote.
        sbrAddColumns(720, "ReceiveNo|Receive No.|{MaterialReceiveInstruction.ReceiveNo}|1440", "ReceiveDate|Date|{MaterialReceiveInstruction.ReceiveDate}|1080", _
            "ItemName|Material|{Item.ItemName}|2880", "ItemNo|Item No.|{Item.ItemNo}|1440", _
            "ReceiveQuantity|Quantity|{MaterialReceive.ReceiveQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "ReceiveNote|Note|{MaterialReceive.ReceiveNote}|2880")
        ' The report footer holds the remark and a signature image. The image's second argument,
        ' 7200, is the same value the title and company fields pass last.
        AddSection("secReportFooter")
        AddField("infRemark", "{?pfnRemark}", 0, 240, 7200)
        AddBlobField("imgSignature", 7200, 480, 2880)
    End Sub
End Class

#End Region

#Region "Supplier bills"

Public Class lsSupplierBill : Inherits EagleReport
    Public Sub New()
        ' Bills are listed one row per SupplierBillInstruction, with no line table, sorted by
        ' payment date and then bill number.
        AddTable("SupplierBillInstruction")
        AddTable("Supplier", "{SupplierBillInstruction.SupplierID} = {Supplier.SupplierID}")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddSort("{SupplierBillInstruction.PaymentDate}")
        AddSort("{SupplierBillInstruction.BillNo}")
        sbrAddListHeader()
        sbrAddColumns(720, "BillNo|Bill No.|{SupplierBillInstruction.BillNo}|1440", "DebitNo|Debit No.|{SupplierBillInstruction.DebitNo}|1440", _
            "BillDate|Date|{SupplierBillInstruction.BillDate}|1080", "PaymentDate|Payment Date|{SupplierBillInstruction.PaymentDate}|1200", _
            "CompanyName|Supplier|{Company.CompanyName}|2400", "BillInstAmount|Amount|{SupplierBillInstruction.BillInstAmount}|1440", _
            "BillInstPaid|Paid|{SupplierBillInstruction.BillInstPaid}|1440")
        ' Two totals, amount and paid, each named by the first part of its column spec.
        sbrAddTotals("BillInstAmount", "BillInstPaid")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Material buying"

Public Class lsMaterialBuyByCategory : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialBuyInstruction")
        ' Buying has the same head-and-line shape, with MaterialBuyInstruction and MaterialBuy
        ' joined on BuyInstID.
        AddTable("MaterialBuy", "{MaterialBuyInstruction.BuyInstID} = {MaterialBuy.BuyInstID}")
        AddTable("Material", "{MaterialBuy.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' Here Supplier and Company carry the True flag, unlike in the purchase order and receipt
        ' lists.
        AddTable("Supplier", "{MaterialBuyInstruction.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        AddSort("{MaterialBuyInstruction.BuyDate}")
        sbrAddListHeader()
        ' The Supplier column shows BuyFrom from the instruction, not Company.CompanyName; the
        ' trailing numbers total 11880.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Material|{Item.ItemName}|2160", _
            "BuyNo|Buy No.|{MaterialBuyInstruction.BuyNo}|1440", "BuyDate|Date|{MaterialBuyInstruction.BuyDate}|1080", _
            "BuyFrom|Supplier|{MaterialBuyInstruction.BuyFrom}|1920", "BuyQuantity|Quantity|{MaterialBuy.BuyQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "BuyCost|Cost|{MaterialBuy.BuyCost}|1080", "BuyFee|Fee|{MaterialBuy.BuyFee}|960")
        ' Only BuyQuantity is totalled; BuyCost and BuyFee are shown per line.
        sbrAddTotals("BuyQuantity")
        sbrAddPageFooter()
    End Sub
End Class

Public Class lsMaterialBuyByEmployee : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialBuyInstruction")
        AddTable("MaterialBuy", "{MaterialBuyInstruction.BuyInstID} = {MaterialBuy.BuyInstID}")
        AddTable("Material", "{MaterialBuy.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{MaterialBuyInstruction.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        ' Employee is joined from the instruction and Person from Employee, so the buyer's name
        ' comes from Person.FullName.
        AddTable("Employee", "{MaterialBuyInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Sort keys are the person's full name, then the buy date.
        AddSort("{Person.FullName}")
        AddSort("{MaterialBuyInstruction.BuyDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "FullName|Employee|{Person.FullName}|1920", _
            "BuyNo|Buy No.|{MaterialBuyInstruction.BuyNo}|1440", "BuyDate|Date|{MaterialBuyInstruction.BuyDate}|1080", _
            "BuyFrom|Supplier|{MaterialBuyInstruction.BuyFrom}|1920", "ItemName|Material|{Item.ItemName}|2160", _
            "BuyQuantity|Quantity|{MaterialBuy.BuyQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", "BuyCost|Cost|{MaterialBuy.BuyCost}|1080")
        sbrAddPageFooter()
    End Sub
End Class

Public Class lsMaterialBuyBySupplier : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialBuyInstruction")
        AddTable("MaterialBuy", "{MaterialBuyInstruction.BuyInstID} = {MaterialBuy.BuyInstID}")
        AddTable("Material", "{MaterialBuy.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{MaterialBuyInstruction.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        ' Rows sort by BuyFrom, the same value shown in the first column, then by buy date.
        AddSort("{MaterialBuyInstruction.BuyFrom}")
        AddSort("{MaterialBuyInstruction.BuyDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "BuyFrom|Supplier|{MaterialBuyInstruction.BuyFrom}|2160", _
            "BuyNo|Buy No.|{MaterialBuyInstruction.BuyNo}|1440", "BuyDate|Date|{MaterialBuyInstruction.BuyDate}|1080", _
            "ItemName|Material|{Item.ItemName}|2160", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "BuyQuantity|Quantity|{MaterialBuy.BuyQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", "BuyCost|Cost|{MaterialBuy.BuyCost}|1080")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>One line a buying with its amount and what was paid.</summary>
Public Class lsMaterialBuySummary : Inherits EagleReport
    Public Sub New()
        AddTable("MaterialBuyInstruction")
        ' Head-only list: Supplier, Company and Currency join straight to the instruction, each
        ' with the True flag.
        AddTable("Supplier", "{MaterialBuyInstruction.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        ' Currency is joined so that each row's amounts show their Symbol next to them.
        AddTable("Currency", "{MaterialBuyInstruction.CurrencyID} = {Currency.CurrencyID}", True)
        AddSort("{MaterialBuyInstruction.BuyDate}")
        AddSort("{MaterialBuyInstruction.BuyNo}")
        sbrAddListHeader()
        sbrAddColumns(720, "BuyNo|Buy No.|{MaterialBuyInstruction.BuyNo}|1440", "BuyDate|Date|{MaterialBuyInstruction.BuyDate}|1080", _
            "BuyFrom|Supplier|{MaterialBuyInstruction.BuyFrom}|2880", "PaymentNo|Payment No.|{MaterialBuyInstruction.PaymentNo}|1440", _
            "Symbol|Cur.|{Currency.Symbol}|480", "BuyInstAmount|Amount|{MaterialBuyInstruction.BuyInstAmount}|1440", _
            "BuyInstPaid|Paid|{MaterialBuyInstruction.BuyInstPaid}|1440")
        ' Totals BuyInstAmount and BuyInstPaid, named as in the first parts of the specs above.
        sbrAddTotals("BuyInstAmount", "BuyInstPaid")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Material stock"

''' <summary>Each stock movement of a material: in, out and the balance after it.</summary>
Public Class lsMaterialInOut : Inherits EagleReport
    Public Sub New()
        ' Warehouse rows are read directly, with the material, item and unit joined to supply
        ' names and the unit sign.
        AddTable("Warehouse")
        AddTable("Material", "{Warehouse.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Item.ItemName}")
        ' The second sort key is WarehouseID, not WarehouseDate, so one material's movements are
        ' sorted by their ID.
        AddSort("{Warehouse.WarehouseID}")
        sbrAddListHeader()
        sbrAddColumns(720, "ItemName|Material|{Item.ItemName}|2400", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "WarehouseDate|Date|{Warehouse.WarehouseDate}|1080", "WarehouseReference|Reference|{Warehouse.WarehouseReference}|1680", _
            "MaterialIn|In|{Warehouse.MaterialIn}|1200", "MaterialOut|Out|{Warehouse.MaterialOut}|1200", _
            "MaterialBalance|Balance|{Warehouse.MaterialBalance}|1200", "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each material: its latest balance.</summary>
Public Class lsMaterialStock : Inherits EagleReport
    Public Sub New()
        ' Uses the same Warehouse-based joins as lsMaterialInOut plus Category; WarehouseDate is
        ' headed Last Movement here.
        AddTable("Warehouse")
        AddTable("Material", "{Warehouse.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "ItemName|Material|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "WarehouseDate|Last Movement|{Warehouse.WarehouseDate}|1440", _
            "MaterialBalance|Balance|{Warehouse.MaterialBalance}|1440", "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each material with its average cost and the value at that cost (view vWarehouse_Stock_Cost).</summary>
Public Class lsMaterialStockAverageValue : Inherits EagleReport
    Public Sub New()
        ' The view supplies the material name and number, unit sign, balance, average cost and
        ' value itself, so only Category is joined.
        AddTable("vWarehouse_Stock_Cost")
        AddTable("Category", "{vWarehouse_Stock_Cost.CategoryID} = {Category.CategoryID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{vWarehouse_Stock_Cost.MaterialNameNo}")
        sbrAddListHeader()
        ' The Value column is named StockAmount in its spec but reads the view's StockValue field.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "MaterialNameNo|Material|{vWarehouse_Stock_Cost.MaterialNameNo}|3840", _
            "MaterialBalance|Balance|{vWarehouse_Stock_Cost.MaterialBalance}|1440", "UnitSign|Unit|{vWarehouse_Stock_Cost.UnitSign}|600", _
            "AverageCost|Average Cost|{vWarehouse_Stock_Cost.AverageCost}|1680", "StockAmount|Value|{vWarehouse_Stock_Cost.StockValue}|1680")
        ' sbrAddTotals takes StockAmount, the column's name, not StockValue, the field it reads.
        sbrAddTotals("StockAmount")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each material with its standard cost (the unit cost of QuoteID 0).</summary>
Public Class lsMaterialStockStandardValue : Inherits EagleReport
    Public Sub New()
        AddTable("Warehouse")
        AddTable("Material", "{Warehouse.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' UnitCost is joined on MaterialID alone, matching each Warehouse row with the unit cost
        ' rows for the same material.
        AddTable("UnitCost", "{Warehouse.MaterialID} = {UnitCost.MaterialID}")
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' Balance comes from Warehouse and Standard Cost from UnitCost, with the cost's From and
        ' Till dates closing the row; the trailing numbers total 11880.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "ItemName|Material|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "MaterialBalance|Balance|{Warehouse.MaterialBalance}|1440", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "Cost|Standard Cost|{UnitCost.Cost}|1440", _
            "CostWEFrom|From|{UnitCost.CostWEFrom}|1080", "CostWETill|Till|{UnitCost.CostWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

#End Region
