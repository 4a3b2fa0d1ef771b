Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' What Database Setup's Quick Initial Setup writes (organization "Acme Trading", administrator "Alice Admin"), used
''' by the forms the administrator opens next, logged in to the Free Version (AdministrationTests.fcnQuickSetupAndLogin).
''' </summary>
<Collection("Business Suite forms")>
Public Class QuickSetupTests

    ''' <summary>EagleClass on the database the setup made, as sa.</summary>
    Private Shared Function fcnEagle() As EagleClass
        ' A new instance on each call, so no pi property set by an earlier read carries over into
        ' the next one.
        Return New EagleClass With {.ServerName = StandIn.ServerName, .Database = mdiBusinessSuite.DATABASE, .UserID = "sa", .Password = StandIn.SaPassword}
    End Function

    <Fact>
    Public Sub TheAdministrator_OpensInTheEmployeeEditor_NotLeft_AndItsPositionOpens()
        ' Quick setup and login run first in each test here; the editor is expected to open on the
        ' administrator.
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmEmployee
        Dim sName As String = "", yLeft As Date
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          sName = frm.txtFullName.Text
                                                                          ' A date left later than Today means the employee
                                                                          ' has not left.
                                                                          yLeft = frm.dteDateLeft.Value
                                                                          ' btnPosition must open the position form: one entry
                                                                          ' of fcnRun's list has to start with "Position".
                                                                          frm.btnPosition.PerformClick()
                                                                      End Sub)

        Assert.Equal("Alice Admin", sName)
        Assert.True(yLeft > Today)
        Assert.Contains(alOpened, Function(s) s.StartsWith("Position"))
    End Sub

    <Fact>
    Public Sub EmployeeEditor_Next_ClearsTheFormForANewEmployee_NotLeft()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmEmployee
        Dim yLeft As Date
        MasterFormTests.fcnRun(frm, Sub()
                                        ' Next clears the form, and the date left it puts in must
                                        ' be the far literal the assert expects, later than Today.
                                        frm.btnNext.PerformClick()
                                        yLeft = frm.dteDateLeft.Value
                                    End Sub)

        Assert.Equal(#12/31/2078#, yLeft)
    End Sub

    <Fact>
    Public Sub TheAdministrator_IsListedByEmployeeQuery_AndPersonQuery()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frmEmployees As New frmEmployeeQuery
        Dim iEmployees As Integer
        ' VisibleRowCount is expected to be 1: the administrator made by quick setup.
        MasterFormTests.fcnRun(frmEmployees, Sub() iEmployees = frmEmployees.grdEmployee.VisibleRowCount)
        Dim frmPersons As New frmPersonQuery
        Dim sPerson As String = ""
        MasterFormTests.fcnRun(frmPersons, Sub()
                                               ' The organization-name-branch option is checked
                                               ' before psFullName is read, so the name is taken
                                               ' from the grid as listed under that option.
                                               frmPersons.radOrganizationNameBranch.Checked = True
                                               sPerson = frmPersons.grdPerson.psFullName
                                           End Sub)

        Assert.Equal(1, iEmployees)
        Assert.Equal("Alice Admin", sPerson)
    End Sub

    <Fact>
    Public Sub OrganizationInformation_KeepsThePlaceAndPhone()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmOrganizationInformation
        MasterFormTests.fcnRun(frm, Sub()
                                        frm.txtPlace.Text = "1 Jalan Acme"
                                        frm.txtPhoneNo.Text = "03-1234"
                                        ' OK saves the place and phone, which are then read back
                                        ' through a new EagleClass.
                                        frm.btnOK.PerformClick()
                                    End Sub)

        Dim clsEagle As EagleClass = fcnEagle()
        ' 讀組織(0) fills piCommunicationID, which 讀通訊 needs next, so the two reads must stay in this
        ' order.
        clsEagle.讀組織(0)
        clsEagle.讀通訊(clsEagle.piCommunicationID)
        Assert.Equal("1 Jalan Acme", clsEagle.ptPlace)
        Assert.Equal("03-1234", clsEagle.psPhoneNo)
    End Sub

    <Fact>
    Public Sub FreeVersion_ASupplier_AndExchangeRateQuery_TakeTheOrganizationsCurrency()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmSupplier
        MasterFormTests.fcnRun(frm, Sub()
                                        ' Only name and place are given; the supplier's currency
                                        ' is left to the form.
                                        frm.dcbSupplierName.Text = "Zen Supplies"
                                        frm.txtPlace.Text = "2 Jalan Zen"
                                        frm.btnAdd.PerformClick()
                                    End Sub)
        Dim frmRate As New frmExchangeRateQuery
        Dim sLocal As String = ""
        MasterFormTests.fcnRun(frmRate, Sub() sLocal = frmRate.pnlCurrency.Text)

        Dim clsEagle As EagleClass = fcnEagle()
        ' One supplier exists, so the scalar reads its CurrencyID; it must equal the
        ' organization's currency from 取組織貨幣證(0), whose name is US Dollar.
        Dim iCurrencyID As Short = CShort(MasterFormTests.fcnScalar("SELECT CurrencyID FROM Supplier"))
        Assert.Equal(clsEagle.取組織貨幣證(0), iCurrencyID)
        Assert.Equal("US Dollar", clsEagle.取貨幣名稱(iCurrencyID))
        ' The exchange rate query's panel must name the same currency, with its symbol in
        ' brackets.
        Assert.Equal("Local currency: US Dollar (USD)", sLocal)
    End Sub

    <Fact>
    Public Sub OrganizationEditor_CorrectsTheBranch_RightAfterAdd_AndAfterAClickOnItsRow()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmOrganization
        Dim abCorrect As New List(Of Boolean)
        Dim asBranch As New List(Of String)
        ' Types a branch, records whether Correct is enabled, clicks it and records the branch
        ' saved for Beta Branch Ltd, so each call adds one entry to both lists.
        Dim actCorrect As Action(Of String) = Sub(sBranch)
                                                  frm.dcbOrganizationBranch.Text = sBranch
                                                  abCorrect.Add(frm.btnCorrect.Enabled)
                                                  frm.btnCorrect.PerformClick()
                                                  asBranch.Add(CStr(MasterFormTests.fcnScalar("SELECT CompanyBranch FROM Company WHERE CompanyName = 'Beta Branch Ltd'")))
                                              End Sub
        AdministrationTests.fcnRun(Sub() MasterFormTests.fcnRun(frm, Sub()
            ' Next clears the form for a new organization; after Add, the first correction runs
            ' straight away.
            frm.btnNext.PerformClick()
            frm.txtOrganizationCode.Text = "BB01"
            frm.dcbOrganizationName.Text = "Beta Branch Ltd"
            frm.dcbOrganizationBranch.Text = "North Office"
            frm.txtPlace.Text = "2 Hill Street"
            frm.btnAdd.PerformClick()
            actCorrect("North Branch")
            ' A click on the organization's row (the current one), as Mono's message loop hands it on.
            Dim rctRow As Rectangle = frm.grdOrganization.GetCellBounds(frm.grdOrganization.CurrentRowIndex, 0)
            ' The message's position packs y in the high 16 bits and x in the low 16; a cell at
            ' left 10, top 20 gives (22 << 16) Or 12.
            Dim ptrPoint As New IntPtr((rctRow.Top + 2) << 16 Or (rctRow.Left + 2))
            ' Down then up at the same point make the click, sent through WindowTarget; DoEvents
            ' then lets queued work run before the second correction.
            frm.grdOrganization.WindowTarget.OnMessage(Message.Create(frm.grdOrganization.Handle, &H201, New IntPtr(1), ptrPoint))
            frm.grdOrganization.WindowTarget.OnMessage(Message.Create(frm.grdOrganization.Handle, &H202, IntPtr.Zero, ptrPoint))
            Application.DoEvents()
            actCorrect("South Branch")
        End Sub), "OK")

        ' Correct must be enabled both times, and the saved branch must follow each correction:
        ' North, then South.
        Assert.Equal(New Boolean() {True, True}, abCorrect.ToArray())
        Assert.Equal(New String() {"North Branch", "South Branch"}, asBranch.ToArray())
    End Sub

    <Fact>
    Public Sub Supplier_AnExistingCompanysNameWithAnotherBranch_LeavesThatCompanysAddressAlone()
        AdministrationTests.fcnQuickSetupAndLogin()
        Dim clsEagle As EagleClass = fcnEagle()
        ' A communication with the old place, whose ID is kept to check at the end that it was
        ' left untouched.
        clsEagle.增通訊("1 Old Road", "", 0, 0, 0, "", "", "", "", "", "", 0, EagleClass.ePOP.NONE)
        Dim iOldCommunicationID As Integer = clsEagle.piCommunicationID
        ' Suppliers of another organization, so their names and branches are on the lists.
        clsEagle.增公司(iOldCommunicationID, 0, "", "Old Co", "", "", "", False, EagleClass.ePOP.NONE)
        clsEagle.增供應商(clsEagle.piCompanyID, 0, 1, 0, "", False, EagleClass.ePOP.NONE)
        ' Other Co brings the branch North onto the branch list; Old Co has no branch.
        clsEagle.增公司(0, 0, "", "Other Co", "North", "", "", False, EagleClass.ePOP.NONE)
        clsEagle.增供應商(clsEagle.piCompanyID, 0, 1, 0, "", False, EagleClass.ePOP.NONE)

        Dim frm As New frmSupplier
        Dim sLoaded As String = Nothing
        MasterFormTests.fcnRun(frm, Sub()
                                        ' Typing Old Co loads its place into txtPlace; a new
                                        ' branch and place then make Add save Old Co North with
                                        ' its own place.
                                        frm.dcbSupplierName.Text = "Old Co"
                                        sLoaded = frm.txtPlace.Text
                                        frm.dcbSupplierBranch.Text = "North"
                                        frm.txtPlace.Text = "2 North Road"
                                        frm.btnAdd.PerformClick()
                                    End Sub)

        Assert.Equal("1 Old Road", sLoaded)
        ' The old communication must still hold 1 Old Road, and the Old Co North company must join
        ' to one holding the new place.
        clsEagle.讀通訊(iOldCommunicationID)
        Assert.Equal("1 Old Road", clsEagle.ptPlace)
        Assert.Equal("2 North Road", CStr(MasterFormTests.fcnScalar("SELECT m.Place FROM Company c INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID " & _
                                                                    "WHERE c.CompanyName = 'Old Co' AND c.CompanyBranch = 'North'")))
    End Sub

    <Fact>
    Public Sub Supplier_TheNameOfASupplierQuotedTyped_KeepsDeleteOff_AndCorrectKeepsItsCurrencyAndPaymentMode()
        AdministrationTests.fcnQuickSetupAndLogin()
        Dim clsEagle As EagleClass = fcnEagle()
        ' fcnScalar also runs statements with no result; currency 99 is inserted directly so the
        ' supplier can hold a currency other than the organization's US Dollar.
        MasterFormTests.fcnScalar("INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (99, 'E', 'Euro')")
        clsEagle.增付款(0, "Cheque", 30, 0D, 0D, "", EagleClass.ePOP.NONE)
        clsEagle.增通訊("1 Old Road", "", 0, 0, 0, "", "", "", "", "", "", 0, EagleClass.ePOP.NONE)
        clsEagle.增公司(clsEagle.piCommunicationID, 0, "", "Old Co", "", "", "", False, EagleClass.ePOP.NONE)
        clsEagle.增供應商(clsEagle.piCompanyID, 99, 0, clsEagle.piPaymentID, "", False, EagleClass.ePOP.NONE)
        ' A Quotation row naming the supplier; with it in place the editor must keep Delete
        ' disabled once the name is typed.
        MasterFormTests.fcnScalar("INSERT INTO Quotation (SupplierID) VALUES (@ID)", "@ID", clsEagle.piSupplierID)

        Dim frm As New frmSupplier
        Dim bDelete As Boolean = True
        MasterFormTests.fcnRun(frm, Sub()
                                        ' Next first, so typing the name loads the existing
                                        ' supplier into a cleared form; Delete's state is read
                                        ' before Correct.
                                        frm.btnNext.PerformClick()
                                        frm.dcbSupplierName.Text = "Old Co"
                                        bDelete = frm.btnDelete.Enabled
                                        frm.btnCorrect.PerformClick()
                                    End Sub)

        Assert.False(bDelete)
        ' 讀供應商 reloads the supplier: its currency must still be 99 and its payment the Cheque
        ' row's ID.
        clsEagle.讀供應商(clsEagle.piSupplierID)
        Assert.Equal(99S, clsEagle.piCurrencyID)
        Assert.Equal(CShort(MasterFormTests.fcnScalar("SELECT PaymentID FROM Payment WHERE PaymentMode = 'Cheque'")), clsEagle.piPaymentID)
    End Sub

    <Fact>
    Public Sub Customer_TheNameOfACustomerOfferedTyped_KeepsDeleteOff_AndCorrectKeepsItsCurrencyAndPaymentMode()
        AdministrationTests.fcnQuickSetupAndLogin()
        Dim clsEagle As EagleClass = fcnEagle()
        MasterFormTests.fcnScalar("INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (99, 'E', 'Euro')")
        clsEagle.增付款(0, "Cheque", 30, 0D, 0D, "", EagleClass.ePOP.NONE)
        clsEagle.增通訊("1 Old Road", "", 0, 0, 0, "", "", "", "", "", "", 0, EagleClass.ePOP.NONE)
        clsEagle.增公司(clsEagle.piCommunicationID, 0, "", "Old Buyer", "", "", "", False, EagleClass.ePOP.NONE)
        clsEagle.增客戶(clsEagle.piCompanyID, 99, 0, clsEagle.piPaymentID, "", False, EagleClass.ePOP.NONE)
        ' An Offer row naming the customer, the counterpart of the supplier's Quotation row.
        MasterFormTests.fcnScalar("INSERT INTO Offer (CustomerID) VALUES (@ID)", "@ID", clsEagle.piCustomerID)

        Dim frm As New frmCustomer
        Dim bDelete As Boolean = True
        MasterFormTests.fcnRun(frm, Sub()
                                        ' The same steps as the supplier case: clear with Next,
                                        ' type the name, read Delete, then Correct.
                                        frm.btnNext.PerformClick()
                                        frm.dcbCustomerName.Text = "Old Buyer"
                                        bDelete = frm.btnDelete.Enabled
                                        frm.btnCorrect.PerformClick()
                                    End Sub)

        Assert.False(bDelete)
        ' 讀客戶 reloads the customer: currency 99 and the Cheque payment must survive the
        ' correction.
        clsEagle.讀客戶(clsEagle.piCustomerID)
        Assert.Equal(99S, clsEagle.piCurrencyID)
        Assert.Equal(CShort(MasterFormTests.fcnScalar("SELECT PaymentID FROM Payment WHERE PaymentMode = 'Cheque'")), clsEagle.piPaymentID)
    End Sub

End Class
