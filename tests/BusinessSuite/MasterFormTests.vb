Imports System.Data.SqlClient
Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The master-data forms (persons in charge, positions, persons, materials), the product store and a query
''' form, each driven as a user drives it (controls filled, buttons pressed) on a fresh Eagle1 database of
''' the SQL Server stand-in. The rows a form needs first are written through EagleClass.
''' </summary>
<Collection("Business Suite forms")>
Public Class MasterFormTests

    ''' <summary>
    ''' Organization ID that fcnNewDatabase signs in with; every EagleClass call here passes it as
    ''' the organization.
    ''' </summary>
    Friend Const ORG As Short = 1
    ''' <summary>
    ''' The final ePOP argument that every EagleClass call in these tests passes.
    ''' </summary>
    Friend Const NONE As EagleClass.ePOP = EagleClass.ePOP.NONE

#Region " The program's forms on a fresh database "

    ''' <summary>
    ''' A fresh database named from sPrefix, set in mdiBusinessSuite's shared fields as the signed-in program
    ''' sets them (sa, organization ORG, employee 1, all dates); returns an EagleClass on it for the rows a form
    ''' needs first.
    ''' </summary>
    Friend Shared Function fcnNewDatabase(ByVal sPrefix As String) As EagleClass
        Dim clsEagle As New EagleClass
        mdiBusinessSuite.SERVER_NAME = StandIn.ServerName
        ' Each call creates a new database, but mdiBusinessSuite's fields are shared, so the last
        ' call sets them for every form. The test classes share one xUnit collection, which keeps
        ' their tests from running in parallel.
        mdiBusinessSuite.DATABASE = StandIn.NewDatabase(sPrefix)
        mdiBusinessSuite.USER_ID = "sa"
        mdiBusinessSuite.PASSWORD = StandIn.SaPassword
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' These fields are set in place of a real sign-in and are read by the forms when they
            ' load.
            mdiBusinessSuite.ORGANIZATION_ID = ORG
            mdiBusinessSuite.EMPLOYEE_ID = 1
            mdiBusinessSuite.LOGIN_PERSON_ID = 1
            mdiBusinessSuite.DATA_PERIOD = "<All>"
            mdiBusinessSuite.SHOW_TOOL_TIP = False
            ' Must come after the four connection properties above, because 選翻譯 reads from the
            ' database they name.
            mdiBusinessSuite.TRANSLATE_DATASET = .選翻譯(ORG)
            ' A new GUID in "N" form (32 hex digits, no hyphens) gives each call its own temp
            ' folder. The parameter file and documents of one test therefore never mix with
            ' another's.
            Dim sFolder As String = Path.Combine(Path.GetTempPath(), "bs-forms-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(sFolder)
            mdiBusinessSuite.PARAMETER_PATH = Path.Combine(sFolder, "Parameter.bin")
            ' Both directory fields end with the separator; PARAMETER_PATH is a file inside the
            ' folder.
            mdiBusinessSuite.DOCUMENT_DIRECTORY = sFolder & Path.DirectorySeparatorChar
            mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY = sFolder & Path.DirectorySeparatorChar
        End With
        Return clsEagle
    End Function

    ''' <summary>
    ''' Shows frm, runs actUser on it and closes it again. Every other window this thread opens meanwhile (a
    ''' message box or dialog) is closed at once; their captions and texts are returned.
    ''' </summary>
    Friend Shared Function fcnRun(ByVal frm As Form, ByVal actUser As Action) As List(Of String)
        Dim alOpened As New List(Of String)
        ' A snapshot of the forms already open, so the watcher never closes or reports them.
        Dim alBefore As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        ' A Windows Forms timer ticks on this thread whenever messages are pumped, including
        ' inside a modal dialog's own loop. A dialog opened by a button click is therefore closed
        ' instead of blocking the test.
        Dim tmrWatch As New Timer With {.Interval = 100}
        AddHandler tmrWatch.Tick, Sub()
                                      ' The list is copied because Close changes
                                      ' Application.OpenForms during the loop.
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          ' Windows open before, or of tests running on other threads, are not this form's.
                                          If frmOpen Is frm OrElse alBefore.Contains(frmOpen) OrElse frmOpen.InvokeRequired Then Continue For
                                          Dim sText As String = frmOpen.Text
                                          ' All non-public instance String fields of the window's
                                          ' own type are appended after " | ". This is how a
                                          ' message box's text reaches the result. Private fields
                                          ' of base classes are not included. A field holding
                                          ' Nothing appends an empty text.
                                          For Each fi As Reflection.FieldInfo In frmOpen.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                              If fi.FieldType Is GetType(String) Then sText &= " | " & CStr(fi.GetValue(frmOpen))
                                          Next
                                          alOpened.Add(sText)
                                          ' Closing ends the dialog's modal loop, so the code that
                                          ' opened it carries on.
                                          frmOpen.Close()
                                      Next
                                  End Sub
        ' The timer starts before Show, so a window opened during Load is caught too.
        tmrWatch.Start()
        Try
            ' Show, not ShowDialog, returns at once, so actUser runs next on this same thread.
            frm.Show()
            Application.DoEvents()
            ' A form that closes itself while loading is already disposed by now. The assertion
            ' reports that instead of letting actUser fail on it.
            Assert.False(frm.IsDisposed, frm.Name & " closed while it loaded")
            actUser()
            ' Lets the events queued by the last user action run before the form is closed.
            Application.DoEvents()
        Finally
            ' The form is closed in Finally so that a failing assertion inside actUser still
            ' closes it. The timer is stopped only after Close, so a window opened while closing
            ' is still caught.
            frm.Close()
            tmrWatch.Stop()
            frm.Dispose()
        End Try
        ' An empty list means no other window appeared.
        Return alOpened
    End Function

    ''' <summary>One value read with a plain query on the current database.</summary>
    Friend Shared Function fcnScalar(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Object
        ' Connects as sa to the database currently named in mdiBusinessSuite.DATABASE, so it reads
        ' what the forms wrote.
        Using cn As New SqlConnection(StandIn.SaConnectionString(mdiBusinessSuite.DATABASE))
            cn.Open()
            Dim cmd As New SqlCommand(sSQL, cn)
            ' Parameters come in name/value pairs. An odd count fails on the missing value with an
            ' index-out-of-range error.
            For i As Integer = 0 To aParameter.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(aParameter(i)), aParameter(i + 1))
            Next
            ' Returns the first column of the first row, Nothing when there is no row, and DBNull
            ' when that value is NULL.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>An address in Shah Alam, as the editors save one; returns its ID.</summary>
    Friend Shared Function fcnCommunication(ByVal clsEagle As EagleClass, ByVal tPlace As String) As Integer
        With clsEagle
            ' Country, state and city are added first, so that their IDs are on hand in the
            ' properties the address takes.
            .增國家名稱("Malaysia", NONE)
            .增州名稱("Selangor", NONE)
            .增城市名稱("Shah Alam", NONE)
            .增通訊(tPlace, "40000", .piCityID, .piStateID, .piCountryID, "", "03-1234", "", "", "", tPlace & ", 40000 Shah Alam", 2, NONE)
            ' The ID is read right after 增通訊, before any later call can change it.
            Return .piCommunicationID
        End With
    End Function

    ''' <summary>A company at its own address; returns its ID.</summary>
    Friend Shared Function fcnCompany(ByVal clsEagle As EagleClass, ByVal sName As String) As Integer
        With clsEagle
            ' The company's place is built from its name. The incharge test later finds the same
            ' text on the person's own address.
            .增公司(fcnCommunication(clsEagle, "1 Jalan " & sName), 0, "", sName, "HQ", "", "", False, NONE)
            Return .piCompanyID
        End With
    End Function

    ''' <summary>A department, through EagleClass; returns its ID.</summary>
    Private Shared Function fcnDepartment(ByVal clsEagle As EagleClass, ByVal sName As String) As Short
        clsEagle.增部門(sName, "", NONE)
        ' The ID is read back by name with a query. With two departments of the same name, the
        ' first row returned wins.
        Return CShort(fcnScalar("SELECT DepartmentID FROM Department WHERE DepartmentName = @Name", "@Name", sName))
    End Function

