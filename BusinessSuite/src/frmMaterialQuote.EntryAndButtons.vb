' Handles the material quotation form's search box, entry fields, standard-cost switch and
' buttons, with every save or delete going through clsEagle and the result checked on its
' pbSuccess flag. User edits set bInstructionChanged for quotation-level fields or bItemChanged
' for cost-line fields, and most handlers then call sbrDataGuard followed by sbrVariable. batReset
' clears the form with bReset raised, so the change handlers ignore the edits it makes.
' batReload_grdMaterialCostByQuoteStandard is the single place that chooses which quotation's
' costs grdMaterialCost loads, and every add, correct, delete or remove reloads through it before
' refreshing the text fields.
#Region " Imports "

Imports EagleControlLibrary
Imports EagleControlLibrary.MaterialCostGrid
Imports EagleControlLibrary.MaterialGrid
Imports EagleControlLibrary.SupplierMaterialCostBetaGrid

#End Region

Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

#Region "Materials Search Box Event"

	Private Sub txtSearchMaterialNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
		' Filtering is skipped while bReset is set, because batReset clears the search text and
		' sets grdMaterial's filters itself.
		If bNotInitialize And Not bReset Then
            With grdMaterial
                ' The category and the name/number filters are applied together, so a text search
                ' stays limited to the chosen category.
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            End With
			sbrToText_MaterialGrid()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

#End Region

#Region "Quotation Detail"

	Private Sub numCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCost.LostFocus
		If numCost.IsNumber Then
			' dGSTedCost is updated only when the text parses as a number, and btnPreVAT_Click
			' works from this stored value rather than from the current text.
			dGSTedCost = CDec(numCost.Text)
			' Rewriting Text raises numCost.TextChanged, which reaches Item_Changed.
			numCost.Text = Format(dGSTedCost, sUnitCostFormat)
		End If
	End Sub

	Private Sub numMOQ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMOQ.LostFocus
		If numMOQ.IsNumber Then numMOQ.Text = Format(CDec(numMOQ.Text), sMaterialQuantityFormat)
	End Sub

	Private Sub numMaterialFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialFee.LostFocus
		If numMaterialFee.IsNumber Then numMaterialFee.Text = Format(CDec(numMaterialFee.Text), sCurrencyFormat)
	End Sub

	Private Sub numCost_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles numCost.DoubleClick
		If Not numCost.ReadOnly Then
			' The dialog gets the form currency, the current cost (0 when the text is not numeric)
			' and a rate date: today in standard-cost mode, otherwise the quote date. Its amount
			' is written back only when rbConvert is set, so cancelling leaves numCost unchanged.
			Dim frmNewConvertCurrency As New frmConvertCurrency
			With frmNewConvertCurrency
				.Text = clsEagle.譯句子("Convert Cost")
				.infAmount.Text = lblCost.Text
				.riToCurrencyID = iCurrencyID
				If numCost.IsNumber Then
					.rdToAmount = CDec(numCost.Text)
				Else
					.rdToAmount = 0
				End If
				If chkStandardCost.Checked Then
					.ryRateAsAt = Today
				Else
					.ryRateAsAt = dteQuoteDate.Value
				End If
				.rsAmountFormat = sUnitCostFormat
				.ShowDialog()
				If .rbConvert Then
					numCost.Text = Format(.rdToAmount, sUnitCostFormat)
				End If
			End With
		End If
	End Sub

	''' <summary>
	''' Same flow as numCost_DoubleClick, but the amount uses the currency format instead of the
	''' unit cost format.
	''' </summary>
	Private Sub numMaterialFee_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles numMaterialFee.DoubleClick
		If Not numMaterialFee.ReadOnly Then
			Dim frmNewConvertCurrency As New frmConvertCurrency
			With frmNewConvertCurrency
				.Text = clsEagle.譯句子("Convert Fee")
				.infAmount.Text = lblMaterialFee.Text
				.riToCurrencyID = iCurrencyID
				If numMaterialFee.IsNumber Then
					.rdToAmount = CDec(numMaterialFee.Text)
				Else
					.rdToAmount = 0
				End If
				If chkStandardCost.Checked Then
					.ryRateAsAt = Today
				Else
					.ryRateAsAt = dteQuoteDate.Value
				End If
				.rsAmountFormat = sCurrencyFormat
				.ShowDialog()
				If .rbConvert Then
					numMaterialFee.Text = Format(.rdToAmount, sCurrencyFormat)
				End If
			End With
		End If
	End Sub

	Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
		Try
			' Process.Start hands the address to the system's default handler. If that fails, the
			' same address is shown so the user can open it by hand.
			Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=94")
		Catch ex As Exception
			MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=94' with other browser")
		End Try
	End Sub

