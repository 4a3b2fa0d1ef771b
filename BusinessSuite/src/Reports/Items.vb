' Lists of materials and products: details, photos, product contents, material costs and product prices.

#Region "Materials and products"

''' <summary>
''' Defines report classes for materials, products, product contents, material unit costs and
''' product unit prices. Each class is assembled entirely in its constructor from calls inherited
''' from EagleReport. The calls come in the same order throughout: AddTable for the base table and
''' its joins, then the AddSort keys, sbrAddListHeader, sbrAddColumns, an optional AddBlobField
''' photo, and sbrAddPageFooter. Each join condition names only tables added before it, and every
''' table used in a column formula is added above that formula. Column specs have four
''' pipe-separated parts: a column name, a header, a {Table.Field} formula and a trailing number.
''' </summary>
Public Class lsMaterialDetail : Inherits EagleReport
    Public Sub New()
        ' Material is the starting table and Item is joined through Material.ItemID. Category and
        ' Unit are joined from Item, and the True flag is passed only for those two lookups.
        AddTable("Material")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' Sort keys are added in this order: category name, then item name. The photo list and
        ' both product lists add the same pair.
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' The four trailing numbers add up to 8400 (2160 + 3600 + 1680 + 960). The leading 720 is
        ' the same in every sbrAddColumns call in these files.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|2160", "ItemName|Material|{Item.ItemName}|3600", _
            "ItemNo|Item No.|{Item.ItemNo}|1680", "UnitSign|Unit|{Unit.UnitSign}|960")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same tables, sorts and columns as lsMaterialDetail and adds the material photo.
''' </summary>
Public Class lsMaterialPhoto : Inherits EagleReport
    Public Sub New()
        AddTable("Material")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|2160", "ItemName|Material|{Item.ItemName}|3600", _
            "ItemNo|Item No.|{Item.ItemNo}|1680", "UnitSign|Unit|{Unit.UnitSign}|960")
        ' The photo's second argument, 8400, equals the sum of the trailing column numbers above.
        ' Changing a column number does not change this value unless it is edited too.
        AddBlobField("imgMaterialPhoto", 8400, 0, 1440)
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Has the same shape as lsMaterialDetail, but starts from Product instead of Material and heads
''' the name column Product.
''' </summary>
Public Class lsProductDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Product")
        ' Product reaches Item through Product.ItemID, so products get their category and unit the
        ' same way materials do.
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|2160", "ItemName|Product|{Item.ItemName}|3600", _
            "ItemNo|Item No.|{Item.ItemNo}|1680", "UnitSign|Unit|{Unit.UnitSign}|960")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Product counterpart of lsMaterialPhoto, built on the same Item, Category and Unit joins.
''' </summary>
Public Class lsProductPhoto : Inherits EagleReport
    Public Sub New()
        AddTable("Product")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|2160", "ItemName|Product|{Item.ItemName}|3600", _
            "ItemNo|Item No.|{Item.ItemNo}|1680", "UnitSign|Unit|{Unit.UnitSign}|960")
        ' As in lsMaterialPhoto, 8400 matches the column total 2160 + 3600 + 1680 + 960.
        AddBlobField("imgProductPhoto", 8400, 0, 1440)
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Product contents"

''' <summary>The materials a product is made of; the product's item is read as ProductItem, the material's as MaterialItem.</summary>
Public Class lsProductContent : Inherits EagleReport
    Public Sub New()
        ' Each ProductContent row is joined out to its product through ProductID and to its
        ' material through MaterialID.
        AddTable("ProductContent")
        AddTable("Product", "{ProductContent.ProductID} = {Product.ProductID}")
        ' The Item table is added twice, and the fourth argument names it each time. The first
        ' argument is the name that the formulas use, which keeps {ProductItem.ItemName} and
        ' {MaterialItem.ItemName} apart.
        AddTable("ProductItem", "{Product.ItemID} = {ProductItem.ItemID}", False, "Item")
        AddTable("Category", "{ProductItem.CategoryID} = {Category.CategoryID}", True)
        AddTable("Material", "{ProductContent.MaterialID} = {Material.MaterialID}")
        AddTable("MaterialItem", "{Material.ItemID} = {MaterialItem.ItemID}", False, "Item")
        ' Unit is joined from MaterialItem, not ProductItem, so the unit sign is the material's
        ' and goes with the MaterialVolume column.
        AddTable("Unit", "{MaterialItem.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        ' Rows are sorted by the product's category and name only; no sort key is added for the
        ' materials within one product.
        AddSort("{ProductItem.ItemName}")
        sbrAddListHeader()
        ' Seven columns whose trailing numbers total 11280: product name and number first, then
        ' material name, number, volume and unit.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1680", "ProductName|Product|{ProductItem.ItemName}|2400", _
            "ProductNo|Item No.|{ProductItem.ItemNo}|1440", "MaterialName|Material|{MaterialItem.ItemName}|2400", _
            "MaterialNo|Item No.|{MaterialItem.ItemNo}|1440", "MaterialVolume|Volume|{ProductContent.MaterialVolume}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|720")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same tables, sorts and columns as lsProductContent and adds a photo.
