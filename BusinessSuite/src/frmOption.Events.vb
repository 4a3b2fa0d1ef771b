' Event handling for the options dialog. On load it pushes connection settings and license flags
' into the helper objects, applies tooltips and translation, locks the price controls, and then
' loads the saved option values. Two form-level flags coordinate the handlers: bNotInitialize
' stays False until loading finishes, so changes made while filling the controls are not counted,
' and bDataChanged records user edits so that closing without saving asks for confirmation.
' Spinners, checkbox groups and amount-sentence inputs refresh their previews and dependent
' controls as they change. OK walks the top-level group boxes to store each option, then publishes
' the period and tooltip choice before closing.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Environment
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports record = System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Crystal = CrystalDecisions.CrystalReports.Engine
Imports Nebula = RalleTro
Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the shared connection settings into clsEagle and clsMDI, then gates license-dependent
    ''' controls on flags read from CONFIG_HASHTABLE. It runs first in Load, before bNotInitialize
    ''' is set, so the unchecking done here never marks the form dirty.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' A WarehousingLic value of 0 clears and disables every stock in/out option and the
            ' sequential inventory date check, so none of them can be turned on without that
            ' license.
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("WarehousingLic")) = 0 Then
                bWarehousingLic = False
                With chkInventoryDateMustSequent
                    .Checked = False
                    .Enabled = False
                End With
                chkShipToStock.Checked = False
                chkLockShipToStock.Checked = False
                chkShipFromStock.Checked = False
                chkLockShipFromStock.Checked = False
                gbxStockInOutSetting.Enabled = False
            Else
                bWarehousingLic = True
            End If
            ' Amount-in-sentence settings are editable only when FinanceToolLic is non-zero.
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) = 0 Then
                gbxAmountInSentence.Enabled = False
            Else
                gbxAmountInSentence.Enabled = True
            End If
            ' Free and trial configurations force the URL option on and lock it. Otherwise the
            ' checkbox keeps whatever value is loaded later.
            If CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Free Version")) Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Trial")) Then
                chkShowNebulaURL.Checked = True
                chkShowNebulaURL.Enabled = False
            Else
                chkShowNebulaURL.Enabled = True
            End If
        End With
        ' clsMDI gets the help-tip dataset here, and sbrScanControl reads tooltip text through
        ' clsMDI, so this must run before sbrControlSetting.
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        ' Fills the date, report date and address format lists so that saved values can be
        ' selected from them later in Load.
        With dfbDateFormat
            .LoadDate()
        End With
        With rfbReportDateFormat
            .LoadDate()
        End With
        With afbAddressFormat
            .LoadAddressFormat()
        End With
    End Sub

    ''' <summary>
    ''' Walks only the form's direct children. Nested controls are reached through the recursion in
    ''' sbrScanControl.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm) 'Scan All objects before initialize
        Next
    End Sub

    ''' <summary>
    ''' Sets the tooltip of a control to its translated help text, looked up by form name and
    ''' control name. It recurses into a child only when the control's exact runtime type is listed
    ''' in clsMDI.ContainerType. Because Array.IndexOf compares types, a subclass of a listed
    ''' container is not searched.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: config and help data come first, then tooltips and translation, then the
    ''' locked price baseline, currency and period data, and finally the saved options.
    ''' bNotInitialize turns True only after all of these, and bDataChanged is cleared again
    ''' afterwards, so the dialog opens clean.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        sbrResetPriceSetting()
        ' Runs before psCurrencyName and psSmallerUnit are read below, because those values seed
        ' the prefix strings used by the amount-sentence preview.
        clsEagle.讀貨幣(0)
        With pcbPeriod
            .LoadPeriod()
        End With
        sbrConvertOption()
        ' From here on, the change handlers set bDataChanged and refresh their previews.
        bNotInitialize = True

        sPrefixCurrency = clsEagle.psCurrencyName
        sPrefixSmallerUnit = clsEagle.psSmallerUnit

        sbrApplyAmountSentence()
        bDataChanged = False

        'Fix ComboBox's Tooltip
        With afbAddressFormat
            ' Moving to -1 and back to 0 raises SelectedIndexChanged, so
            ' afbAddressFormat_SelectedIndexChanged sets the tooltip from psDescription for the
            ' first entry.
            If .SelectedIndex = 0 Then
                .SelectedIndex = -1 'Because C++ cannot update tooltip automaticaly when text stay in 0
                .SelectedIndex = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' When there are unsaved edits, answering No cancels the close and the form stays registered
    ''' as open. In every other case the form name is removed from FORM_OPEN_ARRAYLIST so it can be
    ''' opened again.
    ''' </summary>
    Private Sub frmOption_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' The same pattern repeats for each decimal-place spinner: round the value to a whole number,
    ''' show a formatted example, and mark the form dirty once loading is finished.
    ''' </summary>
    Private Sub nudQuantityDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQuantityDecimal.TextChanged
        Dim iX As Int32
        ' Convert.ToInt32 rounds a typed fraction to an integer, with midpoints going to the even
        ' value (2.5 becomes 2), so the format string gets a whole digit count.
        nudQuantityDecimal.Value = Convert.ToInt32(nudQuantityDecimal.Value)
        ' Builds the standard numeric format "n" plus the digit count. A value of 2 gives "n2",
        ' which shows group separators and two decimal places.
        infQuantityExample.Text = "Example: " & iX.ToString("n" & nudQuantityDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudMaterialQuantityDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMaterialQuantityDecimal.TextChanged
        Dim iX As Int32
        nudMaterialQuantityDecimal.Value = Convert.ToInt32(nudMaterialQuantityDecimal.Value)
        infMaterialQuantityExample.Text = "Example: " & iX.ToString("n" & nudMaterialQuantityDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudProductQuantityDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudProductQuantityDecimal.TextChanged
        Dim iX As Int32
        nudProductQuantityDecimal.Value = Convert.ToInt32(nudProductQuantityDecimal.Value)
        infProductQuantityExample.Text = "Example: " & iX.ToString("n" & nudProductQuantityDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudCurrencyDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCurrencyDecimal.TextChanged
        Dim iX As Int32
        nudCurrencyDecimal.Value = Convert.ToInt32(nudCurrencyDecimal.Value)
        infCurrencyExample.Text = "Example: $" & iX.ToString("n" & nudCurrencyDecimal.Value.ToString)
        ' The fee box is reformatted to the new currency precision as well. For example, "12.5"
        ' with 3 decimals becomes "12.500".
        numFee.Text = Format(CDec(numFee.Text), "n" & nudCurrencyDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudSmallerUnitDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSmallerUnitDecimal.TextChanged
        Dim iX As Int32
        nudSmallerUnitDecimal.Value = Convert.ToInt32(nudSmallerUnitDecimal.Value)
        infSmallerUnitExample.Text = "Example: " & iX.ToString("n" & nudSmallerUnitDecimal.Value.ToString) & "¢"
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudUnitPriceDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnitPriceDecimal.TextChanged
        Dim iX As Int32
        nudUnitPriceDecimal.Value = Convert.ToInt32(nudUnitPriceDecimal.Value)
        infUnitPriceExample.Text = "Example: $" & iX.ToString("n" & nudUnitPriceDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudUnitCostDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnitCostDecimal.TextChanged
        Dim iX As Int32
        nudUnitCostDecimal.Value = Convert.ToInt32(nudUnitCostDecimal.Value)
        infUnitCostExample.Text = "Example: $" & iX.ToString("n" & nudUnitCostDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudPercentDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPercentDecimal.TextChanged
        Dim iX As Int32
        nudPercentDecimal.Value = Convert.ToInt32(nudPercentDecimal.Value)
        infPercentExample.Text = "Example: " & iX.ToString("n" & nudPercentDecimal.Value.ToString) & "%"
        ' Sends the new percent precision to sbrApplyPercentDecimal. The charge, tax, GST and
        ' discount handlers make the same call when their box is checked.
        sbrApplyPercentDecimal(Convert.ToInt32(nudPercentDecimal.Value))
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudExchangeRateDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudExchangeRateDecimal.TextChanged
        Dim iX As Int32
        nudExchangeRateDecimal.Value = Convert.ToInt32(nudExchangeRateDecimal.Value)
        infExchangeRateExample.Text = "Example: " & iX.ToString("n" & nudExchangeRateDecimal.Value.ToString)
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' Join text, ending text and the sample amount all rebuild the amount-sentence preview. Edits
    ''' made during Load are ignored here because Load builds the preview itself.
    ''' </summary>
    Private Sub numAmountJoinEnding_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJoin.TextChanged, txtEnding.TextChanged, numAmountExample.TextChanged
        If bNotInitialize Then
            sbrApplyAmountSentence()
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Each radio pair raises CheckedChanged twice per switch, once for the button being cleared
    ''' and once for the button being set. The preview is rebuilt only for the newly checked one,
    ''' although both events set the dirty flag.
    ''' </summary>
    Private Sub radPrefixSentence_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPrefixCurrency.CheckedChanged, radSuffixCurrency.CheckedChanged, radPrefixSmallerUnit.CheckedChanged, radSuffixSmallerUnit.CheckedChanged
        If bNotInitialize Then
            If DirectCast(sender, record.RadioButton).Checked Then
                ' The currency name goes into exactly one of the prefix and suffix strings and the
                ' other is emptied. The smaller-unit pair below follows the same rule.
                If radPrefixCurrency.Checked Then
                    sPrefixCurrency = clsEagle.psCurrencyName
                    sSuffixCurrency = ""
                Else
                    sPrefixCurrency = ""
                    sSuffixCurrency = clsEagle.psCurrencyName
                End If

                If radPrefixSmallerUnit.Checked Then
                    sPrefixSmallerUnit = clsEagle.psSmallerUnit
                    sSuffixSmallerUnit = ""
                Else
                    sPrefixSmallerUnit = ""
                    sSuffixSmallerUnit = clsEagle.psSmallerUnit
                End If

                sbrApplyAmountSentence()
            End If
            bDataChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Unchecking the fee option resets the fee to 0 and forces the lock on. The read-only state
    ''' and the lock's Enabled state then follow the checkbox, so a disabled fee cannot be edited or
    ''' unlocked.
    ''' </summary>
    Private Sub chkFee_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProductFee.CheckedChanged
        If chkProductFee.Checked = False Then
            ' The integer 0 is converted to the text "0". That raises numFee.TextChanged and so
            ' runs sbrDataGuard.
            numFee.Text = 0
            chkLockFee.Checked = True
        End If
        numFee.ReadOnly = Not chkProductFee.Checked
        chkLockFee.Enabled = chkProductFee.Checked
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' sbrDataGuard runs on every text change, including changes made during Load. Only the dirty
    ''' flag waits for initialization to finish.
    ''' </summary>
    Private Sub numFee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFee.TextChanged
        If bNotInitialize Then bDataChanged = True
        sbrDataGuard()
    End Sub

    ''' <summary>
    ''' On leaving the box, the fee is re-rendered with the current currency precision, for example
    ''' 5 with 2 decimals becomes "5.00".
    ''' </summary>
    Private Sub numFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFee.LostFocus
        numFee.Text = Format(CDec(numFee.Text), "n" & nudCurrencyDecimal.Value.ToString)
    End Sub

    ''' <summary>
    ''' Charge, tax, GST and discount share one pattern. Checking the box reapplies the percent
    ''' precision and enables the value, step and lock controls. Unchecking it zeroes the value and
    ''' step and forces the lock on before disabling them.
    ''' </summary>
    Private Sub chkCharge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProductCharge.CheckedChanged
        If chkProductCharge.Checked Then
            sbrApplyPercentDecimal(Convert.ToInt32(nudPercentDecimal.Value))
        Else
            nudCharge.Text = 0
            nudChargeStep.Text = 0
            chkLockCharge.Checked = True
        End If
        nudCharge.Enabled = chkProductCharge.Checked
        nudChargeStep.Enabled = chkProductCharge.Checked
        chkLockCharge.Enabled = chkProductCharge.Checked
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' The step box sets how far one arrow click moves the charge. A step of 0.5, for example,
    ''' changes the charge by 0.5 per click. The tax, GST and discount step handlers below do the
    ''' same.
    ''' </summary>
    Private Sub nudChargeStep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudChargeStep.TextChanged
        nudCharge.Increment = nudChargeStep.Value
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub chkTax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOfferTax.CheckedChanged
        If chkOfferTax.Checked Then
            sbrApplyPercentDecimal(Convert.ToInt32(nudPercentDecimal.Value))
        Else
            nudTax.Text = 0
            nudTaxStep.Text = 0
            chkLockTax.Checked = True
        End If
        nudTax.Enabled = chkOfferTax.Checked
        nudTaxStep.Enabled = chkOfferTax.Checked
        chkLockTax.Enabled = chkOfferTax.Checked
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudTaxStep_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTaxStep.TextChanged
        nudTax.Increment = nudTaxStep.Value
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub chkGST_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOfferGST.CheckedChanged
        If chkOfferGST.Checked Then
            sbrApplyPercentDecimal(Convert.ToInt32(nudPercentDecimal.Value))
        Else
            nudGST.Text = 0
            nudGSTStep.Text = 0
            chkLockGST.Checked = True
        End If
        nudGST.Enabled = chkOfferGST.Checked
        nudGSTStep.Enabled = chkOfferGST.Checked
        chkLockGST.Enabled = chkOfferGST.Checked
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudGSTStep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGSTStep.TextChanged
        nudGST.Increment = nudGSTStep.Value
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub chkDiscount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrderDiscount.CheckedChanged
        If chkOrderDiscount.Checked Then
            sbrApplyPercentDecimal(Convert.ToInt32(nudPercentDecimal.Value))
        Else
            nudDiscount.Text = 0
            nudDiscountStep.Text = 0
            chkLockDiscount.Checked = True
        End If
        nudDiscount.Enabled = chkOrderDiscount.Checked
        nudDiscountStep.Enabled = chkOrderDiscount.Checked
        chkLockDiscount.Enabled = chkOrderDiscount.Checked
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub nudDiscountStep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDiscountStep.TextChanged
        nudDiscount.Increment = nudDiscountStep.Value
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' Marks an out-of-range price value by color: red above 1000, yellow below -100. A value from
    ''' -100 to 1000 matches neither case and leaves the current color unchanged.
    ''' </summary>
    Private Sub nudPriceSetting_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case DirectCast(sender, record.NumericUpDown).Value
            Case Is > 1000
                DirectCast(sender, record.UpDownBase).BackColor = Color.Red
            Case Is < -100
                DirectCast(sender, record.UpDownBase).BackColor = Color.Yellow
        End Select
    End Sub

    ''' <summary>
    ''' Shows the start and end dates that clsNebula returns for the chosen period, and re-enables
    ''' OK, which the KeyUp handler may have disabled.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        infPeriod.Text = "Period: " & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
        btnOK.Enabled = True
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' Typed text counts only if its trimmed form is non-empty and matches a list item exactly.
    ''' Otherwise the date range is blanked and OK is disabled, so an unlisted period cannot be
    ''' saved.
    ''' </summary>
    Private Sub pcbPeriod_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pcbPeriod.KeyUp
        If pcbPeriod.Items.Contains(VB.Trim(pcbPeriod.Text)) And (VB.Trim(pcbPeriod.Text) <> "") Then
            infPeriod.Text = "Period: " & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
            btnOK.Enabled = True
        Else
            infPeriod.Text = "Period: "
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each lock checkbox label follows its option label as the translated "Lock " plus the option
    ''' text. It is skipped during Load, so the translation pass there does not overwrite the lock
    ''' labels. After Load it keeps them in step when labels change, for example through
    ''' cmnChangeLabel.
    ''' </summary>
    Private Sub lblFee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProductFee.TextChanged
        If bNotInitialize Then chkLockFee.Text = clsEagle.譯句子("Lock ") & chkProductFee.Text
    End Sub

    Private Sub lblCharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProductCharge.TextChanged
        If bNotInitialize Then chkLockCharge.Text = clsEagle.譯句子("Lock ") & chkProductCharge.Text
    End Sub

    Private Sub lblTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOfferTax.TextChanged
        If bNotInitialize Then chkLockTax.Text = clsEagle.譯句子("Lock ") & chkOfferTax.Text
    End Sub

    Private Sub lblGST_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOfferGST.TextChanged
        If bNotInitialize Then chkLockGST.Text = clsEagle.譯句子("Lock ") & chkOfferGST.Text
    End Sub

    Private Sub lblDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrderDiscount.TextChanged
        If bNotInitialize Then chkLockDiscount.Text = clsEagle.譯句子("Lock ") & chkOrderDiscount.Text
    End Sub

    ''' <summary>
    ''' Lock toggles and value edits for price settings only mark the form dirty. Their values are
    ''' read when OK is pressed.
    ''' </summary>
    Private Sub PriceSetting_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockPrice.CheckedChanged, chkLockFee.CheckedChanged, chkLockCharge.CheckedChanged, chkLockTax.CheckedChanged, chkLockGST.CheckedChanged, chkLockDiscount.CheckedChanged, chkLockPayment.CheckedChanged, chkLockShip.CheckedChanged, nudCharge.TextChanged, nudTax.TextChanged, nudGST.TextChanged, nudDiscount.TextChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub dfbDateFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dfbDateFormat.SelectedIndexChanged, rfbReportDateFormat.SelectedIndexChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub radmmInch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radmm.CheckedChanged, radInch.CheckedChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' Keeps the address format tooltip in sync with the description of the selected format.
    ''' </summary>
    Private Sub afbAddressFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles afbAddressFormat.SelectedIndexChanged
        ToolTip1.SetToolTip(afbAddressFormat, afbAddressFormat.psDescription)
    End Sub

    Private Sub chkShipToFromStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShipToStock.CheckedChanged, chkLockShipToStock.CheckedChanged, chkShipFromStock.CheckedChanged, chkLockShipFromStock.CheckedChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub chkGeneral_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInventoryDateMustSequent.CheckedChanged, chkShowToolTip.CheckedChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    Private Sub txtReportFontName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReportFontName.TextChanged
        If bNotInitialize Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' Opens the tutorial page through the default browser, with the product ID, version and topic
    ''' in the query string. If the launch throws, the same URL is shown so it can be opened by
    ''' hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Process.Start(mdiBusinessSuite.DOMAIN & "/?" & "ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=" & "68")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?" & "ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=" & "68' with other browser")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the relabel dialog modally with this form as its scan target. An empty rsNewText means
    ''' nothing was changed. Otherwise the affected controls are relabeled, and clsEagle is handed
    ''' the dataset held by mdiBusinessSuite again so later translations use it.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The form name is passed as both lookup keys, so the help shown is for the form as a whole.
    ''' The organization name is added to the help window's panel.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                .Text = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Stores options only from GroupBox controls that are direct children of the form, matched by
    ''' exact type. Controls outside such a box are not handled by this loop.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            For Each ctlForm In Me.Controls
                If ctlForm.GetType Is GetType(GroupBox) Then
                    sbrScanGroupBoxMaintainOption(DirectCast(ctlForm, GroupBox))
                End If
            Next
        Catch ex As Exception
            ' On failure the form stays open with bDataChanged untouched, so a later close still
            ' warns about the unsaved edits.
            MsgBox(clsEagle.譯句子("Error during update Option.") & Chr(13) & Chr(10) & ex.Message)
            Exit Sub
        End Try

        ' Clearing the flag before Close stops the Closing handler from asking for confirmation
        ' after a successful save.
        bDataChanged = False
        mdiBusinessSuite.DATA_PERIOD = pcbPeriod.Text
        mdiBusinessSuite.SHOW_TOOL_TIP = chkShowToolTip.Checked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing goes through frmOption_Closing, which asks for confirmation if there are unsaved
    ''' edits.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts every price control into a disabled, locked, read-only state before the saved options
    ''' are loaded. The checkbox handlers above re-enable each group when its option box becomes
    ''' checked.
    ''' </summary>
    Private Sub sbrResetPriceSetting()
        numFee.ReadOnly = True
        chkLockFee.Checked = True
        chkLockFee.Enabled = False
        nudCharge.Enabled = False
        nudChargeStep.Enabled = False
        chkLockCharge.Checked = True
        chkLockCharge.Enabled = False
        nudTax.Enabled = False
        nudTaxStep.Enabled = False
        chkLockTax.Checked = True
        chkLockTax.Enabled = False
        nudGST.Enabled = False
        nudGSTStep.Enabled = False
        chkLockGST.Checked = True
        chkLockGST.Enabled = False
        nudDiscount.Enabled = False
        nudDiscountStep.Enabled = False
        chkLockDiscount.Checked = True
        chkLockDiscount.Enabled = False
        chkLockPrice.Checked = True
        chkLockPayment.Checked = True
        chkLockShip.Checked = True
    End Sub


End Class
