' Shows people from the vPerson_Communication view of a SQL Server database in a grid, and filters
' them at two levels. Callers set the server, database and login, plus the Find, company-group and
' SortBy properties. Those setters only store WHERE and ORDER BY fragments. LoadPerson then joins
' the fragments into one SELECT, refills the dtPerson_Communication table and binds a fresh
' DataView to the grid. The ViewBy properties narrow that view in memory at once, and ShowColumn
' builds the column style whose order fixes the cell numbers TransferToVariable reads when it
' copies the current row into the public pi, ps, pt and pb fields.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.VisualBasic

Partial Public Class PersonGrid

    Public Enum eDesign
        No = 0
        Yes = 1
    End Enum

    ''' <summary>
    ''' None means no filter: FindByDisconPerson drops the DisconPerson term for it, while Yes and
    ''' No keep only rows with 1 or 0.
    ''' </summary>
    Public Enum eBoolean
        None = 0
        Yes = 1
        No = 2
    End Enum

    ''' <summary>
    ''' Picks which columns ShowColumn gives a width and how the grid width is shared among them;
    ''' every other column stays at width 0.
    ''' </summary>
    Public Enum eGridStyle
        Particular_Auto = 0
        Location_Auto = 1
        Contact_Auto = 2
        NameList_Auto = 3
    End Enum

    ''' <summary>
    ''' Each value maps in SortBy to an ORDER BY clause on PersonID, FullName or Surname, either
    ''' ascending or with DESC.
    ''' </summary>
    Public Enum eSortOrder As Integer
        PersonID = 0
        PersonID_DESC = 1
        FullName = 2
        FullName_DESC = 3
        Surname = 4
        Surname_DESC = 5
    End Enum

    ''' <summary>
    ''' Each value maps in 濾CompanyGroup to one WHERE fragment; All adds no term.
    ''' </summary>
    Public Enum eCompanyGroup
        All = 0
        Unspecified = 1
        Bank = 2
        Supplier = 3
        Customer = 4
        Organization = 5
    End Enum

    ''' <summary>
    ''' iRowCount counts the rows loaded from the server, not those left after a ViewBy filter;
    ''' iRowIndex is the grid row last read by TransferToVariable, below 0 when there was none.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    Private _ServerName, _Database, _UserID, _Password As String

    ''' <summary>
    ''' Stays True except while LoadPerson refills the data, so code reacting to grid events during
    ''' the rebinding can read NotLoadDataSet to tell a reload from other changes.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean    'Cho phep design

    Private sEagleControlString As String
    ''' <summary>
    ''' dvPerson is replaced on every load, while dsPerson stays the same object and holds one
    ''' table, dtPerson_Communication, which ShowColumn's style maps to.
    ''' </summary>
    Private dvPerson As New Data.DataView
    Private dsPerson As New Data.DataSet
    ''' <summary>
    ''' Pixels subtracted from the grid width before ShowColumn shares the rest among the shown
    ''' columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57

    ''' <summary>
    ''' Public copies of the current row, written only by TransferToVariable; they keep their values
    ''' until it runs again.
    ''' </summary>
    Public piAddressFormat As Byte
    Public piSaluteID, piCityID, piStateID, piCountryID, piGenderID As Short
    Public piPersonID, piCommunicationID As Integer

    Public psFullName, psFullNameIdentity, psGivenName, psSurname, psGenderName, psIdentityNo As String
    Public ptPlace, psPostalCode, psCityName, psStateName, psCountryName As String
    Public psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite As String
    Public ptPersonNote, ptMailAddress, psUserName As String
    Public pbDisconPerson As Boolean

    ''' <summary>
    ''' WHERE fragments for the server query. fsFindPersonID comes first and never has a leading
    ''' AND, while the others start with AND or are empty, so they can be joined as they are.
    ''' </summary>
    Private fsFindPersonID As String
    Private fsFindMasterORGANIZATION_ID, fsFindDisconPerson As String
    Private fs濾CompanyGroup As String

    ''' <summary>
    ''' RowFilter fragments for the in-memory view, joined the same way with the gender term first.
    ''' </summary>
    Private vsFilterGenderID As String
    Private vsFilterFullName As String
    Private vsFilterCountryID As String
    Private vsFilterStateID As String

    ''' <summary>
    ''' ORDER BY text of the server query, set by SortBy.
    ''' </summary>
    Private osSortPerson As String

    Private _SortBy As eSortOrder

    Private GridStyle, csColumn As String
    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' These defaults make the first query valid with no setter called: WHERE PersonID &gt; 0 ORDER
    ''' BY PersonID, and a gender filter that keeps every row.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        fsFindPersonID = " PersonID > 0 "
        osSortPerson = " PersonID "
        vsFilterGenderID = "GenderID >=0 "
    End Sub

    ''' <summary>
    ''' Find, company-group and sort changes take effect only here, because only the fill reads
    ''' them. sbrFillPersonGrid catches its own errors, so the flag is set back to True after a
    ''' failed fill too.
    ''' </summary>
    Public Sub LoadPerson()
        _NotLoadDataSet = False
        sbrFillPersonGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call this after the grid's current row changes to refresh the public fields from that row.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

    ''' <summary>
    ''' Rows loaded by the last LoadPerson, counted before any ViewBy filter.
    ''' </summary>
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property

    Public ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property

    ''' <summary>
    ''' Returns the same DataSet object every time; each LoadPerson clears and refills it in place.
    ''' </summary>
    Public ReadOnly Property DataSet() As Data.DataSet
        Get
            Return dsPerson
        End Get
    End Property

    ''' <summary>
    ''' Setting an empty string stores (local) instead; the value is read only when LoadPerson
    ''' builds the connection string.
    ''' </summary>
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    ''' <summary>
    ''' While UserID is empty, the connection uses integrated security and Password is not used.
    ''' </summary>
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property

    Public WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then bDesign = False Else bDesign = True
        End Set
    End Property

    Private Sub sbrFillPersonGrid()
        ' VB treats an unset string as equal to an empty one here, so integrated security is the
        ' default until a UserID is given.
        If _UserID = "" Then
            sEagleControlString = "Server=" + _ServerName + _
                ";DataBase =" + _Database + _
                ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' With a UserID, a SQL login is used, and both user and password pass through 取連線字串值
            ' before they go into the string.
            sEagleControlString = "Server=" + _ServerName + _
                "; DataBase =" + _Database + _
                "; User ID=" + 取連線字串值(_UserID) + _
                "; Password=" + 取連線字串值(_Password) + _
                "; "
        End If

        Dim sqlSELECT As String
        Dim dsadapterPerson As SqlDataAdapter
        Dim sqlConnect As New SqlConnection(sEagleControlString)
        Dim sqlcmdPerson As New SqlCommand

        Try
            ' The fragments are appended in this order because only fsFindPersonID lacks a leading
            ' AND. Example: FindByPersonID 15 and FindByDisconPerson No give WHERE PersonID = 15
            ' AND DisconPerson = 0, ordered by PersonID unless SortBy changed it.
            sqlSELECT = _
                "SELECT DISTINCT " + _
                "PersonID, SaluteID, GenderID, CityID, StateID, CountryID, CommunicationID, " + _
                "FullName, IdentityNo, FullNameIdentity, GenderName, GivenName, Surname, SaluteName, " + _
                "Place, PostalCode, CityName, StateName, CountryName, " + _
                "PhoneNo, FaxNo, Email, HandPhone, Website, " + _
                "PersonNote, MailAddress, AddressFormat, DisconPerson, UserName " + _
                "FROM vPerson_Communication WHERE " + _
                fsFindPersonID & _
                fsFindMasterORGANIZATION_ID & _
                fsFindDisconPerson & _
                fs濾CompanyGroup & _
                " ORDER BY " & osSortPerson

            dsadapterPerson = New SqlDataAdapter(sqlSELECT, sqlConnect)
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear keeps the table and its schema but drops the rows; without it, Fill would add
            ' the new result to the old rows.
            dsPerson.Clear()
            iRowCount = 0
            dsadapterPerson.Fill(dsPerson, "dtPerson_Communication")
            iRowCount = dsPerson.Tables("dtPerson_Communication").Rows.Count

            ' A fresh view starts with no RowFilter. ViewBy terms set before this load stay stored
            ' but are not applied until a ViewBy property is set again.
            dvPerson = New DataView(dsPerson.Tables("dtPerson_Communication"))
            dvPerson.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvPerson
            sbrNoFocusWhenEmpty(Me, dvPerson)

        Catch e As Exception
            ' Errors are shown to the user and not rethrown. A failed fill leaves the grid empty
            ' and RowCount 0.
            MsgBox(e.Message)

        Finally
            sqlConnect.Close()
        End Try
    End Sub

    Private Sub sbrTransferToVariable()
        ' A row index below 0 means the grid has no current row, and every field is then reset.
        iRowIndex = Me.CurrentRowIndex
        If iRowIndex >= 0 Then
            ' Only the PersonID cell is tested for DBNull; a row that has a PersonID is read in
            ' full.
            If Not IsDBNull(Me.Item(iRowIndex, 0)) Then
                ' Every grid style takes the same Case Else path, because ShowColumn always adds
                ' the same 29 columns in one order and only their widths differ.
                Select Case _ShowColumn

                    Case Else
                        ' Item takes grid column numbers, which follow ShowColumn's Add order
                        ' rather than the SELECT list. Here 7 is FullNameIdentity and 8 is
                        ' FullName, while the query puts FullName at 7. Reordering the Add calls
                        ' would shift every number below.
                        piPersonID = CInt(Me.Item(iRowIndex, 0))
                        piSaluteID = CShort(Me.Item(iRowIndex, 1))
                        piGenderID = CShort(Me.Item(iRowIndex, 2))
                        piCityID = CShort(Me.Item(iRowIndex, 3))
                        piStateID = CShort(Me.Item(iRowIndex, 4))
                        piCountryID = CShort(Me.Item(iRowIndex, 5))
                        piCommunicationID = CInt(Me.Item(iRowIndex, 6))
                        psFullNameIdentity = CStr(Me.Item(iRowIndex, 7))
                        psFullName = CStr(Me.Item(iRowIndex, 8))
                        psIdentityNo = CStr(Me.Item(iRowIndex, 9))
                        psGenderName = CStr(Me.Item(iRowIndex, 10))
                        psGivenName = CStr(Me.Item(iRowIndex, 11))
                        psSurname = CStr(Me.Item(iRowIndex, 12))

                        ' Column 13, SaluteName, is not copied, because there is no public field
                        ' for it.
                        ptPlace = CStr(Me.Item(iRowIndex, 14))
                        psPostalCode = CStr(Me.Item(iRowIndex, 15))
                        psCityName = CStr(Me.Item(iRowIndex, 16))
                        psStateName = CStr(Me.Item(iRowIndex, 17))
                        psCountryName = CStr(Me.Item(iRowIndex, 18))

                        psPhoneNo = CStr(Me.Item(iRowIndex, 19))
                        psFaxNo = CStr(Me.Item(iRowIndex, 20))
                        psEmail = CStr(Me.Item(iRowIndex, 21))
                        psHandPhone = CStr(Me.Item(iRowIndex, 22))
                        psWebSite = CStr(Me.Item(iRowIndex, 23))

                        ptPersonNote = CStr(Me.Item(iRowIndex, 24))
                        ptMailAddress = CStr(Me.Item(iRowIndex, 25))
                        piAddressFormat = CByte(Me.Item(iRowIndex, 26))
                        pbDisconPerson = CBool(Me.Item(iRowIndex, 27))
                        psUserName = CStr(Me.Item(iRowIndex, 28))

                End Select
            Else
                ' A row whose PersonID is DBNull counts as no selection: numbers go to 0, texts to
                ' empty and the flag to False.
                piPersonID = 0
                piSaluteID = 0
                piGenderID = 0
                piCityID = 0
                piStateID = 0
                piCountryID = 0
                piCommunicationID = 0
                psFullNameIdentity = ""
                psFullName = ""
                psIdentityNo = ""
                psGenderName = ""
                psGivenName = ""
                psSurname = ""

                ptPlace = ""
                psPostalCode = ""
                psCityName = ""
                psStateName = ""
                psCountryName = ""

                psPhoneNo = ""
                psFaxNo = ""
                psEmail = ""
                psHandPhone = ""
                psWebSite = ""

                ptPersonNote = ""
                ptMailAddress = ""
                piAddressFormat = 0
                pbDisconPerson = False
                psUserName = ""
            End If
        Else
            ' The same reset as above, used when the grid has no current row.
            piPersonID = 0
            piSaluteID = 0
            piGenderID = 0
            piCityID = 0
            piStateID = 0
            piCountryID = 0
            piCommunicationID = 0
            psFullNameIdentity = ""
            psFullName = ""
            psIdentityNo = ""
            psGenderName = ""
            psGivenName = ""
            psSurname = ""

            ptPlace = ""
            psPostalCode = ""
            psCityName = ""
            psStateName = ""
            psCountryName = ""

            psPhoneNo = ""
            psFaxNo = ""
            psEmail = ""
            psHandPhone = ""
            psWebSite = ""

            ptPersonNote = ""
            ptMailAddress = ""
            piAddressFormat = 0
            pbDisconPerson = False
            psUserName = ""
        End If
    End Sub

    Private Sub sbrViewPerson()
        ' This filters the loaded rows in memory without going back to the server. The gender term
        ' comes first with no AND, and the others start with " AND". By default every gender is
        ' kept, also 0, a person whose gender was left blank.
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' Example: ViewByGenderID 2, then ViewByCountryID 5, give GenderID = 2 AND CountryID = 5.
        ' Setting ViewByGenderID 0 afterwards gives GenderID >=0 AND CountryID = 5.
        dvPerson.RowFilter = vsFilterGenderID & vsFilterFullName & vsFilterCountryID & vsFilterStateID
        dvPerson.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvPerson
        sbrNoFocusWhenEmpty(Me, dvPerson)
    End Sub

    ''' <summary>
    ''' Stores the PersonID term for the next LoadPerson. 0 keeps positive IDs, -2 keeps only ID 0,
    ''' -3 keeps 0 and positive IDs, and any other value, -1 included, asks for an exact match such
    ''' as PersonID = -1.
    ''' </summary>
    Public WriteOnly Property FindByPersonID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindPersonID = " PersonID > 0 "
                Case -2
                    fsFindPersonID = " PersonID = 0 "
                Case -3
                    fsFindPersonID = " PersonID >= 0 "
                Case Else
                    fsFindPersonID = " PersonID = " & CStr(Value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Only -2 drops the term; 0 does not, it matches 0 in any of the four columns. For 7, the term
    ''' keeps rows where BankOrgID, SupplierOrgID, CustomerOrgID or EmployeeOrgID is 7, and also
    ''' rows where all four are NULL.
    ''' </summary>
    Public WriteOnly Property FindByMasterORGANIZATION_IDs() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case -2
                    fsFindMasterORGANIZATION_ID = ""
                Case Else
                    fsFindMasterORGANIZATION_ID = _
                        " AND (BankOrgID = " & CStr(Value) & _
                        " OR SupplierOrgID = " & CStr(Value) & _
                        " OR CustomerOrgID = " & CStr(Value) & _
                        " OR EmployeeOrgID = " & CStr(Value) & _
                        " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND EmployeeOrgID IS NULL)) "
            End Select
        End Set
    End Property

    ''' <summary>
    ''' No keeps DisconPerson = 0, Yes keeps 1, and None or any other value drops the term; the term
    ''' is applied at the next LoadPerson.
    ''' </summary>
    Public WriteOnly Property FindByDisconPerson() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDisconPerson = " AND DisconPerson = 0 "
                Case eBoolean.Yes
                    fsFindDisconPerson = " AND DisconPerson = 1 "
                Case Else
                    fsFindDisconPerson = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Unspecified keeps rows with all four IDs NULL. Bank, Supplier and Customer need their ID
    ''' above 0, and Organization needs an EmployeeID of 0 or more. A value outside the enum leaves
    ''' the previous term in place.
    ''' </summary>
    Public WriteOnly Property 濾CompanyGroup() As eCompanyGroup
        Set(ByVal Value As eCompanyGroup)
            Select Case Value
                Case eCompanyGroup.All
                    fs濾CompanyGroup = ""
                Case eCompanyGroup.Unspecified
                    fs濾CompanyGroup = _
                        " AND (BankID IS NULL AND SupplierID IS NULL AND CustomerID IS NULL AND EmployeeID IS NULL) "
                Case eCompanyGroup.Bank
                    fs濾CompanyGroup = " AND (BankID >0) "
                Case eCompanyGroup.Supplier
                    fs濾CompanyGroup = " AND (SupplierID >0) "
                Case eCompanyGroup.Customer
                    fs濾CompanyGroup = " AND (CustomerID >0) "
                Case eCompanyGroup.Organization
                    fs濾CompanyGroup = " AND (EmployeeID >=0) "
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The ViewBy properties filter at once, without a reload. A value of 0 or below clears the
    ''' term; for gender it goes back to GenderID &gt;= 0, every person.
    ''' </summary>
    Public WriteOnly Property ViewByGenderID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterGenderID = "GenderID = " & Value.ToString
            Else
                vsFilterGenderID = "GenderID >=0 "
            End If
            ' The other three stored terms are applied again with this one, so the filters add up
            ' until each one is cleared.
            sbrViewPerson()
        End Set
    End Property


    Public WriteOnly Property ViewByFullName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' The text is wrapped in % so it matches anywhere in FullName; it passes through
                ' fcnLikeText before it is quoted.
                vsFilterFullName = " AND FullName LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterFullName = ""
            End If
            sbrViewPerson()
        End Set
    End Property

    Public WriteOnly Property ViewByCountryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterCountryID = " AND CountryID = " & Value.ToString
            Else
                vsFilterCountryID = ""
            End If
            sbrViewPerson()
        End Set
    End Property

    Public WriteOnly Property ViewByStateID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterStateID = " AND StateID = " & Value.ToString
            Else
                vsFilterStateID = ""
            End If
            sbrViewPerson()
        End Set
    End Property

    ''' <summary>
    ''' SortBy only changes the ORDER BY of the next LoadPerson and does not resort the bound view.
    ''' A value outside the enum is stored in _SortBy but keeps the previous order.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.PersonID
                    osSortPerson = " PersonID "
                Case eSortOrder.PersonID_DESC
                    osSortPerson = " PersonID DESC "
                Case eSortOrder.FullName
                    osSortPerson = " FullName "
                Case eSortOrder.FullName_DESC
                    osSortPerson = " FullName DESC "
                Case eSortOrder.Surname
                    osSortPerson = " Surname "
                Case eSortOrder.Surname_DESC
                    osSortPerson = " Surname DESC "
            End Select
        End Set
    End Property

    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            ' Clearing first leaves the grid with only this one style for dtPerson_Communication,
            ' in place of any earlier one.
            Me.TableStyles.Clear()

            ' New column styles are built on every set, so no width from an earlier style carries
            ' over.
            Dim ColPersonID, ColIdentityNo, ColFullName, ColFullNameIdentity As New DataGridTextBoxColumn
            Dim ColSaluteID, ColGeerderID, ColCityID, ColStateID, ColCountryID, ColCommunicationID As New DataGridTextBoxColumn
            Dim ColGivenName, ColSurname, ColSaluteName, ColGenderName, ColPlace As New DataGridTextBoxColumn
            Dim ColPostalCode, ColCityName, ColStateName, ColCountryName, ColPhoneNo As New DataGridTextBoxColumn
            Dim ColFaxNo, ColEmail, ColHandPhone, ColWebSite, ColMailAddress As New DataGridTextBoxColumn
            Dim ColUserName, ColPersonNote, ColAddressFormat As New DataGridTextBoxColumn
            Dim ColDisconPerson As New DataGridBoolColumn

            Dim tsGridColumn As New DataGridTableStyle
            With tsGridColumn
                ' This must match the table name used by the Fill in sbrFillPersonGrid, or the
                ' grid does not apply this style.
                .MappingName = "dtPerson_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            ' Each column first gets width 0, which hides it but keeps it in the style and so in
            ' Item's numbering.
            With ColPersonID
                .MappingName = "PersonID" : .HeaderText = "PerID" : .Width = 0
            End With

            With ColSaluteID
                .MappingName = "SaluteID" : .HeaderText = "SltID" : .Width = 0
            End With

            With ColGeerderID
                .MappingName = "GenderID" : .HeaderText = "SexID" : .Width = 0
            End With

            With ColCityID
                .MappingName = "CityID" : .HeaderText = "CtyID" : .Width = 0
            End With

            With ColStateID
                .MappingName = "StateID" : .HeaderText = "StaID" : .Width = 0
            End With

            With ColCountryID
                .MappingName = "CountryID" : .HeaderText = "CouID" : .Width = 0
            End With

            With ColCommunicationID
                .MappingName = "CommunicationID" : .HeaderText = "ComID" : .Width = 0
            End With

            With ColFullNameIdentity
                .MappingName = "FullNameIdentity" : .HeaderText = "Full Name / ID" : .Width = 0
            End With

            With ColIdentityNo
                .MappingName = "IdentityNo" : .HeaderText = "Identity No" : .Width = 0
            End With

            With ColFullName
                .MappingName = "FullName" : .HeaderText = "Full Name" : .Width = 0
            End With

            With ColSaluteName
                .MappingName = "SaluteName" : .HeaderText = "Title" : .Width = 0
            End With

            With ColGivenName
                .MappingName = "GivenName" : .HeaderText = "Given Name" : .Width = 0
            End With

            With ColSurname
                .MappingName = "Surname" : .HeaderText = "Surname" : .Width = 0
            End With

            With ColUserName
                .MappingName = "UserName" : .HeaderText = "UserName" : .Width = 0
            End With

            With ColGenderName
                .MappingName = "GenderName" : .HeaderText = "Gender" : .Width = 0
            End With

            With ColPersonNote
                .MappingName = "PersonNote" : .HeaderText = "Note" : .Width = 0
            End With

            With ColPlace
                .MappingName = "Place" : .HeaderText = "Place" : .Width = 0
            End With

            With ColPostalCode
                .MappingName = "PostalCode" : .HeaderText = "P.Code" : .Width = 0
            End With

            With ColCityName
                .MappingName = "CityName" : .HeaderText = "City" : .Width = 0
            End With

            With ColStateName
                .MappingName = "StateName" : .HeaderText = "State" : .Width = 0
            End With

            With ColCountryName
                .MappingName = "CountryName" : .HeaderText = "Country" : .Width = 0
            End With

            With ColPhoneNo
                .MappingName = "PhoneNo" : .HeaderText = "Tel No" : .Width = 0
            End With

            With ColFaxNo
                .MappingName = "FaxNo" : .HeaderText = "Fax No" : .Width = 0
            End With

            With ColEmail
                .MappingName = "Email" : .HeaderText = "Email" : .Width = 0
            End With

            With ColHandPhone
                .MappingName = "HandPhone" : .HeaderText = "Hand Phone" : .Width = 0
            End With

            With ColWebSite
                .MappingName = "WebSite" : .HeaderText = "Web Site" : .Width = 0
            End With

            With ColMailAddress
                .MappingName = "MailAddress" : .HeaderText = "Mailing Address" : .Width = 0
            End With

            With ColAddressFormat
                .MappingName = "AddressFormat" : .HeaderText = "Fmt" : .Width = 0
            End With

            With ColDisconPerson
                .MappingName = "DisconPerson" : .HeaderText = "Left" : .Width = 0
            End With

            With tsGridColumn.GridColumnStyles
                ' Widths are taken from Me.Width at the moment ShowColumn is set.
                Select Case Value
                    Case eGridStyle.Particular_Auto
                        ' 240 is FullName's 200 plus DisconPerson's 40, and the six fractions add
                        ' up to 1. Example: Me.Width 800 leaves 503, so IdentityNo gets
                        ' CInt(100.6) = 101 and GenderName gets CInt(50.3) = 50.
                        ColFullName.Width = 200
                        ColIdentityNo.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.2)
                        ColGenderName.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.1)
                        ColGivenName.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.2)
                        ColSurname.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.2)
                        ColSaluteName.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.1)
                        ColPersonNote.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.2)
                        With ColDisconPerson
                            .Width = 40 : .Alignment = HorizontalAlignment.Center
                        End With

                    Case eGridStyle.Location_Auto
                        ColFullName.Width = 200
                        ' 200 is FullName's fixed width, and the five fractions add up to 1.
                        ColPlace.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.3)
                        ColPostalCode.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.1)
                        ColCityName.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.2)
                        ColStateName.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.2)
                        ColCountryName.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.2)

                    Case eGridStyle.Contact_Auto
                        ColFullName.Width = 200
                        ' Example: Me.Width 800 leaves 543, so PhoneNo gets CInt(135.75) = 136 and
                        ' FaxNo gets CInt(81.45) = 81.
                        ColPhoneNo.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.25)
                        ColFaxNo.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.15)
                        ColEmail.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.25)
                        ColHandPhone.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.15)
                        ColWebSite.Width = CInt((Me.Width - iRowHeaderWidth - 200) * 0.2)

                    Case eGridStyle.NameList_Auto
                        ' There is no fixed column here, so the three fractions share all of the
                        ' width beyond iRowHeaderWidth.
                        ColIdentityNo.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.2)
                        ColFullName.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.5)
                        ColGivenName.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.3)

                End Select
                ' This order sets the column numbers sbrTransferToVariable reads with Item, from 0
                ' for PersonID to 28 for UserID; change both together.
                .Add(ColPersonID)
                .Add(ColSaluteID)
                .Add(ColGeerderID)
                .Add(ColCityID)
                .Add(ColStateID)
                .Add(ColCountryID)
                .Add(ColCommunicationID)
                .Add(ColFullNameIdentity)
                .Add(ColFullName)
                .Add(ColIdentityNo)
                .Add(ColGenderName)
                .Add(ColGivenName)
                .Add(ColSurname)
                .Add(ColSaluteName)
                .Add(ColPlace)
                .Add(ColPostalCode)
                .Add(ColCityName)
                .Add(ColStateName)
                .Add(ColCountryName)
                .Add(ColPhoneNo)
                .Add(ColFaxNo)
                .Add(ColEmail)
                .Add(ColHandPhone)
                .Add(ColWebSite)
                .Add(ColPersonNote)
                .Add(ColMailAddress)
                .Add(ColAddressFormat)
                .Add(ColDisconPerson)
                .Add(ColUserName)
            End With

            Me.TableStyles.Add(tsGridColumn)
        End Set
    End Property
End Class
