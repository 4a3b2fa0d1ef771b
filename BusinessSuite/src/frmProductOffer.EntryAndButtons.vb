' Drives the product offer form's header and price entry: typing a complete offer number loads
' that offer into the controls, and editing the controls marks the offer or its price lines as
' changed. The flags bReset, bReadInstruction and bToTextSub are raised while the code fills
' controls itself, so the change handlers skip those moments. bInstructionChanged and bItemChanged
' record edits to the offer and to its price lines, and most handlers end with sbrDataGuard and
' sbrVariable. batReset clears the form, batReload_grdProductPriceByOfferStandard picks which
' price rows the grid shows, and btnNew and btnUpdate write the offer through clsEagle.
Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A lookup starts only when the trimmed text length equals iOfferNoLen, so typing the last
    ''' character triggers it (with iOfferNoLen of 8, the 8th key). Shorter or longer text does
    ''' nothing.
    ''' </summary>
    Private Sub fcbOfferNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbOfferNo.KeyUp
        If Trim(CType(fcbOfferNo, ComboBox).Text).Length = iOfferNoLen Then
            bKeyUpEvent = True

            ' 取產品出價證 is given the organization and the typed number, and its result is passed to
            ' 讀產品出價. The pb, pi, py, ps, pc and pt properties read below only count when
            ' pbDataRead is True.
            With clsEagle
                .讀產品出價(.取產品出價證(mdiBusinessSuite.ORGANIZATION_ID, Trim(CType(fcbOfferNo, ComboBox).Text)))
                If .pbDataRead Then
                    ' bReadInstruction stays True while loaded values go into the controls, so
                    ' Instruction_Changed and the date handler do not treat them as user edits.
                    bReadInstruction = True

                    CType(fcbCustomer, ComboBox).SelectedValue = .piCustomerID
                    CType(fcbOfferNo, ComboBox).SelectedValue = .piOfferID
                    dteOfferDate.Value = .pyOfferDate
                    CType(nudOfferValid, NumericUpDown).ResetText()
                    CType(nudOfferValid, NumericUpDown).Value = Convert.ToDecimal(.piOfferValid)
                    CType(fcbPaymentMode, ComboBox).SelectedValue = .piPaymentID
                    CType(fcbShipMethod, ComboBox).SelectedValue = .piShipID
                    CType(fcbOfferAttention, ComboBox).Text = .psOfferAttention
                    CType(nudOfferTax, NumericUpDown).ResetText()
                    ' Tax and GST are held as fractions and shown as percentages, so 0.07 is shown
                    ' as 7. btnNew and btnUpdate divide by 100 again.
                    CType(nudOfferTax, NumericUpDown).Value = .pcOfferTax * 100
                    CType(nudOfferGST, NumericUpDown).ResetText()
                    CType(nudOfferGST, NumericUpDown).Value = .pcOfferGST * 100
                    txtOfferRemark.Text = .ptOfferRemark

                    bOfferExpired = .pbOfferExpired
                    bOldOffer = .pbOldOffer
                    ' bOfferUsed is looked up from the offer now selected, not from the loaded
                    ' properties. The help dialog shows it as "Offer used".
                    bOfferUsed = .查產品出價已使用(CType(fcbOfferNo, ComboBox).SelectedValue)

                    ' The price grid must be reloaded after SelectedValue is set, because the
                    ' reload reads the selected offer to choose its rows.
                    batReload_grdProductPriceByOfferStandard()

                    bReadInstruction = False
                Else
                    CType(grdProductPrice, DataGrid).CaptionText = .譯句子("Offer No: ") & CType(fcbOfferNo, ComboBox).Text & .譯句子(" not exist!")
                End If
            End With

            sbrToText_ProductPriceGrid()

            bInstructionChanged = False

            bKeyUpEvent = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Runs for both selection and typing in the attention box. The text is kept in sOfferAttention
    ''' even while a field selection or reset is under way, but only a real user edit marks the
    ''' offer as changed.
    ''' </summary>
    Private Sub fcbOfferAttention_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOfferAttention.SelectedIndexChanged, fcbOfferAttention.TextChanged
        If fcbOfferAttention.NotSystemChange And bNotInitialize Then
            sOfferAttention = CType(fcbOfferAttention, ComboBox).Text
            If Not bFieldSelect And Not bReset Then
                bInstructionChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The category combo and the search box both feed one product filter. Either change reapplies
    ''' both values to grdProduct, so the grid always matches the category and the search text
    ''' together.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged, txtSearchProductNameNo.TextChanged
        If fcbCategoryWithProduct.NotSystemChange And bNotInitialize And Not bReset Then
            With grdProduct
                .ViewByCategoryID = CType(fcbCategoryWithProduct, ComboBox).SelectedValue
                .ViewByItemNameNo = txtSearchProductNameNo.Text
            End With

            sbrToText_ProductGrid()

            ' The caption shows today's cost for iProductID in iCurrencyID, formatted with the
            ' current currency symbol and format.
            CType(grdProduct, DataGrid).CaptionText = clsEagle.譯句子("Average Product Cost: ") & sCurrencySymbol & Format(clsEagle.算今日產品成本(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the price start picker in step with the offer date and validity. With a validity of 30
    ''' days the offer ends 29 days after the offer date, because the offer date counts as day one.
    ''' A validity of 0 leaves the offer open to the fixed end date.
    ''' </summary>
    Private Sub dteOfferDateValid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOfferValid.TextChanged, dteOfferDate.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            With dtePriceWEFrom
                ' The range is widened first because a DateTimePicker throws if Value falls
                ' outside MinDate and MaxDate. Narrowing it only after Value is set keeps every
                ' assignment in range.
                .MinDate = #1/1/1920#
                .MaxDate = #12/31/2078#
                If CType(nudOfferValid, NumericUpDown).Value > 0 Then
                    yPriceWETill = DateAdd(DateInterval.Day, CType(nudOfferValid, NumericUpDown).Value - 1, dteOfferDate.Value)
                    ' A limited validity pins the price start to the offer date by disabling the
                    ' picker. An open-ended offer lets the user choose the start within the
                    ' allowed range.
                    .Enabled = False
                Else
                    yPriceWETill = #12/31/2078#
                    .Enabled = True
                End If
                .Value = dteOfferDate.Value
                .MinDate = dteOfferDate.Value.Date
                .MaxDate = yPriceWETill
            End With

            ' Only a saved offer (SelectedValue above 0) becomes dirty, and only outside a load.
            ' bOfferValidChanged tells btnUpdate to run sbrCorrectPriceWETillByOffer after saving.
            If CInt(CType(fcbOfferNo, ComboBox).SelectedValue) > 0 And Not bReadInstruction Then
                bInstructionChanged = True
                bOfferValidChanged = True
            End If

            If CType(nudOfferValid, NumericUpDown).Value > 0 Then
                pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: " & DateAdd(DateInterval.Day, CType(nudOfferValid, NumericUpDown).Value - 1, dteOfferDate.Value).Date)
            Else
                pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: " & (#12/31/2078#).Date)
            End If

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' The amount is reformatted only when the text parses as a number. Non-numeric text is left as
    ''' typed.
    ''' </summary>
    Private Sub numPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPrice.LostFocus
        If numPrice.IsNumber Then
            CType(numPrice, Windows.Forms.TextBox).Text = Format(CDec(CType(numPrice, Windows.Forms.TextBox).Text), sUnitPriceFormat)
        End If
    End Sub

    Private Sub numMOQ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMOQ.LostFocus
        If numMOQ.IsNumber Then
            CType(numMOQ, Windows.Forms.TextBox).Text = Format(CDec(CType(numMOQ, Windows.Forms.TextBox).Text), sProductQuantityFormat)
        End If
    End Sub

    Private Sub numProductFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductFee.LostFocus
        If numProductFee.IsNumber Then
            CType(numProductFee, Windows.Forms.TextBox).Text = Format(CDec(CType(numProductFee, Windows.Forms.TextBox).Text), sCurrencyFormat)
        End If
    End Sub

    ''' <summary>
    ''' The conversion dialog opens only when the price is editable. It starts from the current
    ''' price, or 0 if the text is not numeric. Standard prices convert at today's rate and offer
    ''' prices at the offer date's rate. The box is overwritten only when the dialog sets rbConvert.
    ''' </summary>
    Private Sub numPrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPrice.DoubleClick
        If Not CType(numPrice, TextBoxBase).ReadOnly Then
            Dim frmConvert As New frmConvertCurrency

            With frmConvert
                .Text = clsEagle.譯句子("Convert Price")
                .infAmount.Text = Me.lblPrice.Text
                .riToCurrencyID = iCurrencyID
                If numPrice.IsNumber Then
                    .rdToAmount = CDec(CType(numPrice, Windows.Forms.TextBox).Text)
                Else
                    .rdToAmount = 0
                End If
                If chkStandardPrice.Checked Then
                    .ryRateAsAt = Today()
                Else
                    .ryRateAsAt = Me.dteOfferDate.Value
                End If
                .rsAmountFormat = sUnitPriceFormat
                .ShowDialog()
                If .rbConvert Then
                    CType(Me.numPrice, Windows.Forms.TextBox).Text = Format(.rdToAmount, sUnitPriceFormat)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Works like the price conversion but labels the dialog for the fee and uses the currency
    ''' format instead of the unit price format.
    ''' </summary>
    Private Sub numProductFee_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductFee.DoubleClick
        If Not CType(numProductFee, TextBoxBase).ReadOnly Then
            Dim frmConvert As New frmConvertCurrency

            With frmConvert
                .Text = clsEagle.譯句子("Convert Fee")
                .infAmount.Text = Me.lblProductFee.Text
                .riToCurrencyID = iCurrencyID
                If numProductFee.IsNumber Then
                    .rdToAmount = CDec(CType(numProductFee, Windows.Forms.TextBox).Text)
                Else
                    .rdToAmount = 0
                End If
                If chkStandardPrice.Checked Then
                    .ryRateAsAt = Today()
                Else
                    .ryRateAsAt = Me.dteOfferDate.Value
                End If
                .rsAmountFormat = sCurrencyFormat
                .ShowDialog()
                If .rbConvert Then
                    CType(Me.numProductFee, Windows.Forms.TextBox).Text = Format(.rdToAmount, sCurrencyFormat)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the tutorial page in the default browser. If the launch throws, the same address is
    ''' shown in a message so the user can open it by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=97")
        Catch ErrDescription As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=97' with other browser")
        End Try
    End Sub

    ''' <summary>
    ''' FindByOfferID selects the rows that LoadProductPrice returns: -2 in standard price mode, -1
    ''' when no offer is selected (SelectedValue 0), and otherwise the selected offer's ID.
    ''' </summary>
    Private Sub batReload_grdProductPriceByOfferStandard()
        With grdProductPrice
            If chkStandardPrice.Checked Then
                .FindByOfferID = -2
            ElseIf CInt(CType(fcbOfferNo, ComboBox).SelectedValue) = 0 Then
                .FindByOfferID = -1
            Else
                .FindByOfferID = CType(fcbOfferNo, ComboBox).SelectedValue
            End If
            .LoadProductPrice()
        End With
    End Sub

    Private Sub chkStandardPrice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardPrice.CheckedChanged
        If chkStandardPrice.Checked Then
            ' batReset runs first because it sets the offer date to today. The fixed dates
            ' assigned next would be overwritten if the reset came after them.
            batReset()

            dteOfferDate.Value = #1/1/2000#
            dtePriceWEFrom.Value = #1/1/2000#

            With clsEagle
                ' 讀產品出價 is called with 0, and only its payment, ship and remark properties are
                ' used to fill the standard price header.
                .讀產品出價(0)
                CType(fcbPaymentMode, ComboBox).SelectedValue = .piPaymentID
                CType(fcbShipMethod, ComboBox).SelectedValue = .piShipID
                CType(nudOfferTax, NumericUpDown).Visible = False
                CType(nudOfferGST, NumericUpDown).Visible = False
                txtOfferRemark.Text = .ptOfferRemark

                lblOfferTax.Visible = False
                lblOfferGST.Visible = False
                lblPercent.Visible = False
                lblPercent01.Visible = False

                CType(fcbOfferAttention, ComboBox).Enabled = False
                CType(txtOfferRemark, TextBoxBase).Enabled = False

            End With

            ' The offer list is filtered with -2 and its selection cleared, so no customer offer
            ' stays selected while standard prices are shown.
            With fcbOfferNo
                .ViewByCustomerID = -2
                .SelectedValue = 0
            End With

            batReload_grdProductPriceByOfferStandard()
            sbrToText_ProductPriceGrid()
            ' With no standard price rows visible, the fee and charge boxes fall back to the
            ' mProductFee and cProductCharge defaults.
            If CType(grdProductPrice, DataGrid).VisibleRowCount = 0 Then
                CType(numProductFee, Windows.Forms.TextBox).Text = Format(mProductFee, sCurrencyFormat)
                CType(nudProductCharge, NumericUpDown).ResetText()
                CType(nudProductCharge, NumericUpDown).Value = cProductCharge
            End If

            CType(grdProductPrice, DataGrid).CaptionText = clsEagle.譯句子("Offer for All/Unspecified Customer")
        Else
            ' Unchecking restores the controls hidden in standard mode before batReset, so the
            ' reset repopulates a fully visible form.
            CType(nudOfferTax, NumericUpDown).Visible = True
            CType(nudOfferGST, NumericUpDown).Visible = True

            lblOfferTax.Visible = True
            lblOfferGST.Visible = True
            lblPercent.Visible = True
            lblPercent01.Visible = True

            CType(fcbOfferAttention, ComboBox).Enabled = True
            CType(txtOfferRemark, TextBoxBase).Enabled = True

            batReset()
        End If

        ' Cleared because the reset and assignments above fire change handlers that can set the
        ' flag.
        bInstructionChanged = False

        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Handles edits to the offer header: tax, GST, payment, shipping and remark. Edits made during
    ''' initialization, reset, the sbrToText routines (bToTextSub) or an offer load are ignored.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOfferGST.TextChanged, nudOfferTax.TextChanged, fcbPaymentMode.SelectedIndexChanged, txtOfferRemark.TextChanged, fcbShipMethod.SelectedIndexChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles edits to the fields of one price line. They count only when an offer is selected or
    ''' standard price mode is on, because otherwise there is no offer for the line to belong to.
    ''' Unlike Instruction_Changed it calls only sbrDataGuard.
    ''' </summary>
    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMOQ.TextChanged, nudProductCharge.TextChanged, numProductFee.TextChanged, nudProductTolerance.TextChanged, numPrice.TextChanged, txtPriceNote.TextChanged, nudDeliveryIn.TextChanged, dtePriceWEFrom.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub And (CInt(CType(fcbOfferNo, ComboBox).SelectedValue) > 0 Or chkStandardPrice.Checked) Then
            bItemChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user rename a control's label. An empty rsNewText means nothing was applied. When
    ''' rbReverse is set, the grids return to their Offer column layout and the whole form is
    ''' translated again from TRANSLATE_DATASET.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)

                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Offer
                    grdProductPrice.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.Offer

                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmShowHelp As New frmHelp

        With frmShowHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .pnlName
                ' The name panel prefers the product picked in the price grid and falls back to
                ' the product grid when it is empty.
                If grdProductPrice.psProductNameNo = "" Then
                    .Text = grdProduct.psItemNameNo
                Else
                    .Text = grdProductPrice.psProductNameNo
                End If
            End With

            ' The status panels are filled only when the price grid shows rows, so an empty grid
            ' leaves them at the help form's own defaults.
            If CType(grdProductPrice, DataGrid).VisibleRowCount > 0 Then
                With .pnlStatus1
                    If bOfferExpired Then
                        .Text = clsEagle.譯句子("Offer Expired")
                    Else
                        .Text = clsEagle.譯句子("Offer still valid")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add or Correct Price if Expired")
                End With
                With .pnlStatus2
                    If bOldOffer Then
                        .Text = clsEagle.譯句子("Old Offer")
                    Else
                        .Text = clsEagle.譯句子("Latest Offer")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit Offer if old")
                End With
                With .pnlStatus3
                    If bOfferUsed Then
                        .Text = clsEagle.譯句子("Offer used")
                    Else
                        .Text = clsEagle.譯句子("Offer not use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if use")
                End With

                With .pnlStatus4
                    If bOldPrice Then
                        .Text = clsEagle.譯句子("Old Price")
                    Else
                        .Text = clsEagle.譯句子("Latest Price")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit Price if old")
                End With

                With .pnlStatus5
                    If bPriceUsed Then
                        .Text = clsEagle.譯句子("Price used")
                    Else
                        .Text = clsEagle.譯句子("Price not use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit Price if used")
                End With
            End If

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' bReset is raised for the whole body so that every handler that checks it ignores the
    ''' programmatic changes below. It must be lowered at the end, or later user edits would go
    ''' unnoticed.
    ''' </summary>
    Private Sub batReset()
        bReset = True

        iCurrencyID = mdiBusinessSuite.CURRENCY_ID
        iProductID = 0
        iPriceID = 0
        sOfferAttention = ""

        With dteOfferDate
            ' MinDate is set before Value so the assignment of today stays within the picker's
            ' allowed range.
            .MinDate = #1/1/2000#
            .Value = Today
        End With
        With dtePriceWEFrom
            .MinDate = #1/1/2000#
            .MaxDate = #12/31/2078#
            .Value = Today
        End With
        yPriceWETill = #12/31/2078#

        With nudOfferValid
            .Minimum = 0
            .Text = 0
            .Enabled = True
        End With

        ' Tax and GST return to the cOfferTax and cOfferGST defaults, shown as percentages.
        With nudOfferTax
            .Text = 0
            .Value = cOfferTax
        End With
        With nudOfferGST
            .Text = 0
            .Value = cOfferGST
        End With

        txtSearchProductNameNo.ResetText()
        txtOfferRemark.ResetText()
        fcbCategoryWithProduct.ResetBox()

        With grdProduct
            .ViewByCategoryID = 0
            .ViewByItemNameNo = ""
        End With
        ' The customer list is filtered again by the selected field, and its selection is cleared
        ' with -1.
        With fcbCustomer
            .ViewByFieldID = CType(fcbFieldWithCustomer, ComboBox).SelectedValue
            .SelectedValue = -1
        End With
        ' The offer list is reloaded before filtering with -1, so offers created or updated since
        ' the last load appear.
        With fcbOfferNo
            .LoadDataSet()
            .ViewByCustomerID = -1
        End With
        fcbOfferAttention.ViewByCustomerIDMid = -1

        CType(fcbPaymentMode, ComboBox).SelectedValue = 0
        CType(fcbShipMethod, ComboBox).SelectedValue = 0

        ' Runs after the offer and customer selections are cleared, so the grid reload uses the
        ' no-offer or standard selector.
        batReload_grdProductPriceByOfferStandard()

        sbrToText_ProductPriceGrid()
        sbrToText_ProductGrid()

        CType(numProductFee, Windows.Forms.TextBox).Text = Format(mProductFee, sCurrencyFormat)
        CType(nudProductCharge, NumericUpDown).ResetText()
        CType(nudProductCharge, NumericUpDown).Value = cProductCharge

        ' The currency goes back to the organization default, and the symbol is looked up again
        ' for captions and the status panel.
        sCurrencySymbol = clsEagle.取貨幣符號(iCurrencyID)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol

        pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: ")

        ' Every status flag shown in the help dialog is cleared, along with the pending-change
        ' flags, so a new offer starts clean.
        bOfferExpired = False
        bOldOffer = False
        bOfferUsed = False
        bProductInOffer = False
        bOldPrice = False
        bPriceUsed = False
        bDisconProduct = False
        bOfferValidChanged = False

        bInstructionChanged = False
        bItemChanged = False

        bReset = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()

        sbrDataGuard()
        sbrVariable()

        ' Focus moves to the customer box, the first field of a new offer.
        CType(fcbCustomer, ComboBox).Focus()
    End Sub

    ''' <summary>
    ''' Creates an offer under a fresh number, retrying while pbExist reports that the number is
    ''' taken. If the first two numbers are taken, the third attempt succeeds with iCountAdd at 3.
    ''' The loop stops after 300 attempts.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            iCountAdd = 0
            Do
                iCountAdd = iCountAdd + 1
                sOfferNo = .取下出價號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstOfferNo)
                CType(fcbOfferNo, ComboBox).Text = sOfferNo
                ' Tax and GST are sent as fractions, so 7 in the box is stored as 0.07.
                .新產品出價(CType(fcbCustomer, ComboBox).SelectedValue, CType(fcbOfferAttention, ComboBox).SelectedValue, CType(fcbPaymentMode, ComboBox).SelectedValue, CType(fcbShipMethod, ComboBox).SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sOfferNo, dteOfferDate.Value, CType(nudOfferValid, NumericUpDown).Value, CType(fcbOfferAttention, ComboBox).Text, CType(nudOfferTax, NumericUpDown).Value / 100, CType(nudOfferGST, NumericUpDown).Value / 100, CType(txtOfferRemark, TextBox).Text, EagleClass.ePOP.NONE)
            Loop While .pbExist = True And iCountAdd <> 300

            ' Reaching the attempt cap shows an error message.
            If iCountAdd = 300 Then
                MsgBox(.譯句子("Error when attempt to create Offer No"))
            End If

            ' The offer list is reloaded so the new offer can be selected by the piOfferID from
            ' the create call.
            If .pbSuccess Then
                With fcbOfferNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piOfferID
                End With
            End If

            bInstructionChanged = False

            sbrDataGuard()
            sbrVariable()

            CType(grdProduct, Windows.Forms.Control).Focus()
        End With
    End Sub

    ''' <summary>
    ''' Saves the header of the selected offer. After a successful save outside standard mode,
    ''' 標過期產品出價 is called and the offer list is reloaded.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            .更產品出價(CType(fcbOfferNo, ComboBox).SelectedValue, CType(fcbOfferAttention, ComboBox).SelectedValue, CType(fcbPaymentMode, ComboBox).SelectedValue, CType(fcbShipMethod, ComboBox).SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, dteOfferDate.Value, CType(nudOfferValid, NumericUpDown).Value, CType(fcbOfferAttention, ComboBox).Text, CType(nudOfferTax, NumericUpDown).Value / 100, CType(nudOfferGST, NumericUpDown).Value / 100, CType(txtOfferRemark, TextBox).Text, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                If Not chkStandardPrice.Checked Then
                    .標過期產品出價()

                    ' The selected ID is saved before the reload and reapplied afterwards, so the
                    ' same offer stays selected.
                    iLastOfferID = CType(fcbOfferNo, ComboBox).SelectedValue
                    With fcbOfferNo
                        .LoadDataSet()
                        .SelectedValue = iLastOfferID
                    End With
                End If

                ' Price end dates are corrected only when the validity or offer date changed. The
                ' flag is cleared so the correction does not repeat on the next save.
                If bOfferValidChanged Then sbrCorrectPriceWETillByOffer()
                bOfferValidChanged = False
            End If

            bInstructionChanged = False

            sbrDataGuard()
            sbrVariable()

            CType(grdProduct, Windows.Forms.Control).Focus()
        End With
    End Sub
End Class