#End Region

    <Fact>
    Public Sub Incharge_AddsAPersonAtTheCompanysAddress_ThenCorrectsTheTitle()
        Dim clsEagle As EagleClass = fcnNewDatabase("incharge")
        Dim iCompanyID As Integer = fcnCompany(clsEagle, "Acme")
        ' Read right after fcnCompany, so this is the ID of the address made for the company.
        Dim iCompanyCmmID As Integer = clsEagle.piCommunicationID
        Dim iSales As Short = fcnDepartment(clsEagle, "Sales")

        ' The form is given the company and its address ID, which it copies onto the person it
        ' adds.
        Dim frm As New frmIncharge With {.riCompanyID = iCompanyID, .riCompanyCmmID = iCompanyCmmID}
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          frm.fcbSaluteName.Text = "Mr"
                                                          frm.fcbGenderName.SelectedValue = 1
                                                          frm.txtFullName.Text = "Tan Ah Kow"
                                                          frm.fcbDepartmentName.SelectedValue = iSales
                                                          frm.fcbTitleName.Text = "Manager"
                                                          frm.txtHandphone.Text = "012-345"
                                                          frm.btnAdd.PerformClick()
                                                          ' The title is changed after Add, so Correct must
                                                          ' update the record just added rather than add a
                                                          ' second one.
                                                          frm.fcbTitleName.Text = "Director"
                                                          frm.btnCorrect.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' A count of one shows that Correct updated the person in charge in place.
        Assert.Equal(1, CInt(fcnScalar("SELECT COUNT(*) FROM Incharge WHERE CompanyID = @ID", "@ID", iCompanyID)))
        Dim iInchargeID As Integer = CInt(fcnScalar("SELECT InchargeID FROM Incharge WHERE CompanyID = @ID", "@ID", iCompanyID))
        With clsEagle
            .讀負責人(iInchargeID)
            ' The titles typed are added to the list.
            Assert.Equal(CShort(fcnScalar("SELECT TitleID FROM Title WHERE TitleName = 'Director'")), .piTitleID)
            ' Both typed titles were added to the Title table. The new database had none before,
            ' so the count is two.
            Assert.Equal(2, CInt(fcnScalar("SELECT COUNT(*) FROM Title")))
            Assert.Equal(iSales, .piDepartmentID)
            .讀人物(CInt(fcnScalar("SELECT PersonID FROM Incharge WHERE InchargeID = @ID", "@ID", iInchargeID)))
            Assert.Equal("Tan Ah Kow", .psFullName)
            ' The person has an address record of its own, with the company's address and the numbers typed.
            Assert.NotEqual(iCompanyCmmID, .piCommunicationID)
            .讀通訊(.piCommunicationID)
            Assert.Equal("1 Jalan Acme", .ptPlace)
            Assert.Equal("012-345", .psHandphone)
        End With
    End Sub

    <Fact>
    Public Sub Position_ATypedTitleIsAddedAndCorrected_ANewPositionEndsTheCurrentOne()
        Dim clsEagle As EagleClass = fcnNewDatabase("position")
        Dim iSales As Short = fcnDepartment(clsEagle, "Sales")
        Dim iStore As Short = fcnDepartment(clsEagle, "Store")
        ' The employee joined thirty days ago; the first position starts ten days ago, after the
        ' join date.
        Dim yJoin As Date = Today.AddDays(-30)
        With clsEagle
            .增人物(fcnCommunication(clsEagle, "2 Jalan Dua"), 0, 1, "Ali", "", "", "", "", False, NONE)
            .增員工(.piPersonID, ORG, "E1", #1/1/1990#, yJoin, #1/1/1900#, "", "", "", False, New Byte() {}, New Byte() {}, NONE)
        End With
        Dim iEmployeeID As Integer = clsEagle.piEmployeeID

        ' The form gets the employee and join date through its properties; it is not opened from a
        ' list.
        Dim frm As New frmPosition With {.riEmployeeID = iEmployeeID, .ryDateJoin = yJoin}
        Dim bAddWithoutTitle As Boolean = True
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          frm.fcbDepartmentName.SelectedValue = iSales
                                                          frm.fcbTitleName.Text = "Manager"
                                                          frm.dtePositionWEFrom.Value = Today.AddDays(-10)
                                                          frm.btnAdd.PerformClick()
                                                          frm.fcbTitleName.Text = "Director"
                                                          ' Correct changes the first position's title from
                                                          ' the first typed title to the second.
                                                          frm.btnCorrect.PerformClick()
                                                          ' A new position from today is refused while it has no title.
                                                          frm.btnNext.PerformClick()
                                                          ' Add's state is read right after Next, while the
                                                          ' new position has no title, and is expected to be
                                                          ' disabled.
                                                          bAddWithoutTitle = frm.btnAdd.Enabled
                                                          frm.fcbDepartmentName.SelectedValue = iStore
                                                          frm.fcbTitleName.Text = "Store Keeper"
                                                          frm.dtePositionWEFrom.Value = Today
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.False(bAddWithoutTitle)
        ' The titles typed are added to the list; the position corrected keeps the last one.
        Assert.Equal(3, CInt(fcnScalar("SELECT COUNT(*) FROM Title WHERE TitleName IN ('Manager', 'Director', 'Store Keeper')")))
        ' Two positions: the corrected first one and the new one from today.
        Assert.Equal(2, CInt(fcnScalar("SELECT COUNT(*) FROM JobPosition WHERE EmployeeID = @ID", "@ID", iEmployeeID)))
        With clsEagle
            .讀職位(CInt(fcnScalar("SELECT j.PositionID FROM JobPosition j JOIN Title t ON j.TitleID = t.TitleID WHERE t.TitleName = 'Director'")))
            Assert.True(.pbOldPosition)
            Assert.Equal(Today.AddDays(-10), .pyPositionWEFrom.Date)
            ' The new position from today ends the first one. The first position now runs from ten
            ' days ago until today and is marked old.
            Assert.Equal(Today, .pyPositionWETill.Date)
            .讀職位(CInt(fcnScalar("SELECT j.PositionID FROM JobPosition j JOIN Title t ON j.TitleID = t.TitleID WHERE t.TitleName = 'Store Keeper'")))
            ' The position added last is the current one, in the second department.
            Assert.False(.pbOldPosition)
            Assert.Equal(iStore, .piDepartmentID)
        End With
    End Sub

    <Fact>
    Public Sub Person_AddsThePersonWithItsAddress()
        Dim clsEagle As EagleClass = fcnNewDatabase("person")

        Dim frm As New frmPerson
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          frm.fcbSaluteName.Text = "Mdm"
                                                          ' Gender is picked by its value, 2, which is the
                                                          ' value checked after the add.
                                                          frm.fcbGenderName.SelectedValue = 2
                                                          frm.txtFullName.Text = "Lim Mei Ling"
                                                          frm.txtPlace.Text = "3 Jalan Tiga"
                                                          frm.txtPostalCode.Text = "40100"
                                                          ' City, state and country are typed rather than
                                                          ' picked, so the form must add the new names to
                                                          ' their lists.
                                                          frm.fcbCityName.Text = "Shah Alam"
                                                          frm.fcbStateName.Text = "Selangor"
                                                          frm.fcbCountryName.Text = "Malaysia"
                                                          frm.txtEmail.Text = "mei@lim.test"
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Dim iPersonID As Integer = CInt(fcnScalar("SELECT PersonID FROM Person WHERE FullName = @Name", "@Name", "Lim Mei Ling"))
        With clsEagle
            .讀人物(iPersonID)
            Assert.Equal(CByte(2), .piGenderID)
            .讀通訊(.piCommunicationID)
            Assert.Equal("3 Jalan Tiga", .ptPlace)
            Assert.Equal("mei@lim.test", .psEmail)
            ' The city typed is added to the list and the mail address is built from the parts.
            Assert.Equal(CShort(fcnScalar("SELECT CityID FROM City WHERE CityName = 'Shah Alam'")), .piCityID)
            Assert.Contains("Shah Alam", .ptMailAddress)
        End With
    End Sub

    <Fact>
    Public Sub Material_ANewNameAddsTheItemAndTheOrganizationsMaterial()
        Dim clsEagle As EagleClass = fcnNewDatabase("material")
        clsEagle.增單位("pc", "piece", NONE)
        Dim iUnitID As Short = clsEagle.piUnitID

        Dim frm As New frmMaterial
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          ' A new name and number are typed, so Add must
                                                          ' create the item as well as the organization's
                                                          ' material.
                                                          frm.dcbItemName.Text = "Steel plate"
                                                          frm.dcbItemNo.Text = "SP-1"
                                                          frm.fcbUnitSign.SelectedValue = iUnitID
                                                          ' The level typed as text must be saved as the
                                                          ' material level 5.
                                                          frm.numMaterialLevel.Text = "5"
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        With clsEagle
            ' The item ID is looked up by the name and number typed; any value above zero means it
            ' exists.
            Dim iItemID As Integer = .取項目證("Steel plate", "SP-1")
            Assert.True(iItemID > 0)
            .讀項目(iItemID)
            Assert.Equal(iUnitID, .piUnitID)
            ' The material is found through the item and the organization ORG, so it belongs to
            ' the signed-in organization.
            .讀材料(.取項目材料證(iItemID, ORG))
            ' pbDataRead shows a material row was actually read, and not just left over from
            ' earlier properties.
            Assert.True(.pbDataRead)
            Assert.Equal(5D, .pdMaterialLevel)
        End With
    End Sub

    <Fact>
    Public Sub ProductStore_InTenThenOutFourLeavesSix_WhichProductStoreQueryShowsAsTheStock()
        Dim clsEagle As EagleClass = fcnNewDatabase("productstore")
        With clsEagle
            .增單位("box", "box", NONE)
            .增項目(.piUnitID, 0, "", "Gift box", "GB", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
        End With
        Dim iProductID As Integer = clsEagle.piProductID

        Dim frm As New frmProductStore
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          frm.numProductIn.Text = "10"
                                                          frm.btnAdd.PerformClick()
                                                          ' In is reset to zero, so the second row records
                                                          ' only the four going out.
                                                          frm.numProductIn.Text = "0"
                                                          frm.numProductOut.Text = "4"
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Each Add writes a row, so there are two store rows for the product.
        Assert.Equal(2, CInt(fcnScalar("SELECT COUNT(*) FROM ProductStore WHERE ProductID = @ID", "@ID", iProductID)))
        ' Only the current row (OldRecord = 0) holds the balance: 10 in, minus 4 out, leaves 6.
        Assert.Equal(6D, CDec(fcnScalar("SELECT ProductBalance FROM ProductStore WHERE ProductID = @ID AND OldRecord = 0", "@ID", iProductID)))

        ' The query form is opened after the store form has been closed and disposed, so it reads
        ' only what was saved. Its window list is not checked.
        Dim frmQuery As New frmProductStoreQuery
        Dim iStockRows As Integer, dStock As Decimal
        fcnRun(frmQuery, Sub()
                             iStockRows = frmQuery.grdProductStoreStock.VisibleRowCount
                             ' TransferToVariable is called before pdProductBalance is read, so
                             ' the balance is the one on the grid's current row.
                             frmQuery.grdProductStoreStock.TransferToVariable()
                             dStock = frmQuery.grdProductStoreStock.pdProductBalance
                         End Sub)
        Assert.Equal(1, iStockRows)
        Assert.Equal(6D, dStock)
    End Sub

    <Fact>
    Public Sub CompanyQuery_TheSupplierGroupShowsOnlySuppliers()
        Dim clsEagle As EagleClass = fcnNewDatabase("companyquery")
        ' One company becomes a supplier and the other a customer, so only the supplier group
        ' tells them apart.
        Dim iSupplierCoID As Integer = fcnCompany(clsEagle, "Supplier Co")
        clsEagle.增供應商(iSupplierCoID, 0, ORG, 0, "", False, NONE)
        Dim iCustomerCoID As Integer = fcnCompany(clsEagle, "Customer Co")
        clsEagle.增客戶(iCustomerCoID, 0, ORG, 0, "", False, NONE)

        Dim frm As New frmCompanyQuery
        Dim iAll, iSuppliers, iShownID As Integer
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          iAll = frm.grdCompany.RowCount
                                                          frm.radSupplier.Checked = True
                                                          ' Checking the supplier option must reload the grid
                                                          ' at once: from two rows to one.
                                                          iSuppliers = frm.grdCompany.RowCount
                                                          frm.grdCompany.TransferToVariable()
                                                          ' The one row left is the supplier's company, not
                                                          ' the customer's.
                                                          iShownID = frm.grdCompany.piCompanyID
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(2, iAll)
        Assert.Equal(1, iSuppliers)
        Assert.Equal(iSupplierCoID, iShownID)
    End Sub

    <Fact>
    Public Sub Customer_AddedOnTheEmptyList_TakesTheOrganizationsCurrency()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("customercurrency")
        ' The sign-in comes after NewOrganization, so the form loads that organization and its
        ' currency.
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmCustomer
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          frm.dcbCustomerName.Text = "Zen Buyers"
                                                          frm.txtPlace.Text = "3 Jalan Zen"
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The query has no WHERE clause, because the form's add is the only customer row.
        Assert.Equal(oOrg.CurrencyID, CShort(fcnScalar("SELECT CurrencyID FROM Customer")))
    End Sub

    <Fact>
    Public Sub BasicItem_AMaterialPicked_ThenItsNameRetyped_IsDeleted()
        With fcnNewDatabase("basicitem")
            .增單位("pc", "piece", NONE)
            .增項目_基本(.piUnitID, "", "Bolt", "B-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
        End With

        Dim frm As New frmBasicItem With {.reItemType = frmBasicItem.eItemType.Material}
        AdministrationTests.fcnRun(Sub() fcnRun(frm, Sub()
                                                         ' Bolt is picked by exact text. FindStringExact
                                                         ' returns -1 when there is no match, which would
                                                         ' leave nothing picked.
                                                         frm.dcbItemName.SelectedIndex = frm.dcbItemName.FindStringExact("Bolt")
                                                         frm.dcbItemNo.SelectedIndex = frm.dcbItemNo.FindStringExact("B-1")
                                                         ' The name is retyped after the pick, so the delete
                                                         ' must still act on the material picked.
                                                         frm.dcbItemName.Text = "Bolt M6"
                                                         frm.btnDelete.PerformClick()
                                                     End Sub), "OK")
        ' Bolt was the only material, so no rows remain after the delete.
        Assert.Equal(0, CInt(fcnScalar("SELECT COUNT(*) FROM Material")))
    End Sub

    <Fact>
    Public Sub Company_AllCheckedAfterTheSupplierGroup_ShowsEveryCompanyAgain()
        Dim clsEagle As EagleClass = fcnNewDatabase("companyall")
        ' One of two companies is a supplier, so the counts read 2, then 1 under the supplier
        ' option, then 2 again under All.
        clsEagle.增供應商(fcnCompany(clsEagle, "Supplier Co"), 0, ORG, 0, "", False, NONE)
        fcnCompany(clsEagle, "Other Co")

        Dim frm As New frmCompany
        Dim alRows As New List(Of Integer)
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          alRows.Add(frm.grdCompany.RowCount)
                                                          frm.radSupplierNameBranch.Checked = True
                                                          alRows.Add(frm.grdCompany.RowCount)
                                                          frm.radAll.Checked = True
                                                          alRows.Add(frm.grdCompany.RowCount)
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(New Integer() {2, 1, 2}, alRows.ToArray)
    End Sub

    <Fact>
    Public Sub CurrencyForex_DeletingTheCurrentRate_ShowsTheRateBeforeItAsCurrent()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("forexdelete")
        ' A second rate of 4.5 is added from yesterday, so it is the current rate when the form
        ' opens.
        oOrg.fcnEagle().換兌換(oOrg.CurrencyID, 4.5D, Today.AddDays(-1), NONE)
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmCurrencyForex
        Dim mShown As Decimal
        AdministrationTests.fcnRun(Sub() fcnRun(frm, Sub()
                                                         ' The user picks the current rate, the history's first row.
                                                         frm.grdForex.CurrentRowIndex = 0
                                                         frm.btnDelete.PerformClick()
                                                         ' TransferToVariable is called before pmExchangeRate
                                                         ' is read, so the rate is taken from the currency
                                                         ' grid's current row after the delete.
                                                         frm.grdCurrency.TransferToVariable()
                                                         mShown = frm.grdCurrency.pmExchangeRate
                                                     End Sub), "OK")
        Assert.Equal(1, CInt(fcnScalar("SELECT COUNT(*) FROM Forex")))
        ' One rate is left after the delete, and the currency grid must now show it (1) and not
        ' the deleted 4.5.
        Assert.Equal(1D, mShown)
    End Sub

    <Fact>
    Public Sub ProductContent_OpenedOnAProductWithNoContent_AddsAMaterialToIt()
        Dim clsEagle As EagleClass = fcnNewDatabase("productcontent")
        With clsEagle
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Steel plate", "SP-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            .增項目(.piUnitID, 0, "", "Gift box", "GB", False, NONE)
            ' The material and the product share one unit. The product has no content, so the form
            ' opens on an empty content list.
            .增產品(.piItemID, ORG, 0, "", False, NONE)
        End With
        Dim iProductID As Integer = clsEagle.piProductID

        Dim frm As New frmProductContent
        Dim alOpened As List(Of String) = fcnRun(frm, Sub()
                                                          ' No product or material is picked here, so the
                                                          ' form's own first choices are what Add saves, with
                                                          ' a volume of 2.
                                                          frm.numMaterialVolume.Text = "2"
                                                          frm.btnAdd.PerformClick()
                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Exactly one content row must exist for the product made above.
        Assert.Equal(1, CInt(fcnScalar("SELECT COUNT(*) FROM ProductContent WHERE ProductID = @ID", "@ID", iProductID)))
    End Sub

End Class
