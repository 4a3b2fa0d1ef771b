' Handles the button events and grid-to-field transfers of a material quotation form. It lets the
' user edit materials or suppliers in a dialog and then reloads the lookups, imports costs from
' another quotation, and copies the current grid row into the edit fields. Both sbrToText routines
' set bToTextSub while they fill controls and clear bItemChanged at the end, so other handlers can
' tell filling by code apart from user edits. sbrToText_MaterialGrid fills the material panel,
' then calls sbrReadDataSet_MaterialCostGrid to find that material's row in the loaded cost table;
' the bMaterialInQuote flag set there decides whether the average cost is shown instead. The two
' validation functions return True when any checked field is in error.
Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub btnEditMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMaterial.Click
        Dim m_frmBasicItem As New frmBasicItem
        With m_frmBasicItem
            .Icon = Me.Icon
            .reItemType = frmBasicItem.eItemType.Material
            .ShowDialog()
        End With

        ' The grid is reloaded only when the dialog reports a change. The category and search
        ' filters are applied again after LoadMaterial, and the current row is copied back into
        ' the fields before bItemChanged is cleared.
        If m_frmBasicItem.rbChanged = True Then
            With grdMaterial
                .LoadMaterial()
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            End With
            Call sbrToText_MaterialGrid()
            bItemChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
            grdMaterial.Focus()
        End If
    End Sub

    Private Sub btnEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click
        Dim m_frmBasicCompany As New frmBasicCompany
        With m_frmBasicCompany
            .Icon = Me.Icon
            .reCompanyType = frmBasicCompany.eCompanyType.Supplier
            .ShowDialog()
        End With

        If m_frmBasicCompany.rbChanged = True Then
            ' The field filter and the list index are reset to 0 before the supplier ID returned
            ' by the dialog is selected.
            fcbFieldWithSupplier.SelectedValue = 0
            With fcbSupplier
                .LoadDataSet()
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = 0
                .SelectedValue = m_frmBasicCompany.riSupplierID
            End With
            Call sbrDataGuard()
            Call sbrVariable()
            btnNew.Focus()
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim m_frmIdentitySelecter As New frmIdentitySelecter
        With m_frmIdentitySelecter
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Quotation No to Import")
            .lblMasterName.Text = clsEagle.譯句子("Supplier")
            .lblIdentityNo.Text = clsEagle.譯句子("Source Quotation No")
            .chkCheckBox.Text = clsEagle.譯句子("Expired Quotation")
            .pnlToCurrency.Text = clsEagle.譯句子("To: ") & sCurrencySymbol
            .riFromCurID = mdiBusinessSuite.CURRENCY_ID
            .riToCurID = iCurrencyID
            ' With standard cost the rate date is today, otherwise it is the quote date. The
            ' selecter returns the exchange rate for that date in rmExchangeRate.
            If chkStandardCost.Checked = True Then
                .ryRateAsAt = Today
            Else
                .ryRateAsAt = dteQuoteDate.Value
            End If
            ' The current quote number is passed as the identity to hide.
            .riHideIdentity = fcbQuoteNo.SelectedValue
            .IdentityNo = frmIdentitySelecter.eIdentityNo.QuoteNo
            .ShowDialog()
            ' These values are read after ShowDialog returns, whether or not anything was
            ' selected; only rbSelected below decides whether they are used.
            iFrSupplierID = .fcbMasterName.SelectedValue
            iFrQuoteID = .fcbIdentityNo.SelectedValue
            mExchangeRate = .rmExchangeRate
        End With

        With clsEagle : If m_frmIdentitySelecter.rbSelected = True Then
                ' A rate of exactly 1 leaves out the rate line. Any other rate, for example 0.75,
                ' adds an "Exchange Rate" line formatted with sExchangeRateFormat above the
                ' effective date.
                If mExchangeRate = 1 Then
                    mbrOkCancel = MsgBox(.譯句子("Import from Quotation '") & m_frmIdentitySelecter.fcbIdentityNo.Text & _
                    "' to '" & fcbQuoteNo.Text & _
                    "'" & vbCrLf & .譯句子("Effective Date ") & dteCostWEFrom.Value.Date, _
                    MsgBoxStyle.OKCancel, _
                    .譯句子("Import Quotation"))
                Else
                    mbrOkCancel = MsgBox(.譯句子("Import from Quotation '") & m_frmIdentitySelecter.fcbIdentityNo.Text & _
                    "' to '" & fcbQuoteNo.Text & _
                    "'" & vbCrLf & .譯句子("Exchange Rate ") & Format(mExchangeRate, sExchangeRateFormat) & _
                    vbCrLf & .譯句子("Effective Date ") & dteCostWEFrom.Value.Date, _
                    MsgBoxStyle.OKCancel, _
                    .譯句子("Import Quotation"))
                End If
                If mbrOkCancel = MsgBoxResult.Ok Then
                    ' Called with the source quote, the target quote, the supplier, the currency,
                    ' the organization, the effective-from date, yCostWETill and the rate. It runs
                    ' only after the user confirms with OK.
                    .入材料成本(iFrQuoteID, fcbQuoteNo.SelectedValue(), fcbSupplier.SelectedValue(), iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, dteCostWEFrom.Value, yCostWETill, mExchangeRate)
                    ' The follow-up call is skipped when the source quote ID is 0 or negative.
                    If iFrQuoteID > 0 Then
                        .驗材料報價已舊(iFrQuoteID)
                    End If
                    Call batReload_grdMaterialCostByQuoteStandard()
                    ' After the reload, the last row becomes current if any rows are visible, and
                    ' it is then copied into the fields.
                    With grdMaterialCost
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With
                    Call sbrToText_MaterialCostGrid()
                    bItemChanged = False
                End If
                ' These run after any confirmed selection, including when the user cancels the
                ' message box.
                Call sbrDataGuard()
                Call sbrVariable()
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrToText_MaterialGrid()
        bToTextSub = True
        With grdMaterial
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Material: ") & .psItemNameNo
            iMaterialID = .piMaterialID
            nudShipIn.ResetText()
            nudShipIn.Value = .piLeadTime
            txtCostNote.Text = .ptMaterialNote
            bDisconMaterial = .pbDisconMaterial
            bIntangibleMaterial = .pbIntangibleItem
            ' iMaterialID must already be set, because the cost lookup matches rows against it.
            Call sbrReadDataSet_MaterialCostGrid()

            ' When the material has no cost row in this quote, the field shows the average cost as
            ' of the quote date.
            If bMaterialInQuote = False Then
                numCost.Text = Format(clsEagle.算平均成本(iMaterialID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, dteQuoteDate.Value), sUnitCostFormat)
            End If

            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Selected Material : ") & .psItemNameNo
            pnlUnit.Text = clsEagle.譯縮寫("Unit : ") & .psUnitSign
            pnlCostRange.Text = clsEagle.譯縮寫("Cost range: ") & clsEagle.取成本範圍(iMaterialID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, sUnitCostFormat, dteQuoteDate.Value)
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrToText_MaterialCostGrid()
        bToTextSub = True
        With grdMaterialCost
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Unit Cost: ")

            iCostID = .piCostID
            ' The material ID, the in-quote flag and the date are taken only when rows are
            ' visible; with an empty grid the earlier values stay.
            If .VisibleRowCount > 0 Then
                iMaterialID = .piMaterialID
                bMaterialInQuote = True
                ' Dates at or before the picker's MinDate are clamped to MinDate, because a
                ' DateTimePicker throws when Value is set below MinDate.
                If .pyCostWEFrom > dteCostWEFrom.MinDate Then
                    dteCostWEFrom.Value = .pyCostWEFrom
                Else
                    dteCostWEFrom.Value = dteCostWEFrom.MinDate
                End If
            End If

            numMOQ.Text = Format(.pdMaterialMOQ, sMaterialQuantityFormat)
            numCost.Text = Format(.pmCost, sUnitCostFormat)
            ' GST-inclusive cost: a cost of 10 with GST at 7 gives 10 × 1.07 = 10.70.
            dGSTedCost = .pmCost * (1 + nudQuoteGST.Value / 100)

            With nudMaterialCharge
                ' The charge is stored as a fraction and shown as a percentage, so 0.05 becomes 5.
                ' Text is set to 0 before Value is assigned.
                .Text = 0
                .Value = grdMaterialCost.pcMaterialCharge * 100
            End With

            numMaterialFee.Text = Format(.pmMaterialFee, sCurrencyFormat)
            With nudMaterialTolerance
                .Text = 0
                .Value = grdMaterialCost.pcMaterialTolerance * 100
            End With

            With nudShipIn
                .Text = 0
                .Value = grdMaterialCost.piShipIn
            End With
            txtCostNote.Text = .ptCostNote
            bOldCost = .pbOldCost
            ' Whether the cost is used is looked up again for each cost ID, rather than read from
            ' the grid.
            bCostUsed = clsEagle.查材料成本已使用(iCostID)

            bDisconMaterial = .pbDisconMaterial
            bIntangibleMaterial = .pbIntangibleItem

            If .VisibleRowCount > 0 Then
                pnlMaterialNameNo.Text = clsEagle.譯縮寫("Selected Material : ") & .psMaterialNameNo
                pnlUnit.Text = clsEagle.譯縮寫("Unit : ") & .psUnitSign
                pnlCostRange.Text = clsEagle.譯縮寫("Cost range: ") & clsEagle.取成本範圍(iMaterialID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, sUnitCostFormat, dteQuoteDate.Value)
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrReadDataSet_MaterialCostGrid()
        ' All resetting and lookup happen only when bNotInitialize is True; otherwise the fields
        ' keep their current values.
        If bNotInitialize = True Then
            bMaterialInQuote = False
            iCostID = 0
            ' Defaults used when the material has no cost row: MOQ 1, cost 0, fee 0, and an
            ' effective date equal to the quote date.
            numMOQ.Text = Format(1, sMaterialQuantityFormat)
            numCost.Text = Format(0, sUnitCostFormat)
            With nudMaterialCharge
                .ResetText()
            End With
            numMaterialFee.Text = Format(0, sCurrencyFormat)
            With nudMaterialTolerance
                .ResetText()
            End With
            dteCostWEFrom.Value = dteQuoteDate.Value
            bOldCost = False
            bCostUsed = False

            If grdMaterialCost.RowCount > 0 Then
                ' Every row is scanned. If several rows match iMaterialID, the fields end up
                ' holding the last one.
                For Each rwMaterialCost In grdMaterialCost.DataSet.Tables("dtMaterial_Cost_Warehouse").Rows
                    If iMaterialID = CInt(rwMaterialCost("MaterialID")) Then
                        bMaterialInQuote = True
                        iCostID = rwMaterialCost("CostID")
                        numMOQ.Text = Format(CDec(rwMaterialCost("MaterialMOQ")), sMaterialQuantityFormat)
                        numCost.Text = Format(CDec(rwMaterialCost("Cost")), sUnitCostFormat)
                        ' The GST-inclusive cost is worked out the same way as in
                        ' sbrToText_MaterialCostGrid.
                        dGSTedCost = CDec(rwMaterialCost("Cost")) * (1 + nudQuoteGST.Value / 100)
                        With nudMaterialCharge
                            .Text = 0
                            .Value = CDec(rwMaterialCost("MaterialCharge")) * 100
                        End With
                        numMaterialFee.Text = Format(CDec(rwMaterialCost("MaterialFee")), sCurrencyFormat)
                        With nudMaterialTolerance
                            .Text = 0
                            .Value = CDec(rwMaterialCost("MaterialTolerance")) * 100
                        End With
                        With nudShipIn
                            .Text = 0
                            .Value = CShort(rwMaterialCost("ShipIn"))
                        End With
                        dteCostWEFrom.Value = rwMaterialCost("CostWEFrom")
                        bOldCost = rwMaterialCost("OldCost")
                        bCostUsed = clsEagle.查材料成本已使用(iCostID)
                    End If
                Next
            End If

            ' Sets the earliest allowed effective date, using a different lookup depending on
            ' whether the material already has a cost row. fxItemDataError rejects any effective
            ' date on or before this value.
            If bMaterialInQuote = True Then
                yMinCostWEFrom = clsEagle.取上成本生效日(mdiBusinessSuite.ORGANIZATION_ID, fcbSupplier.SelectedValue, iMaterialID)
            Else
                yMinCostWEFrom = clsEagle.取成本生效日(mdiBusinessSuite.ORGANIZATION_ID, fcbSupplier.SelectedValue, iMaterialID)
            End If
        End If
    End Sub

    Private Sub sbrCorrectCostWETillByQuote()
        For Each rwMaterialCost In grdMaterialCost.DataSet.Tables("dtMaterial_Cost_Warehouse").Rows
            ' Each cost row's end date becomes the quote date plus the valid days minus one. A
            ' quote valid for 30 days therefore ends on its 30th day, counting the quote date as
            ' day 1.
            clsEagle.改材料成本失效日(rwMaterialCost("CostID"), rwMaterialCost("CostWEFrom"), DateAdd(DateInterval.Day, nudQuoteValid.Value - 1, dteQuoteDate.Value.Date), EagleClass.ePOP.ALL)
        Next
    End Sub

    Private Function fxInstructionDataError() As Boolean
        ' Or, rather than OrElse, so every control is checked even after one is found in error.
        If nudQuoteValid.IsError Or _
           nudQuoteTax.IsError Or _
           nudQuoteGST.IsError _
           Then
            Return True
        End If
        Return False
    End Function

    Private Function fxItemDataError() As Boolean
        ' The date check flags an effective date that is not later than yMinCostWEFrom.
        If numMOQ.IsError Or _
           numCost.IsError Or _
           numMaterialFee.IsError Or _
           nudShipIn.IsError Or _
           nudMaterialCharge.IsError Or _
           nudMaterialTolerance.IsError Or _
           yMinCostWEFrom >= dteCostWEFrom.Value Then
            Return True
        ElseIf CDec(numCost.Text) + CDec(numMaterialFee.Text) < 0 Then
            Return True
        End If
        Return False
    End Function

End Class
