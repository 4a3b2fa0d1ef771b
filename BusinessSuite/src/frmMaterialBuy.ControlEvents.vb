' Handles the control events of the material purchase form and keeps its header fields, its two
' grids and its change flags in step. Picking a buy number loads that instruction through clsEagle
' into the header controls and then reloads the material cost grid and the material buy grid.
' Later edits set either bInstructionChanged (header fields) or bItemChanged (line item fields),
' then call sbrDataGuard and often sbrVariable. The shared flags bNotInitialize, bReset,
' bReadInstruction, bToTextSub and bFieldSelect gate the handlers, so changes that code makes
' during startup, reset, instruction loading or grid-to-text copying are not counted as user
' edits. batReset puts the form back to its defaults while bReset is set and clears both change
' flags last.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Math
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management

Partial Public Class frmMaterialBuy
	Inherits System.Windows.Forms.Form

#Region " All PROCEDURES of frmMaterialBuy "
#Region " Form/Validate/Reset "
	''' <summary>
	''' Runs only for a user-made selection of a real buy number (above 0), outside reset and after
	''' initialization. It copies the instruction that clsEagle.讀材料購買指示 reads into the header
	''' controls, recomputes the totals and limits, reloads both grids and clears
	''' bInstructionChanged, so a freshly loaded instruction starts out unchanged.
	''' </summary>
	Private Sub fcbBuyNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbBuyNo.SelectedIndexChanged
		If fcbBuyNo.NotSystemChange And CInt(fcbBuyNo.SelectedValue) > 0 And _
		Not bReset And bNotInitialize Then
			With clsEagle
				.讀材料購買指示(fcbBuyNo.SelectedValue)
				' While bReadInstruction is True, the handlers fired by the assignments below do
				' not set bInstructionChanged, and batReload_grdMaterialCostBySupplierCostAsAt
				' skips its reload.
				bReadInstruction = True

				sCurrencySymbol = .取貨幣符號(.piCurrencyID)
				dteBuyDate.Value = .pyBuyDate
                If CInt(fcbBuyNo.SelectedValue) = 0 Then
                    fcbPaymentMode.SelectedValue = 0
                    fcbShipMethod.SelectedValue = 0
                Else
                    fcbPaymentMode.SelectedValue = .piPaymentID
                    fcbShipMethod.SelectedValue = .piShipID
                End If
				txtPaymentNo.Text = .psPaymentNo

				With nudBuyTax
					.Text = 0
					' Tax, GST and discount are held as fractions and shown as percentages, so a
					' stored 0.05 appears as 5.
					.Value = clsEagle.pcBuyTax * 100
				End With

				With nudBuyGST
					.Text = 0
					.Value = clsEagle.pcBuyGST * 100
				End With
				numBuySurcharge.Text = Format(.pmBuySurcharge, sCurrencyFormat)

				With nudBuyDiscount
					.Text = 0
					.Value = clsEagle.pcBuyDiscount * 100
				End With

				With fcbSupplier
					' With no supplier ID the supplier box is reset with ViewBySupplierIDMid -2,
					' and the stored psBuyFrom text is then written in as free text.
					If clsEagle.piSupplierID = 0 Then
						.ViewBySupplierIDMid = -2
						.ResetBox()
					End If

					sBuyFrom = clsEagle.psBuyFrom
					.Text = sBuyFrom
					sTEMP = .SelectedValue
				End With

				chkSupplierQuote.Checked = .pbUseQuoteCost

				fcbReceptionOrganization.SelectedValue = clsEagle.piReceptionOrgID
				txtReceivedBy.Text = clsEagle.psReceptionOrganization
				With fcbReceptionAttention
					' A reception person ID of 0 means the attention name is free text, so the box
					' is reset and given the stored name instead of a selection.
					If clsEagle.piReceptionPerID = 0 Then
						.ResetBox()
						sReceptionAttention = clsEagle.psReceptionAttention
						.Text = sReceptionAttention
					Else
						.SelectedValue = clsEagle.piReceptionPerID
					End If
				End With
				txtReceptionAddress.Text = .ptReceptionAddress

				mBuyInstAmount = .pmBuyInstAmount
				numBuyInstAmount.Text = Format(mBuyInstAmount, sCurrencyFormat)
				' The taxed subtotal is rounded to the currency's decimal count; with
				' iCurrencyDecimal 2, 123.456 becomes 123.46.
				mBuyTaxedTotal = Round(clsEagle.算材料購買指示稅後小計(fcbBuyNo.SelectedValue), iCurrencyDecimal)

				' Without the FinanceToolLic setting (value 0), the paid amount cannot go above
				' the instruction amount. batReset lifts this cap again.
				If CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("FinanceToolLic"), Byte) = 0 Then
					numBuyInstPaid.NumberMax = mBuyInstAmount
				End If
				numBuyInstPaid.Text = Format(.pmBuyInstPaid, sCurrencyFormat)
				' Any payment above zero marks the instruction as started; the help dialog reports
				' this as "Start pay".
				If .pmBuyInstPaid > 0 Then
					bBuyPaymentStart = True
				Else
					bBuyPaymentStart = False
				End If

				txtBuyRemark.Text = .ptBuyRemark
				bBuyPaymentDone = .pbBuyPaymentDone

				bBuyInstAllHaveStock = _
				clsEagle.查材料購買指示_全有庫存(CInt(fcbBuyNo.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID)
				' bReadInstruction is cleared before the grid reloads below, because the cost grid
				' reload does nothing while it is still set.
				bReadInstruction = False
			End With
			' The exchange-rate adjustment limit is taken from the rate between the login currency
			' and iSupplierCurID on the buy date, using iCurrencyDecimal and 3 as its other two
			' arguments.
			mAdjustmentLimit = clsEagle.算兌換率調整值( _
			clsEagle.算日期之貨幣兌換率(mdiBusinessSuite.CURRENCY_ID, iSupplierCurID, dteBuyDate.Value.Date), iCurrencyDecimal, 3)

			batReload_grdMaterialCostBySupplierCostAsAt()
			sbrToText_MaterialCostGrid()
			batReload_grdMaterialBuyByBuyInst()
			' The buy grid's current row is copied to the text fields only when the grid shows at
			' least one row.
			If grdMaterialBuy.VisibleRowCount > 0 Then
				sbrToText_MaterialBuyGrid()
			End If
			bInstructionChanged = False

			pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' A user choice of reception organization copies its name into txtReceivedBy, stores its ID
	''' and refreshes the attention list and address for that organization. It is skipped while
	''' bFieldSelect is set.
	''' </summary>
	Private Sub fcbReceptionOrganization_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbReceptionOrganization.SelectedIndexChanged
		If fcbReceptionOrganization.NotSystemChange And _
		Not bFieldSelect And Not bReset And bNotInitialize Then
			txtReceivedBy.Text = fcbReceptionOrganization.Text
			iReceptionOrgID = fcbReceptionOrganization.SelectedValue

			batView_fcbReceptionAttention_GetReceptionAddress_ByReceptionOrganization()
			If Not bReadInstruction Then
				bInstructionChanged = True
			End If
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Payment mode and ship method belong to the instruction header, so a user change marks the
	''' instruction as changed, but not during loading.
	''' </summary>
	Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged
		If fcbPaymentMode.NotSystemChange And Not bReset And bNotInitialize Then
			If Not bReadInstruction Then
				bInstructionChanged = True
			End If

			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub fcbShipMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbShipMethod.SelectedIndexChanged
		If fcbShipMethod.NotSystemChange And Not bReset And bNotInitialize Then
			If Not bReadInstruction Then
                bInstructionChanged = True
            End If
            sbrDataGuard()
			sbrVariable()
		End If
    End Sub

    ''' <summary>
    ''' sBuyFrom follows the typed supplier text, so a supplier that is not in the list is still
    ''' kept as free text.
    ''' </summary>
    Private Sub fcbSupplier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplier.TextChanged
        If fcbSupplier.NotSystemChange And Not bReset And bNotInitialize Then
            sBuyFrom = fcbSupplier.Text
            If Not bFieldSelect And Not bReset Then
                bInstructionChanged = True
            End If
        End If
    End Sub

    Private Sub fcbReceptionOrganization_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbReceptionOrganization.TextChanged
        If fcbReceptionOrganization.NotSystemChange And Not bReset And bNotInitialize Then
            If Not bFieldSelect And Not bReset And Not bReadInstruction Then
                bInstructionChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wired to both TextChanged and SelectedIndexChanged, so a typed name and a picked entry both
    ''' update sReceptionAttention.
    ''' </summary>
    Private Sub fcbReceptionAttention_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbReceptionAttention.TextChanged, fcbReceptionAttention.SelectedIndexChanged
        If fcbReceptionAttention.NotSystemChange And Not bReset And bNotInitialize Then
            sReceptionAttention = fcbReceptionAttention.Text
            If Not bFieldSelect And Not bReset And Not bReadInstruction Then
                bInstructionChanged = True
            End If
        End If
    End Sub
#End Region

	''' <summary>
	''' Filters the material cost grid by the chosen category and the typed name or number on each
	''' keystroke, then refreshes the cost text fields.
	''' </summary>
	Private Sub txtSearchMaterialNameNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
		If bNotInitialize Then
			With grdMaterialCost
				.ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
				.ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
			End With
			sbrToText_MaterialCostGrid()

			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub numBuySurcharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuySurcharge.TextChanged
		' Gated on fcbBuyNo.NotLoadDataSet rather than NotSystemChange, so rebuilding the buy
		' number list does not mark the surcharge as edited.
		If fcbBuyNo.NotLoadDataSet And Not bReset And Not bReadInstruction And bNotInitialize Then
			bInstructionChanged = True
			sbrDataGuard()
		End If
	End Sub
	Private Sub numBuySurcharge_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuySurcharge.LostFocus
		' Reformats the typed value to the currency format on leaving the box; text that fails the
		' box's check is left as typed, because CDec would fail on it.
		If numBuySurcharge.NotError Then
			numBuySurcharge.Text = Format(CDec(numBuySurcharge.Text), sCurrencyFormat)
		End If
	End Sub

	''' <summary>
	''' One handler serves seven amount controls. It recalculates the extended, discounted sum
	''' first. Discount, tax and GST are header values and mark the instruction; quantity, cost, fee
	''' and charge mark the item, but only when a buy number is selected.
	''' </summary>
	Private Sub numBuyItemNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyQuantity.TextChanged, numBuyCost.TextChanged, numBuyFee.TextChanged, nudBuyCharge.TextChanged, nudBuyDiscount.TextChanged, nudBuyTax.TextChanged, nudBuyGST.TextChanged
		If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
			Call sbrCalculateExtendedDiscountSum()
			If sender Is nudBuyDiscount Or sender Is nudBuyTax Or sender Is nudBuyGST Then
				bInstructionChanged = True
			Else
                If CInt(fcbBuyNo.SelectedValue) > 0 Then
                    bItemChanged = True
                End If
			End If
			sbrDataGuard()
		End If
	End Sub

	Private Sub numBuyQuantity_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyQuantity.LostFocus
		If numBuyQuantity.NotError Then
			numBuyQuantity.Text = Format(CDec(numBuyQuantity.Text), sMaterialQuantityFormat)
		End If
	End Sub

	Private Sub numBuyCost_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyCost.LostFocus
		If numBuyCost.NotError Then
			numBuyCost.Text = Format(CDec(numBuyCost.Text), sUnitCostFormat)
		End If
	End Sub

	Private Sub numBuyFee_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyFee.LostFocus
		If numBuyFee.NotError Then
			numBuyFee.Text = Format(CDec(numBuyFee.Text), sCurrencyFormat)
		End If
	End Sub

	''' <summary>
	''' Opens the currency converter with the current cost (0 when the text is not a number), the
	''' supplier's currency as target and the buy date as the rate date. The result is written back
	''' only when the dialog sets rbConvert.
	''' </summary>
	Private Sub numBuyCost_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyCost.DoubleClick
		If Not numBuyCost.ReadOnly Then
			Dim infConvertCurrency As New frmConvertCurrency
			With infConvertCurrency
				.Text = clsEagle.譯句子("Convert Cost")
				.infAmount.Text = lblBuyCost.Text
				.riToCurrencyID = iSupplierCurID
				If numBuyCost.IsNumber Then
					.rdToAmount = CDec(numBuyCost.Text)
				Else
					.rdToAmount = 0
				End If
				.ryRateAsAt = dteBuyDate.Value
				.rsAmountFormat = sUnitCostFormat
				.ShowDialog()
				If .rbConvert Then
					numBuyCost.Text = Format(.rdToAmount, sUnitCostFormat)
				End If
			End With
		End If
	End Sub

	''' <summary>
	''' Works like the cost converter but uses the currency format, because the fee is an amount and
	''' not a unit cost.
	''' </summary>
	Private Sub numBuyFee_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyFee.DoubleClick
		If Not numBuyFee.ReadOnly Then
			Dim infConvertCurrency As New frmConvertCurrency
			With infConvertCurrency
				.Text = clsEagle.譯句子("Convert Fee")
				.infAmount.Text = lblBuyFee.Text
				.riToCurrencyID = iSupplierCurID
				If numBuyFee.IsNumber Then
					.rdToAmount = CDec(numBuyFee.Text)
				Else
					.rdToAmount = 0
				End If
				.ryRateAsAt = dteBuyDate.Value
				.rsAmountFormat = sCurrencyFormat
				.ShowDialog()
				If .rbConvert Then
					numBuyFee.Text = Format(.rdToAmount, sCurrencyFormat)
				End If
			End With
		End If
	End Sub

	Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
		Try
			' Opens the tutorial page in the default browser. If starting the browser throws, the
			' same address is shown in a message box so it can be opened another way.
			Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=95")
		Catch infError As Exception
			MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=95' with other browser")
		End Try
	End Sub

	''' <summary>
	''' Changing the supplier-quote option changes which cost source
	''' batReload_grdMaterialCostBySupplierCostAsAt filters by, so the cost grid is reloaded.
	''' </summary>
	Private Sub chkSupplierQuote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSupplierQuote.CheckedChanged
		If bNotInitialize Then
			batReload_grdMaterialCostBySupplierCostAsAt()
			sbrToText_MaterialCostGrid()

			sbrDataGuard()
		End If
	End Sub

	''' <summary>
	''' Rebuilds the buy number list with the done filter matching the checkbox and limits it to the
	''' selected supplier, or to -2 when none is selected. Unless bKeyUpEvent is set, the selection
	''' is cleared to 0.
	''' </summary>
	Private Sub chkShowBillPaymentDone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowBillPaymentDone.CheckedChanged
		If bNotInitialize Then
			With fcbBuyNo
				.DisplayField = FieldComboBox.eField.名稱
				If chkShowBillPaymentDone.Checked Then .FindByDone = FieldComboBox.eBoolean.是 Else .FindByDone = FieldComboBox.eBoolean.否
				.DisplayField = FieldComboBox.eField.名稱
				.LoadDataSet()
				If CInt(fcbSupplier.SelectedValue) = 0 Then
					.ViewBySupplierID = -2
				Else
					.ViewBySupplierID = fcbSupplier.SelectedValue
				End If
				If bKeyUpEvent = False Then .SelectedValue = 0
			End With
		End If
	End Sub

	''' <summary>
	''' The warehouse date can be edited only when items ship to stock. For an existing line, the
	''' quantity minimum is then set so that a reduction cannot take out more than the stock
	''' balance.
	''' </summary>
	Private Sub chkShipToStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShipToStock.CheckedChanged
		If chkShipToStock.Checked Then
			dteWarehouseDate.Enabled = True
		Else
			dteWarehouseDate.Enabled = False
		End If

        If bNotInitialize And Not bReset Then
            With grdMaterialBuy
                If .VisibleRowCount > 0 Then
                    If chkShipToStock.Checked And Not bIntangibleItem Then
                        ' Example: balance 3, line quantity 10, MOQ 2. Since 3 < 10 - 2, the
                        ' minimum becomes 10 - 3 = 7. With balance 9, 9 >= 8 holds, so the minimum
                        ' stays at the MOQ of 2.
                        If dMaterialBalance >= .pdBuyQuantity - dMaterialMOQ Then
                            numBuyQuantity.NumberMin = dMaterialMOQ
                        Else
                            numBuyQuantity.NumberMin = .pdBuyQuantity - dMaterialBalance
                        End If
                    Else
                        numBuyQuantity.NumberMin = dMaterialMOQ
                    End If
                    numBuyQuantity.Text = Format(dBuyQuantity, sMaterialQuantityFormat)
                Else
                    ' With no line in the buy grid, the quantity starts at 1.
                    numBuyQuantity.Text = Format(1, sMaterialQuantityFormat)
                End If
            End With

            If Not bToTextSub And CInt(fcbBuyNo.SelectedValue) > 0 Then
                bItemChanged = True
            End If
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

	''' <summary>
	''' A new buy date reloads costs as at that date. When dates need not follow each other, the
	''' warehouse date's minimum and value both follow the buy date.
	''' </summary>
	Private Sub dteBuyDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteBuyDate.ValueChanged
		If bNotInitialize Then
			batReload_grdMaterialCostBySupplierCostAsAt()
			sbrToText_MaterialCostGrid()
			If Not bDateMustSequent Then
				dteWarehouseDate.MinDate = dteBuyDate.Value.Date
				dteWarehouseDate.Value = dteBuyDate.Value
			End If

			If Not bReset And Not bToTextSub And Not bReadInstruction Then
				bInstructionChanged = True
			End If
			sbrDataGuard()
		End If
	End Sub

	''' <summary>
	''' With the finance tool licence, editing the paid amount does not mark the instruction as
	''' changed; without it, the edit does.
	''' </summary>
	Private Sub numBuyInstPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBuyInstPaid.TextChanged
		If bNotInitialize And Not bReset And Not bReadInstruction Then
            If bFinanceToolLic Then
                bInstructionChanged = False
            Else
                bInstructionChanged = True
            End If
            sbrDataGuard()
		End If
    End Sub

    Private Sub Instruction_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceptionAddress.TextChanged, txtPaymentNo.TextChanged

        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Note and warehouse date are line item fields, so they count as item changes only when a buy
    ''' number is selected.
    ''' </summary>
    Private Sub Item_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuyNote.TextChanged, dteWarehouseDate.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub And CInt(fcbBuyNo.SelectedValue) > 0 Then
            bItemChanged = True
        End If
    End Sub

	''' <summary>
	''' After a label is renamed, the text is applied to the affected controls and clsEagle gets the
	''' translation dataset again. With rbReverse, the grid column styles are reset and the whole
	''' form is translated again.
	''' </summary>
	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim infChangeLabel As New frmChangeLabel
		With infChangeLabel
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, _
					.rsNewText, .rsShortForm, .rbReverse)

				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					grdMaterialCost.ShowColumn = MaterialCostGrid.eGridStyle.MaterialCost_Auto
					grdMaterialBuy.ShowColumn = MaterialBuyGrid.eGridStyle.Translated
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub
#End Region

	''' <summary>
	''' Fills the help dialog from clsEagle's help text for this form. The name panel prefers the
	''' buy grid's material and falls back to the cost grid's.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnHelp.Click
		Dim infHelp As New frmHelp
		With infHelp
			clsEagle.讀幫助(Me.Name, Me.Name)

			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote

			With .pnlName
				If grdMaterialBuy.psMaterialNameNo = "" Then
					.Text = grdMaterialCost.psMaterialNameNo
				Else
					.Text = grdMaterialBuy.psMaterialNameNo
				End If
			End With

            If numBuyQuantity.IsNumber Then
                With .pnlStatus1
                    ' Lack of stock is reported only for tangible ship-to-stock items whose buy
                    ' quantity or outgoing quantity exceeds the stock balance.
                    If chkShipToStock.Checked And _
                    (dBuyQuantity > dMaterialBalance Or dQuantityOut > dMaterialBalance) _
                    And Not bIntangibleItem Then .Text = clsEagle.譯句子("Lack stock") Else .Text = clsEagle.譯句子("Enough stock")
                    .ToolTipText = clsEagle.譯句子("Can't reduce (return) quantity exceed stock balance or Delete if Lack stock." & vbCrLf & "For Ship-To-Stock only")
                End With

                With .pnlStatus2
                    If dMaterialMOQ > CDec(numBuyQuantity.Text) Then .Text = clsEagle.譯句子("Below MOQ") Else .Text = clsEagle.譯句子("Meet MOQ")
                    .ToolTipText = clsEagle.譯句子("Can't Add or Correct if below MOQ (Minimum Order Quantity).")
                End With
            Else
                .pnlStatus1.Text = ""
                .pnlStatus2.Text = ""
            End If

			' Payment status panels are filled only when the buy grid has rows.
			If grdMaterialBuy.VisibleRowCount > 0 Then
				With .pnlStatus3
					If bBuyPaymentStart Then .Text = clsEagle.譯句子("Start pay") Else .Text = clsEagle.譯句子("Not yet pay")
					.ToolTipText = clsEagle.譯句子("Can't Edit if paid")
				End With

				With .pnlStatus4
					If bBuyPaymentDone Then .Text = clsEagle.譯句子("Fully paid") Else .Text = clsEagle.譯句子("Not fully pay")
					.ToolTipText = clsEagle.譯句子("Can't Edit if Fully paid")
				End With
			End If

			.ShowDialog()
		End With
	End Sub
#Region " ADO.NET Binding "
	''' <summary>
	''' bReset is True for the whole routine, so the change handlers ignore the control updates made
	''' here. The change flags are cleared at the end, and bReset is cleared last.
	''' </summary>
	Private Sub batReset()
		bReset = True
		iBuyID = 0
		iMaterialID = 0
		sBuyFrom = ""
		sBuyNo = ""
		sReceptionAttention = ""
		btnBuySettled.Visible = False
		chkSupplierQuote.Enabled = True
        chkSupplierQuote.Checked = False

        With dteBuyDate
            ' Keeps the buy date at or above MinDate: it becomes today unless today is not later
            ' than MinDate, in which case MinDate is used.
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With

        nudBuyTax.Text = 0
        nudBuyGST.Text = 0
        numBuySurcharge.Text = Format(0, sCurrencyFormat)
        nudBuyDiscount.Text = 0
        numBuyInstAmount.Text = Format(0, sCurrencyFormat)

        With numBuyInstPaid
            ' Lifts the cap that loading an instruction may have set from its amount.
            .NumberMax = 9999999999999.99D
            .Text = Format(0, sCurrencyFormat)
        End With

        txtReceptionAddress.Text = clsEagle.取組織通信處(mdiBusinessSuite.ORGANIZATION_ID)
        txtPaymentNo.ResetText()
        txtBuyRemark.ResetText()

        fcbCategoryWithMaterial.ResetBox()
        fcbPaymentMode.SelectedValue = 0
        fcbShipMethod.SelectedValue = 0
        With fcbSupplier
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ViewBySupplierIDMid = 0
			.ResetBox()
		End With
		With fcbBuyNo
			' Runs before bBuyPaymentStart is cleared below, so the list is reloaded only when the
			' previous instruction had payments.
			If bBuyPaymentStart Then .LoadDataSet()
			.ViewBySupplierID = -2
			.ResetBox()
		End With

		' Reception defaults to the login organization and the login person.
		fcbReceptionOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
		txtReceivedBy.Text = fcbReceptionOrganization.Text
		With fcbReceptionAttention
			.ViewByOrganizationIDMid = mdiBusinessSuite.ORGANIZATION_ID
			.ResetBox()
			fcbReceptionAttention.SelectedValue = mdiBusinessSuite.LOGIN_PERSON_ID
		End With

		' The MOQ resets to 1 and the quantity minimum to 0, so the quantity box starts at 1 with
		' no stock limit.
		dMaterialMOQ = 1
		With numBuyQuantity
			.NumberMin = 0
			.Text = Format(dMaterialMOQ, sMaterialQuantityFormat)
			.Digit = Format(0, sMaterialQuantityFormat)
		End With

        batReload_grdMaterialCostBySupplierCostAsAt()
        batReload_grdMaterialBuyByBuyInst()

        sbrToText_MaterialBuyGrid()
		sbrToText_MaterialCostGrid()

		iSupplierCurID = mdiBusinessSuite.CURRENCY_ID
		sCurrencySymbol = clsEagle.取貨幣符號(mdiBusinessSuite.CURRENCY_ID)
		pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol

		bBuyInstAllHaveStock = False
		bMaterialInBuy = False
        bBuyPaymentDone = False
        bBuyPaymentStart = False

		bReadInstruction = False
		bInstructionChanged = False
		bItemChanged = False
		bReset = False
	End Sub

	''' <summary>
	''' Does nothing while an instruction is being read. With the quote option on and a supplier
	''' chosen, it filters by that supplier with FindByQuoteID 0; otherwise it uses the pair -2 and
	''' 0. Costs are always taken as at the buy date.
	''' </summary>
	Private Sub batReload_grdMaterialCostBySupplierCostAsAt()
		If Not bReadInstruction Then
			With grdMaterialCost
				If chkSupplierQuote.Checked And CInt(fcbSupplier.SelectedValue) > 0 Then
					.FindByQuoteID = 0
					.FindBySupplierID = fcbSupplier.SelectedValue
				Else
					.FindByQuoteID = -2
					.FindBySupplierID = 0
				End If
				.FindByCostAsAt = dteBuyDate.Value
				.LoadMaterialCost()
			End With
		End If
	End Sub

	Private Sub batReload_grdMaterialBuyByBuyInst()
		With grdMaterialBuy
			' With no buy number selected, the grid is loaded with instruction ID -1.
			If CInt(fcbBuyNo.SelectedValue) = 0 Then
				.FindByBuyInstID = -1
			Else
				.FindByBuyInstID = fcbBuyNo.SelectedValue
			End If
			.LoadMaterialBuy()
		End With
	End Sub

#End Region


End Class