''' </summary>
Public Class lsProductContentPhoto : Inherits EagleReport
    Public Sub New()
        AddTable("ProductContent")
        AddTable("Product", "{ProductContent.ProductID} = {Product.ProductID}")
        AddTable("ProductItem", "{Product.ItemID} = {ProductItem.ItemID}", False, "Item")
        AddTable("Category", "{ProductItem.CategoryID} = {Category.CategoryID}", True)
        AddTable("Material", "{ProductContent.MaterialID} = {Material.MaterialID}")
        AddTable("MaterialItem", "{Material.ItemID} = {MaterialItem.ItemID}", False, "Item")
        AddTable("Unit", "{MaterialItem.UnitID} = {Unit.UnitID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{ProductItem.ItemName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1680", "ProductName|Product|{ProductItem.ItemName}|2400", _
            "ProductNo|Item No.|{ProductItem.ItemNo}|1440", "MaterialName|Material|{MaterialItem.ItemName}|2400", _
            "MaterialNo|Item No.|{MaterialItem.ItemNo}|1440", "MaterialVolume|Volume|{ProductContent.MaterialVolume}|1200", _
            "UnitSign|Unit|{Unit.UnitSign}|720")
        ' The field is imgProductPhoto, the same name lsProductPhoto uses, so the picture shown is
        ' the product's, not the material's.
        AddBlobField("imgProductPhoto", 10320, 0, 1440)
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Material costs"

''' <summary>Unit costs of materials (standard costs have QuoteID 0, quoted ones their quotation), by category.</summary>
Public Class lsMaterialCostByCategory : Inherits EagleReport
    Public Sub New()
        ' UnitCost rows are the base. The quotation, material, supplier and currency are each
        ' joined from UnitCost's own IDs, so a material appears once for each of its cost rows.
        AddTable("UnitCost")
        AddTable("Quotation", "{UnitCost.QuoteID} = {Quotation.QuoteID}", True)
        AddTable("Material", "{UnitCost.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        ' Company is joined through Supplier, so the supplier's name is read from
        ' Company.CompanyName and not from Supplier itself.
        AddTable("Supplier", "{UnitCost.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        AddTable("Currency", "{UnitCost.CurrencyID} = {Currency.CurrencyID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' Eleven columns totalling 13200. The currency Symbol sits just before Cost and Fee, and
        ' the CostWEFrom and CostWETill dates close the row.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Material|{Item.ItemName}|2160", _
            "ItemNo|Item No.|{Item.ItemNo}|1200", "CompanyName|Supplier|{Company.CompanyName}|1920", "QuoteNo|Quote No.|{Quotation.QuoteNo}|1200", _
            "Symbol|Cur.|{Currency.Symbol}|480", "Cost|Cost|{UnitCost.Cost}|1080", "MaterialFee|Fee|{UnitCost.MaterialFee}|960", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "CostWEFrom|From|{UnitCost.CostWEFrom}|1080", "CostWETill|Till|{UnitCost.CostWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Uses the same joins as lsMaterialCostByCategory except Category, which no column or sort here
''' needs.
''' </summary>
Public Class lsMaterialCostBySupplier : Inherits EagleReport
    Public Sub New()
        AddTable("UnitCost")
        AddTable("Quotation", "{UnitCost.QuoteID} = {Quotation.QuoteID}", True)
        AddTable("Material", "{UnitCost.MaterialID} = {Material.MaterialID}")
        AddTable("Item", "{Material.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Supplier", "{UnitCost.SupplierID} = {Supplier.SupplierID}", True)
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}", True)
        AddTable("Currency", "{UnitCost.CurrencyID} = {Currency.CurrencyID}", True)
        ' Sort keys are the supplier's company name, then the item name.
        AddSort("{Company.CompanyName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' Supplier and quote number lead the row; the ten trailing numbers total 12000.
        sbrAddColumns(720, "CompanyName|Supplier|{Company.CompanyName}|2160", "QuoteNo|Quote No.|{Quotation.QuoteNo}|1200", _
            "ItemName|Material|{Item.ItemName}|2160", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "Symbol|Cur.|{Currency.Symbol}|480", "Cost|Cost|{UnitCost.Cost}|1080", "MaterialFee|Fee|{UnitCost.MaterialFee}|960", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "CostWEFrom|From|{UnitCost.CostWEFrom}|1080", "CostWETill|Till|{UnitCost.CostWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Product prices"

''' <summary>Unit prices of products (standard prices have OfferID 0, offered ones their offer), by category.</summary>
Public Class lsProductPriceByCategory : Inherits EagleReport
    Public Sub New()
        ' Product-side twin of lsMaterialCostByCategory: UnitPrice replaces UnitCost, Offer
        ' replaces Quotation and Customer replaces Supplier.
        AddTable("UnitPrice")
        AddTable("Offer", "{UnitPrice.OfferID} = {Offer.OfferID}", True)
        AddTable("Product", "{UnitPrice.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Category", "{Item.CategoryID} = {Category.CategoryID}", True)
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{UnitPrice.CustomerID} = {Customer.CustomerID}", True)
        ' Customer links to Company just as Supplier does on the cost side, so both kinds of list
        ' read names from Company.CompanyName.
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        AddTable("Currency", "{UnitPrice.CurrencyID} = {Currency.CurrencyID}", True)
        AddSort("{Category.CategoryName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' Has the same 13200 column total as the cost-by-category list, with Price, ProductFee,
        ' PriceWEFrom and PriceWETill in place of the cost fields.
        sbrAddColumns(720, "CategoryName|Category|{Category.CategoryName}|1440", "ItemName|Product|{Item.ItemName}|2160", _
            "ItemNo|Item No.|{Item.ItemNo}|1200", "CompanyName|Customer|{Company.CompanyName}|1920", "OfferNo|Offer No.|{Offer.OfferNo}|1200", _
            "Symbol|Cur.|{Currency.Symbol}|480", "Price|Price|{UnitPrice.Price}|1080", "ProductFee|Fee|{UnitPrice.ProductFee}|960", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "PriceWEFrom|From|{UnitPrice.PriceWEFrom}|1080", "PriceWETill|Till|{UnitPrice.PriceWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

Public Class lsProductPriceByCustomer : Inherits EagleReport
    Public Sub New()
        ' Customer-ordered twin of lsMaterialCostBySupplier; Category is not joined because no
        ' column or sort here uses it.
        AddTable("UnitPrice")
        AddTable("Offer", "{UnitPrice.OfferID} = {Offer.OfferID}", True)
        AddTable("Product", "{UnitPrice.ProductID} = {Product.ProductID}")
        AddTable("Item", "{Product.ItemID} = {Item.ItemID}")
        AddTable("Unit", "{Item.UnitID} = {Unit.UnitID}", True)
        AddTable("Customer", "{UnitPrice.CustomerID} = {Customer.CustomerID}", True)
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}", True)
        AddTable("Currency", "{UnitPrice.CurrencyID} = {Currency.CurrencyID}", True)
        ' Sort keys are the customer's company name, then the product's item name.
        AddSort("{Company.CompanyName}")
        AddSort("{Item.ItemName}")
        sbrAddListHeader()
        ' The trailing numbers total 12000, as in the cost-by-supplier list.
        sbrAddColumns(720, "CompanyName|Customer|{Company.CompanyName}|2160", "OfferNo|Offer No.|{Offer.OfferNo}|1200", _
            "ItemName|Product|{Item.ItemName}|2160", "ItemNo|Item No.|{Item.ItemNo}|1200", _
            "Symbol|Cur.|{Currency.Symbol}|480", "Price|Price|{UnitPrice.Price}|1080", "ProductFee|Fee|{UnitPrice.ProductFee}|960", _
            "UnitSign|Unit|{Unit.UnitSign}|600", "PriceWEFrom|From|{UnitPrice.PriceWEFrom}|1080", "PriceWETill|Till|{UnitPrice.PriceWETill}|1080")
        sbrAddPageFooter()
    End Sub
End Class

#End Region
