Imports System.Data.SqlClient

''' <summary>
''' Lookup combo box. DisplayField names the list (fields, countries, companies, persons, document
''' numbers ...); the Find* properties narrow the SELECT of the next LoadDataSet, the ViewBy*
''' properties filter the loaded rows at once. Row 0 of every list is the blank entry (ID 0).
''' </summary>
Public Class FieldComboBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Enum
    '-----------------------------------------------------------------------------------------------------
#Region "Enum"

    ''' <summary>
    ''' The list to load. Spellings of one list share its value.
    ''' </summary>
    Public Enum eField As Integer
        ' 0 Field (trade field) names
        FieldName = 0 : FIELD_NAME = 0 : fldFieldName = 0 : AbbName = 0 : Acronym = 0 : COMPANY_NAME = 0
        eGroup = 0 : Field = 0 : FieldNameZH_CN = 0 : MasterFields_Code_Name = 0 : 字域名 = 0
        CollectedFieldName = 0 : Customer = 0 : Name = 0
        ' 1 Categories
        CategoryName = 1 : CATEGORY_NAME = 1 : CategoryNameNo = 1 : CategoryNameANDNo = 1
        CategoryNameWithMaterial = 1 : CategoryName_ZH_CN = 1 : fldCategoryName = 1 : eCatergory = 1
        MasterProducts_Code_Name = 1 : Word = 1 : Product = 1
        ' 2 Countries, 3 states, 4 cities
        CountryName = 2 : Country = 2 : CountryNameAlias = 2 : EN_Full_Name = 2
        StateName = 3 : State = 3
        CityName = 4 : City = 4
        ' 5 Currencies by name
        CurrencyName = 5 : CurrencyCountry = 5 : Currency = 5
        ' 6 Payment modes, 7 ship methods
        PaymentMode = 6 : PayName = 6 : PAYMENT_MODE = 6 : PAYMENT_MODE_NAME = 6 : PaymentModeFullName = 6
        DAYS_COUNT_TERM = 6 : Payment_Code = 6
        ShipMethod = 7 : SHIP_METHOD = 7 : CODE_OF_SHIP_METHOD = 7 : ShipMethodFullName = 7 : Ship_Code = 7
        ' 8 - 15 Small lookup tables
        DepartmentName = 8
        TitleName = 9
        SaluteName = 10 : Title = 10
        GenderName = 11 : Gender = 11
        ReportTypeName = 12
        ReportName = 13
        DocumentName = 14
        UnitSign = 15 : Field_UnitCode = 15
        ' 16 Account types, 17 accounts, 18 user access levels
        AccountTypeName = 16 : AccountType = 16 : ACCOUNT_TYPE_NO = 16 : AccountTypeWithAccount = 16
        AccountCodeNo = 17 : AccountNo = 17 : ACCOUNT_NO = 17 : AccountCodeName = 17
        CompanyCodeAccountNameNo = 17
        UserLevel = 18
        ' 19 Materials or products (item name and number)
        ItemNameNo = 19 : ITEM_NAME_NO = 19 : ItemNameNoSpecNo = 19 : eItemNameNo = 19
        fldProductIDNameNo = 19 : ProductNameNo = 19
        ' 20 Suppliers, 21 customers, 22 - 24, 26, 27, 30, 32 those with documents of a kind
        SupplierNameBranch = 20 : SUPPLIER_CODE_COMPANY_NAME = 20 : FAMILY_NAME_COMPANY_NAME = 20
        CustomerNameBranch = 21 : CustomerNameShort = 21 : Customer_Code_Name = 21 : fcbCustomer = 21
        供應商公司名稱及分行 = 22 : Supplier = 22
        SupplierBranch = 23 : 供應商名和分行 = 23
        SUPPLIER_NAME = 24 : SupplierName = 24 : ViewSupplierIDNameBranch = 24
        ' 25 Currencies by symbol
        Symbol = 25 : CurrencyID = 25
        顯示客單 = 26 : CustomerNameFull = 26 : eCustomerBranch = 26 : CompanyNameBranch_ZH_CN = 26
        AbbName_WithDeliveryUnCollect = 27 : CustomerWithDeliveryUnCollect = 27
        CUSTOMER_BRANCH_ID_CompanyNameBranch = 27
        ' 28 Organizations, 29 companies of any group
        OrganizationNameBranch = 28 : ORGANIZATION_NAME = 28 : COMPANY_NAME_DEPARTMENT_NAME_OFFICE_NAME = 28
        DIS_ORGANIZATION = 28
        CompanyNameBranch = 29 : COMPANY_NAME_BRANCH = 29 : Company = 29
        CompanyNameBusinessRegistryBranchALL = 29
        DeliveryInstIDAndCompanyNameBranchAndDone = 30
        ' 31 Persons
        FullName = 31 : PersonName = 31 : PersonAttention = 31 : PERSON_NAME = 31 : DeliveryAttention = 31
        Person_Code_Family_Phone = 31 : FAMILY_NAME_and_SURNAME = 31 : PersonNameFullIdentity = 31
        fcbPerson = 31
        fldCompanyIDNameBranch = 32
        ' 33 - 38, 40 - 46 Document numbers
        QuoteNo = 33 : MATERIAL_QUOTE_NO = 33
        PurchaseNo = 34 : PURCHASE_INST_NO = 34 : PurchaseInst = 34 : 交收採購訂單指示證 = 34
        PurchaseNoToBill = 34
        ReceiveNo = 35 : RecieveNo = 35 : 供應商送貨單號 = 35 : ReceiveNoToBill = 35
        BillNo = 36 : SupplierBillNo = 36 : BILLINSTALMENTNOCUR = 36 : BillNoToBill = 36
        索款指示證號碼 = 37
        BuyNo = 38 : 名稱 = 38 : BANK_NAME_BANK_ACCOUNT_NO = 38
        ' 39 Reports with their file names (ReportFile), as the report importer lists them
        ReportFile = 39
        OfferNo = 40 : Offer_No = 40
        OrderNo = 41 : OrderInstructionNo = 41 : SaleOrderNo = 41 : OrderNo_NoInvoice = 41
        DeliveryNo = 42 : DeliveryNo_InvoiceWithDelivery = 42 : DeliveryInst = 42
        DELIVERY_INST_ID_DeliveryNo = 42
        InvoiceNo = 43 : CustomerInvoiceInstInvoiceID = 43 : InvoiceNo_ByCustomerID = 43
        CustomerInvoiceNo = 43 : InvoiceInst = 43
        SaleNo = 44 : NoAndAmountDesc = 44 : fcbSaleInstID = 44
        VoucherNo = 45
        ReturnNo = 46
    End Enum

    ''' <summary>
    ''' All (0) leaves the condition out; Yes (1) and No (2) test the flag.
    ''' </summary>
    Public Enum eBoolean As Integer
        All = 0 : Both = 0 : Any = 0 : None = 0 : bolNone = 0 : eUnSpecified = 0 : [Default] = 0
        Null = 0 : Irrelevant = 0 : YES_NO = 0 : ShowBoth = 0 : BothBoolean = 0 : Both_Boolean = 0
        OptionAll = 0 : 全部 = 0 : 不限 = 0
        Yes = 1 : [True] = 1 : TrueValue = 1 : eTrue = 1 : BooleanTrue = 1 : IsTrue = 1 : TRUE_ONLY = 1
        OptionYes = 1 : 是 = 1 : Done = 1
        No = 2 : [False] = 2 : FalseValue = 2 : eFalse = 2 : BooleanFalse = 2 : IsFalse = 2
        FALSE_ONLY = 2 : OptionNo = 2 : 否 = 2 : F = 2 : UnDone = 2 : vbNo = 2 : Valid = 2
        NOT_INCLUDE_DISCON = 2 : eValue = 2
    End Enum

    ''' <summary>
    ''' Which masters a company, field or country list is drawn from.
    ''' </summary>
    Public Enum eCompanyGroup As Integer
        All = 0 : DisplayAll = 0 : Master = 0 : MasterGroup = 0 : MasterOrganizationIDs = 0
        MasterAndClientFieldID = 0 : BySpecificGroup = 0 : fmGrp_1NAndFmGrp_2N = 0
        Unspecified = 1 : Unspecific = 1 : UnSpecifiedValue = 1 : None = 1 : General = 1
        Bank = 2 : BankNameBranch = 2 : ExceptBankValue = 2
        Supplier = 3 : SupplierNameBranch = 3 : ExceptSupplierValue = 3 : SUPPLIER_ONLY = 3 : SUPPLIERS = 3
        Suppiler = 3 : QuoteSupplier = 3 : WithGroup = 3 : IsNotDistributor = 3 : OrganizationSupplier = 3
        SelfCompany = 3 : 自己 = 3 : 啟用中 = 3 : CUSTOMER_SUPPLIER_STAFF = 3
        Customer = 4 : CustomerNameBranch = 4 : ExceptCustomerValue = 4 : Debtors = 4 : eCustomer = 4
        cgpCustomerID = 4 : HasCustomer = 4 : OfferCustomer = 4 : UseInCustomerInvoice = 4 : Group = 4
        Business = 4 : Output = 4
        Organization = 5 : OrganizationNameBranch = 5 : ExceptOrganizationValue = 5 : Corporation = 5
        EMPLOYEES = 5 : Delivery = 5
    End Enum

    ''' <summary>
    ''' No (0) gives a pick-only list; Yes (2) lets the user type.
    ''' </summary>
    Public Enum eEditable As Integer
        No = 0 : NotEditable = 0 : NoEdit = 0 : [Nothing] = 0 : [ReadOnly] = 0 : NotAllow = 0 : NotEdit = 0
        Read_Only = 0 : [False] = 0 : IsFalse = 0 : Unchecked = 0 : None = 0 : edtNo = 0
        NotAllowToAddEdit = 0 : 否 = 0 : X = 0 : eFalse = 0 : RegistedDataOnly = 0 : Blank = 0
        DoNotAllow = 0 : AllowEdit_False = 0 : No_0 = 0 : Disable = 0 : Person = 0 : Apply1 = 0
        SuitForm = 0
        Yes = 2 : ALL = 2 : System = 2 : Add = 2 : Modified = 2 : Copy = 2 : ReadAndWrite = 2 : Rewrite = 2
        Addable = 2 : [True] = 2 : edtAllowEdit = 2 : Show_and_Hide_button = 2 : Allow = 2 : Yes_2 = 2
        AllowAdd = 2 : Customization = 2 : Editable = 2 : Edit = 2 : Auto = 2 : Force_Lowercase = 2
        ForeEditableField = 2 : AllowToEditOrAdd = 2 : 類似 = 2 : CanEdit = 2 : Indeterminate = 2
    End Enum

    ''' <summary>
    ''' Categories (and items) of materials, of products, or of both.
    ''' </summary>
    Public Enum eItemGroup As Integer
        MaterialItemGroup = 0
        MATERIAL = 1 : 原料 = 1 : MaterialAll = 1 : OrganizationMaterial = 1 : Specific = 1
        WAREHOUSE_PHYSICAL_STOCK = 1 : PRODUCT_ONLY = 1
        Product = 2 : ProductMaterial = 2 : PersistentInventoryFinishedGoodCategoryID = 2
        itgProductID = 2 : eProductAndMachine = 2 : SIZE_Category = 2 : Everything = 2 : ItemAllGroup = 2
        Item_Product = 2
    End Enum

    ''' <summary>
    ''' None lists no access level; Purchasing and Organization list them all.
    ''' </summary>
    Public Enum eLicenseFor As Integer
        None = 0
        Purchasing = 1
        Organization = 2
    End Enum

    ''' <summary>
    ''' Organizations of the person (FindByMasterPersonID) as employee, as staff of a master, or both.
    ''' </summary>
    Public Enum ePersonGroup As Integer
        ALL = 0
        EMP = 1
        MAS = 2
    End Enum

    Public Enum eVoucherType As Integer
        Receipt = 1
        PaymentVoucher = 2
    End Enum

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Connection and state
    '-----------------------------------------------------------------------------------------------------
#Region "Properties"

    Private _ServerName As String = "(local)"
    Private _Database As String = "Eagle1"
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' True except while LoadDataSet runs, so code reacting to list events can tell a reload from
    ''' normal use.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    ''' <summary>
    ''' True while the box changes its own rows or selection. It is exposed through NotSystemChange,
    ''' and each setter that raises it clears it again before returning.
    ''' </summary>
    Private bSystemChange As Boolean
    ''' <summary>
    ''' Rebuilt from the server, database and login values at every load, so changing ServerName,
    ''' Database, UserID or Password takes effect only at the next LoadDataSet.
    ''' </summary>
    Private sEagleControlString As String
    ''' <summary>
    ''' Replaced by a new DataSet at every load. Its only table, dtField, holds the loaded rows, and
    ''' sbrWord, sbrApplyView and SelectedValue reach that table as Tables(0).
    ''' </summary>
    Private dsField As New DataSet
    ''' <summary>
    ''' The view bound as DataSource. Its RowFilter carries the ViewBy, ViewOr and HideBy terms, and
    ''' each load builds a new view over the new table.
    ''' </summary>
    Private dvField As New DataView

    ''' <summary>
    ''' Read only by the next load. Setting it neither reloads the list nor changes the current
    ''' members.
    ''' </summary>
    Private _DisplayField As eField
    Private _AllowEdit As eEditable
    Private _Mandatory As Boolean
    Private _Word As String
    ' The members the last load chose itself; a caller's own choice is kept.
    Private sAutoDisplayMember As String = ""
    Private sAutoValueMember As String = ""
    ' Row 0 is the blank entry the load added.
    Private bBlankRow As Boolean

    'サーバー名をセット
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            ' Nothing compares equal to an empty string in Visual Basic, so assigning Nothing also
            ' restores the default server name.
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    'データベース名をセット
    Public Property Database() As String
        Get
            Return _Database
        End Get
        Set(ByVal Value As String)
            _Database = Value
            ' As with ServerName, an empty value or Nothing falls back to the default database
            ' name.
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    ''' <summary>
    ''' Empty means Windows integrated security.
    ''' </summary>
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            ' Nothing or an empty value makes the next load use integrated security. Any other
            ' value puts a User ID and a Password into the connection string.
            _UserID = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            ' Read only when UserID is not empty. With integrated security the password is left
            ' out of the connection string.
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' False only while LoadDataSet fills and binds the list.
    ''' </summary>
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property

    ''' <summary>
    ''' False while the box changes its own selection (load, view filter, ResetBox), so handlers
    ''' act only on the user's changes and on the caller's.
    ''' </summary>
    Public ReadOnly Property NotSystemChange() As Boolean
        Get
            Return Not bSystemChange
        End Get
    End Property

    Public ReadOnly Property IsBlank() As Boolean
        Get
            ' Text made only of spaces counts as blank. When the blank entry is selected it shows
            ' the Word text, so a box with Word set is not blank.
            Return Trim(Text) = ""
        End Get
    End Property

    Public WriteOnly Property DisplayField() As eField
        Set(ByVal Value As eField)
            ' Takes effect at the next LoadDataSet. The rows and members already loaded stay until
            ' then.
            _DisplayField = Value
        End Set
    End Property

    ''' <summary>
    ''' No: the user picks from the list and cannot type; the program may still set Text.
    ''' </summary>
    Public Property AllowEdit() As eEditable
        Get
            Return _AllowEdit
        End Get
        Set(ByVal Value As eEditable)
            ' Read on every key press, so a change applies at once without reloading the list.
            _AllowEdit = Value
        End Set
    End Property

    Public Property Mandatory() As Boolean
        Get
            Return _Mandatory
        End Get
        Set(ByVal Value As Boolean)
            _Mandatory = Value
        End Set
    End Property

    ''' <summary>
    ''' The text shown by the blank entry (ID 0), e.g. a name typed instead of picked.
    ''' </summary>
    Public Property Word() As String
        Get
            Return _Word
        End Get
        Set(ByVal Value As String)
            _Word = Value
            ' Once a list is loaded, sbrWord writes the new text into row 0 at once. Before the
            ' first load it returns without doing anything, and the next load writes the text
            ' after binding.
            sbrWord()
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marking the key as handled before the base call keeps the character out of the edit
        ' part. Arrow keys come through KeyDown, not KeyPress, so they still move through the
        ' list.
        If _AllowEdit <> eEditable.Yes Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Delete raises no KeyPress, so it has to be blocked here. Backspace does raise KeyPress
        ' and is blocked in OnKeyPress instead.
        If _AllowEdit <> eEditable.Yes And e.KeyCode = Keys.Delete Then e.Handled = True
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>
    ''' A name typed in full picks its entry when the box is left, as Text set by code does, so
    ''' SelectedValue is the ID of the name shown.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        ' Assigning Text makes the combo box look for an item with exactly that text and select
        ' it. A blank box is skipped, so leaving it empty keeps the current selection.
        If Not IsBlank Then Text = Text
        MyBase.OnLeave(e)
    End Sub

    ''' <summary>
    ''' A value is matched in the type of the list's value column, so a Short ID finds an Integer
    ''' value and the other way round.
    ''' </summary>
    Public Shadows Property SelectedValue() As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(ByVal Value As Object)
            Dim ex As Exception
            ' The conversion runs only once a table is loaded and ValueMember is one of its
            ' columns. Nothing, DBNull and any value set before the first load reach the base
            ' property unchanged.
            If Not Value Is Nothing AndAlso Not IsDBNull(Value) AndAlso dsField.Tables.Count > 0 AndAlso ValueMember <> "" Then
                If dsField.Tables(0).Columns.Contains(ValueMember) Then
                    Try
                        ' Example: an Integer 12 for a Short value column becomes Short 12, which
                        ' the base lookup can match. A value that fails to convert, such as text
                        ' or 70000 for a Short column, is passed on as given.
                        Value = Convert.ChangeType(Value, dsField.Tables(0).Columns(ValueMember).DataType)
                    Catch ex
                    End Try
                End If
            End If
            MyBase.SelectedValue = Value
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' Runs the SELECT of DisplayField with the Find* conditions and binds the rows, blank entry first,
    ''' through the current ViewBy filter. Errors are shown, not thrown.
    ''' </summary>
    Public Sub LoadDataSet()
        ' Both flags bracket the whole fill and bind. Events raised while DataSource is replaced
        ' therefore see NotLoadDataSet and NotSystemChange as False. Errors inside the query and
        ' binding are caught in sbrFillField, so the flags are reset in that case.
        _NotLoadDataSet = False
        bSystemChange = True
        sbrFillField()
        bSystemChange = False
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Back to the blank entry and no typed text.
    ''' </summary>
    Public Sub ResetBox()
        ' Marked as a system change so that selection handlers can tell this reset from a pick
        ' made by the user.
        bSystemChange = True
        If Items.Count > 0 Then
            ' On most lists row 0 is the blank entry. On the currency and organization lists row 0
            ' is the first database row (currency 0 or organization 0), and that row is what gets
            ' selected here.
            SelectedIndex = 0
            ' Setting Text as well clears anything typed. For the blank entry the text becomes the
            ' Word text, or empty when Word is not set.
            Text = GetItemText(Items(0))
        Else
            ' No items means no load yet, or a list that came back empty. In that case there is no
            ' selection and no text.
            SelectedIndex = -1
            Text = ""
        End If
        bSystemChange = False
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' The row sources a load can build. Several eField values map to one member. Bank and Company
    ''' are reached only through value 29 with FindByCompanyGroup, or through a caller's
    ''' ValueMember.
    ''' </summary>
    Private Enum eList
        Field
        Category
        Country
        State
        City
        Currency
        Payment
        Ship
        Department
        Title
        Salute
        Gender
        ReportType
        Report
        Document
        Unit
        AccountType
        Account
        Access
        Material
        Product
        Company
        Supplier
        Customer
        Bank
        Organization
        Person
        Quote
        Purchase
        Receive
        Bill
        Debit
        Buy
        [Return]
        Offer
        Order
        Delivery
        Invoice
        Sale
        Voucher
    End Enum

    ' データの取得
    Private Sub sbrFillField()
        Dim scn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim dt As DataTable
        Dim ex As Exception
        Dim eKind As eList

        ' ログインチェック
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                            ";DataBase =" & _Database & _
                            ";Integrated Security=SSPI; " & _
                            "Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; " & _
                            "DataBase =" & _Database & "; " & _
                            "User ID=" & 取連線字串值(_UserID) & "; " & _
                            "Password=" & 取連線字串值(_Password) & "; "
        End If

        ' A new connection is made for each load. The adapter opens and closes it itself during
        ' Fill, and the Close in Finally also covers a failure that happens before Fill runs.
        scn = New SqlConnection(sEagleControlString)
        cmd = New SqlCommand
        cmd.Connection = scn

        Try
            ' The list kind is settled first, because fcnSelect adds to cmd only the parameters
            ' used by that list's SELECT.
            eKind = fcnList()
            ' Parameters are added to cmd while the text is built, so the command is complete as
            ' soon as CommandText is set.
            cmd.CommandText = fcnSelect(eKind, cmd)
            da = New SqlDataAdapter(cmd)

            ' A new DataSet each time, so no rows and no blank entry of the previous load remain.
            ' The view terms in the hash tables are kept and applied again below.
            dsField = New DataSet
            da.Fill(dsField, "dtField")
            dt = dsField.Tables("dtField")
            ' Currency 0 (local) and organization 0 (head office) are rows of their own.
            bBlankRow = (eKind <> eList.Currency And eKind <> eList.Organization)
            ' The blank row is inserted before the view is built, so it is row 0 of both the table
            ' and the view.
            If bBlankRow Then sbrBlankRow(dt, eKind)

            dvField = New DataView(dt)
            ' The old list goes first, so new members are not checked against the old table.
            DataSource = Nothing
            ' Members are fixed while nothing is bound, so the new DataSource binds directly to
            ' the right columns.
            sbrMember(dt, eKind)
            ' The filter is set before the view is bound, so the box never lists rows that a
            ' ViewBy or HideBy term excludes, not even briefly.
            dvField.RowFilter = fcnRowFilter(dt)
            DataSource = dvField
            ' Word is written into the blank row after binding, so the entry shows the current
            ' text.
            sbrWord()
        Catch ex
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The list of DisplayField. A ValueMember the caller set picks the list when it names another
    ''' list than DisplayField does (one spelling stands for different lists in different forms).
    ''' </summary>
    Private Function fcnList() As eList
        ' fcnListOfField gives the list of DisplayField. The ValueMember test below may replace
        ' it.
        Dim eField As eList = fcnListOfField(_DisplayField)
        Dim sValue As String = ValueMember

        ' No ValueMember, or the one a previous load picked, keeps DisplayField's list. Example:
        ' DisplayField 29 with group All loads companies, but a caller's ValueMember SupplierID
        ' switches the box to the supplier list.
        If sValue = "" Or sValue = sAutoValueMember Then Return eField
        Select Case sValue
            Case "SupplierID"
                If eField = eList.Supplier Then Return eField
                Return eList.Supplier
            Case "CustomerID"
                If eField = eList.Customer Then Return eField
                Return eList.Customer
            Case "OrganizationID" : Return eList.Organization
            Case "CompanyID" : Return eList.Company
            Case "BankID" : Return eList.Bank
            Case "MaterialID" : Return eList.Material
            Case "ProductID" : Return eList.Product
            Case "FieldID" : Return eList.Field
            Case "CategoryID" : Return eList.Category
            Case "CountryID" : Return eList.Country
            Case "StateID" : Return eList.State
            Case "CityID" : Return eList.City
            Case "CurrencyID" : Return eList.Currency
            Case "PaymentID" : Return eList.Payment
            Case "ShipID" : Return eList.Ship
            Case "PersonID" : Return eList.Person
            Case "AccountID" : Return eList.Account
            Case "AccountTypeID" : Return eList.AccountType
            Case "BillInstID"
                ' Bills and debit notes share the BillInstID value column. Only a DisplayMember of
                ' DebitNo selects the debit note list.
                If DisplayMember = "DebitNo" Then Return eList.Debit
                Return eList.Bill
        End Select
        ' Any other ValueMember leaves DisplayField's list in place. sbrMember then keeps that
        ' member only if the loaded table has such a column.
        Return eField
    End Function

    Private Function fcnListOfField(ByVal eValue As eField) As eList
        ' Works on the number alone, so every spelling of a value arrives here the same way. A
        ' number that no Case names, such as 47, loads the field list.
        Select Case CInt(eValue)
            Case 0 : Return eList.Field
            Case 1 : Return eList.Category
            Case 2 : Return eList.Country
            Case 3 : Return eList.State
            Case 4 : Return eList.City
            ' 5 and 25 both read the currency table. fcnMembers shows CurrencyName for 5 and
            ' Symbol for 25.
            Case 5, 25 : Return eList.Currency
            Case 6 : Return eList.Payment
            Case 7 : Return eList.Ship
            Case 8 : Return eList.Department
            Case 9 : Return eList.Title
            Case 10 : Return eList.Salute
            Case 11 : Return eList.Gender
            Case 12 : Return eList.ReportType
            Case 13, 39 : Return eList.Report
            Case 14 : Return eList.Document
            Case 15 : Return eList.Unit
            Case 16 : Return eList.AccountType
            Case 17 : Return eList.Account
            Case 18 : Return eList.Access
            Case 19
                ' Value 19 follows FindByItemGroup. Only Product gives the product list;
                ' MaterialItemGroup, MATERIAL and any other number give materials.
                If _ItemGroup = eItemGroup.Product Then Return eList.Product
                Return eList.Material
            Case 20, 22, 23, 24 : Return eList.Supplier
            Case 21, 26, 27, 30, 32 : Return eList.Customer
            Case 28 : Return eList.Organization
            Case 29
                ' Groups All and Unspecified, and any number not named here, fall through to the
                ' whole company list.
                Select Case _CompanyGroup
                    Case eCompanyGroup.Bank : Return eList.Bank
                    Case eCompanyGroup.Supplier : Return eList.Supplier
                    Case eCompanyGroup.Customer : Return eList.Customer
                    Case eCompanyGroup.Organization : Return eList.Organization
                End Select
                Return eList.Company
            Case 31 : Return eList.Person
            Case 33 : Return eList.Quote
            Case 34 : Return eList.Purchase
            Case 35 : Return eList.Receive
            Case 36 : Return eList.Bill
            Case 37 : Return eList.Debit
            Case 38 : Return eList.Buy
            Case 40 : Return eList.Offer
            Case 41 : Return eList.Order
            Case 42 : Return eList.Delivery
            Case 43 : Return eList.Invoice
            Case 44 : Return eList.Sale
            Case 45 : Return eList.Voucher
            Case 46 : Return eList.Return
        End Select
        Return eList.Field
    End Function

    ''' <summary>
    ''' The default display and value columns of a list.
    ''' </summary>
    Private Function fcnMembers(ByVal eKind As eList) As String()
        ' The display column comes first and the value column second. sbrMember uses them whenever
        ' the caller set no member, or one the loaded table does not have.
        Select Case eKind
            Case eList.Field : Return New String() {"FieldName", "FieldID"}
            Case eList.Category : Return New String() {"CategoryName", "CategoryID"}
            Case eList.Country : Return New String() {"CountryName", "CountryID"}
            Case eList.State : Return New String() {"StateName", "StateID"}
            Case eList.City : Return New String() {"CityName", "CityID"}
            Case eList.Currency
                ' Currency is the only list whose display column depends on the exact DisplayField
                ' number, not just on the list kind.
                If CInt(_DisplayField) = 25 Then Return New String() {"Symbol", "CurrencyID"}
                Return New String() {"CurrencyName", "CurrencyID"}
            Case eList.Payment : Return New String() {"PaymentMode", "PaymentID"}
            Case eList.Ship : Return New String() {"ShipMethod", "ShipID"}
            Case eList.Department : Return New String() {"DepartmentName", "DepartmentID"}
            Case eList.Title : Return New String() {"TitleName", "TitleID"}
            Case eList.Salute : Return New String() {"SaluteName", "SaluteID"}
            Case eList.Gender : Return New String() {"GenderName", "GenderID"}
            Case eList.ReportType : Return New String() {"ReportTypeName", "ReportTypeID"}
            Case eList.Report : Return New String() {"ReportName", "ReportID"}
            Case eList.Document : Return New String() {"DocumentName", "DocumentID"}
            Case eList.Unit : Return New String() {"UnitSign", "UnitID"}
            Case eList.AccountType : Return New String() {"AccountTypeName", "AccountTypeID"}
            Case eList.Account : Return New String() {"AccountCodeNo", "AccountID"}
            Case eList.Access : Return New String() {"UserLevel", "AccessID"}
            Case eList.Material : Return New String() {"ItemNameNo", "MaterialID"}
            Case eList.Product : Return New String() {"ItemNameNo", "ProductID"}
            Case eList.Company : Return New String() {"CompanyNameBranch", "CompanyID"}
            Case eList.Supplier : Return New String() {"CompanyNameBranch", "SupplierID"}
            Case eList.Customer : Return New String() {"CompanyNameBranch", "CustomerID"}
            Case eList.Bank : Return New String() {"CompanyNameBranch", "BankID"}
            Case eList.Organization : Return New String() {"CompanyNameBranch", "OrganizationID"}
            Case eList.Person : Return New String() {"FullName", "PersonID"}
            Case eList.Quote : Return New String() {"QuoteNo", "QuoteID"}
            Case eList.Purchase : Return New String() {"PurchaseNo", "PurchaseInstID"}
            Case eList.Receive : Return New String() {"ReceiveNo", "ReceiveInstID"}
            Case eList.Bill : Return New String() {"BillNo", "BillInstID"}
            Case eList.Debit : Return New String() {"DebitNo", "BillInstID"}
            Case eList.Buy : Return New String() {"BuyNo", "BuyInstID"}
            Case eList.Return : Return New String() {"ReturnNo", "ReturnInstID"}
            Case eList.Offer : Return New String() {"OfferNo", "OfferID"}
            Case eList.Order : Return New String() {"OrderNo", "OrderInstID"}
            Case eList.Delivery : Return New String() {"DeliveryNo", "DeliveryInstID"}
            Case eList.Invoice : Return New String() {"InvoiceNo", "InvoiceInstID"}
            Case eList.Sale : Return New String() {"SaleNo", "SaleInstID"}
            Case eList.Voucher : Return New String() {"VoucherNo", "VoucherID"}
        End Select
        ' Reached only for a value outside eList. sbrMember would then set both members to empty.
        Return New String() {"", ""}
    End Function

    ''' <summary>
    ''' Keeps the caller's DisplayMember and ValueMember when the table has them; otherwise takes
    ''' the list's own.
    ''' </summary>
    Private Sub sbrMember(ByVal dt As DataTable, ByVal eKind As eList)
        Dim sMember() As String = fcnMembers(eKind)

        ' Three cases take the default display column: none is set, the current one was picked by
        ' the last load, or a caller's column is missing from this table. Example: a caller's
        ' CompanyNameRegistrationNo is kept on the company list. On the supplier list it becomes
        ' CompanyNameBranch and from then on counts as the load's own choice.
        If DisplayMember = "" Or DisplayMember = sAutoDisplayMember Or Not dt.Columns.Contains(DisplayMember) Then
            DisplayMember = sMember(0)
            sAutoDisplayMember = sMember(0)
        End If
        ' The same rule applies to the value column. The member noted here is the one fcnList
        ' ignores on the next load.
        If ValueMember = "" Or ValueMember = sAutoValueMember Or Not dt.Columns.Contains(ValueMember) Then
            ValueMember = sMember(1)
            sAutoValueMember = sMember(1)
        End If
    End Sub

    ''' <summary>
    ''' Row 0: every ID 0, texts empty, flags False.
    ''' </summary>
    Private Sub sbrBlankRow(ByVal dt As DataTable, ByVal eKind As eList)
        Dim rw As DataRow = dt.NewRow
        Dim dc As DataColumn

        For Each dc In dt.Columns
            ' Cleared so the inserted row, and the Word text written later, can go into any column
            ' the fill produced.
            dc.ReadOnly = False
            dc.AllowDBNull = True
            If dc.DataType Is GetType(String) Then
                ' Text columns start empty. sbrWord may later replace the display column's text
                ' with Word.
                rw(dc) = ""
            ElseIf dc.DataType Is GetType(Boolean) Then
                rw(dc) = False
            ElseIf dc.DataType Is GetType(Date) Then
                rw(dc) = DBNull.Value
            ElseIf dc.DataType Is GetType(Byte()) Then
                rw(dc) = DBNull.Value
            Else
                ' Numeric columns, the IDs among them, get 0. The blank entry's value is therefore
                ' 0, and a view term on ID 0 (a value of -2, or a ViewOr...Zero) matches it.
                rw(dc) = 0
            End If
        Next
        ' Put ahead of the database rows, which arrive sorted. The view has no Sort of its own and
        ' keeps table order, so the blank entry is listed first.
        dt.Rows.InsertAt(rw, 0)
    End Sub

    ' 空欄の文字
    Private Sub sbrWord()
        Dim dt As DataTable
        ' No table yet, or a list whose row 0 is a database row (currency, organization): there is
        ' nothing to write.
        If dsField.Tables.Count = 0 Or Not bBlankRow Then Return
        dt = dsField.Tables(0)
        If dt.Rows.Count = 0 Or DisplayMember = "" Then Return
        If Not dt.Columns.Contains(DisplayMember) Then Return
        ' Only a text display column can hold Word. A numeric display column keeps its 0.
        If dt.Columns(DisplayMember).DataType Is GetType(String) Then
            ' Editing a bound row can move the current item, so the edit is marked as the box's
            ' own change.
            bSystemChange = True
            dt.Rows(0)(DisplayMember) = IIf(_Word Is Nothing, "", _Word)
            bSystemChange = False
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' SELECT
    '-----------------------------------------------------------------------------------------------------
#Region "SELECT"

    ''' <summary>
    ''' Adds a parameter and returns its name.
    ''' </summary>
    Private Function fcnP(ByVal cmd As SqlCommand, ByVal sName As String, ByVal oValue As Object) As String
        ' A name already on cmd keeps its first value, and each load starts with a new command.
        ' Builders that share a name, such as @Org, @Discon, @Done or @MasterOrg, all take it from
        ' the same field, so the one value fits every condition that uses it.
        If Not cmd.Parameters.Contains(sName) Then cmd.Parameters.AddWithValue(sName, oValue)
        Return sName
    End Function

    ''' <summary>
    ''' " AND sColumn = @p" for Yes/No, "" for All.
    ''' </summary>
    Private Function fcnFlag(ByVal cmd As SqlCommand, ByVal sColumn As String, ByVal eValue As eBoolean, ByVal sName As String) As String
        Select Case eValue
            Case eBoolean.Yes
                ' Example: FindByPrint Yes on column d.PurchaseInstPrint gives " AND
                ' d.PurchaseInstPrint = @Print" with @Print True.
                Return " AND " & sColumn & " = " & fcnP(cmd, sName, True)
            Case eBoolean.No
                Return " AND " & sColumn & " = " & fcnP(cmd, sName, False)
        End Select
        ' All, or any value other than 1 and 2, gives no condition.
        Return ""
    End Function

    Private Function fcnOrg(ByVal cmd As SqlCommand, ByVal sColumn As String) As String
        ' The field starts at -2, so no organization is tested until FindByORGANIZATION_ID is set.
        Select Case _FindORGANIZATION_ID
            Case -2
                Return ""
            Case -3
                ' -3 keeps every organization except 0. On the organization list, for example, it
                ' drops organization 0.
                Return " AND " & sColumn & " > 0 "
        End Select
        ' Any other value, 0 included, is compared for equality through @Org.
        Return " AND " & sColumn & " = " & fcnP(cmd, "@Org", _FindORGANIZATION_ID)
    End Function

    ''' <summary>
    ''' The CompanyIDs of a group's masters (of the master organization when one is set), or ""
    ''' when neither narrows anything.
    ''' </summary>
    Private Function fcnGroupCompanies(ByVal cmd As SqlCommand, ByVal eGroup As eCompanyGroup) As String
        Dim sOrg As String = ""
        ' When a master organization is set, each group table is cut down to that organization's
        ' rows before its CompanyIDs are taken.
        If _FindMasterORGANIZATION_IDs <> -2 Then sOrg = " WHERE OrganizationID = " & fcnP(cmd, "@MasterOrg", _FindMasterORGANIZATION_IDs)

        Select Case eGroup
            Case eCompanyGroup.Bank : Return "SELECT CompanyID FROM Bank" & sOrg
            Case eCompanyGroup.Supplier : Return "SELECT CompanyID FROM Supplier" & sOrg
            Case eCompanyGroup.Customer : Return "SELECT CompanyID FROM Customer" & sOrg
            Case eCompanyGroup.Organization : Return "SELECT CompanyID FROM Organization" & sOrg
            Case eCompanyGroup.Unspecified
                ' Unspecified ignores the master organization and always returns a subquery, so it
                ' narrows the list even when no master organization is set.
                Return "SELECT CompanyID FROM Company WHERE CompanyID NOT IN (SELECT CompanyID FROM Bank) " & _
                       "AND CompanyID NOT IN (SELECT CompanyID FROM Supplier) " & _
                       "AND CompanyID NOT IN (SELECT CompanyID FROM Customer) " & _
                       "AND CompanyID NOT IN (SELECT CompanyID FROM Organization)"
        End Select
        ' Group All with no master organization narrows nothing. With one, it takes the union of
        ' the four tables' companies of that organization.
        If sOrg = "" Then Return ""
        Return "SELECT CompanyID FROM Bank" & sOrg & " UNION SELECT CompanyID FROM Supplier" & sOrg & _
               " UNION SELECT CompanyID FROM Customer" & sOrg & " UNION SELECT CompanyID FROM Organization" & sOrg
    End Function

    ''' <summary>
    ''' Companies of the group, the master organization and FindByDisconMasters, as a condition on
    ''' sColumn (a CompanyID column).
    ''' </summary>
    Private Function fcnMasterCompanies(ByVal cmd As SqlCommand, ByVal sColumn As String) As String
        Dim sSub As String = fcnGroupCompanies(cmd, _CompanyGroup)
        Dim sWhere As String = ""
        ' The group's CompanyIDs become an IN condition on the given column. Example: " AND
        ' c.CompanyID IN (SELECT CompanyID FROM Supplier WHERE OrganizationID = @MasterOrg)".
        If sSub <> "" Then sWhere = " AND " & sColumn & " IN (" & sSub & ")"
        ' FindByDisconMasters adds the companies' own discontinued flag: Yes keeps discontinued
        ' companies, No keeps the others. If neither part applies, the result is "".
        If _FindDisconMasters <> eBoolean.All Then
            sWhere &= " AND " & sColumn & " IN (SELECT CompanyID FROM Company WHERE DisconCompany = " & _
                      fcnP(cmd, "@DisconMasters", _FindDisconMasters = eBoolean.Yes) & ")"
        End If
        Return sWhere
    End Function

    ''' <summary>
    ''' ISNULL stops a missing name or branch from turning the whole text into NULL. A company
    ''' without a branch shows its name followed by a space.
    ''' </summary>
    Private Const csNameBranch As String = "ISNULL(c.CompanyName, '') + ' ' + ISNULL(c.CompanyBranch, '')"

    ''' <summary>
    ''' The SELECT of a list, with its values added to cmd as parameters.
    ''' </summary>
    Private Function fcnSelect(ByVal eKind As eList, ByVal cmd As SqlCommand) As String
        Dim s As String = ""
        Dim sMaster As String

        Select Case eKind
            Case eList.Field
                ' Fields start from ID 1, leaving ID 0 to the blank row.
                s = "SELECT f.FieldID, f.FieldName FROM Field f WHERE f.FieldID > 0"
                sMaster = fcnMasterCompanies(cmd, "c.CompanyID")
                ' Narrowed only when the masters are. A field then stays if some company of the
                ' chosen group, master organization or discontinued state has that FieldID.
                If sMaster <> "" Then s &= " AND f.FieldID IN (SELECT c.FieldID FROM Company c WHERE c.CompanyID > 0" & sMaster & ")"
                s &= " ORDER BY f.FieldName"

            Case eList.Country
                s = "SELECT n.CountryID, n.CountryName FROM Country n WHERE n.CountryID > 0"
                sMaster = fcnMasterCompanies(cmd, "c.CompanyID")
                ' A country counts when the communication record of such a company holds it.
                If sMaster <> "" Then s &= " AND n.CountryID IN (SELECT m.CountryID FROM Communication m INNER JOIN Company c ON c.CommunicationID = m.CommunicationID WHERE c.CompanyID > 0" & sMaster & ")"
                s &= " ORDER BY n.CountryName"

            Case eList.State
                ' States and cities take no Find* condition. Only the view filters on their own ID
                ' columns narrow them.
                s = "SELECT StateID, StateName FROM State WHERE StateID > 0 ORDER BY StateName"
            Case eList.City
                s = "SELECT CityID, CityName FROM City WHERE CityID > 0 ORDER BY CityName"

            Case eList.Category
                s = "SELECT g.CategoryID, g.CategoryName FROM Category g WHERE g.CategoryID > 0"
                ' Item narrowing is skipped when nothing would narrow it: the default item group,
                ' no master organization and All for FindByDisconMasters.
                If _ItemGroup <> eItemGroup.MaterialItemGroup Or _FindMasterORGANIZATION_IDs <> -2 Or _FindDisconMasters <> eBoolean.All Then
                    s &= " AND g.CategoryID IN (SELECT i.CategoryID FROM Item i WHERE i.ItemID IN (" & fcnCategoryItems(cmd) & "))"
                End If
                s &= " ORDER BY g.CategoryName"

            Case eList.Currency
                ' Starts at ID 0 and is ordered by ID, so currency 0 is row 0 in place of a blank
                ' row. Symbol is selected so value 25 can display it.
                s = "SELECT CurrencyID, CurrencyName, Symbol FROM Currency WHERE CurrencyID >= 0 ORDER BY CurrencyID"
            Case eList.Payment
                ' OrganizationID is returned so that HideByOrganizationID and
                ' ViewByOrganizationIDMid can filter the loaded rows.
                s = "SELECT PaymentID, PaymentMode, OrganizationID FROM Payment WHERE PaymentID > 0" & fcnOrg(cmd, "OrganizationID") & " ORDER BY PaymentMode"
            Case eList.Ship
                s = "SELECT ShipID, ShipMethod, OrganizationID FROM Ship WHERE ShipID > 0" & fcnOrg(cmd, "OrganizationID") & " ORDER BY ShipMethod"
            Case eList.Department
                s = "SELECT DepartmentID, DepartmentName FROM Department WHERE DepartmentID > 0 ORDER BY DepartmentName"
            Case eList.Title
                s = "SELECT TitleID, TitleName FROM Title WHERE TitleID > 0 ORDER BY TitleName"
            Case eList.Salute
                s = "SELECT SaluteID, SaluteName FROM Salute WHERE SaluteID > 0 ORDER BY SaluteName"
            Case eList.Gender
                s = "SELECT GenderID, GenderName FROM Gender WHERE GenderID > 0 ORDER BY GenderName"
            Case eList.ReportType
                s = "SELECT ReportTypeID, ReportTypeName FROM ReportType WHERE ReportTypeID > 0 ORDER BY ReportTypeName"
            Case eList.Report
                ' ReportFile carries the same text as ReportName under a second column name.
                s = "SELECT ReportID, ReportName, ReportName AS ReportFile FROM Report WHERE ReportID > 0 ORDER BY ReportName"
            Case eList.Document
                ' ReportID comes along, so ViewByReportID narrows the documents to those of one
                ' report.
                s = "SELECT DocumentID, ReportID, DocumentName FROM Document WHERE DocumentID > 0 ORDER BY DocumentName"
            Case eList.Unit
                s = "SELECT UnitID, UnitSign FROM Unit WHERE UnitID > 0"
                ' Only a positive FindByUnitID narrows the list. The default 0 lists every unit.
                If _FindUnitID > 0 Then s &= " AND UnitID = " & fcnP(cmd, "@UnitID", _FindUnitID)
                s &= " ORDER BY UnitSign"

            Case eList.AccountType
                s = "SELECT AccountTypeID, AccountTypeName FROM AccountType WHERE AccountTypeID > 0"
                ' An account type is kept only if some account of the chosen organization,
                ' discontinued or not as asked, has it. With neither condition set, every type is
                ' listed.
                If _FindORGANIZATION_ID <> -2 Or _FindDiscon <> eBoolean.All Then
                    s &= " AND AccountTypeID IN (SELECT a.AccountTypeID FROM Account a WHERE a.AccountID > 0" & _
                         fcnOrg(cmd, "a.OrganizationID") & fcnFlag(cmd, "a.DisconAccount", _FindDiscon, "@Discon") & ")"
                End If
                s &= " ORDER BY AccountTypeName"

            Case eList.Account
                ' AccountCodeNo and CompanyCodeAccountNameNo are joined texts for display. The ID
                ' columns feed view filters such as ViewByAccountTypeIDMid.
                s = "SELECT a.AccountID, a.AccountTypeID, a.CompanyID, a.CurrencyID, a.OrganizationID, a.AccountNo, a.AccountName, " & _
                    "ISNULL(a.AccountCode, '') + ' ' + ISNULL(a.AccountName, '') + ' ' + ISNULL(a.AccountNo, '') AS AccountCodeNo, " & _
                    "ISNULL(c.CompanyCode, '') + ' ' + ISNULL(a.AccountName, '') + ' ' + ISNULL(a.AccountNo, '') AS CompanyCodeAccountNameNo " & _
                    "FROM Account a LEFT JOIN Company c ON c.CompanyID = a.CompanyID WHERE a.AccountID > 0" & _
                    fcnOrg(cmd, "a.OrganizationID") & fcnFlag(cmd, "a.DisconAccount", _FindDiscon, "@Discon")
                ' The default is -2, so a currency is required only once FindByCurrencyID is set.
                If _FindCurrencyID <> -2 Then s &= " AND a.CurrencyID = " & fcnP(cmd, "@CurrencyID", _FindCurrencyID)
                ' Any value other than 1 leaves the cheque book out of the condition.
                If _FindChequeBook = 1 Then s &= " AND a.ChequeBook = " & fcnP(cmd, "@ChequeBook", True)
                s &= " ORDER BY a.AccountName"

            Case eList.Access
                s = "SELECT AccessID, UserLevel FROM AccessLevel WHERE AccessID > 0"
                ' AccessID > 0 AND AccessID < 0 matches no row, so None leaves only the blank
                ' entry.
                If _LicenseFor = eLicenseFor.None Then s &= " AND AccessID < 0"
                s &= " ORDER BY AccessID"

            Case eList.Material, eList.Product
                s = fcnItems(cmd, eKind)

            Case eList.Company
                ' CompanyNameRegistrationNo is a second display text. sbrMember keeps it as a
                ' caller's DisplayMember because the company table has it.
                s = "SELECT c.CompanyID, c.FieldID, c.CompanyName, c.CompanyBranch, " & csNameBranch & " AS CompanyNameBranch, " & _
                    "ISNULL(c.CompanyName, '') + ' ' + ISNULL(c.RegistrationNo, '') + ' ' + ISNULL(c.CompanyBranch, '') AS CompanyNameRegistrationNo " & _
                    "FROM Company c WHERE c.CompanyID > 0" & fcnMasterCompanies(cmd, "c.CompanyID") & " ORDER BY c.CompanyName, c.CompanyBranch"

            Case eList.Supplier, eList.Customer, eList.Bank
                s = fcnMasters(cmd, eKind)

            Case eList.Organization
                ' Starts at ID 0, so organization 0 is a real row here. A value of -3 in
                ' FindByORGANIZATION_ID removes it through fcnOrg.
                s = "SELECT o.OrganizationID, o.CompanyID, c.FieldID, c.CompanyName, c.CompanyBranch, " & csNameBranch & " AS CompanyNameBranch " & _
                    "FROM Organization o INNER JOIN Company c ON c.CompanyID = o.CompanyID WHERE o.OrganizationID >= 0" & _
                    fcnOrg(cmd, "o.OrganizationID") & fcnFlag(cmd, "o.DisconOrganization", _FindDiscon, "@Discon")
                ' 0 or below, the default, lists the organizations of any person.
                If _FindMasterPersonID > 0 Then
                    Dim sEmployee As String = "SELECT OrganizationID FROM Employee WHERE PersonID = @MasterPersonID"
                    Dim sStaff As String = "SELECT BankOrgID FROM vPerson_Communication WHERE PersonID = @MasterPersonID " & _
                        "UNION SELECT SupplierOrgID FROM vPerson_Communication WHERE PersonID = @MasterPersonID " & _
                        "UNION SELECT CustomerOrgID FROM vPerson_Communication WHERE PersonID = @MasterPersonID"
                    ' The subqueries name @MasterPersonID directly, so the parameter is added once
                    ' here, whichever person group is chosen.
                    fcnP(cmd, "@MasterPersonID", _FindMasterPersonID)
                    Select Case _PersonGroup
                        Case ePersonGroup.EMP : s &= " AND o.OrganizationID IN (" & sEmployee & ")"
                        Case ePersonGroup.MAS : s &= " AND o.OrganizationID IN (" & sStaff & ")"
                        Case Else : s &= " AND o.OrganizationID IN (" & sEmployee & " UNION " & sStaff & ")"
                    End Select
                End If
                ' Ordered by ID, so organization 0 leads the list in the place of a blank row.
                s &= " ORDER BY o.OrganizationID"

            Case eList.Person
                s = fcnPersons(cmd)

            Case Else
                s = fcnDocuments(cmd, eKind)
        End Select
        Return s
    End Function

    ''' <summary>
    ''' ItemIDs of the materials and/or products of FindByItemGroup, of the master organization and
    ''' FindByDisconMasters.
    ''' </summary>
    Private Function fcnCategoryItems(ByVal cmd As SqlCommand) As String
        Dim sMaterial As String = "SELECT m.ItemID FROM Material m WHERE m.MaterialID > 0"
        Dim sProduct As String = "SELECT p.ItemID FROM Product p WHERE p.ProductID > 0"
        ' The master organization narrows materials and products alike. @MasterOrg is shared with
        ' any other part of the same SELECT that uses it.
        If _FindMasterORGANIZATION_IDs <> -2 Then
            fcnP(cmd, "@MasterOrg", _FindMasterORGANIZATION_IDs)
            sMaterial &= " AND m.OrganizationID = @MasterOrg"
            sProduct &= " AND p.OrganizationID = @MasterOrg"
        End If
        sMaterial &= fcnFlag(cmd, "m.DisconMaterial", _FindDisconMasters, "@DisconMasters")
        sProduct &= fcnFlag(cmd, "p.DisconProduct", _FindDisconMasters, "@DisconMasters")
        ' MATERIAL or Product picks one source. MaterialItemGroup and any other value take the
        ' union of both.
        Select Case _ItemGroup
            Case eItemGroup.MATERIAL : Return sMaterial
            Case eItemGroup.Product : Return sProduct
        End Select
        Return sMaterial & " UNION " & sProduct
    End Function

    Private Function fcnItems(ByVal cmd As SqlCommand, ByVal eKind As eList) As String
        Dim sTable, sID, sDiscon As String
        If eKind = eList.Product Then
            sTable = "Product" : sID = "ProductID" : sDiscon = "DisconProduct"
        Else
            sTable = "Material" : sID = "MaterialID" : sDiscon = "DisconMaterial"
        End If
        ' ItemNameNo joins name and number. Example: name Bolt with number B-10 shows "Bolt
        ' (B-10)", and Bolt with an empty number shows just "Bolt".
        Return "SELECT t." & sID & ", t.ItemID, i.CategoryID, t.OrganizationID, i.ItemName, i.ItemNo, " & _
               "CASE WHEN i.ItemNo = '' THEN i.ItemName ELSE i.ItemName + ' (' + i.ItemNo + ')' END AS ItemNameNo " & _
               "FROM " & sTable & " t INNER JOIN Item i ON i.ItemID = t.ItemID WHERE t." & sID & " > 0" & _
               fcnOrg(cmd, "t.OrganizationID") & fcnFlag(cmd, "t." & sDiscon, _FindDiscon, "@Discon") & _
               " ORDER BY i.ItemName, i.ItemNo"
    End Function

    ''' <summary>
    ''' Suppliers, customers or banks of the organization; the lists "with documents" keep only the
    ''' masters that have such a document (FindByDone, FindByPrint, ... narrow the documents).
    ''' </summary>
    Private Function fcnMasters(ByVal cmd As SqlCommand, ByVal eKind As eList) As String
        Dim sTable, sID, sDiscon, s As String
        Select Case eKind
            Case eList.Supplier : sTable = "Supplier" : sID = "SupplierID" : sDiscon = "DisconSupplier"
            Case eList.Customer : sTable = "Customer" : sID = "CustomerID" : sDiscon = "DisconCustomer"
            ' Any kind other than supplier or customer reads the Bank table.
            Case Else : sTable = "Bank" : sID = "BankID" : sDiscon = "DisconBank"
        End Select
        ' FindByDiscon tests the master's own discontinued flag. FindByDisconMasters, on the next
        ' line, tests the flag of its company.
        s = "SELECT t." & sID & ", t.CompanyID, t.OrganizationID, c.FieldID, c.CompanyName, c.CompanyBranch, " & _
            csNameBranch & " AS CompanyNameBranch FROM " & sTable & " t INNER JOIN Company c ON c.CompanyID = t.CompanyID " & _
            "WHERE t." & sID & " > 0" & fcnOrg(cmd, "t.OrganizationID") & fcnFlag(cmd, "t." & sDiscon, _FindDiscon, "@Discon")
        If _FindDisconMasters <> eBoolean.All Then s &= fcnFlag(cmd, "c.DisconCompany", _FindDisconMasters, "@DisconMasters")
        ' Applies only to the supplier list with FindByReceive Yes. It keeps suppliers with a
        ' receipt of the organization, billed or not as FindByDone says.
        If _FindReceive = eBoolean.Yes And eKind = eList.Supplier Then
            s &= " AND t.SupplierID IN (SELECT r.SupplierID FROM MaterialReceiveInstruction r WHERE r.ReceiveInstID > 0" & _
                 fcnOrg(cmd, "r.OrganizationID") & fcnFlag(cmd, "r.BillDone", _FindDone, "@Done") & ")"
        End If

        ' These conditions follow the DisplayField number, and each one applies only when the list
        ' kind matches. A value-22 box that ValueMember has switched to customers therefore gets
        ' no purchase order condition.
        Select Case CInt(_DisplayField)
            Case 22 ' with purchase orders
                If eKind = eList.Supplier Then s &= " AND t.SupplierID IN (SELECT d.SupplierID FROM PurchaseOrderInstruction d WHERE d.PurchaseInstID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnFlag(cmd, "d.PurchaseInstPrint", _FindPrint, "@Print") & _
                    fcnFlag(cmd, "d.PurchaseInstClear", _FindClear, "@Clear") & ")"
            Case 23 ' with bills or debit notes
                If eKind = eList.Supplier Then s &= " AND t.SupplierID IN (SELECT d.SupplierID FROM SupplierBillInstruction d WHERE d.BillInstID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnBill("d") & fcnFlag(cmd, "d.BillPaymentDone", _FindDone, "@Done") & _
                    fcnFlag(cmd, "d.DebitInstPrint", _FindPrint, "@Print") & ")"
            Case 24 ' with quoted costs
                If eKind = eList.Supplier Then s &= " AND t.SupplierID IN (SELECT d.SupplierID FROM UnitCost d WHERE d.CostID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnAsAt(cmd, "d.CostWEFrom", "d.CostWETill") & _
                    fcnExpired(cmd, "d.QuoteID", "SELECT QuoteID FROM Quotation WHERE QuoteExpired = 1") & ")"
            Case 26 ' with offered prices
                If eKind = eList.Customer Then s &= " AND t.CustomerID IN (SELECT d.CustomerID FROM UnitPrice d WHERE d.PriceID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnAsAt(cmd, "d.PriceWEFrom", "d.PriceWETill") & _
                    fcnExpired(cmd, "d.OfferID", "SELECT OfferID FROM Offer WHERE OfferExpired = 1") & ")"
            Case 27 ' with deliveries; with FindByDone also those with invoices collected (Yes) or not (No)
                ' Keeps customers with a delivery matching the print and done flags. With
                ' FindByDone Yes or No, the OR also keeps customers with an invoice in that
                ' collection state. Example: FindByDone No keeps customers with an uninvoiced
                ' delivery or an uncollected invoice.
                If eKind = eList.Customer Then s &= " AND (t.CustomerID IN (SELECT d.CustomerID FROM DeliveryOrderInstruction d WHERE d.DeliveryInstID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnFlag(cmd, "d.DeliveryInstPrint", _FindPrint, "@Print") & _
                    fcnFlag(cmd, "d.InvoiceDone", _FindDone, "@Done") & ")" & _
                    IIf(_FindDone = eBoolean.All, "", " OR t.CustomerID IN (SELECT i.CustomerID FROM CustomerInvoiceInstruction i WHERE i.InvoiceInstID > 0" & _
                        fcnOrg(cmd, "i.OrganizationID") & fcnFlag(cmd, "i.CollectionDone", _FindDone, "@Done") & ")") & ")"
            Case 30 ' with invoices
                If eKind = eList.Customer Then s &= " AND t.CustomerID IN (SELECT d.CustomerID FROM CustomerInvoiceInstruction d WHERE d.InvoiceInstID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnFlag(cmd, "d.CollectionDone", _FindDone, "@Done") & ")"
            Case 32 ' with orders
                If eKind = eList.Customer Then s &= " AND t.CustomerID IN (SELECT d.CustomerID FROM CustomerOrderInstruction d WHERE d.OrderInstID > 0" & _
                    fcnOrg(cmd, "d.OrganizationID") & fcnFlag(cmd, "d.OrderInstClear", _FindClear, "@Clear") & ")"
        End Select
        Return s & " ORDER BY c.CompanyName, c.CompanyBranch"
    End Function

    ''' <summary>
    ''' Costs (prices) of an expired quotation (offer) for Yes, of any other for No; the standard
    ''' ones (ID 0) count as not expired.
    ''' </summary>
    Private Function fcnExpired(ByVal cmd As SqlCommand, ByVal sColumn As String, ByVal sExpiredIDs As String) As String
        Select Case _FindExpired
            ' Example: FindByExpired Yes on the supplier cost list keeps costs whose QuoteID
            ' belongs to a quotation with QuoteExpired = 1.
            Case eBoolean.Yes : Return " AND " & sColumn & " IN (" & sExpiredIDs & ")"
            Case eBoolean.No : Return " AND " & sColumn & " NOT IN (" & sExpiredIDs & ")"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Bills (FindByBill Yes) carry no DebitNo, debit notes (No) do.
    ''' </summary>
    Private Function fcnBill(ByVal sAlias As String) As String
        Select Case _FindBill
            Case eBoolean.Yes : Return " AND (" & sAlias & ".DebitNo IS NULL OR " & sAlias & ".DebitNo = '')"
            ' <> '' is false for NULL as well, so a debit note needs a non-empty DebitNo.
            Case eBoolean.No : Return " AND " & sAlias & ".DebitNo <> ''"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Valid on FindByDateAsAt: from on or before it, till on or after it or open.
    ''' </summary>
    Private Function fcnAsAt(ByVal cmd As SqlCommand, ByVal sFrom As String, ByVal sTill As String) As String
        ' Without FindByDateAsAt there is no validity test.
        If Not bDateAsAt Then Return ""
        fcnP(cmd, "@AsAt", _FindByDateAsAt)
        ' An open end (NULL) counts as valid. Example: a cost valid from the first of a month with
        ' no till date is valid on any later day.
        Return " AND (" & sFrom & " IS NULL OR " & sFrom & " <= @AsAt) AND (" & sTill & " IS NULL OR " & sTill & " >= @AsAt)"
    End Function

    ''' <summary>
    ''' Persons with their links: the supplier, customer, bank or employee they stand for.
    ''' </summary>
    Private Function fcnPersons(ByVal cmd As SqlCommand) As String
        Dim s As String
        ' DISTINCT merges identical rows from the view. EmployeeOrgID is returned as
        ' OrganizationID, so ViewByOrganizationIDMid and HideByOrganizationID apply to persons.
        s = "SELECT DISTINCT PersonID, FullName, FullNameIdentity, BankID, SupplierID, CustomerID, EmployeeID, " & _
            "EmployeeOrgID AS OrganizationID, DisconPerson FROM vPerson_Communication WHERE PersonID > 0" & _
            fcnFlag(cmd, "DisconPerson", _FindDiscon, "@Discon")
        If _FindMasterORGANIZATION_IDs <> -2 Then
            fcnP(cmd, "@MasterOrg", _FindMasterORGANIZATION_IDs)
            ' Keeps persons linked to the master organization in any role, plus persons with no
            ' organization link at all.
            s &= " AND (BankOrgID = @MasterOrg OR SupplierOrgID = @MasterOrg OR CustomerOrgID = @MasterOrg OR EmployeeOrgID = @MasterOrg" & _
                 " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND EmployeeOrgID IS NULL))"
        End If
        ' Unlike fcnOrg, -3 narrows nothing here. Any other set value keeps persons linked to that
        ' organization in any role.
        If _FindORGANIZATION_ID <> -2 And _FindORGANIZATION_ID <> -3 Then
            fcnP(cmd, "@Org", _FindORGANIZATION_ID)
            s &= " AND (BankOrgID = @Org OR SupplierOrgID = @Org OR CustomerOrgID = @Org OR EmployeeOrgID = @Org)"
        End If
        If _FindMasterCompanyID > 0 Then
            fcnP(cmd, "@MasterCompanyID", _FindMasterCompanyID)
            ' A person counts for the company through a bank, supplier or customer record of that
            ' company, or through work in one of its organizations.
            s &= " AND (BankID IN (SELECT BankID FROM Bank WHERE CompanyID = @MasterCompanyID)" & _
                 " OR SupplierID IN (SELECT SupplierID FROM Supplier WHERE CompanyID = @MasterCompanyID)" & _
                 " OR CustomerID IN (SELECT CustomerID FROM Customer WHERE CompanyID = @MasterCompanyID)" & _
                 " OR EmployeeOrgID IN (SELECT OrganizationID FROM Organization WHERE CompanyID = @MasterCompanyID))"
        End If
        Select Case _PersonGroupFilter
            Case eCompanyGroup.Bank : s &= " AND BankID > 0"
            Case eCompanyGroup.Supplier : s &= " AND SupplierID > 0"
            Case eCompanyGroup.Customer : s &= " AND CustomerID > 0"
            ' Employees are kept by EmployeeID >= 0, a test that a NULL EmployeeID fails.
            Case eCompanyGroup.Organization : s &= " AND EmployeeID >= 0"
            Case eCompanyGroup.Unspecified
                ' Unspecified keeps persons with no link of any of the four kinds.
                s &= " AND BankID IS NULL AND SupplierID IS NULL AND CustomerID IS NULL AND EmployeeID IS NULL"
        End Select
        Return s & " ORDER BY FullName"
    End Function

    ''' <summary>
    ''' Document numbers: the instruction table, its number, ID, master and date columns and the
    ''' flags the Find* properties test.
    ''' </summary>
    Private Function fcnDocuments(ByVal cmd As SqlCommand, ByVal eKind As eList) As String
        Dim sTable, sNo, sID, sMaster, sDate As String
        Dim sDone As String = "", sPrint As String = "", sClear As String = "", sExpired As String = "", sOld As String = ""
        Dim sExtra As String = ""
        Dim s As String

        Select Case eKind
            Case eList.Quote
                sTable = "Quotation" : sNo = "QuoteNo" : sID = "QuoteID" : sMaster = "SupplierID" : sDate = "QuoteDate"
                sExpired = "QuoteExpired" : sOld = "OldQuote"
            Case eList.Purchase
                sTable = "PurchaseOrderInstruction" : sNo = "PurchaseNo" : sID = "PurchaseInstID" : sMaster = "SupplierID"
                sDate = "PurchaseDate" : sPrint = "PurchaseInstPrint" : sClear = "PurchaseInstClear"
            Case eList.Receive
                sTable = "MaterialReceiveInstruction" : sNo = "ReceiveNo" : sID = "ReceiveInstID" : sMaster = "SupplierID"
                sDate = "ReceiveDate" : sDone = "BillDone"
            Case eList.Bill, eList.Debit
                sTable = "SupplierBillInstruction" : sID = "BillInstID" : sMaster = "SupplierID" : sDate = "BillDate"
                sDone = "BillPaymentDone" : sPrint = "DebitInstPrint" : sExtra = ", d.BillNo, d.DebitNo"
                If eKind = eList.Debit Then sNo = "DebitNo" Else sNo = "BillNo"
            Case eList.Buy
                sTable = "MaterialBuyInstruction" : sNo = "BuyNo" : sID = "BuyInstID" : sMaster = "SupplierID"
                sDate = "BuyDate" : sDone = "BuyPaymentDone"
            Case eList.Return
                sTable = "MaterialReturnInstruction" : sNo = "ReturnNo" : sID = "ReturnInstID" : sMaster = "SupplierID"
                sDate = "ReturnDate" : sPrint = "ReturnInstPrint"
            Case eList.Offer
                sTable = "Offer" : sNo = "OfferNo" : sID = "OfferID" : sMaster = "CustomerID" : sDate = "OfferDate"
                sExpired = "OfferExpired" : sOld = "OldOffer"
            Case eList.Order
                sTable = "CustomerOrderInstruction" : sNo = "OrderNo" : sID = "OrderInstID" : sMaster = "CustomerID"
                sDate = "OrderDate" : sPrint = "OrderInstPrint" : sClear = "OrderInstClear"
                sExtra = ", d.DeliveryCusID, d.InvoiceCusID"
            Case eList.Delivery
                sTable = "DeliveryOrderInstruction" : sNo = "DeliveryNo" : sID = "DeliveryInstID" : sMaster = "CustomerID"
                sDate = "DeliveryDate" : sPrint = "DeliveryInstPrint" : sDone = "InvoiceDone" : sClear = "DeliveryInstClear"
                sExtra = ", d.InvoiceCusID"
            Case eList.Invoice
                sTable = "CustomerInvoiceInstruction" : sNo = "InvoiceNo" : sID = "InvoiceInstID" : sMaster = "CustomerID"
                sDate = "InvoiceDate" : sPrint = "InvoiceInstPrint" : sDone = "CollectionDone"
            Case eList.Sale
                sTable = "ProductSaleInstruction" : sNo = "SaleNo" : sID = "SaleInstID" : sMaster = "CustomerID"
                sDate = "SaleDate" : sDone = "SaleCollectionDone" : sPrint = "SaleInstPrint"
            Case Else
                sTable = "Voucher" : sNo = "VoucherNo" : sID = "VoucherID" : sMaster = "CompanyID" : sDate = "VoucherDate"
                sPrint = "VoucherPrint"
        End Select

        ' Every document list returns ID, number, master, organization and date. The same ViewBy
        ' and HideBy terms therefore work on any of them.
        s = "SELECT d." & sID & ", d." & sNo & ", d." & sMaster & ", d.OrganizationID, d." & sDate
        ' The done flag is renamed Done, giving one column name whatever the table.
        If sDone <> "" Then s &= ", d." & sDone & " AS Done"
        ' Purchase, bill, debit, buy, order, invoice and sale lists get an Instalments column
        ' counting their rows in Instalment. ViewByPaid and ViewByCollected filter on it.
        If Array.IndexOf(New String() {"PurchaseInstID", "BillInstID", "BuyInstID", "OrderInstID", "InvoiceInstID", "SaleInstID"}, sID) >= 0 Then
            s &= ", (SELECT COUNT(*) FROM Instalment n WHERE n." & sID & " = d." & sID & ") AS Instalments"
        End If
        s &= sExtra & " FROM " & sTable & " d WHERE d." & sID & " > 0" & fcnOrg(cmd, "d.OrganizationID")
        ' Once set, a date stays in force for every later load of this box, because its flag is
        ' never cleared.
        If bFromDate Then s &= " AND d." & sDate & " >= " & fcnP(cmd, "@FromDate", _FindFromDate)
        ' The till day is included in full. A till day D becomes "< D+1 at midnight", so a
        ' document dated D at 17:30 is kept.
        If bTillDate Then s &= " AND d." & sDate & " < " & fcnP(cmd, "@TillDate", _FindTillDate.Date.AddDays(1))
        If sDone <> "" Then s &= fcnFlag(cmd, "d." & sDone, _FindDone, "@Done")
        If sPrint <> "" Then s &= fcnFlag(cmd, "d." & sPrint, _FindPrint, "@Print")
        If sClear <> "" Then s &= fcnFlag(cmd, "d." & sClear, _FindClear, "@Clear")
        ' Only quotations and offers carry the expired and old flags.
        If sExpired <> "" Then s &= fcnFlag(cmd, "d." & sExpired, _FindExpired, "@Expired")
        If sOld <> "" Then s &= fcnFlag(cmd, "d." & sOld, _FindOld, "@Old")
        ' The bill and debit note lists both apply FindByBill. With No, even the bill list keeps
        ' only rows that have a DebitNo.
        If eKind = eList.Bill Or eKind = eList.Debit Then s &= fcnBill("d")
        If eKind = eList.Purchase Then
            ' Purchase orders only: a positive ship or bill organization narrows them.
            If _FindShipOrgID > 0 Then s &= " AND d.ShipOrgID = " & fcnP(cmd, "@ShipOrgID", _FindShipOrgID)
            If _FindBillOrgID > 0 Then s &= " AND d.BillOrgID = " & fcnP(cmd, "@BillOrgID", _FindBillOrgID)
        End If
        ' Vouchers only, and only once a voucher type is set.
        If eKind = eList.Voucher And _VoucherType > 0 Then s &= " AND d.VoucherType = " & fcnP(cmd, "@VoucherType", CInt(_VoucherType))
        Return s & " ORDER BY d." & sNo
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    ''' <summary>
    ''' -2 means any organization; see FindByORGANIZATION_ID. The master value below uses the same
    ''' -2.
    ''' </summary>
    Private _FindORGANIZATION_ID As Short = -2
    Private _FindMasterORGANIZATION_IDs As Short = -2
    Private _CompanyGroup As eCompanyGroup
    Private _PersonGroupFilter As eCompanyGroup
    Private _PersonGroup As ePersonGroup
    Private _ItemGroup As eItemGroup
    ''' <summary>
    ''' Purchasing by default, so the access list is filled unless FindByLicenseFor is set to None.
    ''' </summary>
    Private _LicenseFor As eLicenseFor = eLicenseFor.Purchasing
    Private _VoucherType As eVoucherType
    ''' <summary>
    ''' Unset eBoolean fields are All (0) and add no condition.
    ''' </summary>
    Private _FindDone, _FindDiscon, _FindDisconMasters, _FindClear, _FindPrint As eBoolean
    Private _FindBill, _FindReceive, _FindExpired, _FindOld As eBoolean
    Private _FindFromDate, _FindTillDate, _FindByDateAsAt As Date
    ''' <summary>
    ''' Each flag turns True when its date is set and stays True. A date is tested only while its
    ''' flag is True.
    ''' </summary>
    Private bFromDate, bTillDate, bDateAsAt As Boolean
    ''' <summary>
    ''' 0 by default; only values above 0 narrow the list.
    ''' </summary>
    Private _FindMasterPersonID, _FindMasterCompanyID As Integer
    ''' <summary>
    ''' -2 means any currency.
    ''' </summary>
    Private _FindCurrencyID As Short = -2
    Private _FindChequeBook, _FindReportTypeID, _FindUnitID As Short
    Private _FindShipOrgID, _FindBillOrgID As Short

    ''' <summary>
    ''' The organization of the rows (payment modes, masters, documents ...); -2 any, -3 any above 0.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Read by fcnOrg and fcnPersons at the next load. Setting it does not reload the list.
            _FindORGANIZATION_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Lookups (fields, countries, categories, persons, companies) used by the masters of this
    ''' organization; -2 any.
    ''' </summary>
    Public WriteOnly Property FindByMasterORGANIZATION_IDs() As Short
        Set(ByVal Value As Short)
            ' Any value other than -2 becomes @MasterOrg in the company group, category item and
            ' person conditions.
            _FindMasterORGANIZATION_IDs = Value
        End Set
    End Property

    Public WriteOnly Property FindByCompanyGroup() As eCompanyGroup
        Set(ByVal Value As eCompanyGroup)
            ' For value 29 it chooses the list kind. For the field, country and company lists it
            ' chooses the group whose companies the rows must belong to.
            _CompanyGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' Persons standing for a bank, supplier, customer or organization (employees), or for none.
    ''' </summary>
    Public WriteOnly Property 濾PersonGroup() As eCompanyGroup
        Set(ByVal Value As eCompanyGroup)
            ' Read only by fcnPersons.
            _PersonGroupFilter = Value
        End Set
    End Property

    Public WriteOnly Property FindByPersonGroup() As ePersonGroup
        Set(ByVal Value As ePersonGroup)
            ' Counts only on the organization list, and only with FindByMasterPersonID above 0.
            _PersonGroup = Value
        End Set
    End Property

    Public WriteOnly Property FindByItemGroup() As eItemGroup
        Set(ByVal Value As eItemGroup)
            ' Chooses the source for value 19 and the items that narrow the category list.
            _ItemGroup = Value
        End Set
    End Property

    Public WriteOnly Property FindByLicenseFor() As eLicenseFor
        Set(ByVal Value As eLicenseFor)
            _LicenseFor = Value
        End Set
    End Property

    Public WriteOnly Property FindByVoucherType() As eVoucherType
        Set(ByVal Value As eVoucherType)
            ' 0, which is no member, lists every voucher.
            _VoucherType = Value
        End Set
    End Property

    ''' <summary>
    ''' Documents done (paid, collected, billed, invoiced).
    ''' </summary>
    Public WriteOnly Property FindByDone() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Applied to the done column of receipts, bills, buys, deliveries, invoices and sales.
            ' It also applies to the receipt test and to the document conditions of values 23, 27
            ' and 30.
            _FindDone = Value
        End Set
    End Property

    ''' <summary>
    ''' The listed rows themselves discontinued.
    ''' </summary>
    Public WriteOnly Property FindByDiscon() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Tested on the discontinued column of accounts, account types, organizations,
            ' materials, products, masters and persons.
            _FindDiscon = Value
        End Set
    End Property

    ''' <summary>
    ''' The masters behind a lookup (companies, materials, products) discontinued.
    ''' </summary>
    Public WriteOnly Property FindByDisconMasters() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Tested on company flags for the company-based lists and masters, and on material and
            ' product flags for the category list.
            _FindDisconMasters = Value
        End Set
    End Property

    Public WriteOnly Property FindByClear() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Clear flag of purchase orders, customer orders and deliveries, and of the conditions
            ' of values 22 and 32.
            _FindClear = Value
        End Set
    End Property

    Public WriteOnly Property FindByPrint() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Print flag of purchase, return, order, delivery, invoice, sale and voucher
            ' documents, and debit print flag of bills. It also narrows the conditions of values
            ' 22, 23 and 27.
            _FindPrint = Value
        End Set
    End Property

    ''' <summary>
    ''' Yes: bills; No: debit notes.
    ''' </summary>
    Public WriteOnly Property FindByBill() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Applies to the bill and debit note lists and to the suppliers of value 23.
            _FindBill = Value
        End Set
    End Property

    ''' <summary>
    ''' Yes: only suppliers with receipts (billed or not as FindByDone says).
    ''' </summary>
    Public WriteOnly Property FindByReceive() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Only Yes counts, and only on the supplier list. No adds no condition.
            _FindReceive = Value
        End Set
    End Property

    Public WriteOnly Property FindByExpired() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Applied to quotations and offers directly, and through fcnExpired to the costs and
            ' prices of values 24 and 26.
            _FindExpired = Value
        End Set
    End Property

    Public WriteOnly Property FindByOld() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Old flag of quotations and offers.
            _FindOld = Value
        End Set
    End Property

    ''' <summary>
    ''' Document dates from this day on.
    ''' </summary>
    Public WriteOnly Property FindFromDate() As Date
        Set(ByVal Value As Date)
            ' The time part is dropped, so the condition starts at midnight.
            _FindFromDate = Value.Date
            bFromDate = True
        End Set
    End Property

    ''' <summary>
    ''' Document dates up to the end of this day.
    ''' </summary>
    Public WriteOnly Property FindTillDate() As Date
        Set(ByVal Value As Date)
            ' Stored as a day; fcnDocuments adds one day to form the upper bound.
            _FindTillDate = Value.Date
            bTillDate = True
        End Set
    End Property

    ''' <summary>
    ''' Costs and prices valid on this day.
    ''' </summary>
    Public WriteOnly Property FindByDateAsAt() As Date
        Set(ByVal Value As Date)
            _FindByDateAsAt = Value.Date
            ' Used for the costs and prices of values 24 and 26. Once set, it stays in force.
            bDateAsAt = True
        End Set
    End Property

    ''' <summary>
    ''' Organizations of this person (see FindByPersonGroup); 0 any.
    ''' </summary>
    Public WriteOnly Property FindByMasterPersonID() As Integer
        Set(ByVal Value As Integer)
            ' Only the organization list reads it.
            _FindMasterPersonID = Value
        End Set
    End Property

    ''' <summary>
    ''' Persons of this company; 0 any.
    ''' </summary>
    Public WriteOnly Property FindByMasterCompanyID() As Integer
        Set(ByVal Value As Integer)
            ' Only the person list reads it.
            _FindMasterCompanyID = Value
        End Set
    End Property

    ''' <summary>
    ''' Accounts in this currency; -2 any.
    ''' </summary>
    Public WriteOnly Property FindByCurrencyID() As Short
        Set(ByVal Value As Short)
            _FindCurrencyID = Value
        End Set
    End Property

    ''' <summary>
    ''' 1: only accounts with a cheque book.
    ''' </summary>
    Public WriteOnly Property FindByChequeBook() As Short
        Set(ByVal Value As Short)
            ' Compared with 1 only.
            _FindChequeBook = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports of a report type. The Report table holds no report type yet, so the report list is
    ''' not narrowed by it.
    ''' </summary>
    Public WriteOnly Property FindByReportTypeID() As Short
        Set(ByVal Value As Short)
            _FindReportTypeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Above 0 one unit; 0 or below every unit.
    ''' </summary>
    Public WriteOnly Property FindByUnitID() As Short
        Set(ByVal Value As Short)
            _FindUnitID = Value
        End Set
    End Property

    ''' <summary>
    ''' Purchase orders shipped to this organization.
    ''' </summary>
    Public WriteOnly Property FindByShipOrgID() As Short
        Set(ByVal Value As Short)
            ' Above 0 narrows purchase orders; 0 or below adds nothing.
            _FindShipOrgID = Value
        End Set
    End Property

    ''' <summary>
    ''' Purchase orders billed to this organization.
    ''' </summary>
    Public WriteOnly Property FindByBillOrgID() As Short
        Set(ByVal Value As Short)
            ' Above 0 narrows purchase orders; 0 or below adds nothing.
            _FindBillOrgID = Value
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' DataView
    '-----------------------------------------------------------------------------------------------------
#Region "DataView"

    ' Column -> filter term; column -> "keep ID 0"; column -> hidden ID.
    Private htView As New Hashtable
    ''' <summary>
    ''' Keys are column names. Two properties on one column, such as ViewByCustomerID and
    ''' ViewByCustomerIDMid, share one entry, so the later set replaces the earlier.
    ''' </summary>
    Private htViewZero As New Hashtable
    Private htHide As New Hashtable

    ''' <summary>
    ''' Filters the loaded rows on sColumn: above 0 that ID, -1 none, -2 only 0, 0 and -3 every row.
    ''' </summary>
    Private Sub sbrView(ByVal sColumn As String, ByVal iValue As Integer)
        Select Case iValue
            ' 0 and -3 remove the term, so every row shows again.
            Case 0, -3
                htView.Remove(sColumn)
            Case -2
                ' Keeps only rows with 0 in the column, which on most lists is the blank entry
                ' alone.
                htView(sColumn) = sColumn & " = 0"
            Case Else
                ' Example: 7 gives "SupplierID = 7". -1 gives "SupplierID = -1", which keeps no
                ' row whose ID is 0 or above.
                htView(sColumn) = sColumn & " = " & CStr(iValue)
        End Select
        ' Applied at once to the loaded view. Before the first load the term waits in the table
        ' and the load applies it.
        sbrApplyView()
    End Sub

    Private Sub sbrViewZero(ByVal sColumn As String, ByVal bValue As Boolean)
        ' True adds the blank row (ID 0) of that column back to a filtered list. It has an effect
        ' only while some view term is present.
        If bValue Then htViewZero(sColumn) = True Else htViewZero.Remove(sColumn)
        sbrApplyView()
    End Sub

    Private Sub sbrHide(ByVal sColumn As String, ByVal iValue As Integer)
        ' A positive ID is hidden; 0 or below shows it again.
        If iValue > 0 Then htHide(sColumn) = iValue Else htHide.Remove(sColumn)
        sbrApplyView()
    End Sub

    ''' <summary>
    ''' The row filter: every view term (of columns the list has), OR the blank row of each ViewOr*
    ''' column, AND NOT the hidden IDs.
    ''' </summary>
    Private Function fcnRowFilter(ByVal dt As DataTable) As String
        Dim s As String = ""
        Dim sZero As String = ""
        Dim sHide As String = ""
        Dim de As DictionaryEntry

        ' Hashtable order is not fixed, but the terms are joined with AND, so their order does not
        ' change the result.
        For Each de In htView
            ' Terms on columns the current list lacks are skipped, so one set of view properties
            ' serves every list.
            If dt.Columns.Contains(CStr(de.Key)) Then
                If s <> "" Then s &= " AND "
                s &= "(" & CStr(de.Value) & ")"
            End If
        Next
        ' Zero terms are joined only to an existing view term. With no view term, every row
        ' already shows.
        If s <> "" Then
            For Each de In htViewZero
                If dt.Columns.Contains(CStr(de.Key)) Then sZero &= " OR " & CStr(de.Key) & " = 0"
            Next
            s = "(" & s & ")" & sZero
        End If
        ' Hidden IDs are joined last with AND, so they apply even to rows kept by a zero term. The
        ' blank row is never hidden, since only positive IDs are stored.
        For Each de In htHide
            If dt.Columns.Contains(CStr(de.Key)) Then
                If sHide <> "" Then sHide &= " AND "
                sHide &= CStr(de.Key) & " <> " & CStr(de.Value)
            End If
        Next
        If sHide <> "" Then
            ' Example: SupplierID 7 with ViewOrSupplierIDZero and HideByOrganizationID 2 gives
            ' "(((SupplierID = 7)) OR SupplierID = 0) AND OrganizationID <> 2".
            If s = "" Then s = sHide Else s = "(" & s & ") AND " & sHide
        End If
        Return s
    End Function

    Private Sub sbrApplyView()
        ' Before the first load there is no table. The term is kept and the load applies it.
        If dsField.Tables.Count = 0 Then Return
        ' Changing RowFilter can move the selection, so the change is marked as the box's own.
        bSystemChange = True
        dvField.RowFilter = fcnRowFilter(dsField.Tables(0))
        bSystemChange = False
    End Sub

    ''' <summary>
    ''' Shares its key with ViewBySupplierIDMid. On documents and persons it keeps the rows of that
    ''' supplier.
    ''' </summary>
    Public WriteOnly Property ViewBySupplierID() As Integer
        Set(ByVal Value As Integer)
            sbrView("SupplierID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByCustomerID() As Integer
        Set(ByVal Value As Integer)
            sbrView("CustomerID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByCompanyID() As Integer
        Set(ByVal Value As Integer)
            sbrView("CompanyID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByPersonID() As Integer
        Set(ByVal Value As Integer)
            sbrView("PersonID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Company-based lists carry FieldID, so this narrows them to one trade field.
    ''' </summary>
    Public WriteOnly Property ViewByFieldID() As Short
        Set(ByVal Value As Short)
            sbrView("FieldID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            ' Category lists, and material and product lists, carry CategoryID.
            sbrView("CategoryID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByAccountTypeID() As Short
        Set(ByVal Value As Short)
            ' Shares its key with ViewByAccountTypeIDMid, so the later of the two wins.
            sbrView("AccountTypeID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByCountryID() As Short
        Set(ByVal Value As Short)
            sbrView("CountryID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByStateID() As Short
        Set(ByVal Value As Short)
            sbrView("StateID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByCityID() As Short
        Set(ByVal Value As Short)
            sbrView("CityID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByDepartmentID() As Short
        Set(ByVal Value As Short)
            sbrView("DepartmentID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByTitleID() As Short
        Set(ByVal Value As Short)
            sbrView("TitleID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewBySaluteID() As Short
        Set(ByVal Value As Short)
            sbrView("SaluteID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByGenderID() As Short
        Set(ByVal Value As Short)
            sbrView("GenderID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByReportTypeID() As Short
        Set(ByVal Value As Short)
            sbrView("ReportTypeID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewByReportID() As Short
        Set(ByVal Value As Short)
            ' Documents carry ReportID, so this keeps the documents of one report.
            sbrView("ReportID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Persons of a customer.
    ''' </summary>
    Public WriteOnly Property ViewByCustomerIDMid() As Integer
        Set(ByVal Value As Integer)
            sbrView("CustomerID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Persons of a supplier.
    ''' </summary>
    Public WriteOnly Property ViewBySupplierIDMid() As Integer
        Set(ByVal Value As Integer)
            sbrView("SupplierID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Persons (employees) of an organization.
    ''' </summary>
    Public WriteOnly Property ViewByOrganizationIDMid() As Short
        Set(ByVal Value As Short)
            sbrView("OrganizationID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Orders and deliveries invoiced to a customer.
    ''' </summary>
    Public WriteOnly Property ViewByInvoiceCusIDMid() As Integer
        Set(ByVal Value As Integer)
            ' Only order and delivery lists have InvoiceCusID. On other lists the term is skipped.
            sbrView("InvoiceCusID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Orders delivered to a customer.
    ''' </summary>
    Public WriteOnly Property ViewByDeliveryCusIDMid() As Integer
        Set(ByVal Value As Integer)
            ' Only the order list has DeliveryCusID.
            sbrView("DeliveryCusID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Accounts of an account type.
    ''' </summary>
    Public WriteOnly Property ViewByAccountTypeIDMid() As Short
        Set(ByVal Value As Short)
            sbrView("AccountTypeID", Value)
        End Set
    End Property

    ''' <summary>
    ''' Yes: only documents with a payment (an instalment) made, paid off or not; other values every document.
    ''' </summary>
    Public WriteOnly Property ViewByPaid() As eBoolean
        Set(ByVal Value As eBoolean)
            ' ViewByPaid and ViewByCollected write the same Instalments term, so the later set
            ' decides.
            sbrViewDone(Value)
        End Set
    End Property

    ''' <summary>
    ''' Yes: only documents with a collection (an instalment) made, collected in full or not; other values every document.
    ''' </summary>
    Public WriteOnly Property ViewByCollected() As eBoolean
        Set(ByVal Value As eBoolean)
            sbrViewDone(Value)
        End Set
    End Property

    Private Sub sbrViewDone(ByVal eValue As eBoolean)
        Select Case eValue
            ' Yes keeps documents with at least one instalment row.
            Case eBoolean.Yes : htView("Instalments") = "Instalments > 0"
            ' No keeps only documents with no instalment row.
            Case eBoolean.No : htView("Instalments") = "Instalments = 0"
            ' Any other value removes the term. Lists without an Instalments column skip it
            ' anyway.
            Case Else : htView.Remove("Instalments")
        End Select
        sbrApplyView()
    End Sub

    Public WriteOnly Property ViewOrSupplierIDZero() As Boolean
        Set(ByVal Value As Boolean)
            ' Keeps the blank entry on a list filtered by SupplierID.
            sbrViewZero("SupplierID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrCustomerIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("CustomerID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrPersonIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("PersonID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrCompanyIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("CompanyID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrMaterialIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("MaterialID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrProductIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("ProductID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrAccountIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("AccountID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrPurchaseInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("PurchaseInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrReceiveInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("ReceiveInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrBillInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("BillInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrBuyInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("BuyInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrOrderInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("OrderInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrDeliveryInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("DeliveryInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrInvoiceInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("InvoiceInstID", Value)
        End Set
    End Property

    Public WriteOnly Property ViewOrSaleInstIDZero() As Boolean
        Set(ByVal Value As Boolean)
            sbrViewZero("SaleInstID", Value)
        End Set
    End Property

    Public WriteOnly Property HideByQuoteID() As Integer
        Set(ByVal Value As Integer)
            ' Hides one quotation, on lists that carry QuoteID.
            sbrHide("QuoteID", Value)
        End Set
    End Property

    Public WriteOnly Property HideByOfferID() As Integer
        Set(ByVal Value As Integer)
            sbrHide("OfferID", Value)
        End Set
    End Property

    Public WriteOnly Property HideByOrganizationID() As Short
        Set(ByVal Value As Short)
            ' Hides one organization's rows. Organization 0 and the blank row stay, since only
            ' positive IDs are hidden.
            sbrHide("OrganizationID", Value)
        End Set
    End Property

#End Region

End Class