#End Region

#Region "Standard Cost"

	Private Sub chkStandardCost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardCost.CheckedChanged
		' batReset runs first in both branches. In the checked branch, the date and field values
		' set after it therefore overwrite what the reset put in.
		If chkStandardCost.Checked Then
			batReset()

			' Both date pickers are pinned to the MinDate that batReset assigns, replacing the
			' today values it set.
			dteQuoteDate.Value = #1/1/2000#
			dteCostWEFrom.Value = #1/1/2000#

			nudQuoteTax.Visible = False
			nudQuoteGST.Visible = False
			lblQuoteTax.Visible = False
			lblQuoteGST.Visible = False
			lblPercent.Visible = False
			lblPercent01.Visible = False
			btnPreVAT.Visible = False
			txtQuoteRemark.Enabled = False

			With clsEagle
                ' Quotation instructions stored under quote ID 0 supply the payment mode, ship
                ' method and remark for standard-cost mode.
                .讀材料報價(0)
                fcbPaymentMode.SelectedValue = .piPaymentID
                fcbShipMethod.SelectedValue = .piShipID
                txtQuoteRemark.Text = .ptQuoteRemark
            End With
            With fcbQuoteNo
                ' The -2 supplier filter pairs with the -2 quote ID that
                ' batReload_grdMaterialCostByQuoteStandard uses when the box is checked.
                .ViewBySupplierID = -2
                .SelectedValue = 0
            End With

			batReload_grdMaterialCostByQuoteStandard()
			sbrToText_MaterialCostGrid()

			grdMaterialCost.CaptionText = clsEagle.譯句子("Quotation for All/Unspecified Supplier")
		Else
			nudQuoteTax.Visible = True
			nudQuoteGST.Visible = True
			lblQuoteTax.Visible = True
			lblQuoteGST.Visible = True
			lblPercent.Visible = True
			lblPercent01.Visible = True
			btnPreVAT.Visible = True
			txtQuoteRemark.Enabled = True
            batReset()
		End If
		' Both flags are cleared because the assignments made above, after batReset has lowered
		' bReset again, may have set them through the change handlers.
		bInstructionChanged = False
		bItemChanged = False
		sbrDataGuard()
		sbrVariable()
    End Sub

#End Region

#Region "Value Changed"

	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged, _
	fcbPaymentMode.TextChanged, fcbShipMethod.SelectedIndexChanged, _
	fcbShipMethod.TextChanged, txtQuoteRemark.TextChanged, nudQuoteGST.TextChanged, nudQuoteTax.TextChanged
		' Edits made during initialisation, a reset, sbrToText routines or an instruction read are
		' not counted, so only other changes mark the quotation header as changed.
		If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
			bInstructionChanged = True
			sbrDataGuard()
			sbrVariable()
		End If
    End Sub

	Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCost.TextChanged, numMOQ.TextChanged, numMaterialFee.TextChanged, _
	dteCostWEFrom.ValueChanged, nudMaterialCharge.TextChanged, _
	nudShipIn.TextChanged, nudMaterialTolerance.TextChanged, txtCostNote.TextChanged
        ' Cost-line edits count only when a real quote is selected (ID above 0) or standard-cost
        ' mode is on, so with no quote chosen the cost fields never set bItemChanged. Unlike
        ' Instruction_Changed, sbrVariable is not called here.
        If bNotInitialize And Not bReset And Not bToTextSub And ((CInt(fcbQuoteNo.SelectedValue) > 0 Or chkStandardCost.Checked)) Then
            bItemChanged = True
            sbrDataGuard()
        End If

    End Sub

#End Region

