Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The query forms (materials, products, product prices, instalments), each opened as its menu opens it and
''' driven as a user drives it on a fresh Eagle1 database of the SQL Server stand-in
''' (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class QueryFormTests

    ''' <summary>
    ''' Copies of MasterFormTests' organization and ePOP values, passed to every EagleClass call
    ''' here.
    ''' </summary>
    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    <Fact>
    Public Sub MaterialAndProductQuery_OpenEmpty_ThenListWhatTheEditorsMade()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("itemquery")
        Dim frmMaterial As New frmMaterialQuery
        Dim frmProduct As New frmProductQuery
        ' Both queries are opened first on the empty database; the row-count asserts run inside
        ' fcnRun, and Assert.Empty on its result requires its list to stay empty.
        Assert.Empty(MasterFormTests.fcnRun(frmMaterial, Sub() Assert.Equal(0, frmMaterial.grdMaterial.RowCount)))
        Assert.Empty(MasterFormTests.fcnRun(frmProduct, Sub() Assert.Equal(0, frmProduct.grdProduct.RowCount)))

        With clsEagle
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Steel plate", "SP-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            .增項目(.piUnitID, 0, "", "Gift box", "GB", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
        End With
        ' New form instances are made after the rows are added, so each is opened again and its
        ' grid shows what the database holds now.
        frmMaterial = New frmMaterialQuery
        frmProduct = New frmProductQuery
        Dim sMaterial, sProduct As String
        Assert.Empty(MasterFormTests.fcnRun(frmMaterial, Sub()
                                                             ' TransferToVariable copies the grid's current row
                                                             ' into its properties; psItemNameNo, read after it,
                                                             ' gives the name followed by the number in brackets,
                                                             ' so "Steel plate" with "SP-1" reads "Steel plate
                                                             ' (SP-1)".
                                                             frmMaterial.grdMaterial.TransferToVariable()
                                                             sMaterial = frmMaterial.grdMaterial.psItemNameNo
                                                         End Sub))
        Assert.Empty(MasterFormTests.fcnRun(frmProduct, Sub()
                                                            frmProduct.grdProduct.TransferToVariable()
                                                            sProduct = frmProduct.grdProduct.psItemNameNo
                                                        End Sub))
        Assert.Equal("Steel plate (SP-1)", sMaterial)
        Assert.Equal("Gift box (GB)", sProduct)
    End Sub

    ''' <summary>
    ''' Keys typed into a box: each goes through the box's own key handling and, where that lets it pass, into
    ''' the box's text (Mono's SendKeys reaches no window here).
    ''' </summary>
    Private Shared Sub sbrType(ByVal cbo As ComboBox, ByVal sKeys As String)
        ' OnKeyPress is protected on Control, so reflection needs Instance and NonPublic to find
        ' it; invoking that MethodInfo on the box still calls the box's own override, which raises
        ' its KeyPress handlers.
        Dim miKeyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        For Each c As Char In sKeys
            Dim e As New KeyPressEventArgs(c)
            miKeyPress.Invoke(cbo, New Object() {e})
            ' Characters go one at a time, so each handler sees the text typed so far; a character
            ' the handling marks Handled is dropped rather than appended.
            If Not e.Handled Then cbo.Text &= c
        Next
    End Sub

    <Fact>
    Public Sub UnitEditor_ANewSignTyped_IsAddedThenCorrected()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("unit")
        ' A unit already in the table, so the checks below show the correction changed only the
        ' new one.
        clsEagle.增單位("pc", "piece", NONE)

        Dim frm As New frmUnit
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Reset clears the form before the new sign is
                                                                          ' typed, so Add creates "kg" and Correct then
                                                                          ' renames that same unit.
                                                                          frm.btnReset.PerformClick()
                                                                          sbrType(frm.fcbUnitSign, "kg")
                                                                          frm.txtUnitName.Text = "Kilogram"
                                                                          frm.btnAdd.PerformClick()
                                                                          frm.txtUnitName.Text = "Kilograms"
                                                                          frm.btnCorrect.PerformClick()
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' kg must hold the corrected name and pc its original one: Correct touched only the unit
        ' just added.
        Assert.Equal("Kilograms", CStr(MasterFormTests.fcnScalar("SELECT UnitName FROM Unit WHERE UnitSign = 'kg'")))
        Assert.Equal("piece", CStr(MasterFormTests.fcnScalar("SELECT UnitName FROM Unit WHERE UnitSign = 'pc'")))
    End Sub

    <Fact>
    Public Sub InstalmentQuery_AnOpenInvoiceWithOneCollection_IsPickedAndItsInstalmentShown()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("instalquery")
        Dim iCustomerID, iInvoiceInstID As Integer
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            .新客戶發票指示(iCustomerID, 0, 1, ORG, "INV1", Today, Today.AddDays(30), 0, "", "", "", "", NONE)
            iInvoiceInstID = .piInvoiceInstID
            ' The invoice total is 100 and the one collection below is 40, leaving 60, so the
            ' invoice is still open.
            .更客戶發票指示總額_驗已收款(iInvoiceInstID, 100D, NONE)
            .增戶口(1, 0, 0, 0, 0, ORG, "", "Cash", "C-1", "", "", "", False, NONE)
            .增交易(.piAccountID, 0, 0, 1, Today, "", "Invoice INV1", 0D, 40D, 0D, 40D, "", False, NONE)
            ' 增攤付 ties the invoice to the 40 transaction through piTransactID, and 更客戶發票指示收款_驗已收款
            ' then records the 40 on the invoice.
            .增攤付(0, 0, 0, 0, iInvoiceInstID, 0, 0, .piTransactID, NONE)
            .更客戶發票指示收款_驗已收款(iCustomerID, iInvoiceInstID, ORG, Today, 40D, NONE)
        End With

        Dim frm As New frmInstalmentQuery
        Dim iInstalments As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Customer is set before invoice, the order a user
                                                                          ' picks them; the instalment grid should then show
                                                                          ' the single instalment made above.
                                                                          frm.fcbCustomer.SelectedValue = iCustomerID
                                                                          frm.fcbInvoiceNo.SelectedValue = iInvoiceInstID
                                                                          iInstalments = frm.grdInstalment.RowCount
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(1, iInstalments)
    End Sub

    <Fact>
    Public Sub ProductPriceQuery_PickingAProduct_LeavesOnlyItsPrices()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("pricequery")
        Dim iWidgetID As Integer
        With clsEagle
            .增單位("pc", "piece", NONE)
            For Each sName As String In New String() {"Widget", "Gadget"}
                ' The item number is the first letter plus "-1" (W-1, G-1), and each product gets
                ' one price, so the price grid holds two rows in all.
                .增項目(.piUnitID, 0, "", sName, sName.Substring(0, 1) & "-1", False, NONE)
                .增產品(.piItemID, ORG, 0, "", False, NONE)
                If sName = "Widget" Then iWidgetID = .piProductID
                .增產品價格(0, .piProductID, 0, ORG, 0, 5D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
            Next
        End With

        Dim frm As New frmProductPriceQuery
        Dim iAll, iWidget As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Count of the DataView before and after picking the
                                                                          ' Widget: 2 with no product picked, 1 once it is
                                                                          ' picked.
                                                                          iAll = CType(frm.grdProductPrice.DataSource, DataView).Count
                                                                          frm.fcbProductNameNo.SelectedValue = iWidgetID
                                                                          iWidget = CType(frm.grdProductPrice.DataSource, DataView).Count
                                                                          ' TransferToVariable loads piProductID from the
                                                                          ' current row; it is compared with iWidgetID after
                                                                          ' the run.
                                                                          frm.grdProductPrice.TransferToVariable()
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(2, iAll)
        Assert.Equal(1, iWidget)
        Assert.Equal(iWidgetID, frm.grdProductPrice.piProductID)
    End Sub

    <Fact>
    Public Sub ProductPriceQuery_TheHistoryCaption_NamesTheProductPicked()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("pricehistory")
        With clsEagle
            .增單位("pc", "piece", NONE)
            For Each sName As String In New String() {"Widget", "Gadget"}
                .增項目(.piUnitID, 0, "", sName, sName.Substring(0, 1) & "-1", False, NONE)
                .增產品(.piItemID, ORG, 0, "", False, NONE)
                .增產品價格(0, .piProductID, 0, ORG, 0, 5D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
            Next
        End With

        Dim frm As New frmProductPriceQuery
        Dim alCaption As New List(Of String)
        Dim alProduct As New List(Of String)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Each row is made current in turn and copied to the
                                                                          ' grid's properties before the history grid's
                                                                          ' caption is read, so each caption is taken while
                                                                          ' that row's product is picked.
                                                                          For i As Integer = 0 To 1
                                                                              frm.grdProductPrice.CurrentRowIndex = i
                                                                              frm.grdProductPrice.TransferToVariable()
                                                                              alProduct.Add(frm.grdProductPrice.psProductNameNo)
                                                                              alCaption.Add(frm.grdPriceHistory.CaptionText)
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Different product names show the two rows were different products; EndsWith then ties
        ' each caption to the product picked with it.
        Assert.NotEqual(alProduct(0), alProduct(1))
        For i As Integer = 0 To 1
            Assert.EndsWith(alProduct(i), alCaption(i))
        Next
    End Sub

    <Fact>
    Public Sub AccountQuery_ResetAfterPickingAName_ListsEveryAccountAgain()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("acctquery")
        For Each sName As String In New String() {"Bank", "Cash"}
            clsEagle.增戶口(1, 0, 0, 0, 0, ORG, "", sName, sName & "-1", "", "", "", False, NONE)
        Next

        Dim frm As New frmAccountQuery
        Dim iPicked, iReset As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Account type 1 is the type both accounts were made
                                                                          ' with; FindStringExact gives the index of "Cash" in
                                                                          ' the name box, which should narrow the grid to that
                                                                          ' one account.
                                                                          frm.fcbAccountTypeWithAccount.SelectedValue = 1
                                                                          frm.dcbAccountName.SelectedIndex = frm.dcbAccountName.FindStringExact("Cash")
                                                                          iPicked = CType(frm.grdAccount.DataSource, DataView).Count
                                                                          ' Reset must bring back both accounts: 2, against
                                                                          ' the 1 shown after picking.
                                                                          frm.btnReset.PerformClick()
                                                                          iReset = CType(frm.grdAccount.DataSource, DataView).Count
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(1, iPicked)
        Assert.Equal(2, iReset)
    End Sub

End Class
