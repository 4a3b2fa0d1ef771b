Imports Business_Suite

''' <summary>
''' Transaction / Remittance's Cheque button as its user works it: the cheque printer it opens gets the
''' payment typed, on a fresh database of the SQL Server stand-in (AdministrationTests' form data).
''' </summary>
<Collection("Business Suite forms")>
Public Class RemittanceChequeTests

    <Fact>
    Public Sub Cheque_ToACompanyWithNoToAccount_GetsTheAmountPaid()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("cheque")
        Dim iBankID As Short = CShort(oOrg.fcnSql("INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, OrganizationID, AccountName, AccountNo, ChequeBook) VALUES (1, @CompanyID, 1, 0, 'Bank', 'B-001', 1); SELECT SCOPE_IDENTITY()", _
                                                  "@CompanyID", oOrg.CompanyID))
        Dim iAcmeID As Integer = CInt(oOrg.fcnSql("INSERT INTO Company (CompanyName) VALUES ('Acme'); SELECT SCOPE_IDENTITY()"))
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmRemittance
        Dim sAmount As String = Nothing
        Dim bPreview As Boolean
        frm.Show()
        frm.fcbFromAccountNo.SelectedValue = iBankID
        frm.radAll.Checked = True
        frm.fcbCompany.SelectedValue = iAcmeID
        frm.dcbFromTransactionDescription.Text = "Pay Acme"
        frm.numFromDebit.Text = "250"
        Dim alOpened As List(Of String) = fcnPressCheque(frm, Sub(frmCheque)
                                                                  sAmount = frmCheque.numAmount.Text
                                                                  bPreview = frmCheque.btnPreview.Enabled
                                                              End Sub)

        Assert.Equal("frmChequePrinter", alOpened.FirstOrDefault())
        Assert.Equal(250D, CDec(sAmount))
        Assert.True(bPreview)
    End Sub

    <Fact>
    Public Sub Cheque_UnderTheDefaultDateFormat_ShowsTodaysDate_AndIsPrintedWithIt()
        AdministrationTests.fcnQuickSetupAndLogin()
        mdiBusinessSuite.PARAMETER_PATH = IO.Path.Combine(IO.Path.GetTempPath(), mdiBusinessSuite.DATABASE & "-Parameter.bin")
        ' A bank account with a cheque book (the Account Editor gives it the cheque report, 1) and a cash box.
        Dim aAccountID(1) As Short
        For i As Integer = 0 To 1
            aAccountID(i) = CShort(MasterFormTests.fcnScalar("INSERT INTO AccountType (AccountTypeName) VALUES (@Name); " & _
                                                            "INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, ReportID, OrganizationID, AccountName, AccountNo, ChequeBook) " & _
                                                            "SELECT SCOPE_IDENTITY(), CompanyID, CurrencyID, @ReportID, OrganizationID, @Name, @No, @ReportID FROM Organization WHERE OrganizationID = @OrganizationID; SELECT SCOPE_IDENTITY()", _
                                                            "@Name", If(i = 0, "Bank", "Cash Box"), "@No", "A-00" & i, "@ReportID", 1 - i, "@OrganizationID", mdiBusinessSuite.ORGANIZATION_ID))
        Next

        Dim frm As New frmRemittance
        Dim sDate As String = Nothing
        Dim dtePrintStart As Date = Now.AddSeconds(-1)
        frm.Show()
        frm.fcbFromAccountNo.SelectedValue = aAccountID(0)
        frm.fcbToAccountNo.SelectedValue = aAccountID(1)
        frm.numFromDebit.Text = "100"
        frm.dcbFromTransactionDescription.Text = "Cash withdrawal"
        frm.dcbToTransactionDescription.Text = "Cash from bank"
        ' Print is pressed once the watch that found the printer has ended.
        Dim alOpened As List(Of String) = fcnPressCheque(frm, Sub(frmCheque)
                                                                  sDate = frmCheque.dteDate.Text
                                                                  frmCheque.BeginInvoke(New Action(AddressOf frmCheque.btnPrint.PerformClick))
                                                              End Sub)

        Assert.Equal(New String() {"frmChequePrinter"}, alOpened.ToArray)
        Assert.Equal(Today.ToShortDateString, sDate)
        ' Where no printer is installed the cheque is printed to a text file; its date is spaced by Date Space.
        Dim fiPrinted As IO.FileInfo = New IO.DirectoryInfo(IO.Path.GetTempPath()).GetFiles("prCheque-*.txt").Where(Function(fi) fi.LastWriteTime >= dtePrintStart).Single()
        Assert.Contains(Today.ToShortDateString, IO.File.ReadAllText(fiPrinted.FullName).Replace(" ", ""))
    End Sub

    ''' <summary>
    ''' Presses Cheque on frm and closes frm. The cheque printer is modal: it is handed to actCheque as it opens; it, and
    ''' any other window, is closed by a later watch. Returns the names of the windows closed.
    ''' </summary>
    Private Shared Function fcnPressCheque(ByVal frm As frmRemittance, ByVal actCheque As Action(Of frmChequePrinter)) As List(Of String)
        Dim alOpened As New List(Of String)
        Dim bHanded As Boolean
        Dim tmrWatch As New Timer With {.Interval = 100}
        AddHandler tmrWatch.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not f.InvokeRequired).ToList()
                                          If TypeOf frmOpen Is frmChequePrinter AndAlso Not bHanded Then
                                              bHanded = True
                                              actCheque(CType(frmOpen, frmChequePrinter))
                                              Continue For
                                          End If
                                          alOpened.Add(If(frmOpen.Name = "", frmOpen.Text, frmOpen.Name))
                                          frmOpen.Close()
                                      Next
                                  End Sub
        tmrWatch.Start()
        frm.btnCheque.PerformClick()
        frm.Close()
        tmrWatch.Stop()
        Return alOpened
    End Function

End Class