#Region " Top bar control "

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmNewChangeLabel As New frmChangeLabel
        With frmNewChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                ' Only a non-empty rsNewText is applied, and clsEagle.Translate is then refreshed
                ' from mdiBusinessSuite.TRANSLATE_DATASET. With rbReverse, the grid column styles
                ' are reassigned before 翻譯表格所有物件 runs over the whole form.
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterial.ShowColumn = MaterialGrid.eGridStyle.ItemSupplierName_US
                    grdMaterialCost.ShowColumn = MaterialCostGrid.eGridStyle.Quotation_Auto
                    Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmNewHelp As New frmHelp
        With frmNewHelp
            ' The form name is passed as both arguments to 讀幫助, and the title and note are read
            ' back from clsEagle afterwards.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

			With .pnlName
                ' The name shown comes from the cost grid when it has a material, otherwise from
                ' the material grid.
                If grdMaterialCost.psMaterialNameNo = "" Then
                    .Text = grdMaterial.psItemNameNo
                Else
                    .Text = grdMaterialCost.psMaterialNameNo
                End If
            End With

			' The status panels are filled only when the cost grid shows rows, since the flags
			' describe the loaded quotation and cost.
			If grdMaterialCost.VisibleRowCount > 0 Then

				With .pnlStatus1
					If bQuoteExpired Then
						.Text = clsEagle.譯句子("Quotation Expired")
					Else
						.Text = clsEagle.譯句子("Quotation still valid")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Add or Correct Cost if Expired")
				End With

				With .pnlStatus2
					If bOldQuote Then
						.Text = clsEagle.譯句子("Old Quotation")
					Else
						.Text = clsEagle.譯句子("Latest Quotation")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit Quotation if old")
				End With

				With .pnlStatus3
					If bQuoteUsed Then
						.Text = clsEagle.譯句子("Quotation used")
					Else
						.Text = clsEagle.譯句子("Quotation not use")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit if use")
				End With

				With .pnlStatus4
					If bOldCost Then
						.Text = clsEagle.譯句子("Old Cost")
					Else
						.Text = clsEagle.譯句子("Latest Cost")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit Cost if old")
				End With

				With .pnlStatus5
					If bCostUsed Then
						.Text = clsEagle.譯句子("Cost used")
					Else
						.Text = clsEagle.譯句子("Cost not use")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit Cost if used")
				End With

			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region " Batch Functions "

    Private Sub batReload_grdMaterialCostByQuoteStandard()
        With grdMaterialCost
			' The order of the checks matters: standard-cost mode wins even if a quote is
			' selected. A selected value of 0 maps to -1, and the -1 that batReset assigns also
			' falls to the last branch as -1. For example, quote 57 selected gives FindByQuoteID
			' 57.
			If chkStandardCost.Checked Then
				.FindByQuoteID = -2
			ElseIf CInt(fcbQuoteNo.SelectedValue) = 0 Then
				.FindByQuoteID = -1
			Else
				.FindByQuoteID = CInt(fcbQuoteNo.SelectedValue)
			End If
			.LoadMaterialCost()
		End With
	End Sub

	Private Sub batReset()
		' bReset must be raised before any control is touched and lowered only at the very end, or
		' the TextChanged and ValueChanged handlers would treat these assignments as user edits.
		bReset = True
		iCurrencyID = mdiBusinessSuite.CURRENCY_ID
		iMaterialID = 0
		iCostID = 0
		sQuoteNo = ""
		With dteQuoteDate
			.MinDate = #1/1/2000#
			.Value = Today
		End With
		With dteCostWEFrom
			.MinDate = #1/1/2000#
			.MaxDate = #12/31/2078#
			.Value = Today
		End With
		' yCostWETill has no control of its own. It is passed as the cost's end date when costs
		' are added or corrected, and here it is set to the same upper bound as
		' dteCostWEFrom.MaxDate.
		yCostWETill = #12/31/2078#
		With nudQuoteValid
			.Minimum = 0
			.Text = 0
			.Enabled = True
		End With
		nudQuoteTax.Text = 0
		nudQuoteGST.Text = 0
		txtSearchMaterialNameNo.ResetText()
		txtQuoteRemark.ResetText()
        With fcbCategoryWithMaterial
            .ResetBox()
        End With
        With grdMaterial
            .ViewByCategoryID = 0
            .ViewByItemNameNo = ""
        End With
        With fcbSupplier
            ' The index is moved back first, then the field filter is applied, and only then is
            ' the value cleared to 0.
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.SelectedValue = 0
        End With
        With fcbQuoteNo
            ' The quote list is reloaded before it is filtered, so quotations created or removed
            ' since the last load are reflected.
            .LoadDataSet()
            .ViewBySupplierID = -1
            .SelectedValue = -1
        End With
        fcbPaymentMode.SelectedValue = 0
        fcbShipMethod.SelectedValue = 0
		batReload_grdMaterialCostByQuoteStandard()
		sbrToText_MaterialCostGrid()
		sbrToText_MaterialGrid()
		' The currency symbol is read after iCurrencyID is reset, so the status panel shows the
		' default currency.
		sCurrencySymbol = clsEagle.取貨幣符號(iCurrencyID)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol
        pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: ")
        bQuoteExpired = False
        bOldQuote = False
        bQuoteUsed = False
        bMaterialInQuote = False
        bOldCost = False
        bCostUsed = False
        bDisconMaterial = False
		bQuoteValidChanged = False
		bInstructionChanged = False
		bItemChanged = False
        bReset = False
    End Sub

