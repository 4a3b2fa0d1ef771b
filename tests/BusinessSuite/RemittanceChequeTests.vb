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
        ' The cheque printer is modal: what it got is read as it opens; it, and any message box, is then closed.
        Dim alOpened As New List(Of String)
        Dim tmrWatch As New Timer With {.Interval = 100}
        AddHandler tmrWatch.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not f.InvokeRequired).ToList()
                                          Dim frmCheque As frmChequePrinter = TryCast(frmOpen, frmChequePrinter)
                                          If frmCheque IsNot Nothing Then
                                              sAmount = frmCheque.numAmount.Text
                                              bPreview = frmCheque.btnPreview.Enabled
                                          End If
                                          alOpened.Add(If(frmOpen.Name = "", frmOpen.Text, frmOpen.Name))
                                          frmOpen.Close()
                                      Next
                                  End Sub
        frm.Show()
        frm.fcbFromAccountNo.SelectedValue = iBankID
        frm.radAll.Checked = True
        frm.fcbCompany.SelectedValue = iAcmeID
        frm.dcbFromTransactionDescription.Text = "Pay Acme"
        frm.numFromDebit.Text = "250"
        tmrWatch.Start()
        frm.btnCheque.PerformClick()
        frm.Close()
        tmrWatch.Stop()

        Assert.Equal("frmChequePrinter", alOpened.FirstOrDefault())
        Assert.Equal(250D, CDec(sAmount))
        Assert.True(bPreview)
    End Sub

End Class
