' Tests of the lookup combo boxes of EagleControlLibrary (FieldComboBox, DistinctComboBox,
' PersonNameComboBox) on the SQL Server stand-in, each on a fresh Eagle1 database with its rows
' inserted here.

Imports System.Data.SqlClient
Imports EagleControlLibrary

''' <summary>
''' Each test calls NewDatabase before building a box, because the boxes take their Database from
''' sDatabase.
''' </summary>
Public Class ComboBoxTests

    ''' <summary>
    ''' Set by NewDatabase and read by each box's connection settings.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>A fresh database with the rows of the given INSERTs.</summary>
    Private Sub NewDatabase(ByVal ParamArray sInserts() As String)
        ' A new database per test limits each test's rows to its own INSERTs.
        sDatabase = StandIn.NewDatabase("combos")
        Using scn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            scn.Open()
            For Each sSQL As String In sInserts
                ' The INSERTs run in order on one connection; the tests count on rows taking IDs
                ' 1, 2, 3 and so on in that order, as the comment above MASTERS lists them.
                Using cmd As New SqlCommand(sSQL, scn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>Connection settings as the forms set them; a BindingContext as a form gives.</summary>
    Private Function Connect(Of T As ComboBox)(ByVal cbo As T) As T
        ' A ComboBox bound by DataSource fills its items only through a BindingContext, which
        ' outside a form must be given by hand.
        cbo.BindingContext = New BindingContext
        Return cbo
    End Function

    Private Function NewFieldComboBox() As FieldComboBox
        Dim fcb As FieldComboBox = Connect(New FieldComboBox)
        fcb.ServerName = StandIn.ServerName
        fcb.Database = sDatabase
        fcb.UserID = "sa"
        fcb.Password = StandIn.SaPassword
        Return fcb
    End Function

    ''' <summary>The texts the box shows, in order.</summary>
    Private Shared Function Texts(ByVal cbo As ComboBox) As String()
        Dim l As New List(Of String)
        For i As Integer = 0 To cbo.Items.Count - 1
            ' GetItemText gives the DisplayMember text of a bound row, so the arrays compare shown
            ' texts, not row objects.
            l.Add(cbo.GetItemText(cbo.Items(i)))
        Next
        Return l.ToArray
    End Function

    ' Companies 1 Acme/HK (field 1), 2 Beta/KL (field 2), 3 Gamma (field 1), 4 Delta (field 1); fields
    ' 1 Metal, 2 Paper, 3 Wood; suppliers 1-4 of these companies: 1, 2 and 4 (discontinued) of
    ' organization 1, 3 of organization 2.
    Private Shared ReadOnly MASTERS() As String = { _
        "INSERT INTO Field (FieldName) VALUES ('Metal')", _
        "INSERT INTO Field (FieldName) VALUES ('Paper')", _
        "INSERT INTO Field (FieldName) VALUES ('Wood')", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (1, 'Acme', 'HK')", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (2, 'Beta', 'KL')", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (1, 'Gamma', '')", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (1, 'Delta', '')", _
        "INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (1, 1)", _
        "INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (2, 1)", _
        "INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (3, 2)", _
        "INSERT INTO Supplier (CompanyID, OrganizationID, DisconSupplier) VALUES (4, 1, 1)"}

    <Fact>
    Public Sub SupplierList_OfTheOrganization_FiltersByFieldAndKeepsTheBlankEntry()
        NewDatabase(MASTERS)
        Dim fcb As FieldComboBox = NewFieldComboBox()
        With fcb
            ' As the designer sets them for a supplier box.
            .DisplayMember = "CompanyNameBranch"
            ' With SupplierID as the value, the blank entry carries 0.
            .ValueMember = "SupplierID"
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = 1
            ' Organization 1 has suppliers 1, 2 and 4; excluding discontinued suppliers drops 4,
            ' leaving the blank entry and the first two companies.
            .FindByDiscon = FieldComboBox.eBoolean.NOT_INCLUDE_DISCON
            .LoadDataSet()
            Assert.True(.NotLoadDataSet)
            Assert.Equal(New String() {"", "Acme HK", "Beta KL"}, Texts(fcb))
            ' After loading, the blank entry is selected, with value 0.
            Assert.Equal(0, CInt(.SelectedValue))

            ' Field 1 keeps the first company only, because the second is in field 2; the blank
            ' entry drops out until ViewOrSupplierIDZero brings it back.
            .ViewByFieldID = 1
            Assert.Equal(New String() {"Acme HK"}, Texts(fcb))
            .ViewOrSupplierIDZero = True
            Assert.Equal(New String() {"", "Acme HK"}, Texts(fcb))
            ' 0 (no field chosen) lists every supplier again.
            .ViewByFieldID = 0
            ' 3 is the blank entry and both suppliers.
            Assert.Equal(3, .Items.Count)

            ' Selecting by SupplierID 2 shows the second company.
            .SelectedValue = 2
            Assert.Equal("Beta KL", .Text)
        End With
    End Sub

    <Fact>
    Public Sub FieldList_OfTheSuppliersOfTheOrganization_ListsOnlyTheirFields()
        NewDatabase(MASTERS)
        Dim fcb As FieldComboBox = NewFieldComboBox()
        With fcb
            ' Spellings other forms use for FieldName and for the supplier group.
            .DisplayField = FieldComboBox.eField.字域名
            ' 自己 with organization 1 takes the fields of its suppliers' companies 1, 2 and the
            ' discontinued 4, which are in fields 1, 2 and 1, so Metal and Paper each appear once.
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.自己
            .FindByMasterORGANIZATION_IDs = 1
            .LoadDataSet()
            ' The load sets DisplayMember and ValueMember from DisplayField, since the test set
            ' neither.
            Assert.Equal("FieldName", .DisplayMember)
            Assert.Equal("FieldID", .ValueMember)
            Assert.Equal(New String() {"", "Metal", "Paper"}, Texts(fcb))

            ' Organization 2 has only supplier 3, whose company is in field 1, so only Metal shows
            ' besides the blank entry.
            .FindByMasterORGANIZATION_IDs = 2
            .LoadDataSet()
            Assert.Equal(New String() {"", "Metal"}, Texts(fcb))

            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.All
            ' With eCompanyGroup.All and -2, the list takes every field, Wood too, though no
            ' company is in it.
            .FindByMasterORGANIZATION_IDs = -2
            .LoadDataSet()
            Assert.Equal(New String() {"", "Metal", "Paper", "Wood"}, Texts(fcb))
        End With
    End Sub

    <Fact>
    Public Sub PurchaseNumbers_InThePeriod_NarrowToTheChosenSupplier()
        Dim lInserts As New List(Of String)(MASTERS)
        ' p001 is in the period; p002 falls on its last day at 15:00 and is still listed, so
        ' FindTillDate covers that whole day; p003 is after the period, p004 is cleared and p005
        ' belongs to organization 2.
        lInserts.Add("INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (1, 1, 'p001', '2024-03-01')")
        lInserts.Add("INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (2, 1, 'p002', '2024-03-31 15:00')")
        lInserts.Add("INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (1, 1, 'p003', '2024-04-01')")
        lInserts.Add("INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate, PurchaseInstClear) VALUES (1, 1, 'p004', '2024-03-02', 1)")
        lInserts.Add("INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (1, 2, 'p005', '2024-03-02')")
        NewDatabase(lInserts.ToArray)
        Dim fcb As FieldComboBox = NewFieldComboBox()
        With fcb
            .DisplayField = FieldComboBox.eField.PURCHASE_INST_NO
            .FindByORGANIZATION_ID = 1
            .FindFromDate = #3/1/2024#
            .FindTillDate = #3/31/2024#
            .FindByClear = FieldComboBox.eBoolean.No
            .LoadDataSet()
            Assert.Equal("PurchaseInstID", .ValueMember)
            Assert.Equal(New String() {"", "p001", "p002"}, Texts(fcb))

            ' Keeps the blank entry in every supplier view below.
            .ViewOrPurchaseInstIDZero = True
            ' -1: no supplier chosen, only the blank entry.
            .ViewBySupplierID = -1
            Assert.Equal(New String() {""}, Texts(fcb))
            ' Supplier 1 keeps p001; p002 belongs to supplier 2.
            .ViewBySupplierID = 1
            Assert.Equal(New String() {"", "p001"}, Texts(fcb))

            .FindByClear = FieldComboBox.eBoolean.All
            ' All brings in the cleared p004, also of supplier 1, while p002 stays hidden.
            .LoadDataSet()
            ' The supplier view stays over a reload.
            Assert.Equal(New String() {"", "p001", "p004"}, Texts(fcb))
        End With
    End Sub

    <Fact>
    Public Sub AttentionList_OfCustomerStaff_NarrowsToTheChosenCustomer()
        ' Two customers, of companies 1 and 2; the first person is in charge at company 1, the
        ' second at company 2, and the third has no Incharge row.
        NewDatabase("INSERT INTO Communication (Place) VALUES ('a')", _
                    "INSERT INTO Communication (Place) VALUES ('b')", _
                    "INSERT INTO Communication (Place) VALUES ('c')", _
                    "INSERT INTO Person (CommunicationID, FullName) VALUES (1, 'Ann')", _
                    "INSERT INTO Person (CommunicationID, FullName) VALUES (2, 'Bob')", _
                    "INSERT INTO Person (CommunicationID, FullName) VALUES (3, 'Cat')", _
                    "INSERT INTO Company (CompanyName) VALUES ('Acme')", _
                    "INSERT INTO Company (CompanyName) VALUES ('Beta')", _
                    "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (1, 1)", _
                    "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (2, 1)", _
                    "INSERT INTO Incharge (PersonID, CompanyID) VALUES (1, 1)", _
                    "INSERT INTO Incharge (PersonID, CompanyID) VALUES (2, 2)")
        Dim fcb As FieldComboBox = NewFieldComboBox()
        With fcb
            .DisplayMember = "FullName"
            .ValueMember = "PersonID"
            .DisplayField = FieldComboBox.eField.PersonAttention
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Debtors
            .LoadDataSet()
            ' Keeps the blank entry in each customer view below.
            .ViewOrPersonIDZero = True
            ' No customer chosen yet: only the blank entry, for a typed attention.
            .ViewByCustomerIDMid = -1
            Assert.Equal(New String() {""}, Texts(fcb))
            ' Customer 2 is company 2, where only the second person is in charge.
            .ViewByCustomerIDMid = 2
            Assert.Equal(New String() {"", "Bob"}, Texts(fcb))
            ' Cat stands for no customer.
            .ViewByCustomerIDMid = 0
            ' Zero lists the staff of every customer; the third person, with no Incharge row, is
            ' not listed.
            Assert.Equal(New String() {"", "Ann", "Bob"}, Texts(fcb))
        End With
    End Sub

    <Fact>
    Public Sub CurrencySymbols_StartWithTheLocalCurrencyZero()
        ' Currency 0 is inserted with an explicit ID, so the list starts from it.
        NewDatabase("INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (0, 'HK$', 'Hong Kong Dollar')", _
                    "INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (1, 'US$', 'US Dollar')")
        Dim fcb As FieldComboBox = NewFieldComboBox()
        With fcb
            .DisplayField = FieldComboBox.eField.Symbol
            .LoadDataSet()
            ' This list has no blank entry; ID 0 comes first.
            Assert.Equal(New String() {"HK$", "US$"}, Texts(fcb))
            ' An Integer finds the smallint ID.
            .SelectedValue = 1
            Assert.Equal("US$", .Text)
            ' Word names the blank entry, which this list has not.
            .Word = ""
            ' Setting Word leaves the first item as it was.
            Assert.Equal("HK$", .GetItemText(.Items(0)))
        End With
    End Sub

    '''<summary>A FieldComboBox that takes a typed key as the user's.</summary>
    Private Class TypedFieldComboBox
        Inherits FieldComboBox
        ''' <summary>
        ''' Sends a key press through the protected OnKeyPress, which only a subclass can call, and
        ''' returns True when the box left the key unhandled, that is, let it through.
        ''' </summary>
        Public Function Type(ByVal c As Char) As Boolean
            Dim e As New KeyPressEventArgs(c)
            OnKeyPress(e)
            Return Not e.Handled
        End Function
    End Class

    <Fact>
    Public Sub AllowEdit_SpellingsOfOneMeaning_LetTheUserTypeOrNot()
        ' No database is needed, as only key handling is tested.
        Dim fcb As New TypedFieldComboBox
        fcb.AllowEdit = FieldComboBox.eEditable.ReadAndWrite
        Assert.True(fcb.Type("a"c))
        fcb.AllowEdit = FieldComboBox.eEditable.NotEditable
        ' NotEditable marks the key as handled, so typing is refused.
        Assert.False(fcb.Type("a"c))
        ' The program still shows a text of its own, e.g. a new document number.
        fcb.Text = "p0099"
        ' Only key presses are refused; a Text set by code still stands.
        Assert.Equal("p0099", fcb.Text)
        fcb.AllowEdit = FieldComboBox.eEditable.System
        ' System lets keys through like ReadAndWrite.
        Assert.True(fcb.Type("a"c))
    End Sub

    <Fact>
    Public Sub DistinctComboBox_CompanyNames_AreOfferedOnceAndTheTypedTextStays()
        ' Two rows share a company name and one has an empty name; the four branches all differ.
        NewDatabase("INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Beta', 'KL')", _
                    "INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Acme', 'HK')", _
                    "INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Acme', 'SG')", _
                    "INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('', 'X')")
        Dim dcb As DistinctComboBox = Connect(New DistinctComboBox)
        With dcb
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
            ' As the designer sets them.
            .AllowEdit = True
            .DisplayMember = "CompanyName"
            .ValueMember = "CompanyName"
            .DisplayField = DistinctComboBox.eField.CompanyName
            ' Text is set before loading, as if the user had typed it.
            .Text = "Acm"
            .LoadDistinctData()
            ' The repeated name appears once, names are in ascending order, and only one blank
            ' text shows although a row has an empty name.
            Assert.Equal(New String() {"", "Acme", "Beta"}, Texts(dcb))
            ' Loading keeps the typed text even though it matches no item.
            Assert.Equal("Acm", .Text)
            Assert.True(.NotBlank)
            ' The editors reload only for a text not yet offered.
            Assert.False(.Items.Contains(.Text))
            Assert.True(.Items.Contains("Acme"))

            .DisplayField = DistinctComboBox.eField.CompanyBranch
            .LoadDistinctData()
            ' The branches are sorted, with one blank text in front.
            Assert.Equal(New String() {"", "HK", "KL", "SG", "X"}, Texts(dcb))
            .ResetBox()
            ' ResetBox leaves the box blank.
            Assert.True(.IsBlank)
        End With
    End Sub

    <Fact>
    Public Sub PersonNameComboBox_OffersTheNameOfThePerson()
        NewDatabase("INSERT INTO Person (FullName) VALUES ('Chan Tai Man')", _
                    "INSERT INTO Person (FullName) VALUES ('Lee Siu Ming')")
        Dim pnc As PersonNameComboBox = Connect(New PersonNameComboBox)
        With pnc
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
            ' The second person inserted.
            .FindByPersonID = 2
            .LoadPersonName()
            Assert.Equal("Lee Siu Ming", .Text)
            .FindByPersonID = 0
            .LoadPersonName()
            ' PersonID 0 finds no one and leaves the box with no items.
            Assert.Equal(0, .Items.Count)
        End With
    End Sub

End Class
