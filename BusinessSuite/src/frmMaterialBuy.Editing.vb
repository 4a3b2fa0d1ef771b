' Handles the editing buttons of the material buying form: creating, updating and removing a
' buying instruction, adding, correcting and deleting its item lines, and recording payment. Each
' handler passes control values to clsEagle and acts further only when its pbSuccess flag is set.
' It then posts stock through 增材料倉庫, reloads the grids and recalculates the instruction total with
' batCalculateTotal_CorrectBuyInstAmount_PaymentDone. Most handlers finish by calling sbrDataGuard
' and then sbrVariable, and move focus to the next expected control. In 增材料倉庫 calls, the fifth
' argument carries the quantity with a "New Buying" note and the sixth with "cancel" notes.
Option Strict Off
Option Explicit On 

Imports System.Net.Mail
Imports EagleClass
Imports NebulaClass
Imports EagleControlLibrary
Imports RalleTro
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmMaterialBuy
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Limits the attention list to the chosen reception organization and fills the address from
	''' it. The attention selection is reset to 0 except while bKeyUpEvent is set. A negative
	''' organization value clears the address box instead of querying.
	''' </summary>
	Private Sub batView_fcbReceptionAttention_GetReceptionAddress_ByReceptionOrganization()

		With fcbReceptionAttention
			.ViewByOrganizationIDMid = fcbReceptionOrganization.SelectedValue
			If Not bKeyUpEvent Then .SelectedValue = 0
		End With

		If fcbReceptionOrganization.SelectedValue >= 0 Then
			txtReceptionAddress.Text = clsEagle.取組織通信處(fcbReceptionOrganization.SelectedValue)
		Else
			txtReceptionAddress.ResetText()
		End If

	End Sub

	''' <summary>
	''' Recomputes the instruction total from its stored items, rounded to iCurrencyDecimal places;
	''' with 2 decimals, 105.456 becomes 105.46. The paid field is capped at this amount, and the
	''' formatted text is written back through 更材料購買指示總額_驗已付錢. Item and header changes call this so
	''' the saved total matches the items.
	''' </summary>
	Private Sub batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

		mBuyInstAmount = Math.Round(clsEagle.算材料購買指示稅後總額(fcbBuyNo.SelectedValue), iCurrencyDecimal)
		numBuyInstPaid.NumberMax = mBuyInstAmount
		numBuyInstAmount.Text = Format(mBuyInstAmount, sCurrencyFormat)
		clsEagle.更材料購買指示總額_驗已付錢(fcbBuyNo.SelectedValue, numBuyInstAmount.Text, EagleClass.ePOP.ALL)
		mBuyTaxedTotal = Math.Round(clsEagle.算材料購買指示稅後小計(fcbBuyNo.SelectedValue), iCurrencyDecimal)

	End Sub

	''' <summary>
	''' Clears the form for a fresh instruction with batReset, then sbrApplyParameter, leaving focus
	''' on the supplier box.
	''' </summary>
	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
		Handles btnNext.Click

		batReset()
		sbrApplyParameter()

		sbrDataGuard()
		sbrVariable()

		fcbSupplier.Focus()

	End Sub

	''' <summary>
	''' Records full payment by passing the whole instruction amount as the paid value. The paid box
	''' is copied only after clsEagle reports success.
	''' </summary>
	Private Sub btnBillSettled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuySettled.Click

		With clsEagle
			.更材料購買指示付錢_驗已付錢(fcbBuyNo.SelectedValue, txtPaymentNo.Text, numBuyInstAmount.Text, EagleClass.ePOP.ALL)
			If .pbSuccess Then
				numBuyInstPaid.Text = numBuyInstAmount.Text
				sbrDataGuard()
				sbrVariable()
				btnNext.Focus()
			End If
		End With

	End Sub

	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click

		With clsEagle
			' A blank buying number means one is generated; otherwise the typed number is used.
			If Trim(fcbBuyNo.Text) = "" Then

				iSecondAdd = 0	'Intentional error, to be sure of Automatic DateCode Format Unique
				' Each attempt builds a code from the buy date and iSecondAdd, prefixed with "u",
				' then increments iSecondAdd. The loop ends when pbExist is false or iSecondAdd
				' reaches 300. If codes for offsets 0 and 1 already exist, the attempt with offset
				' 2 is kept. This branch passes ePOP.NONE, while the typed-number branch passes
				' ePOP.ALL.
				Do
					sBuyNo = "u" & clsNebula.編自動日期碼(dteBuyDate.Value, iSecondAdd)
					iSecondAdd += 1
					fcbBuyNo.Text = sBuyNo
					.新材料購買指示(fcbSupplier.SelectedValue, _
					iSupplierCurID, _
					fcbShipMethod.SelectedValue, _
					fcbPaymentMode.SelectedValue, _
					mdiBusinessSuite.EMPLOYEE_ID, _
					mdiBusinessSuite.ORGANIZATION_ID, _
					sBuyFrom, _
					sBuyNo, _
					dteBuyDate.Value, _
					nudBuyTax.Value / 100, _
					nudBuyGST.Value / 100, _
					numBuySurcharge.Text, _
					nudBuyDiscount.Value / 100, _
					iReceptionOrgID, _
					fcbReceptionAttention.SelectedValue, _
					sReceptionAttention, _
					txtReceivedBy.Text, _
					txtReceptionAddress.Text, _
					txtPaymentNo.Text, _
					txtBuyRemark.Text, _
					chkSupplierQuote.Checked, _
					EagleClass.ePOP.NONE)

				Loop Until Not .pbExist Or iSecondAdd = 300

				' After 300 attempts a translated error is shown; pbSuccess below still decides
				' whether the list reloads.
				If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Supplier Sale No"))

			Else

				.新材料購買指示(fcbSupplier.SelectedValue, _
				iSupplierCurID, _
				fcbShipMethod.SelectedValue, _
				fcbPaymentMode.SelectedValue, _
				mdiBusinessSuite.EMPLOYEE_ID, _
				mdiBusinessSuite.ORGANIZATION_ID, _
				sBuyFrom, _
				fcbBuyNo.Text.Trim, _
				dteBuyDate.Value, _
				nudBuyTax.Value / 100, _
				nudBuyGST.Value / 100, _
				numBuySurcharge.Text, _
				nudBuyDiscount.Value / 100, _
				iReceptionOrgID, _
				fcbReceptionAttention.SelectedValue, _
				sReceptionAttention, _
				txtReceivedBy.Text, _
				txtReceptionAddress.Text, _
				txtPaymentNo.Text, _
				txtBuyRemark.Text, _
				chkSupplierQuote.Checked, _
				EagleClass.ePOP.ALL)

			End If

			' On success the buy number list is reloaded and positioned on piBuyInstID, and the
			' payment-done filter box is unchecked.
			If .pbSuccess Then

				chkShowBillPaymentDone.Checked = False

				With fcbBuyNo
					.LoadDataSet()
					.SelectedValue = clsEagle.piBuyInstID
				End With

				sbrApplyParameter()
				bInstructionChanged = False

			End If

			' These refreshes run whether or not creation succeeded.
			sbrDataGuard()
			sbrVariable()

			grdMaterialCost.Focus()

		End With

	End Sub
	''' <summary>
	''' Saves header edits for the selected instruction id; the buy number itself is not passed.
	''' Percent spinners are divided by 100, so a tax of 7 is sent as 0.07. The total is recomputed
	''' afterward because tax, GST, surcharge and discount may have changed.
	''' </summary>
	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

		clsEagle.更材料購買指示(fcbBuyNo.SelectedValue, _
			   fcbSupplier.SelectedValue, _
			   fcbShipMethod.SelectedValue, _
			   fcbPaymentMode.SelectedValue, _
			   mdiBusinessSuite.EMPLOYEE_ID, _
			   sBuyFrom, _
			   dteBuyDate.Value, _
			   nudBuyTax.Value / 100, _
			   nudBuyGST.Value / 100, _
			   numBuySurcharge.Text, _
			   nudBuyDiscount.Value / 100, _
			   iReceptionOrgID, _
			   fcbReceptionAttention.SelectedValue, _
			   sReceptionAttention, _
			   txtReceivedBy.Text, _
			   txtReceptionAddress.Text, _
			   txtPaymentNo.Text, _
			   txtBuyRemark.Text, _
			   chkSupplierQuote.Checked, _
			   EagleClass.ePOP.ALL)

		If clsEagle.pbSuccess Then

			batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

			sbrApplyParameter()
			bInstructionChanged = False

			sbrDataGuard()
			sbrVariable()

			grdMaterialCost.Focus()

		End If


	End Sub

	Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

		With clsEagle

			' Removal goes ahead only when 查材料購買指示_全有庫存 returns true for the current organization,
			' and then only after OK.
			bBuyInstAllHaveStock = clsEagle.查材料購買指示_全有庫存(fcbBuyNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID)

			If Not bBuyInstAllHaveStock Then
				MsgBox(.譯句子("Insufficient Stock for return."), , .譯句子("Remove Material Buying"))

			Else
				mbrOkCancel = MsgBox(.譯句子("Supplier Sale No '") & fcbBuyNo.Text & .譯句子("' will be Removed permanently!"), vbOKCancel, _
				.譯句子("Remove Material Buying"))

				If mbrOkCancel = MsgBoxResult.Ok Then

					If grdMaterialBuy.VisibleRowCount > 0 Then
						dsBuyDetail = .選材料購買(fcbBuyNo.SelectedValue)

						' Each item row is deleted. Rows with ShipToStock set get BuyQuantity
						' posted in the sixth argument with a "Buying cancel" note, but only if
						' that delete succeeded.
						For Each rwBuyDetail In dsBuyDetail.Tables("dtBuyDetail").Rows

							.刪材料購買(rwBuyDetail("BuyID"), EagleClass.ePOP.ALL)

							If .pbSuccess Then
								If rwBuyDetail("ShipToStock") Then

									.增材料倉庫(rwBuyDetail("MaterialID"), _
									   mdiBusinessSuite.EMPLOYEE_ID, _
									   mdiBusinessSuite.ORGANIZATION_ID, _
									   dteWarehouseDate.Value, _
									   0, _
									   rwBuyDetail("BuyQuantity"), _
									   fcbBuyNo.Text, _
									   .譯句子("Buying cancel"), _
									   bDateMustSequent, _
									   EagleClass.ePOP.ALL)


								End If
							End If
						Next

						batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

					End If

					batReload_grdMaterialCostBySupplierCostAsAt()
					sbrToText_MaterialCostGrid()

					batReload_grdMaterialBuyByBuyInst()

					If grdMaterialBuy.VisibleRowCount > 0 Then sbrToText_MaterialBuyGrid()

					' The header is removed only when the reloaded item grid is empty. If any item
					' delete failed, the instruction stays.
					If grdMaterialBuy.VisibleRowCount = 0 Then

						.除材料購買指示(fcbBuyNo.SelectedValue, EagleClass.ePOP.ALL)


						If .pbSuccess = True Then
							fcbBuyNo.LoadDataSet()
							batReset()
						End If
					End If

					bItemChanged = False

					sbrDataGuard()
					fcbSupplier.Focus()

				End If
			End If
		End With

	End Sub
	''' <summary>
	''' Intangible items are always saved with ShipToStock False, whatever the check box shows.
	''' </summary>
	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click

		With clsEagle
			If bIntangibleItem Then
				.增材料購買(fcbBuyNo.SelectedValue, _
										   iMaterialID, _
										   numBuyQuantity.Text, _
										   numBuyCost.Text, _
										   numBuyFee.Text, _
										   nudBuyCharge.Value / 100, _
										   txtBuyNote.Text, _
										   False, _
										   EagleClass.ePOP.ALL)
			Else
				.增材料購買(fcbBuyNo.SelectedValue, _
										   iMaterialID, _
										   numBuyQuantity.Text, _
										   numBuyCost.Text, _
										   numBuyFee.Text, _
										   nudBuyCharge.Value / 100, _
										   txtBuyNote.Text, _
										   chkShipToStock.Checked, _
										   EagleClass.ePOP.ALL)
			End If

			If .pbSuccess Then

				batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

				' Stock is posted only for tangible items with the box checked; the bought
				' quantity goes in the fifth argument.
				If chkShipToStock.Checked And Not bIntangibleItem Then

					.增材料倉庫(iMaterialID, _
								   mdiBusinessSuite.EMPLOYEE_ID, _
								   mdiBusinessSuite.ORGANIZATION_ID, _
								   dteWarehouseDate.Value, _
								   numBuyQuantity.Text, _
								   0, _
								   fcbBuyNo.Text, _
								   .譯句子("New Buying"), _
								   bDateMustSequent, _
								   EagleClass.ePOP.ALL)

					batReload_grdMaterialCostBySupplierCostAsAt()

					With grdMaterialCost
						' After reload, the previous RowIndex and the last valid index (RowCount -
						' 1) are passed to clsNebula.修超出為正整數 to choose the row to restore.
						If .VisibleRowCount > 0 Then .CurrentRowIndex = _
						clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
					End With

				End If

				batReload_grdMaterialBuyByBuyInst()
				With grdMaterialBuy
					' The item grid moves to its last row after an add.
					If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
				End With

				sbrToText_MaterialBuyGrid()

				bReadInstruction = False

				bItemChanged = False

				sbrDataGuard()
				sbrVariable()

				grdMaterialCost.Focus()

			End If
		End With

	End Sub
	Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click

		With clsEagle
			' For stocked tangible items, a dQuantityOut larger than the current balance blocks
			' the correction. With balance 4, a dQuantityOut of 6 shows the message, while -3
			' always passes.
			dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)

			If chkShipToStock.Checked And Not bIntangibleItem And dQuantityOut > dMaterialBalance Then
				MsgBox(.譯句子("Insufficient Stock or the bought Material had stocked out."), , .譯句子("Correct Material Buying"))

			Else
				If bIntangibleItem Then
					.改材料購買(iBuyID, _
									   numBuyQuantity.Text, _
									   numBuyCost.Text, _
									   numBuyFee.Text, _
									   nudBuyCharge.Value / 100, _
									   txtBuyNote.Text, _
									   False, _
									   EagleClass.ePOP.ALL)
				Else
					.改材料購買(iBuyID, _
									   numBuyQuantity.Text, _
									   numBuyCost.Text, _
									   numBuyFee.Text, _
									   nudBuyCharge.Value / 100, _
									   txtBuyNote.Text, _
									   chkShipToStock.Checked, _
									   EagleClass.ePOP.ALL)
				End If

				If .pbSuccess Then

					batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

					If chkShipToStock.Checked And dQuantityOut <> 0 And Not bIntangibleItem Then

						' The sign of dQuantityOut picks the argument. A positive value goes in
						' the sixth argument, like cancellations; a negative value goes as its
						' absolute value in the fifth, like new buying, so -3 posts 3.
						If dQuantityOut > 0 Then
							.增材料倉庫(iMaterialID, _
									   mdiBusinessSuite.EMPLOYEE_ID, _
									   mdiBusinessSuite.ORGANIZATION_ID, _
									   dteWarehouseDate.Value, _
									   0, _
									   dQuantityOut, _
									   fcbBuyNo.Text, _
									   .譯句子("Buying amendment"), _
									   bDateMustSequent, _
									   EagleClass.ePOP.ALL)
						Else
							.增材料倉庫(iMaterialID, _
								   mdiBusinessSuite.EMPLOYEE_ID, _
								   mdiBusinessSuite.ORGANIZATION_ID, _
								   dteWarehouseDate.Value, _
								   Math.Abs(dQuantityOut), _
								   0, _
								   fcbBuyNo.Text, _
								   .譯句子("Buying amendment"), _
								   bDateMustSequent, _
								   EagleClass.ePOP.ALL)
						End If

						batReload_grdMaterialCostBySupplierCostAsAt()

						With grdMaterialCost
							If .VisibleRowCount > 0 Then .CurrentRowIndex = _
							clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
						End With

					End If

					batReload_grdMaterialBuyByBuyInst()

					With grdMaterialBuy
						' The item row is restored within range, as with the cost grid above.
						If .VisibleRowCount > 0 Then .CurrentRowIndex = _
						clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
					End With

					sbrToText_MaterialBuyGrid()

					bReadInstruction = False

					bItemChanged = False

					sbrDataGuard()
					sbrVariable()

					grdMaterialCost.Focus()
				End If
			End If
		End With

	End Sub
	Private Sub btnDelete_Click(ByVal sender As Object, _
								ByVal e As System.EventArgs) Handles btnDelete.Click

		With clsEagle
			' Confirmation is asked before the stock balance is read.
			mbrOkCancel = MsgBox(.譯句子("'") & grdMaterialBuy.psMaterialNameNo & _
			.譯句子("' will be Deleted permanently!"), _
			vbOKCancel, _
			.譯句子("Delete Buying Item"))

			dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)

			If mbrOkCancel = MsgBoxResult.Ok Then
				' Deleting a stocked tangible item needs at least dBuyQuantity in stock; buying 10
				' with 7 left is refused.
				If chkShipToStock.Checked And Not bIntangibleItem And dBuyQuantity > dMaterialBalance Then
					MsgBox(.譯句子("Insufficient Stock or the Received Material had stocked out."), _
					, .譯句子("Delete Buying Item"))

				Else

					.刪材料購買(iBuyID, EagleClass.ePOP.ALL)

					If .pbSuccess Then

						batCalculateTotal_CorrectBuyInstAmount_PaymentDone()

						If chkShipToStock.Checked And Not bIntangibleItem Then

							.增材料倉庫(iMaterialID, _
										mdiBusinessSuite.EMPLOYEE_ID, _
										mdiBusinessSuite.ORGANIZATION_ID, _
										dteWarehouseDate.Value, _
										0, _
										dBuyQuantity, _
										fcbBuyNo.Text, _
										.譯句子("Buying Cancel"), _
										bDateMustSequent, _
										EagleClass.ePOP.ALL)

							batReload_grdMaterialCostBySupplierCostAsAt()

							With grdMaterialCost
								If .VisibleRowCount > 0 Then .CurrentRowIndex = _
								clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
							End With

						End If
						batReload_grdMaterialBuyByBuyInst()

						' Once the last item is gone, the text fields are filled from the cost
						' grid instead.
						If grdMaterialBuy.VisibleRowCount > 0 Then sbrToText_MaterialBuyGrid() Else sbrToText_MaterialCostGrid()

						bReadInstruction = False

						bItemChanged = False

						sbrDataGuard()
						sbrVariable()

						grdMaterialCost.Focus()

					End If
				End If
			End If
		End With

	End Sub
	Private Sub btnEditCompany_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click

		' Opens the supplier company editor modally.
		Dim frmCompany As New frmBasicCompany

		With frmCompany
			.Icon = Me.Icon
			.reCompanyType = frmBasicCompany.eCompanyType.Supplier
			.ShowDialog()

		End With

		' Only when the editor reports rbChanged is the field filter cleared. The supplier list is
		' then reloaded and unfiltered (ViewByFieldID 0) before riSupplierID is selected.
		If frmCompany.rbChanged Then

			fcbFieldWithSupplier.SelectedValue = 0

			With fcbSupplier
				.LoadDataSet()
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = 0
				.SelectedValue = frmCompany.riSupplierID
			End With

			sbrDataGuard()
			sbrVariable()

			btnNew.Focus()

		End If

	End Sub
	Private Sub btnPay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPay.Click

		Dim frmInstalment As frmInstalment

		' With bFinanceToolLic, the instalment dialog records payments and its rdTotalInstDebit
		' becomes the paid amount. Without it, the paid box text is written directly through
		' 更材料購買指示付錢_驗已付錢.
		If bFinanceToolLic Then

			frmInstalment = New frmInstalment
			With frmInstalment
				.Icon = Me.Icon
				.riBuyInstID = fcbBuyNo.SelectedValue
				.riToCompanyID = clsEagle.取供應商公司證(fcbSupplier.SelectedValue)
				.riPersonID = 0
				' With supplier value 0, the typed supplier text is passed as rsUnregCompany,
				' except "()", which is passed as empty.
				If fcbSupplier.SelectedValue = 0 Then
					If fcbSupplier.Text.Trim = "()" Then
						.rsUnregCompany = ""
					Else
						.rsUnregCompany = fcbSupplier.Text.Trim
					End If
				End If
				.riInstCurrencyID = iSupplierCurID
				' The payment date cannot be set earlier than the buy date.
				.dteFromTransactDate.MinDate = dteBuyDate.Value.Date
				.dteFromTransactDate.Value = dteBuyDate.Value
				.txtFromTransactNo.Text = txtPaymentNo.Text
				.dcbFromTransactionDescription.Text = clsEagle.譯句子("Payment for Sale NO# ") & fcbBuyNo.Text
				.rmInstAmount = numBuyInstAmount.Text
				.pnlGrandTotal.Text = clsEagle.譯句子("Grand Total: ") & numBuyInstAmount.Text
				.pnlCurrency.Text = clsEagle.譯句子("Currency: ") & sCurrencySymbol

				.ShowDialog()
				mBuyTaxedTotal = Math.Round(clsEagle.算材料購買指示稅後小計(fcbBuyNo.SelectedValue), iCurrencyDecimal)
				numBuyInstPaid.Text = Format(.rdTotalInstDebit, sCurrencyFormat)
				' bBuyPaymentStart is set when paid is above zero. bBuyPaymentDone is set only
				' when paid equals the amount exactly, compared as Decimal, so 100.00 due with
				' 60.00 paid gives start True and done False.
				If .rdTotalInstDebit > 0 Then
					bBuyPaymentStart = True
					If CDec(numBuyInstAmount.Text) = CDec(numBuyInstPaid.Text) Then
						bBuyPaymentDone = True
					Else
						bBuyPaymentDone = False
					End If
				Else
					bBuyPaymentStart = False
					bBuyPaymentDone = False
				End If

			End With

		Else
			With clsEagle
				.更材料購買指示付錢_驗已付錢(fcbBuyNo.SelectedValue, txtPaymentNo.Text, numBuyInstPaid.Text, EagleClass.ePOP.ALL)
				If CDec(numBuyInstPaid.Text) > 0 Then
					bBuyPaymentStart = True
					If CDec(numBuyInstAmount.Text) = CDec(numBuyInstPaid.Text) Then
						bBuyPaymentDone = True
					Else
						bBuyPaymentDone = False
					End If
				Else
					bBuyPaymentStart = False
					bBuyPaymentDone = False
				End If
			End With

			' bInstructionChanged is cleared only in the direct-payment branch.
			bInstructionChanged = False

		End If

		sbrDataGuard()
		sbrVariable()

		Me.btnNext.Focus()

	End Sub
	''' <summary>
	''' Closing goes through the form's normal Close path.
	''' </summary>
	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub

End Class
