' Loads stored option values into the option form's controls and writes them back, keyed by each
' control's Name and mdiBusinessSuite.ORGANIZATION_ID. Loading starts at sbrConvertOption, which
' hands each top-level GroupBox to sbrConvertOptionInGroupBox; saving is done by
' sbrScanGroupBoxMaintainOption, which walks a group box the same way. Both recurse into nested
' group boxes and pick a branch by exact control type, so subclasses of a listed type are not
' matched. The fields chkCheckBox, radRadioButton and the three format-combo fields act as typed
' holders, reassigned for each matching control.
Imports System.Math
Imports EagleControlLibrary
Imports RalleTro

Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the four percent-entry boxes and their step boxes to the same precision; the step
    ''' increment is one unit in the last decimal place, e.g. 2 gives 10 ^ -2 = 0.01 and 0 gives 1.
    ''' </summary>
    Private Sub sbrApplyPercentDecimal(ByVal iPercentDecimal As Integer)
        nudCharge.DecimalPlaces = iPercentDecimal
        nudChargeStep.DecimalPlaces = iPercentDecimal
        nudChargeStep.Increment = 10 ^ (0 - iPercentDecimal)

        nudTax.DecimalPlaces = iPercentDecimal
        nudTaxStep.DecimalPlaces = iPercentDecimal
        nudTaxStep.Increment = 10 ^ (0 - iPercentDecimal)

        nudGST.DecimalPlaces = iPercentDecimal
        nudGSTStep.DecimalPlaces = iPercentDecimal
        nudGSTStep.Increment = 10 ^ (0 - iPercentDecimal)

        nudDiscount.DecimalPlaces = iPercentDecimal
        nudDiscountStep.DecimalPlaces = iPercentDecimal
        nudDiscountStep.Increment = 10 ^ (0 - iPercentDecimal)
    End Sub

    Private Sub sbrConvertOption()
        ' Only controls placed directly on the form whose type is exactly GroupBox are loaded;
        ' other top-level controls keep their current values.
        For Each ctlForm In Me.Controls
            If ctlForm.GetType Is GetType(GroupBox) Then sbrConvertOptionInGroupBox(ctlForm)
        Next

        ' This runs after the loop, so if pcbPeriod sits inside a group box, the period text shown
        ' reflects the value just loaded into it.
        infPeriod.Text = clsEagle.譯句子("Period: ") & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
    End Sub

    ''' <summary>
    ''' Each check box is disabled whenever the matching clsEagle query returns True for the current
    ''' organization.
    ''' </summary>
    Private Sub sbrDisableActiveProductPriceSetting()
        With clsEagle
            chkProductFee.Enabled = Not .查費用仍活躍(mdiBusinessSuite.ORGANIZATION_ID)
            chkProductCharge.Enabled = Not .查收費仍活躍(mdiBusinessSuite.ORGANIZATION_ID)
            chkOfferTax.Enabled = Not .查稅收仍活躍(mdiBusinessSuite.ORGANIZATION_ID)
            chkOfferGST.Enabled = Not .查公税仍活躍(mdiBusinessSuite.ORGANIZATION_ID)
            chkOrderDiscount.Enabled = Not .查折扣仍活躍(mdiBusinessSuite.ORGANIZATION_ID)
        End With
    End Sub

    Private Sub sbrConvertOptionInGroupBox(ctlGroupBox As Windows.Forms.Control)
        For Each ctlControl In ctlGroupBox.Controls
            If ctlControl.GetType Is GetType(GroupBox) Then
                sbrConvertOptionInGroupBox(ctlControl)
            ElseIf ctlControl.GetType IsNot GetType(Label) Then
                If ctlControl.GetType Is GetType(NumericUpDown) Or ctlControl.GetType Is GetType(TextBox) Then ctlControl.Text = clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID)
                If ctlControl.GetType Is GetType(CheckBox) Then
                    chkCheckBox = ctlControl
                    With chkCheckBox
                        ' When bWarehousingLic is False, these five check boxes are forced
                        ' unchecked whatever is stored; saving afterwards stores that unchecked
                        ' state.
                        If .Name = "chkInventoryDateMustSequent" Or .Name = "chkShipToStock" Or .Name = "chkLockShipToStock" Or .Name = "chkShipFromStock" Or .Name = "chkLockShipFromStock" Then
                            If bWarehousingLic Then
                                ' CBool accepts "True"/"False" or numeric text; any other stored
                                ' text raises InvalidCastException.
                                chkCheckBox.Checked = CBool(clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID))
                            Else
                                chkCheckBox.Checked = False
                            End If
                        Else
                            chkCheckBox.Checked = CBool(clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID))
                        End If
                    End With
                End If
                If ctlControl.GetType Is GetType(RadioButton) Then
                    radRadioButton = ctlControl
                    radRadioButton.Checked = CBool(clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID))
                End If
                If ctlControl.GetType Is GetType(PeriodComboBox) Then ctlControl.Text = clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID)
                ' The "n" format uses nudCurrencyDecimal's current value, e.g. 1234.5 with 2
                ' becomes "1,234.50" in a culture using commas. If nudCurrencyDecimal comes later
                ' in the traversal, the value it held before loading is used.
                If ctlControl.GetType Is GetType(NumberBox) Then ctlControl.Text = Format(CDec(clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID)), "n" & (nudCurrencyDecimal.Value).ToString)
                If ctlControl.GetType Is GetType(NumberUpDown) Then ctlControl.Text = clsEagle.取選擇值(ctlControl.Name, mdiBusinessSuite.ORGANIZATION_ID)
                If ctlControl.GetType Is GetType(DateFormatComboBox) Then
                    dfbDateFormatComboBox = ctlControl
                    ' The combo box is restored by position, read from the key Name & "|Index"
                    ' that the save routine writes.
                    dfbDateFormatComboBox.SelectedIndex = CInt(clsEagle.取選擇值(dfbDateFormatComboBox.Name & "|Index", mdiBusinessSuite.ORGANIZATION_ID))
                End If
                If ctlControl.GetType Is GetType(ReportDateFormatComboBox) Then
                    rfbReportDateFormatComboBox = ctlControl
                    rfbReportDateFormatComboBox.SelectedIndex = CInt(clsEagle.取選擇值(rfbReportDateFormatComboBox.Name & "|Index", mdiBusinessSuite.ORGANIZATION_ID))
                End If
                If ctlControl.GetType Is GetType(AddressFormatComboBox) Then
                    afbAddressFormatComboBox = ctlControl
                    afbAddressFormatComboBox.SelectedIndex = CInt(clsEagle.取選擇值(afbAddressFormatComboBox.Name & "|Index", mdiBusinessSuite.ORGANIZATION_ID))
                End If
            End If
        Next
    End Sub

    Private Sub sbrScanGroupBoxMaintainOption(ctlGroupBox As GroupBox)
        For Each ctlControl In ctlGroupBox.Controls
            If ctlControl.GetType Is GetType(GroupBox) Then
                sbrScanGroupBoxMaintainOption(ctlControl)
            Else
                ' Text is stored as displayed; for a NumberBox this is the formatted text, which
                ' loading passes through CDec, so it must parse in the current culture.
                If ctlControl.GetType Is GetType(NumericUpDown) Or ctlControl.GetType Is GetType(TextBox) Then clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, ctlControl.Text, EagleClass.ePOP.THROW_EX)
                If ctlControl.GetType Is GetType(CheckBox) Then
                    chkCheckBox = ctlControl
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, chkCheckBox.Checked, EagleClass.ePOP.THROW_EX)
                End If
                If ctlControl.GetType Is GetType(RadioButton) Then
                    radRadioButton = ctlControl
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, radRadioButton.Checked, EagleClass.ePOP.THROW_EX)
                End If
                If ctlControl.GetType Is GetType(PeriodComboBox) Then clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, ctlControl.Text, EagleClass.ePOP.THROW_EX)
                If ctlControl.GetType Is GetType(NumberBox) Then clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, ctlControl.Text, EagleClass.ePOP.THROW_EX)
                If ctlControl.GetType Is GetType(NumberUpDown) Then clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, ctlControl.Name, ctlControl.Text, EagleClass.ePOP.THROW_EX)
                If ctlControl.GetType Is GetType(DateFormatComboBox) Then
                    dfbDateFormatComboBox = ctlControl
                    ' Both the index and psDateFormat are stored, but loading reads only the
                    ' "|Index" key.
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, dfbDateFormatComboBox.Name & "|Index", dfbDateFormatComboBox.SelectedIndex, EagleClass.ePOP.THROW_EX)
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, dfbDateFormatComboBox.Name, dfbDateFormatComboBox.psDateFormat, EagleClass.ePOP.THROW_EX)
                End If
                If ctlControl.GetType Is GetType(ReportDateFormatComboBox) Then
                    rfbReportDateFormatComboBox = ctlControl
                    ' Only the index is stored for report-date and address format boxes.
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, rfbReportDateFormatComboBox.Name & "|Index", rfbReportDateFormatComboBox.SelectedIndex, EagleClass.ePOP.THROW_EX)
                End If
                If ctlControl.GetType Is GetType(AddressFormatComboBox) Then
                    afbAddressFormatComboBox = ctlControl
                    clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, afbAddressFormatComboBox.Name & "|Index", afbAddressFormatComboBox.SelectedIndex, EagleClass.ePOP.THROW_EX)
                End If
            End If
        Next
    End Sub

    Private Sub sbrApplyAmountSentence()
        ' The sentence is built only when numAmountExample reports no error, so CDec on its text
        ' is not attempted on invalid input.
        If numAmountExample.NotError Then
            ' CByte fails with OverflowException if either decimal setting is outside 0 to 255.
            infAmountInSentence.Text = "Example: " & clsNebula.翻金額為拉丁文(CDec(numAmountExample.Text), CByte(nudCurrencyDecimal.Value), CByte(nudSmallerUnitDecimal.Value), sPrefixCurrency, sSuffixCurrency, txtJoin.Text, sPrefixSmallerUnit, sSuffixSmallerUnit, txtEnding.Text, "")
        Else
            infAmountInSentence.Text = "Example: "
        End If
    End Sub

    Private Sub sbrDataGuard()
        ' While bNotInitialize is False, btnOK is left as it is; afterwards its Enabled state
        ' follows numFee's error state, and no other field is checked here.
        If bNotInitialize Then
            If numFee.IsError Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

End Class