#End Region

#Region " Button Click "

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Starts a fresh entry from a cleared form and puts focus on supplier selection.
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbSupplier.Focus()
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            ' With a blank quote number, a code is generated from the quote date and iSecondAdd,
            ' and creation is retried with ePOP.NONE until pbExist is false or 300 attempts are
            ' used. For example, if the code for iSecondAdd 0 exists, the next try uses 1. A typed
            ' number is submitted once with ePOP.ALL.
            If Trim(fcbQuoteNo.Text) = "" Then
                iSecondAdd = 0
                Do
                    sQuoteNo = "q" & clsNebula.編自動日期碼(dteQuoteDate.Value, iSecondAdd)
                    iSecondAdd += 1
                    fcbQuoteNo.Text = sQuoteNo
                .新材料報價(CInt(fcbSupplier.SelectedValue), CShort(fcbPaymentMode.SelectedValue), _
				  CShort(fcbShipMethod.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
				  sQuoteNo, dteQuoteDate.Value, CShort(nudQuoteValid.Value), _
				  nudQuoteTax.Value / 100, nudQuoteGST.Value / 100, _
				  txtQuoteRemark.Text, EagleClass.ePOP.NONE)
                Loop Until .pbExist = False Or iSecondAdd = 300
                ' Reaching 300 means every generated number on this loop already existed.
                If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Quotation No"))
            Else
                .新材料報價(CInt(fcbSupplier.SelectedValue), CShort(fcbPaymentMode.SelectedValue), _
                        CShort(fcbShipMethod.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
                        fcbQuoteNo.Text, dteQuoteDate.Value, CShort(nudQuoteValid.Value), _
                        nudQuoteTax.Value / 100, nudQuoteGST.Value / 100, _
                        txtQuoteRemark.Text, EagleClass.ePOP.ALL)
            End If
            If .pbSuccess Then
                With fcbQuoteNo
                    .LoadDataSet()
                    ' On success, the list is reloaded and the new quote is selected by the
                    ' piQuoteID returned from clsEagle.
                    .SelectedValue = clsEagle.piQuoteID
                End With
            End If

			bInstructionChanged = False
            sbrDataGuard()
            sbrVariable()
            grdMaterial.Focus()
        End With
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		clsEagle.更材料報價(CInt(fcbQuoteNo.SelectedValue), CShort(fcbPaymentMode.SelectedValue), _
	 CShort(fcbShipMethod.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, dteQuoteDate.Value, _
  CShort(nudQuoteValid.Value), nudQuoteTax.Value / 100, _
  nudQuoteGST.Value / 100, txtQuoteRemark.Text, EagleClass.ePOP.ALL)
        ' In standard-cost mode there is no quote list to refresh. Otherwise, 驗材料報價過期 runs and the
        ' list is reloaded. The selected ID is saved in iLastQuoteID before the reload and
        ' selected again after it.
        If clsEagle.pbSuccess Then
            If chkStandardCost.Checked Then
            Else
                clsEagle.驗材料報價過期()
				iLastQuoteID = CInt(fcbQuoteNo.SelectedValue)
                With fcbQuoteNo
                    .LoadDataSet()
                    .SelectedValue = iLastQuoteID
                End With
            End If
            ' Cost end dates are corrected only when the validity period was changed since the
            ' last save, and the flag is then cleared.
            If bQuoteValidChanged Then sbrCorrectCostWETillByQuote()
            bQuoteValidChanged = False
        End If

		bInstructionChanged = False
        sbrDataGuard()
        sbrVariable()
        grdMaterial.Focus()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Quote No '") & fcbQuoteNo.Text & .譯句子("' will be Removed permanently!"), vbOKCancel, .譯句子("Removed Quotation"))
            ' A result of 1 is OK in the MsgBox result values.
            If mbrOkCancel = 1 Then
                If grdMaterialCost.VisibleRowCount > 0 Then
                    ' Costs that 查材料成本已使用 reports as used are kept. Each deleted cost is followed
                    ' by the 驗供應商材料報價已舊 check with True.
                    dsUnitCost = .選材料成本_非舊成本(CInt(fcbQuoteNo.SelectedValue), EagleClass.ePOP.ALL)
                    For Each rwUnitCost In dsUnitCost.Tables("dtUnitCost").Rows
                        If .查材料成本已使用(CInt(rwUnitCost("CostID"))) = True Then
                        Else
                            .刪材料成本(CInt(rwUnitCost("CostID")), CInt(rwUnitCost("MaterialID")), _
                             CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                            If .pbSuccess Then
                                .驗供應商材料報價已舊(CInt(rwUnitCost("MaterialID")), CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, True)
                            End If
                        End If
                    Next
                End If
                batReload_grdMaterialCostByQuoteStandard()
                ' If any rows remain, such as kept used costs, the quotation itself stays. It is
                ' removed with 除材料報價 and the form reset only when the grid is empty and
                ' standard-cost mode is off.
                If grdMaterialCost.VisibleRowCount > 0 Then
                    sbrToText_MaterialCostGrid()
                Else
                    sbrToText_MaterialGrid()
                    If chkStandardCost.Checked Then
                    Else
                        .除材料報價(CInt(fcbQuoteNo.SelectedValue), EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            fcbQuoteNo.LoadDataSet()
                            batReset()
                        End If
                    End If
                End If
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                fcbSupplier.Focus()
            End If
        End With
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            ' CDec converts numCost, numMaterialFee and numMOQ directly, so these fields are
            ' expected to hold numbers. Charge and tolerance are percentages divided by 100, like
            ' tax and GST.
            .增材料成本(CInt(fcbQuoteNo.SelectedValue), iMaterialID, CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, iCurrencyID, _
            CDec(numCost.Text), CDec(numMaterialFee.Text), _
            nudMaterialCharge.Value / 100, CDec(numMOQ.Text), _
            nudMaterialTolerance.Value / 100, CShort(nudShipIn.Value), _
            dteCostWEFrom.Value, yCostWETill, txtCostNote.Text, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                ' False is passed here, while the delete paths pass True.
                .驗供應商材料報價已舊(iMaterialID, CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, False)
                batReload_grdMaterialCostByQuoteStandard()
                With grdMaterialCost
                    If .VisibleRowCount > 0 Then
                        ' After the reload, the last row is selected, e.g. row 4 when there are 5
                        ' rows.
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With
                sbrToText_MaterialCostGrid()
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                grdMaterial.Focus()
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
		' The correction targets iCostID, the cost currently loaded into the fields, while the
		' supplier comes from fcbSupplier.
		clsEagle.改材料成本(iCostID, iMaterialID, CInt(fcbSupplier.SelectedValue), _
	  mdiBusinessSuite.ORGANIZATION_ID, CDec(numCost.Text), CDec(numMaterialFee.Text), _
	  nudMaterialCharge.Value / 100, CDec(numMOQ.Text), _
	  nudMaterialTolerance.Value / 100, CShort(nudShipIn.Value), _
	  dteCostWEFrom.Value, yCostWETill, txtCostNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            batReload_grdMaterialCostByQuoteStandard()
            With grdMaterialCost
                If .VisibleRowCount > 0 Then
                    ' The previous row position and the last valid index are passed to
                    ' clsNebula.修超出為正整數, and its result becomes the selected row.
                    .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End If
            End With
            sbrToText_MaterialCostGrid()
            bItemChanged = False
            sbrDataGuard()
            sbrVariable()
            grdMaterialCost.Focus()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Cost for '") & grdMaterialCost.psMaterialNameNo & .譯句子("’ will be Deleted permanently!"), vbOKCancel, .譯句子("Delete Material Cost"))
            If mbrOkCancel = 1 Then
                ' The same 驗供應商材料報價已舊 check with True follows the delete, as in btnRemove_Click.
                ' If no cost rows are left, the fields are filled from the material grid instead.
                .刪材料成本(iCostID, iMaterialID, CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    .驗供應商材料報價已舊(iMaterialID, CInt(fcbSupplier.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, True)
                    batReload_grdMaterialCostByQuoteStandard()
                    If grdMaterialCost.VisibleRowCount > 0 Then
                        sbrToText_MaterialCostGrid()
                    Else
                        sbrToText_MaterialGrid()
                    End If
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdMaterial.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnPreVAT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreVAT.Click
        ' Removes GST from the stored cost: with dGSTedCost 107 and GST 7, 107 / 1.07 gives 100.
        ' Because dGSTedCost changes only when numCost loses focus, pressing the button twice in a
        ' row yields the same value.
        numCost.Text = Format(dGSTedCost / (1 + (nudQuoteGST.Value / 100)), sUnitCostFormat)
    End Sub

#End Region

End Class
