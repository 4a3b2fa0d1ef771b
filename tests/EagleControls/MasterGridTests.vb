' Tests of the master-data grids of EagleControlLibrary (EmployeeGrid, SupplierGrid, CompanyGrid, AccountGrid,
' MaterialGrid, ProductContentGrid, PositionGrid, CurrencyForexGrid, ShipGrid) on the SQL Server
' stand-in, each on a fresh Eagle1 database with its rows inserted here (the suppliers through EagleClass).

Imports System.Data.SqlClient
Imports EagleControlLibrary

''' <summary>
''' Checks that each master-data grid, set up as its form sets it, loads the matching rows of a new
''' database and copies its current row into the grid's properties. Every test calls NewDatabase
''' first; it stores the database name in sDatabase, which Connect and Eagle read, so neither works
''' before it. Rows are written either as raw INSERTs from the shared fixture arrays or through
''' EagleClass calls, the way the editors write them. A test then sets Find, Show and Sort
''' properties, calls the grid's Load method and TransferToVariable, and reads the bound DataView
''' through Column. ViewBy settings are checked without a reload, because they act on the view that
''' is already bound.
''' </summary>
Public Class MasterGridTests

    ''' <summary>
    ''' Name of the database made by the last NewDatabase call. xUnit builds a new class instance
    ''' for each test, so no test sees another's value. Until NewDatabase runs it is Nothing, and
    ''' Connect and Eagle would pass that on.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>A fresh database with the rows of the given INSERTs.</summary>
    Private Sub NewDatabase(ByVal ParamArray sInserts() As String)
        ' The returned name is kept so that Connect and Eagle point at this same database. Calling
        ' NewDatabase twice in one test moves both of them to the second database.
        sDatabase = StandIn.NewDatabase("mastergrids")
        Using scn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            scn.Open()
            ' The INSERTs run in array order on one open connection. The fixture comments number
            ' rows in that order, and later INSERTs use those numbers as foreign keys, so
            ' reordering an array changes what they point to. A failing INSERT throws and ends the
            ' test before any grid runs. With no arguments the loop does nothing.
            For Each sSQL As String In sInserts
                Using cmd As New SqlCommand(sSQL, scn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>An EagleClass on the test's database, to write rows as the editors do.</summary>
    Private Function Eagle() As EagleClassLibrary.EagleClass
        ' Each call returns a new instance. The ID properties an add call leaves behind, such as
        ' piCommunicationID and piCompanyID, belong to that instance, so a test keeps one instance
        ' in a With block across dependent calls.
        Dim clsEagle As New EagleClassLibrary.EagleClass
        With clsEagle
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
        End With
        Return clsEagle
    End Function

    ''' <summary>Connection settings as the forms set them; a BindingContext as a form gives.</summary>
    Private Function Connect(Of T As DataGrid)(ByVal grd As T) As T
        ' A control that is not on a form has no parent to inherit a BindingContext from, so the
        ' grid is given its own before it binds a loaded table.
        grd.BindingContext = New BindingContext
        ' DataGrid declares none of these properties, so they are set through late binding on
        ' Object. A grid that lacks one of them fails at run time, not at compile time.
        Dim o As Object = grd
        o.ServerName = StandIn.ServerName
        o.Database = sDatabase
        o.UserID = "sa"
        o.Password = StandIn.SaPassword
        Return grd
    End Function

    ''' <summary>The values of one column of the loaded table, in the grid's order.</summary>
    Private Shared Function Column(ByVal grd As DataGrid, ByVal sColumn As String) As String()
        Dim l As New List(Of String)
        ' The cast expects DataSource to be a DataView. Before any Load the source is Nothing and
        ' the For Each throws. Enumerating the view follows its current sort and filter, which is
        ' how the ViewBy checks see narrowed rows without a reload.
        For Each drv As DataRowView In CType(grd.DataSource, DataView)
            ' CStr throws on DBNull, so Column can only read columns that hold a value in every
            ' shown row.
            l.Add(CStr(drv(sColumn)))
        Next
        Return l.ToArray
    End Function

    ' Addresses 1 and 2; persons 1 Ann Lee, 2 Bob Tan, 3 Cid Ong; employees of organization 1: Ann (E001,
    ' current, title Clerk), Bob (E002, left); of organization 2: Cid (E003).
    Private Shared ReadOnly EMPLOYEES As String() = {
        "INSERT INTO Communication (Place, PhoneNo, CountryID) VALUES (N'1 Main St', N'111', 5)",
        "INSERT INTO Communication (Place, PhoneNo, CountryID) VALUES (N'2 Side St', N'222', 6)",
        "INSERT INTO Person (CommunicationID, GenderID, FullName, GivenName, Surname) VALUES (1, 2, N'Ann Lee', N'Ann', N'Lee')",
        "INSERT INTO Person (CommunicationID, GenderID, FullName, GivenName, Surname) VALUES (2, 1, N'Bob Tan', N'Bob', N'Tan')",
        "INSERT INTO Person (CommunicationID, GenderID, FullName) VALUES (2, 1, N'Cid Ong')",
        "INSERT INTO Title (TitleName) VALUES (N'Clerk')",
        "INSERT INTO Employee (PersonID, OrganizationID, EmployeeNo, DateBirth, DateJoin, DateLeft, DisconEmployee) VALUES (1, 1, N'E001', '1/2/1980', '3/4/2010', '12/31/2078', 0)",
        "INSERT INTO Employee (PersonID, OrganizationID, EmployeeNo, DateBirth, DateJoin, DateLeft, DisconEmployee) VALUES (2, 1, N'E002', '1/2/1981', '3/4/2011', '5/6/2015', 1)",
        "INSERT INTO Employee (PersonID, OrganizationID, EmployeeNo, DateBirth, DateJoin, DateLeft, DisconEmployee) VALUES (3, 2, N'E003', '1/2/1982', '3/4/2012', '12/31/2078', 0)",
        "INSERT INTO JobPosition (EmployeeID, TitleID, PositionWEFrom, PositionNote, OldPosition) VALUES (1, 1, '3/4/2010', N'Files', 0)"}

    <Fact>
    Public Sub EmployeeGrid_lists_the_current_employees_of_the_organization_and_hands_over_the_row()
        ' Employee E002 is in organization 1 but has DisconEmployee 1, and E003 is in organization
        ' 2, so organization 1 with False leaves only E001.
        NewDatabase(EMPLOYEES)
        Dim grd As EmployeeGrid = Connect(New EmployeeGrid)
        With grd
            .ShowColumn = EmployeeGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = 1
            .FindByDisconEmployee = EmployeeGrid.eBoolean.False
            .LoadEmployee()
            Assert.Equal(New String() {"E001"}, Column(grd, "EmployeeNo"))
            ' No row was picked, so the first row (E001) is handed over. The values come from
            ' three tables: GenderID 2 from person 1, and CountryID 5 and the place from
            ' communication 1, which that person points to.
            .TransferToVariable()
            Assert.Equal("Ann Lee", .psFullName)
            Assert.Equal(1, .piPersonID)
            Assert.Equal(2S, .piGenderID)
            Assert.Equal(5S, .piCountryID)
            Assert.Equal("1 Main St", .ptPlace)
            Assert.Equal(#3/4/2010#, .pyDateJoin)
            Assert.False(.pbDisconEmployee)

            ' Reloading with True swaps the set to E002, the one discontinued employee of
            ' organization 1. E003 stays out because of its organization.
            .FindByDisconEmployee = EmployeeGrid.eBoolean.True
            .LoadEmployee()
            Assert.Equal(New String() {"E002"}, Column(grd, "EmployeeNo"))
        End With
    End Sub

    <Fact>
    Public Sub PositionGrid_lists_the_positions_of_an_employee_in_force_on_a_day()
        ' The rows are copied into a list so the shared EMPLOYEES array stays unchanged for other
        ' tests. The added position runs from 1/1/2005 to 3/3/2010 and is marked old.
        Dim sInserts As New List(Of String)(EMPLOYEES)
        sInserts.Add("INSERT INTO JobPosition (EmployeeID, TitleID, PositionWEFrom, PositionWETill, PositionNote, OldPosition) VALUES (1, 1, '1/1/2005', '3/3/2010', N'Post', 1)")
        NewDatabase(sInserts.ToArray)
        Dim grd As PositionGrid = Connect(New PositionGrid)
        With grd
            .ShowColumn = PositionGrid.eGridStyle.Position
            .FindByEMPLOYEE_ID = 1
            .FindByOldPosition = PositionGrid.eBoolean.Both
            ' 6/1/2008 falls inside the 2005–2010 position and before the Files position, which
            ' starts on 3/4/2010. Both is needed so the old position is not filtered out.
            .FindByPositionAsAt = #6/1/2008#
            .LoadPosition()
            .TransferToVariable()
            Assert.Equal(New String() {"Post"}, Column(grd, "PositionNote"))
            ' 6/1/2020 is after the old position ended on 3/3/2010 and inside the open-ended
            ' position that began on 3/4/2010, so its note Files is handed over.
            .FindByPositionAsAt = #6/1/2020#
            .LoadPosition()
            .TransferToVariable()
            Assert.Equal("Files", .ptJobDescription)
        End With
    End Sub

    <Fact>
    Public Sub FieldGrid_moves_to_the_row_picked_after_it_is_loaded_again()
        NewDatabase()
        ' The fields as the Field editor adds them; the grid as on its form: shown, loaded, loaded again
        ' after an Add, and then a row is picked.
        With Eagle()
            ' Each 增領域 call writes one field row. Metal is written first and Wood second, which
            ' the row index picked below relies on.
            .增領域("Metal", "", EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增領域("Wood", "", EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        End With
        ' Unlike the other tests, the grid sits on a shown form, so it has a handle and laid-out
        ' rows as it does on its editor form.
        Using frm As New Form
            Dim grd As FieldGrid = Connect(New FieldGrid)
            frm.Controls.Add(grd)
            frm.Show()
            grd.LoadField()
            ' The second load stands for the reload after an Add. Row 1 must still be Wood, so the
            ' reload has to keep the same order and the grid must follow the CurrentRowIndex set
            ' after it.
            grd.LoadField()
            grd.CurrentRowIndex = 1
            grd.TransferToVariable()
            Assert.Equal("Wood", grd.psFieldName)
        End Using
    End Sub

    ' Fields 1 Metal; companies 1 Acme/HK, 2 Beta, 3 Gamma; supplier 1 Acme of organization 1, supplier 2
    ' Beta of organization 1 (discontinued), supplier 3 Gamma of organization 2; Gamma is also a
    ' customer of organization 1.
    Private Shared ReadOnly COMPANIES As String() = {
        "INSERT INTO Communication (Place, CountryID) VALUES (N'Harbour Rd', 7)",
        "INSERT INTO Field (FieldName) VALUES (N'Metal')",
        "INSERT INTO Company (CommunicationID, FieldID, CompanyCode, CompanyName, CompanyBranch) VALUES (1, 1, N'A1', N'Acme', N'HK')",
        "INSERT INTO Company (CommunicationID, FieldID, CompanyCode, CompanyName, CompanyBranch) VALUES (1, 1, N'B1', N'Beta', N'')",
        "INSERT INTO Company (CommunicationID, FieldID, CompanyCode, CompanyName, CompanyBranch) VALUES (1, 1, N'G1', N'Gamma', N'')",
        "INSERT INTO Company (CommunicationID, FieldID, CompanyCode, CompanyName, CompanyBranch) VALUES (1, 1, N'D1', N'Delta', N'')",
        "INSERT INTO Supplier (CompanyID, OrganizationID, SupplierNote, DisconSupplier) VALUES (1, 1, N'good', 0)",
        "INSERT INTO Supplier (CompanyID, OrganizationID, DisconSupplier) VALUES (2, 1, 1)",
        "INSERT INTO Supplier (CompanyID, OrganizationID, DisconSupplier) VALUES (3, 2, 0)",
        "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (3, 1)"}

    <Fact>
    Public Sub SupplierGrid_lists_the_current_suppliers_the_editor_added_and_hands_over_the_row()
        NewDatabase()
        ' The rows as the Supplier editor writes them: address, company, then the supplier.
        With Eagle()
            ' Each entry holds company name, branch, organization ID and discontinued flag.
            For Each oSupplier As Object() In New Object() {
                    New Object() {"Acme", "HK", 1S, False}, New Object() {"Beta", "", 1S, True}, New Object() {"Gamma", "", 2S, False}}
                ' The three calls must stay in this order. 增公司 takes the piCommunicationID that
                ' 增通訊 just left, and 增供應商 takes the piCompanyID that 增公司 left, so every supplier
                ' gets its own address and company.
                .增通訊("Harbour Rd", "", 0, 0, 7, "", "", "", "", "", "", 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
                .增公司(.piCommunicationID, 0, "", CStr(oSupplier(0)), CStr(oSupplier(1)), "", "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
                .增供應商(.piCompanyID, 0, CShort(oSupplier(2)), 0, "note of " & CStr(oSupplier(0)), CBool(oSupplier(3)), EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            Next
        End With

        Dim grd As SupplierGrid = Connect(New SupplierGrid)
        With grd
            .ShowColumn = SupplierGrid.eGridStyle.Particular
            .SortBy = SupplierGrid.eSortOrder.SupplierName
            .FindByORGANIZATION_ID = 1
            .FindByDisconSupplier = SupplierGrid.eBoolean.False
            .LoadSupplier()
            ' The second company's supplier row is in organization 1 but discontinued, and the
            ' third belongs to organization 2, so only the first is listed.
            Assert.Equal(New String() {"Acme"}, Column(grd, "CompanyName"))
            .TransferToVariable()
            Assert.Equal(1, .piSupplierID)
            ' Name and branch are joined with " - " when the branch is not empty, giving the
            ' asserted text.
            Assert.Equal("Acme - HK", .psCompanyNameBranch)
            Assert.Equal("note of Acme", .ptSupplierNote)
            ' CountryID 7 comes from the Harbour Rd address that 增通訊 wrote for this supplier.
            Assert.Equal(7S, .piCountryID)
        End With
    End Sub

    <Fact>
    Public Sub CompanyGrid_lists_each_company_of_a_group_once()
        NewDatabase(COMPANIES)
        Dim grd As CompanyGrid = Connect(New CompanyGrid)
        With grd
            .ShowColumn = CompanyGrid.eGridStyle.Particular
            .SortBy = CompanyGrid.eSortOrder.CompanyOrder
            ' All with organization 1 lists all four companies once each, including company 4,
            ' which has neither a Supplier nor a Customer row. With this data, CompanyOrder puts
            ' them in name order.
            .FindByMasterORGANIZATION_IDs = 1
            .FindByCompanyGroup = CompanyGrid.eCompanyGroup.All
            .LoadCompany()
            ' Gamma is a supplier of organization 2 and a customer of organization 1; Delta is in no group.
            Assert.Equal(New String() {"Acme", "Beta", "Delta", "Gamma"}, Column(grd, "CompanyName"))
            ' With -2 the supplier group is not held to organization 1. Company 3, a supplier only
            ' of organization 2, is listed, and so is company 2, although it is discontinued.
            .FindByMasterORGANIZATION_IDs = -2
            .FindByCompanyGroup = CompanyGrid.eCompanyGroup.Supplier
            .LoadCompany()
            Assert.Equal(New String() {"Acme", "Beta", "Gamma"}, Column(grd, "CompanyName"))
            .FindByCompanyGroup = CompanyGrid.eCompanyGroup.UnSpecified
            .LoadCompany()
            ' UnSpecified leaves only company 4, the one company with no Supplier or Customer row.
            Assert.Equal(New String() {"Delta"}, Column(grd, "CompanyName"))
        End With
    End Sub

    <Fact>
    Public Sub AccountGrid_names_the_group_of_the_account_company_as_its_form_radio_button()
        ' The three accounts belong to company 3 (a customer of organization 1), company 4 (in no
        ' group), and company 1 (discontinued).
        Dim sInserts As New List(Of String)(COMPANIES)
        sInserts.Add("INSERT INTO Account (CompanyID, OrganizationID, AccountName, AccountNo) VALUES (3, 1, N'Gamma current', N'100')")
        sInserts.Add("INSERT INTO Account (CompanyID, OrganizationID, AccountName, AccountNo) VALUES (4, 1, N'Delta loan', N'200')")
        sInserts.Add("INSERT INTO Account (CompanyID, OrganizationID, AccountName, AccountNo, DisconAccount) VALUES (1, 1, N'Acme old', N'300', 1)")
        NewDatabase(sInserts.ToArray)
        Dim grd As AccountGrid = Connect(New AccountGrid)
        With grd
            .ShowColumn = AccountGrid.eGridStyle.Colour
            .SortBy = AccountGrid.eSortOrder.AccountName
            .FindByORGANIZATION_ID = 1
            .FindByMasterORGANIZATION_IDs = 1
            ' No drops the discontinued account. Sorting by AccountName puts Delta loan before
            ' Gamma current.
            .FindByDisconAccount = AccountGrid.eBoolean.No
            .LoadAccount()
            Assert.Equal(New String() {"Delta loan", "Gamma current"}, Column(grd, "AccountName"))
            ' Gamma is a customer of organization 1 (and a supplier of organization 2 only); Delta is in no group.
            Assert.Equal(New String() {"radUnspecified", "radCustomerNameBranch"}, Column(grd, "AccountGroup"))
            ' The first row, Delta loan, is handed over, so psGroup is radUnspecified and the
            ' account number is 200.
            .TransferToVariable()
            Assert.Equal("radUnspecified", .psGroup)
            Assert.Equal("200", .psAccountNo)
        End With
    End Sub

    ' Units 1 pcs; categories 1 Steel, 2 Wood; items 1 Bolt (M6), 2 Plank, 3 Nut; materials of
    ' organization 1: Bolt, Plank (discontinued), of organization 2: Nut; product of organization 1:
    ' Plank, taking 4 bolts.
    Private Shared ReadOnly ITEMS As String() = {
        "INSERT INTO Unit (UnitSign) VALUES (N'pcs')",
        "INSERT INTO Category (CategoryName) VALUES (N'Steel')",
        "INSERT INTO Category (CategoryName) VALUES (N'Wood')",
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, N'Bolt', N'M6')",
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 2, N'Plank', N'')",
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, N'Nut', N'')",
        "INSERT INTO Material (ItemID, OrganizationID, DisconMaterial) VALUES (1, 1, 0)",
        "INSERT INTO Material (ItemID, OrganizationID, DisconMaterial) VALUES (2, 1, 1)",
        "INSERT INTO Material (ItemID, OrganizationID, DisconMaterial) VALUES (3, 2, 0)",
        "INSERT INTO Product (ItemID, OrganizationID) VALUES (2, 1)",
        "INSERT INTO ProductContent (ProductID, MaterialID, MaterialVolume) VALUES (1, 1, 4)"}

    <Fact>
    Public Sub MaterialGrid_finds_by_organization_and_discontinued_then_views_by_category_and_name()
        NewDatabase(ITEMS)
        Dim grd As MaterialGrid = Connect(New MaterialGrid)
        With grd
            .ShowColumn = MaterialGrid.eGridStyle.Query
            .SortBy = MaterialGrid.eSortOrder.Name
            .FindByORGANIZATION_ID = 1
            ' NotSet_All_Both keeps the discontinued Plank. Nut is left out only because it
            ' belongs to organization 2.
            .FindByDisconMaterial = MaterialGrid.eBoolean.NotSet_All_Both
            .LoadMaterial()
            ' The item number is added in parentheses when it is not empty: Bolt with M6 gives
            ' "Bolt (M6)", and Plank, with an empty number, gives "Plank".
            Assert.Equal(New String() {"Bolt (M6)", "Plank"}, Column(grd, "ItemNameNo"))
            ' Category 1 narrows the loaded rows to Bolt, because Nut was never loaded.
            ' TransferToVariable then reads Bolt from the narrowed view.
            .ViewByCategoryID = 1
            .TransferToVariable()
            Assert.Equal("Bolt (M6)", .psItemNameNo)
            Assert.Equal("pcs", .psUnitSign)
            ' 0 clears the category view. "lan" then matches inside "Plank", so the name view
            ' matches anywhere in the text, not only at its start.
            .ViewByCategoryID = 0
            .ViewByItemNameNo = "lan"
            Assert.Equal(New String() {"Plank"}, Column(grd, "ItemName"))
            ' Excluding discontinued rows takes a reload and drops Plank.
            .FindByDisconMaterial = MaterialGrid.eBoolean.NOT_INCLUDE_DISCON
            .LoadMaterial()
            Assert.Equal(New String() {"Bolt (M6)"}, Column(grd, "ItemNameNo"))
        End With
    End Sub

    <Fact>
    Public Sub ProductContentGrid_lists_the_materials_of_a_product_in_its_named_table()
        NewDatabase(ITEMS)
        Dim grd As ProductContentGrid = Connect(New ProductContentGrid)
        With grd
            .ShowColumn = ProductContentGrid.eGridStyle.Standard
            .FindByItemOrgID = 1
            ' Product 1 is Plank of organization 1. Material 0 puts no limit on the material.
            .FindByProductID = 1
            .FindByMaterialID = 0
            .LoadProductContent()
            ' The table is read by this exact name, so the name is part of what the grid has to
            ' keep.
            Dim rw As DataRow = .DataSet.Tables("dtProduct_Content_Material").Rows(0)
            Assert.Equal(1, CInt(rw.Item("MaterialID")))
            .TransferToVariable()
            Assert.Equal("Bolt (M6)", .psMaterialNameNo)
            ' The volume 4 comes from the one ProductContent row.
            Assert.Equal(4D, .pdMaterialVolume)
            ' Product -1 gives no rows at all, rather than leaving the previous load in place.
            .FindByProductID = -1
            .LoadProductContent()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

    ' Currency 1 Dollar with rates 1.5 from 1 Jan 2020 (old) and 1.6 from 1 Jul 2020.
    Private Shared ReadOnly RATES As String() = {
        "INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (1, N'$', N'Dollar')",
        "INSERT INTO Forex (CurrencyID, ExchangeRate, RateWEFrom, RateWETill, OldRate) VALUES (1, 1.5, '1/1/2020', '6/30/2020', 1)",
        "INSERT INTO Forex (CurrencyID, ExchangeRate, RateWEFrom, OldRate) VALUES (1, 1.6, '7/1/2020', 0)"}

    <Fact>
    Public Sub CurrencyForexGrid_finds_the_rate_in_force_on_a_day_and_the_rates_of_a_period()
        NewDatabase(RATES)
        Dim grd As CurrencyForexGrid = Connect(New CurrencyForexGrid)
        With grd
            .ShowColumn = CurrencyForexGrid.eGridStyle.Currency
            ' 3/1/2020 falls inside the 1/1–6/30/2020 range of the 1.5 rate, so that row is handed
            ' over with its old-rate flag set.
            .FindByRateAsAt = #3/1/2020#
            .LoadCurrencyForex()
            .TransferToVariable()
            Assert.Equal(1, .RowCount)
            Assert.Equal(1.5D, .pmExchangeRate)
            Assert.True(.pbOldRate)
        End With

        Dim grdHistory As CurrencyForexGrid = Connect(New CurrencyForexGrid)
        With grdHistory
            .ShowColumn = CurrencyForexGrid.eGridStyle.DetailForexList
            .SortBy = CurrencyForexGrid.eSortOrder.Currency_Library
            .FindByCurrencyID = 1
            ' The period starts and ends on 1/1/2020, so only the rate that took effect that day
            ' is listed.
            .FindFromRateWEFrom = #1/1/2020#
            .FindTillRateWEFrom = #1/1/2020#
            .LoadCurrencyForex()
            Assert.Equal(1, .RowCount)
            Assert.Equal(1.5D, CDec(Column(grdHistory, "ExchangeRate")(0)))
            ' The rate now in force joins the period's rates.
            .FindOrLastRate = True
            ' FindOrLastRate adds the open-ended 1.6 rate from 7/1/2020, which raises the count to
            ' 2.
            .LoadCurrencyForex()
            Assert.Equal(2, .RowCount)
        End With
    End Sub

    <Fact>
    Public Sub ShipGrid_lists_the_standard_methods_with_the_style_its_form_names_through_the_class()
        NewDatabase("INSERT INTO Ship (OrganizationID, ShipMethod, ShipFee, ShipCharge) VALUES (0, N'Air', 10, 0.05)",
                    "INSERT INTO Ship (OrganizationID, ShipMethod, ShipFee, ShipCharge) VALUES (1, N'Sea', 5, 0)")
        Dim grd As ShipGrid = Connect(New ShipGrid)
        With grd
            ' This grid takes its column style from a ShipGrid constant rather than from an
            ' eGridStyle value as the other grids do.
            .ShowColumn = ShipGrid.SHIP_METHOD
            ' Organization 0 keeps only the Air row. Its ShipCharge of 0.05 is handed over as
            ' pcShipCharge.
            .FindByORGANIZATION_ID = 0
            .LoadShip()
            .TransferToVariable()
            Assert.Equal(1, .RowCount)
            Assert.Equal("Air", .psShipMethod)
            Assert.Equal(0.05D, .pcShipCharge)
        End With
    End Sub

    <Fact>
    Public Sub CategoryGrid_and_DepartmentGrid_hand_over_a_row_that_has_no_icon()
        NewDatabase("INSERT INTO Category (CategoryName) VALUES (N'Steel')",
                    "INSERT INTO Department (DepartmentName) VALUES (N'Sales')")
        Dim grdCategory As CategoryGrid = Connect(New CategoryGrid)
        ' The inserted category and department rows give no icon, and the asserts below expect
        ' Nothing, so TransferToVariable must not fail on the empty icon column.
        grdCategory.LoadCategory()
        grdCategory.TransferToVariable()
        Assert.Equal("Steel", grdCategory.psCategoryName)
        Assert.Null(grdCategory.pgCategoryIcon)
        Dim grdDepartment As DepartmentGrid = Connect(New DepartmentGrid)
        grdDepartment.LoadDepartment()
        grdDepartment.TransferToVariable()
        Assert.Equal("Sales", grdDepartment.psDepartmentName)
        Assert.Null(grdDepartment.pgDepartmentIcon)
    End Sub

    <Fact>
    Public Sub HelpTipGrid_hands_over_a_common_help_row_that_has_no_form()
        NewDatabase()
        Dim grd As HelpTipGrid = Connect(New HelpTipGrid)
        With grd
            .ShowColumn = HelpTipGrid.eGridStyle.FullList_Auto
            .FindByFormID = -2
            .SortBy = HelpTipGrid.eSortOrder.ControlName
            .LoadHelpTip()
            .TransferToVariable()
            ' A common help row has no form, so psFormName is expected to be an empty string.
            Assert.True(.pbCommonHelp)
            Assert.Equal("", .psFormName)
            Assert.Equal("Add", .psHelpTitle)
        End With
    End Sub

    <Fact>
    Public Sub MaterialCostGrid_views_by_a_part_number_that_holds_an_asterisk()
        ' Both part numbers start with M6, so only the text after the asterisk separates Bolt from
        ' Nut.
        NewDatabase("INSERT INTO Item (ItemName, ItemNo) VALUES (N'Bolt', N'M6*20')",
                    "INSERT INTO Item (ItemName, ItemNo) VALUES (N'Nut', N'M6')",
                    "INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)",
                    "INSERT INTO Material (ItemID, OrganizationID) VALUES (2, 1)",
                    "INSERT INTO UnitCost (MaterialID, OrganizationID, Cost) VALUES (1, 1, 2)",
                    "INSERT INTO UnitCost (MaterialID, OrganizationID, Cost) VALUES (2, 1, 1)")
        Dim grd As MaterialCostGrid = Connect(New MaterialCostGrid)
        grd.LoadMaterialCost()
        ' One match is expected, so the asterisk in the view text has to be matched as a plain
        ' character.
        grd.ViewByMaterialNameNo = "M6*20"
        Assert.Equal(New String() {"Bolt (M6*20)"}, Column(grd, "MaterialNameNo"))
    End Sub

    <Fact>
    Public Sub MaterialGrid_views_by_a_part_number_that_holds_an_asterisk()
        NewDatabase("INSERT INTO Item (ItemName, ItemNo) VALUES (N'Bolt', N'M6*20')",
                    "INSERT INTO Item (ItemName, ItemNo) VALUES (N'Nut', N'M6')",
                    "INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)",
                    "INSERT INTO Material (ItemID, OrganizationID) VALUES (2, 1)")
        Dim grd As MaterialGrid = Connect(New MaterialGrid)
        grd.LoadMaterial()
        ' The same check as for MaterialCostGrid, with this grid's own view property and
        ' name-and-number column.
        grd.ViewByItemNameNo = "M6*20"
        Assert.Equal(New String() {"Bolt (M6*20)"}, Column(grd, "ItemNameNo"))
    End Sub

End Class
