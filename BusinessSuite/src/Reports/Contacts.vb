' Lists of contacts (organizations, banks, companies, customers, suppliers, employees, persons) and of
' users and their access levels.

#Region "Organizations"

''' <summary>
''' Declares each contact list and label through its constructor: a base table, the joins that reach
''' its data, the sort, and then the page objects. The tables come from Organization, Bank,
''' Customer, Supplier, Company, Employee, Person, UserAccess or Form. A list calls
''' sbrAddListHeader, then sbrAddColumns, then sbrAddPageFooter in that order, because sbrAddColumns
''' puts its headings into the section declared last (the header's secPageHeader) and opens
''' secDetail itself. A label class skips these helpers and lays out a single secDetail by hand,
''' 4320 twips (three inches) wide. A table read a second time under another name passes its real
''' table as the fourth AddTable argument: Communication as PersonCommunication, and AccessLevel six
''' times over.
''' </summary>
Public Class lsOrganizationDetail : Inherits EagleReport
    Public Sub New()
        ' Organization is added first with no join, and the company's data is reached only through
        ' Organization.CompanyID.
        AddTable("Organization")
        AddTable("Company", "{Organization.CompanyID} = {Company.CompanyID}")
        ' Communication, Country and Field are passed True and Company is not. Country hangs off
        ' Communication rather than Company, so the country comes from the company's communication
        ' record.
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        sbrAddListHeader()
        ' Columns start at left 0, each beginning where the last ends: Branch 2400, Registration
        ' 3840, Field 5280, Phone 6720, Fax 8160, Email 9600, Country 11520. The widths total
        ' 12960, above PAGE_WIDTH (11520), so linHeading is drawn 12960 long and Country starts at
        ' the page width.
        sbrAddColumns(720, "CompanyName|Organization|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "RegistrationNo|Registration No.|{Company.RegistrationNo}|1440", "FieldName|Field|{Field.FieldName}|1440", _
            "PhoneNo|Phone|{Communication.PhoneNo}|1440", "FaxNo|Fax|{Communication.FaxNo}|1440", "Email|Email|{Communication.Email}|1920", _
            "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' One label per organization with the same joins and sort as lsOrganizationDetail, but with no
''' list header, column headings or page footer.
''' </summary>
Public Class lsOrganizationLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Organization")
        AddTable("Company", "{Organization.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        ' secDetail is opened here directly, because no sbrAddColumns call opens it for a label.
        AddSection("secDetail", True)
        ' Name at top 0, place at 240 and country at 960, so three 240-twip lines stay empty
        ' between place and country.
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        ' The empty text at 1200 is the section's lowest object, one line below the country.
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Banks"

''' <summary>
''' Same joins and sort as lsOrganizationDetail with Bank as the base table, and without the
''' registration column.
''' </summary>
Public Class lsBankDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Bank")
        AddTable("Company", "{Bank.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        sbrAddListHeader()
        ' The widths add to exactly 11520 (2400, five of 1440, and 1920), so linHeading equals
        ' PAGE_WIDTH. Lefts run Branch 2400, Field 3840, Phone 5280, Fax 6720, Email 8160, Country
        ' 10080.
        sbrAddColumns(720, "CompanyName|Bank|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FieldName|Field|{Field.FieldName}|1440", "PhoneNo|Phone|{Communication.PhoneNo}|1440", "FaxNo|Fax|{Communication.FaxNo}|1440", _
            "Email|Email|{Communication.Email}|1920", "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Lists the people in charge at each bank. Incharge and Person are joined without True, unlike
''' Communication and Field.
''' </summary>
Public Class lsBankIncharge : Inherits EagleReport
    Public Sub New()
        AddTable("Bank")
        AddTable("Company", "{Bank.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddTable("Incharge", "{Company.CompanyID} = {Incharge.CompanyID}")
        AddTable("Person", "{Incharge.PersonID} = {Person.PersonID}")
        ' Communication is read a second time under the name PersonCommunication. The person's
        ' phone, handphone and email then come from the person's own communication record, while
        ' {Communication...} still means the bank's.
        AddTable("PersonCommunication", "{Person.CommunicationID} = {PersonCommunication.CommunicationID}", True, "Communication")
        ' Sorted by bank name, then by person name within each bank.
        AddSort("{Company.CompanyName}")
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        ' The widths total 11040, under PAGE_WIDTH, so linHeading is 11520 long. Lefts run Branch
        ' 2400, In Charge 3840, Phone 6240, Handphone 7680, Email 9120.
        sbrAddColumns(720, "CompanyName|Bank|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FullName|In Charge|{Person.FullName}|2400", "PhoneNo|Phone|{PersonCommunication.PhoneNo}|1440", _
            "Handphone|Handphone|{PersonCommunication.Handphone}|1440", "Email|Email|{PersonCommunication.Email}|1920")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same positions as lsOrganizationLabel with Bank as the base; each label class repeats them, so a
''' change to one does not reach the others.
''' </summary>
Public Class lsBankLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Bank")
        AddTable("Company", "{Bank.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        AddSection("secDetail", True)
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Customers"

''' <summary>
''' Same as lsBankDetail with Customer as the base, plus a leading Code column.
''' </summary>
Public Class lsCustomerDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Customer")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        sbrAddListHeader()
        ' The 1200-twip Code column shifts every other column right: Customer 1200, Branch 3600,
        ' Field 5040, Phone 6480, Fax 7920, Email 9360, Country 11280. The total of 12720 sets the
        ' length of linHeading.
        sbrAddColumns(720, "CompanyCode|Code|{Company.CompanyCode}|1200", "CompanyName|Customer|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FieldName|Field|{Field.FieldName}|1440", "PhoneNo|Phone|{Communication.PhoneNo}|1440", "FaxNo|Fax|{Communication.FaxNo}|1440", _
            "Email|Email|{Communication.Email}|1920", "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same as lsBankIncharge with Customer as the base; the person's contact data again comes through
''' PersonCommunication.
''' </summary>
Public Class lsCustomerIncharge : Inherits EagleReport
    Public Sub New()
        AddTable("Customer")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddTable("Incharge", "{Company.CompanyID} = {Incharge.CompanyID}")
        AddTable("Person", "{Incharge.PersonID} = {Person.PersonID}")
        ' The alias keeps the customer's Communication and the person's communication apart, so
        ' both can be joined at once.
        AddTable("PersonCommunication", "{Person.CommunicationID} = {PersonCommunication.CommunicationID}", True, "Communication")
        AddSort("{Company.CompanyName}")
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CompanyName|Customer|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FullName|In Charge|{Person.FullName}|2400", "PhoneNo|Phone|{PersonCommunication.PhoneNo}|1440", _
            "Handphone|Handphone|{PersonCommunication.Handphone}|1440", "Email|Email|{PersonCommunication.Email}|1920")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same label layout as the other label classes, listing customers.
''' </summary>
Public Class lsCustomerLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Customer")
        AddTable("Company", "{Customer.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        AddSection("secDetail", True)
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Suppliers"

''' <summary>
''' Same as lsCustomerDetail with Supplier as the base: Code first, total width 12720.
''' </summary>
Public Class lsSupplierDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Supplier")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CompanyCode|Code|{Company.CompanyCode}|1200", "CompanyName|Supplier|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FieldName|Field|{Field.FieldName}|1440", "PhoneNo|Phone|{Communication.PhoneNo}|1440", "FaxNo|Fax|{Communication.FaxNo}|1440", _
            "Email|Email|{Communication.Email}|1920", "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same as lsBankIncharge with Supplier as the base, sorted by supplier name, then person name.
''' </summary>
Public Class lsSupplierIncharge : Inherits EagleReport
    Public Sub New()
        AddTable("Supplier")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddTable("Incharge", "{Company.CompanyID} = {Incharge.CompanyID}")
        AddTable("Person", "{Incharge.PersonID} = {Person.PersonID}")
        AddTable("PersonCommunication", "{Person.CommunicationID} = {PersonCommunication.CommunicationID}", True, "Communication")
        AddSort("{Company.CompanyName}")
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CompanyName|Supplier|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FullName|In Charge|{Person.FullName}|2400", "PhoneNo|Phone|{PersonCommunication.PhoneNo}|1440", _
            "Handphone|Handphone|{PersonCommunication.Handphone}|1440", "Email|Email|{PersonCommunication.Email}|1920")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same label layout, listing suppliers.
''' </summary>
Public Class lsSupplierLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Supplier")
        AddTable("Company", "{Supplier.CompanyID} = {Company.CompanyID}")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        AddSection("secDetail", True)
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Companies"

''' <summary>
''' Company itself is the base table, with no Organization, Bank, Customer or Supplier table in
''' front of it.
''' </summary>
Public Class lsCompanyDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Company")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        sbrAddListHeader()
        ' Same widths as lsBankDetail, totalling exactly 11520.
        sbrAddColumns(720, "CompanyName|Company|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FieldName|Field|{Field.FieldName}|1440", "PhoneNo|Phone|{Communication.PhoneNo}|1440", "FaxNo|Fax|{Communication.FaxNo}|1440", _
            "Email|Email|{Communication.Email}|1920", "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same as lsBankIncharge, starting from Company with no role table in front of it.
''' </summary>
Public Class lsCompanyIncharge : Inherits EagleReport
    Public Sub New()
        AddTable("Company")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddTable("Incharge", "{Company.CompanyID} = {Incharge.CompanyID}")
        AddTable("Person", "{Incharge.PersonID} = {Person.PersonID}")
        ' Communication is read again as PersonCommunication, so the person's and the company's
        ' contact data stay apart.
        AddTable("PersonCommunication", "{Person.CommunicationID} = {PersonCommunication.CommunicationID}", True, "Communication")
        AddSort("{Company.CompanyName}")
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        sbrAddColumns(720, "CompanyName|Company|{Company.CompanyName}|2400", "CompanyBranch|Branch|{Company.CompanyBranch}|1440", _
            "FullName|In Charge|{Person.FullName}|2400", "PhoneNo|Phone|{PersonCommunication.PhoneNo}|1440", _
            "Handphone|Handphone|{PersonCommunication.Handphone}|1440", "Email|Email|{PersonCommunication.Email}|1920")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same label layout, starting from Company.
''' </summary>
Public Class lsCompanyLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Company")
        AddTable("Communication", "{Company.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("Field", "{Company.FieldID} = {Field.FieldID}", True)
        AddSort("{Company.CompanyName}")
        AddSection("secDetail", True)
        AddField("fieCompanyName", "{Company.CompanyName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Employees"

''' <summary>
''' Employee leads to Person, then to the person's Communication. JobPosition is joined by
''' EmployeeID, and Department and Title through JobPosition, all passed True.
''' </summary>
Public Class lsEmployeeDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Employee")
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}")
        AddTable("Communication", "{Person.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("JobPosition", "{Employee.EmployeeID} = {JobPosition.EmployeeID}", True)
        AddTable("Department", "{JobPosition.DepartmentID} = {Department.DepartmentID}", True)
        AddTable("Title", "{JobPosition.TitleID} = {Title.TitleID}", True)
        ' Sorted by employee number, not by name.
        AddSort("{Employee.EmployeeNo}")
        sbrAddListHeader()
        ' The widths total 11280, so linHeading is 11520 long. Lefts run Name 1440, Department
        ' 3840, Title 5280, Joined 6720, Phone 7920, Email 9360.
        sbrAddColumns(720, "EmployeeNo|Employee No.|{Employee.EmployeeNo}|1440", "FullName|Name|{Person.FullName}|2400", _
            "DepartmentName|Department|{Department.DepartmentName}|1440", "TitleName|Title|{Title.TitleName}|1440", _
            "DateJoin|Joined|{Employee.DateJoin}|1200", "PhoneNo|Phone|{Communication.PhoneNo}|1440", "Email|Email|{Communication.Email}|1920")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Here JobPosition is joined without True, unlike in lsEmployeeDetail and lsEmployeeLabel.
''' </summary>
Public Class lsEmployeeByPosition : Inherits EagleReport
    Public Sub New()
        AddTable("Employee")
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}")
        AddTable("JobPosition", "{Employee.EmployeeID} = {JobPosition.EmployeeID}")
        AddTable("Department", "{JobPosition.DepartmentID} = {Department.DepartmentID}", True)
        AddTable("Title", "{JobPosition.TitleID} = {Title.TitleID}", True)
        ' Sorted by department name, then title, then person name, so the rows group by department
        ' and, within it, by title.
        AddSort("{Department.DepartmentName}")
        AddSort("{Title.TitleName}")
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        ' From and Till come from the JobPosition row. The widths total 11040, and Name is the
        ' widest column at 2880.
        sbrAddColumns(720, "DepartmentName|Department|{Department.DepartmentName}|2160", "TitleName|Title|{Title.TitleName}|2160", _
            "EmployeeNo|Employee No.|{Employee.EmployeeNo}|1440", "FullName|Name|{Person.FullName}|2880", _
            "PositionWEFrom|From|{JobPosition.PositionWEFrom}|1200", "PositionWETill|Till|{JobPosition.PositionWETill}|1200")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' An employee label: the person's full name takes the company name's place at top 0, and the
''' labels are sorted by that name.
''' </summary>
Public Class lsEmployeeLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Employee")
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}")
        ' Country is reached through the person's Communication.CountryID, not through a company.
        AddTable("Communication", "{Person.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddTable("JobPosition", "{Employee.EmployeeID} = {JobPosition.EmployeeID}", True)
        AddSort("{Person.FullName}")
        AddSection("secDetail", True)
        AddField("fieFullName", "{Person.FullName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Persons"

''' <summary>
''' Person is the base table with no employee or company link. The widths total 11040, with Name
''' 2880 and Email 2400.
''' </summary>
Public Class lsPersonDetail : Inherits EagleReport
    Public Sub New()
        AddTable("Person")
        AddTable("Communication", "{Person.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        sbrAddColumns(720, "FullName|Name|{Person.FullName}|2880", "IdentityNo|Identity No.|{Person.IdentityNo}|1440", _
            "PhoneNo|Phone|{Communication.PhoneNo}|1440", "Handphone|Handphone|{Communication.Handphone}|1440", _
            "Email|Email|{Communication.Email}|2400", "CountryName|Country|{Country.CountryName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same label layout as lsEmployeeLabel, starting from Person.
''' </summary>
Public Class lsPersonLabel : Inherits EagleReport
    Public Sub New()
        AddTable("Person")
        AddTable("Communication", "{Person.CommunicationID} = {Communication.CommunicationID}", True)
        AddTable("Country", "{Communication.CountryID} = {Country.CountryID}", True)
        AddSort("{Person.FullName}")
        AddSection("secDetail", True)
        AddField("fieFullName", "{Person.FullName}", 0, 0, 4320)
        AddField("fiePlace", "{Communication.Place}", 0, 240, 4320)
        AddField("fieCountryName", "{Country.CountryName}", 0, 960, 4320)
        AddText("nblSpace", "", 0, 1200, 4320)
    End Sub
End Class

#End Region

#Region "Users"

''' <summary>The users (persons with a user name) and their access level in each module.</summary>
Public Class lsUserAccess : Inherits EagleReport
    Public Sub New()
        ' The UserAccess table is read under the name UserLevel. As the first table it has an
        ' empty join and False; the module joins below refer to it as UserLevel.
        AddTable("UserLevel", "", False, "UserAccess")
        AddTable("Person", "{UserLevel.PersonID} = {Person.PersonID}")
        ' Each module's level by the name the User Editor shows (AccessLevel); 0, no level, prints blank.
        For Each sModule As String In New String() {"Purchasing", "Invoicing", "Warehousing", "ProductSale", "FinanceTool", "Contact"}
            ' For "Contact" this adds a ContactLevel alias of AccessLevel, joined on
            ' {UserLevel.Contact} = {ContactLevel.AccessID}. The module name serves both as the
            ' UserLevel column and as the alias prefix, so the array and the column list below
            ' must name the same six modules.
            AddTable(sModule & "Level", "{UserLevel." & sModule & "} = {" & sModule & "Level.AccessID}", True, "AccessLevel")
        Next
        AddSort("{Person.FullName}")
        sbrAddListHeader()
        ' Each {<Module>Level.UserLevel} is the level name read from that module's own AccessLevel
        ' alias. The six module columns are 1080 wide each, and the total width is 11040.
        sbrAddColumns(720, "FullName|Name|{Person.FullName}|2400", "UserName|User Name|{Person.UserName}|1440", _
            "Purchasing|Purchasing|{PurchasingLevel.UserLevel}|1080", "Invoicing|Invoicing|{InvoicingLevel.UserLevel}|1080", _
            "Warehousing|Warehousing|{WarehousingLevel.UserLevel}|1080", "ProductSale|Product Sale|{ProductSaleLevel.UserLevel}|1080", _
            "FinanceTool|Finance Tool|{FinanceToolLevel.UserLevel}|1080", "Contact|Contact|{ContactLevel.UserLevel}|1080", _
            "IsGlobal|Global|{UserLevel.IsGlobal}|720")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>The forms of the menus and the access level each module needs for them.</summary>
Public Class lsAccessLevel : Inherits EagleReport
    ''' <summary>
    ''' Form is the base table; each form's required level per module comes from its own alias of
    ''' AccessLevel.
    ''' </summary>
    Public Sub New()
        AddTable("Form")
        ' Each module's level by name, as in lsUserAccess; 0 prints blank.
        For Each sModule As String In New String() {"Purchasing", "Invoicing", "Warehousing", "ProductSale", "FinanceTool", "Contact"}
            ' For "Purchasing" this joins {Form.Purchasing} = {PurchasingLevel.AccessID}. The
            ' array must match the module columns in sbrAddColumns.
            AddTable(sModule & "Level", "{Form." & sModule & "} = {" & sModule & "Level.AccessID}", True, "AccessLevel")
        Next
        ' FormTypeID is sorted on but not printed, so menus group by form type and run
        ' alphabetically by menu text within each type.
        AddSort("{Form.FormTypeID}")
        AddSort("{Form.MenuText}")
        sbrAddListHeader()
        ' The Menu column is 3120 wide, and the total of 10320 leaves linHeading at PAGE_WIDTH.
        sbrAddColumns(720, "MenuText|Menu|{Form.MenuText}|3120", _
            "Purchasing|Purchasing|{PurchasingLevel.UserLevel}|1080", "Invoicing|Invoicing|{InvoicingLevel.UserLevel}|1080", _
            "Warehousing|Warehousing|{WarehousingLevel.UserLevel}|1080", "ProductSale|Product Sale|{ProductSaleLevel.UserLevel}|1080", _
            "FinanceTool|Finance Tool|{FinanceToolLevel.UserLevel}|1080", "Contact|Contact|{ContactLevel.UserLevel}|1080", _
            "IsGlobal|Global|{Form.IsGlobal}|720")
        sbrAddPageFooter()
    End Sub
End Class

#End Region
