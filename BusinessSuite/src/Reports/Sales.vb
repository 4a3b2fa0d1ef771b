' Lists of sales and product stock: customer orders, delivery orders, customer invoices, product sales
' and the stock of products.

#Region "Customer orders"

''' <summary>
''' Prints one row per CustomerOrder line. The joins run from the order instruction to its lines,
''' then from each line through Product and Item to Category and Unit, and from the instruction
''' through Customer to Company. An order with three lines gives three rows, each repeating the
''' order number and date.
''' </summary>
Public Class lsCustomerOrderByCategory : Inherits EagleReport
    Public Sub New()
        AddTable("CustomerOrderInstruction")
        ' In this file every AddTable after the first gives the new table and a condition that
        ' links it to a table already added. Here the lines attach to the instruction by
        ' OrderInstID. If a join is inserted, it must come after the table it refers to, as every
        ' join here does.
        AddTable("CustomerOrder", "{CustomerOrderInstruction.OrderInstID} = {CustomerOrder.OrderInstID}")
        AddTable("Product", "{CustomerOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        ' Category and Unit get True as the third argument. Every Unit, Category, Employee and
        ' Person link in this file does the same, while the Product and Item links do not.
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{CustomerOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        ' The sort keys are added in this order: category, item, then order date. They match the
        ' first two columns, so one product's orders in one category print together by date.
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        AddSort("{CustomerOrderInstruction.OrderDate}")
        sbrAddListHeader()
        ' Each column spec reads Name|Caption|{Table.Field}|width. The widths add to 12000
        ' (1440+2160+1440+1080+1920+1200+600+1080+1080), so widening one column raises that sum
        ' unless another is narrowed by the same amount.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Product|{Item.ItemName}|2160", _
            "OrderNo|Order No.|{CustomerOrderInstruction.OrderNo}|1440", "OrderDate|Date|{CustomerOrderInstruction.OrderDate}|1080", _
            "CompanyName|Customer|{Company.CompanyName}|1920", "OrderQuantity|Quantity|{CustomerOrder.OrderQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "OrderPrice|Price|{CustomerOrder.OrderPrice}|1080", "OrderETA|ETA|{CustomerOrder.OrderETA}|1080")
        ' sbrAddTotals names columns by the first part of their spec, not by the table field. Only
        ' the Quantity column is summed here; Price and ETA are not.
        sbrAddTotals("OrderQuantity")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same line-level joins as the category list but no Category table. Rows group by the
''' customer's Company.CompanyName and then by order date.
''' </summary>
Public Class lsCustomerOrderByCustomer : Inherits EagleReport
    Public Sub New()
        AddTable("CustomerOrderInstruction")
        AddTable("CustomerOrder", "{CustomerOrderInstruction.OrderInstID} = {CustomerOrder.OrderInstID}")
        AddTable("Product", "{CustomerOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{CustomerOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddSort("{Company.CompanyName}")
        AddSort("{CustomerOrderInstruction.OrderDate}")
        sbrAddListHeader()
        ' Adds a Cleared column (CustomerOrder.ClearQuantity) beside Quantity. The widths again
        ' add to 12000 (2160+1440+1080+2160+1200+1200+600+1080+1080).
        sbrAddColumns(720, "CompanyName|Customer|{Company.CompanyName}|2160", "OrderNo|Order No.|{CustomerOrderInstruction.OrderNo}|1440", _
            "OrderDate|Date|{CustomerOrderInstruction.OrderDate}|1080", "ItemName|Product|{Item.ItemName}|2160", _
            "OrderQuantity|Quantity|{CustomerOrder.OrderQuantity}|1200", "ClearQuantity|Cleared|{CustomerOrder.ClearQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "OrderPrice|Price|{CustomerOrder.OrderPrice}|1080", "OrderETA|ETA|{CustomerOrder.OrderETA}|1080")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Employee is reached from the instruction's EmployeeID and Person from the employee, both with
''' True. The first sort key is Person.FullName, so each salesperson's orders print together by
''' date.
''' </summary>
Public Class lsCustomerOrderByEmployee : Inherits EagleReport
    Public Sub New()
        AddTable("CustomerOrderInstruction")
        AddTable("CustomerOrder", "{CustomerOrderInstruction.OrderInstID} = {CustomerOrder.OrderInstID}")
        AddTable("Product", "{CustomerOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{CustomerOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Employee", "{CustomerOrderInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        AddSort("{Person.FullName}")
        AddSort("{CustomerOrderInstruction.OrderDate}")
        sbrAddListHeader()
        ' The widths add to 11400 (1920+1440+1080+1920+2160+1200+600+1080). Unlike the two lists
        ' above, there is no ETA column.
        sbrAddColumns(720, "FullName|Employee|{Person.FullName}|1920", "OrderNo|Order No.|{CustomerOrderInstruction.OrderNo}|1440", _
            "OrderDate|Date|{CustomerOrderInstruction.OrderDate}|1080", "CompanyName|Customer|{Company.CompanyName}|1920", _
            "ItemName|Product|{Item.ItemName}|2160", "OrderQuantity|Quantity|{CustomerOrder.OrderQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "OrderPrice|Price|{CustomerOrder.OrderPrice}|1080")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>One line a customer order with its amount and deposit.</summary>
Public Class lsCustomerOrderSummary : Inherits EagleReport
    ''' <summary>
    ''' Only the instruction, Customer and Company are joined, with no CustomerOrder lines, so each
    ''' order prints once. With a line table joined, an order of amount 500 with three lines would
    ''' appear three times and add 1500 to the Amount total.
    ''' </summary>
    Public Sub New()
        AddTable("CustomerOrderInstruction")
        AddTable("Customer", "{CustomerOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddSort("{CustomerOrderInstruction.OrderDate}")
        AddSort("{CustomerOrderInstruction.OrderNo}")
        sbrAddListHeader()
        ' Amount and Deposit are the instruction's own totals, OrderInstAmount and
        ' OrderInstDeposit. The widths add to 10200 (1440+1080+2880+1920+1440+1440).
        sbrAddColumns(720, "OrderNo|Order No.|{CustomerOrderInstruction.OrderNo}|1440", "OrderDate|Date|{CustomerOrderInstruction.OrderDate}|1080", _
            "CompanyName|Customer|{Company.CompanyName}|2880", "OrderAttention|Attention|{CustomerOrderInstruction.OrderAttention}|1920", _
            "OrderInstAmount|Amount|{CustomerOrderInstruction.OrderInstAmount}|1440", "OrderInstDeposit|Deposit|{CustomerOrderInstruction.OrderInstDeposit}|1440")
        ' Both totals use column names that here equal the field names. Renaming a column spec
        ' means changing this call as well.
        sbrAddTotals("OrderInstAmount", "OrderInstDeposit")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Delivery orders"

''' <summary>
''' Prints one row per DeliveryOrder line, tied to its instruction by DeliveryInstID. The customer
''' comes from the delivery instruction's own CustomerID; no customer order table is joined.
''' </summary>
Public Class lsDeliveryOrderByCustomer : Inherits EagleReport
    Public Sub New()
        AddTable("DeliveryOrderInstruction")
        AddTable("DeliveryOrder", "{DeliveryOrderInstruction.DeliveryInstID} = {DeliveryOrder.DeliveryInstID}")
        AddTable("Product", "{DeliveryOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{DeliveryOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddSort("{Company.CompanyName}")
        AddSort("{DeliveryOrderInstruction.DeliveryDate}")
        sbrAddListHeader()
        ' Seven columns whose widths add to 10320 (2400+1440+1080+2400+1200+1200+600). The product
        ' list below uses the same columns in another order.
        sbrAddColumns(720, "CompanyName|Customer|{Company.CompanyName}|2400", "DeliveryNo|Delivery No.|{DeliveryOrderInstruction.DeliveryNo}|1440", _
            "DeliveryDate|Date|{DeliveryOrderInstruction.DeliveryDate}|1080", "ItemName|Product|{Item.ItemName}|2400", _
            "ItemNo|Item No.|{Item.ItemNo}|1200", "DeliveryQuantity|Quantity|{DeliveryOrder.DeliveryQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same joins as the customer delivery list. Only the sort keys, the column order and the
''' Quantity total differ.
''' </summary>
Public Class lsDeliveryOrderByProduct : Inherits EagleReport
    Public Sub New()
        AddTable("DeliveryOrderInstruction")
        AddTable("DeliveryOrder", "{DeliveryOrderInstruction.DeliveryInstID} = {DeliveryOrder.DeliveryInstID}")
        AddTable("Product", "{DeliveryOrder.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{DeliveryOrderInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        ' Rows group by Item.ItemName, then by delivery date, so one product's deliveries to all
        ' customers print together.
        AddSort("{Item.ItemName}")
        AddSort("{DeliveryOrderInstruction.DeliveryDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "ItemName|Product|{Item.ItemName}|2400", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "DeliveryNo|Delivery No.|{DeliveryOrderInstruction.DeliveryNo}|1440", "DeliveryDate|Date|{DeliveryOrderInstruction.DeliveryDate}|1080", _
            "CompanyName|Customer|{Company.CompanyName}|2400", "DeliveryQuantity|Quantity|{DeliveryOrder.DeliveryQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600")
        ' DeliveryQuantity is the only column summed, taken over every row of the list.
        sbrAddTotals("DeliveryQuantity")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Customer invoices"

''' <summary>One line an invoice with its amount and what was received; "Hide Detail" leaves the total.</summary>
Public Class lsCustomerInvoice : Inherits EagleReport
    ''' <summary>
    ''' Works at header level like the order summary: no CustomerInvoice lines are joined, so each
    ''' invoice's Amount and Received enter the totals once.
    ''' </summary>
    Public Sub New()
        AddTable("CustomerInvoiceInstruction")
        AddTable("Customer", "{CustomerInvoiceInstruction.CustomerID} = {Customer.CustomerID}")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        ' CollectionDate is the first sort key and InvoiceNo the second, so invoices due on the
        ' same day print in invoice-number order.
        AddSort("{CustomerInvoiceInstruction.CollectionDate}")
        AddSort("{CustomerInvoiceInstruction.InvoiceNo}")
        sbrAddListHeader()
        ' The widths add to 9480 (1440+1080+1200+2880+1440+1440). Collection is the same field the
        ' list sorts on first.
        sbrAddColumns(720, "InvoiceNo|Invoice No.|{CustomerInvoiceInstruction.InvoiceNo}|1440", "InvoiceDate|Date|{CustomerInvoiceInstruction.InvoiceDate}|1080", _
            "CollectionDate|Collection|{CustomerInvoiceInstruction.CollectionDate}|1200", "CompanyName|Customer|{Company.CompanyName}|2880", _
            "InvoiceInstAmount|Amount|{CustomerInvoiceInstruction.InvoiceInstAmount}|1440", _
            "InvoiceInstReceived|Received|{CustomerInvoiceInstruction.InvoiceInstReceived}|1440")
        sbrAddTotals("InvoiceInstAmount", "InvoiceInstReceived")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Product sales"

''' <summary>
''' Customer and Company get True here, unlike in the customer order lists. The Customer column
''' prints the instruction's own SaleTo text, not Company.CompanyName.
''' </summary>
Public Class lsProductSaleByCategory : Inherits EagleReport
    Public Sub New()
        AddTable("ProductSaleInstruction")
        AddTable("ProductSale", "{ProductSaleInstruction.SaleInstID} = {ProductSale.SaleInstID}")
        AddTable("Product", "{ProductSale.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{ProductSaleInstruction.CustomerID} = {Customer.CustomerID}", True)
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        AddSort("{ProductSaleInstruction.SaleDate}")
        sbrAddListHeader()
        ' The widths add to 11880 (1440+2160+1440+1080+1920+1200+600+1080+960). The Fee column
        ' takes ProductSale.SaleFee per line.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Product|{Item.ItemName}|2160", _
            "SaleNo|Sale No.|{ProductSaleInstruction.SaleNo}|1440", "SaleDate|Date|{ProductSaleInstruction.SaleDate}|1080", _
            "SaleTo|Customer|{ProductSaleInstruction.SaleTo}|1920", "SaleQuantity|Quantity|{ProductSale.SaleQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "SalePrice|Price|{ProductSale.SalePrice}|1080", "SaleFee|Fee|{ProductSale.SaleFee}|960")
        ' Only SaleQuantity is totalled; Price and Fee stay per line.
        sbrAddTotals("SaleQuantity")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same ProductSale line joins as the category list but no Category table. Rows group by
''' the SaleTo text written on each sale.
''' </summary>
Public Class lsProductSaleByCustomer : Inherits EagleReport
    Public Sub New()
        AddTable("ProductSaleInstruction")
        AddTable("ProductSale", "{ProductSaleInstruction.SaleInstID} = {ProductSale.SaleInstID}")
        AddTable("Product", "{ProductSale.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{ProductSaleInstruction.CustomerID} = {Customer.CustomerID}", True)
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        ' The first sort key is the SaleTo text itself, so two spellings of one buyer's name, such
        ' as a trailing space, form two separate groups.
        AddSort("{ProductSaleInstruction.SaleTo}")
        AddSort("{ProductSaleInstruction.SaleDate}")
        sbrAddListHeader()
        sbrAddColumns(720, "SaleTo|Customer|{ProductSaleInstruction.SaleTo}|2160", "SaleNo|Sale No.|{ProductSaleInstruction.SaleNo}|1440", _
            "SaleDate|Date|{ProductSaleInstruction.SaleDate}|1080", "ItemName|Product|{Item.ItemName}|2160", _
            "SaleQuantity|Quantity|{ProductSale.SaleQuantity}|1200", "UnitSign|Unit|{Unit.UnitSign}|600", _
            "SalePrice|Price|{ProductSale.SalePrice}|1080", "SaleFee|Fee|{ProductSale.SaleFee}|960")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Joins Employee from the instruction's EmployeeID and Person from the employee, both with True.
''' Rows sort on the salesperson's FullName, then SaleDate.
''' </summary>
Public Class lsProductSaleByEmployee : Inherits EagleReport
    Public Sub New()
        AddTable("ProductSaleInstruction")
        AddTable("ProductSale", "{ProductSaleInstruction.SaleInstID} = {ProductSale.SaleInstID}")
        AddTable("Product", "{ProductSale.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{ProductSaleInstruction.CustomerID} = {Customer.CustomerID}", True)
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        AddTable("Employee", "{ProductSaleInstruction.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        AddSort("{Person.FullName}")
        AddSort("{ProductSaleInstruction.SaleDate}")
        sbrAddListHeader()
        ' The widths add to 11400 (1920+1440+1080+1920+2160+1200+600+1080), the same total as the
        ' order list by employee.
        sbrAddColumns(720, "FullName|Employee|{Person.FullName}|1920", "SaleNo|Sale No.|{ProductSaleInstruction.SaleNo}|1440", _
            "SaleDate|Date|{ProductSaleInstruction.SaleDate}|1080", "SaleTo|Customer|{ProductSaleInstruction.SaleTo}|1920", _
            "ItemName|Product|{Item.ItemName}|2160", "SaleQuantity|Quantity|{ProductSale.SaleQuantity}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "SalePrice|Price|{ProductSale.SalePrice}|1080")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>One line a sale with its amount and what was received.</summary>
Public Class lsProductSaleSummary : Inherits EagleReport
    ''' <summary>
    ''' Only Customer, Company and Currency are joined, all with True, and no ProductSale lines.
    ''' Each sale therefore prints once, and its SaleInstAmount and SaleInstReceived enter the
    ''' totals once.
    ''' </summary>
    Public Sub New()
        AddTable("ProductSaleInstruction")
        AddTable("Customer", "{ProductSaleInstruction.CustomerID} = {Customer.CustomerID}", True)
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        AddTable("Currency", "{ProductSaleInstruction.CurrencyID} = {Currency.CurrencyID}", True)
        AddSort("{ProductSaleInstruction.SaleDate}")
        AddSort("{ProductSaleInstruction.SaleNo}")
        sbrAddListHeader()
        ' The 480-wide Cur. column shows Currency.Symbol just before Amount. The widths add to
        ' 10200 (1440+1080+2880+1440+480+1440+1440).
        sbrAddColumns(720, "SaleNo|Sale No.|{ProductSaleInstruction.SaleNo}|1440", "SaleDate|Date|{ProductSaleInstruction.SaleDate}|1080", _
            "SaleTo|Customer|{ProductSaleInstruction.SaleTo}|2880", "CollectionNo|Collection No.|{ProductSaleInstruction.CollectionNo}|1440", _
            "Symbol|Cur.|{Currency.Symbol}|480", "SaleInstAmount|Amount|{ProductSaleInstruction.SaleInstAmount}|1440", _
            "SaleInstReceived|Received|{ProductSaleInstruction.SaleInstReceived}|1440")
        sbrAddTotals("SaleInstAmount", "SaleInstReceived")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Product stock"

''' <summary>Each stock movement of a product: in, out and the balance after it.</summary>
Public Class lsProductInOut : Inherits EagleReport
    ''' <summary>
    ''' Prints one row per ProductStore record, joined through Product and Item for the product's
    ''' name, item number and unit sign.
    ''' </summary>
    Public Sub New()
        AddTable("ProductStore")
        AddTable("Product", "{ProductStore.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Item.ItemName}")
        ' Within one item, rows follow ProductStoreID, not ProductStoreDate. Two movements on the
        ' same day print in ID order, and a record with a lower ID prints first even if its date
        ' is later.
        AddSort("{ProductStore.ProductStoreID}")
        sbrAddListHeader()
        ' Balance is read from each record's stored ProductStore.ProductBalance; nothing here adds
        ' In or subtracts Out. The widths add to 10560 (2400+1200+1080+1680+1200+1200+1200+600).
        sbrAddColumns(720, "ItemName|Product|{Item.ItemName}|2400", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "ProductStoreDate|Date|{ProductStore.ProductStoreDate}|1080", "ProductStoreReference|Reference|{ProductStore.ProductStoreReference}|1680", _
            "ProductIn|In|{ProductStore.ProductIn}|1200", "ProductOut|Out|{ProductStore.ProductOut}|1200", _
            "ProductBalance|Balance|{ProductStore.ProductBalance}|1200", "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each product: its latest balance.</summary>
Public Class lsProductStock : Inherits EagleReport
    ''' <summary>
    ''' Joins the same ProductStore, Product and Item chain as the movement list, adds Category with
    ''' True, and sorts by category name and then item name.
    ''' </summary>
    Public Sub New()
        AddTable("ProductStore")
        AddTable("Product", "{ProductStore.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' The date column carries the caption Last Movement, and Balance is the stored
        ' ProductStore.ProductBalance. The widths add to 9720 (1920+2880+1440+1440+1440+600).
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "ItemName|Product|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "ProductStoreDate|Last Movement|{ProductStore.ProductStoreDate}|1440", _
            "ProductBalance|Balance|{ProductStore.ProductBalance}|1440", "UnitSign|Unit|{Unit.UnitSign}|600")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each product with its average price and the value at that price (view vProductStore_Stock_Price).</summary>
Public Class lsProductStockAverageValue : Inherits EagleReport
    ''' <summary>
    ''' Reads the view vProductStore_Stock_Price, which supplies ProductNameNo, ProductBalance,
    ''' UnitSign, AveragePrice and StockValue itself. Category is the only table joined onto it,
    ''' linked by the view's CategoryID.
    ''' </summary>
    Public Sub New()
        AddTable("vProductStore_Stock_Price")
        AddTable("Category", "{vProductStore_Stock_Price.CategoryID} = {Category.CategoryID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{vProductStore_Stock_Price.ProductNameNo}")
        sbrAddListHeader()
        ' The Value column is named StockAmount but reads the view field StockValue. The widths
        ' add to 11160 (1920+3840+1440+600+1680+1680).
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "ProductNameNo|Product|{vProductStore_Stock_Price.ProductNameNo}|3840", _
            "ProductBalance|Balance|{vProductStore_Stock_Price.ProductBalance}|1440", "UnitSign|Unit|{vProductStore_Stock_Price.UnitSign}|600", _
            "AveragePrice|Average Price|{vProductStore_Stock_Price.AveragePrice}|1680", "StockAmount|Value|{vProductStore_Stock_Price.StockValue}|1680")
        ' The total refers to the column name StockAmount, not the field StockValue. Renaming that
        ' column spec means changing this call too.
        sbrAddTotals("StockAmount")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The stock of each product with its standard price (the unit price of OfferID 0).</summary>
Public Class lsProductStockStandardValue : Inherits EagleReport
    Public Sub New()
        ' Uses the same ProductStore, Product, Item, Category and Unit joins as the stock list,
        ' then links UnitPrice by the stored record's ProductID.
        AddTable("ProductStore")
        AddTable("Product", "{ProductStore.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("UnitPrice", "{ProductStore.ProductID} = {UnitPrice.ProductID}")
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' Standard Price, From and Till all come from UnitPrice, so each price's period prints
        ' beside the balance. The widths add to 11880 (1920+2880+1440+1440+600+1440+1080+1080).
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1920", "ItemName|Product|{Item.ItemName}|2880", _
            "ItemNo|Item No.|{Item.ItemNo}|1440", "ProductBalance|Balance|{ProductStore.ProductBalance}|1440", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "Price|Standard Price|{UnitPrice.Price}|1440", _
            "PriceWEFrom|From|{UnitPrice.PriceWEFrom}|1080", "PriceWETill|Till|{UnitPrice.PriceWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

#End Region
