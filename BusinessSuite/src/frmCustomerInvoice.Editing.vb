' Drives the editing side of the customer invoice form: picking a customer and invoice, creating,
' saving and removing invoice headers, and adding or deleting invoice items one at a time or by
' whole delivery or order number. Event handlers track edits in bInstructionChanged and
' bItemChanged, and they ignore changes made while bNotInitialize is False or while bReset,
' bToTextSub or bReadInstruction is set. Each database action goes through clsEagle, and the code
' checks pbSuccess before it continues. After a successful change, the handlers reload the combo
' boxes and grids in a fixed order, refresh their text through the sbrToText routines, and finish
' with sbrDataGuard and sbrVariable.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmCustomerInvoice
    Inherits System.Windows.Forms.Form

#Region "Windows Control"

#Region "1.1 Form"

#Region "1.1.1 Form Activated / Deactivate"

#End Region

#Region "1.1.2 Form Resize"

#End Region

#End Region

#Region "1.2 Panel"

#Region "1.2.1 Panel View"

#End Region

#Region "1.2.2 CMN Panel"

#End Region

#End Region

#Region "1.3 Label (No Code)"

    '\\ Label without code

#End Region

#Region "1.4 CheckBox"

    ''' <summary>
    ''' Reloads the customer and invoice-number lists so they show either finished or unfinished
    ''' collections. It does nothing until bNotInitialize is set, so the checkbox can change during
    ''' form setup without starting any reloads.
    ''' </summary>
    Private Sub chkShowCollectionDone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCollectionDone.CheckedChanged
        If bNotInitialize Then
            With fcbCustomerWithDeliveryUnCollect
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerWithDeliveryUnCollect
                If chkShowCollectionDone.Checked Then
                    ' FindByDone must be set before LoadDataSet so the reloaded data already uses
                    ' the new filter.
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.eTrue
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.eFalse
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerWithDeliveryUnCollect
                .LoadDataSet()
                ' The customer list is narrowed to the field chosen in fcbFieldWithCustomer. When
                ' a real field is chosen (a value above 0), the customer selection is cleared so a
                ' customer from the old list does not stay selected.
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With

            ' The invoice list is reloaded after the customer list, because its customer filter
            ' reads the customer selection that was just reset above.
            With fcbInvoiceNo
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerInvoiceNo
                If chkShowCollectionDone.Checked Then
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.eTrue
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.eFalse
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerInvoiceNo
                .LoadDataSet()
                ' A customer value of 0 means nothing is selected and is turned into the filter
                ' -1. Any other value, for example 15, filters the invoices to that customer.
                If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomerWithDeliveryUnCollect.SelectedValue
                End If
                ' The invoice selection is kept when the change came from a key-up event and is
                ' cleared in every other case.
                If bKeyUpEvent = False Then
                    .SelectedValue = 0
                End If
            End With
        End If
    End Sub

#End Region

#Region "1.5 TextBox (No Code)"

    '\\ TextBox without code

#End Region

#Region "1.6 FieldTextBox"

#End Region

#Region "1.7 StatusPannel"

#End Region

#Region "1.8 ComboBox"

#Region "1.8.1 FieldComboBox"

    ''' <summary>
    ''' Handles both SelectedIndexChanged and TextChanged, so a name typed into the box is captured
    ''' in sInvoiceAttention just like one picked from the list. NotSystemChange filters out changes
    ''' the control makes itself.
    ''' </summary>
    Private Sub fcbInvoiceAttention_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbInvoiceAttention.SelectedIndexChanged, fcbInvoiceAttention.TextChanged
        If fcbInvoiceAttention.NotSystemChange And bNotInitialize And Not bToTextSub Then
            sInvoiceAttention = Me.fcbInvoiceAttention.Text
            ' Text changes during batReset still update sInvoiceAttention, but they do not mark
            ' the instruction as edited.
            If Not bReset Then bInstructionChanged = True
        End If
    End Sub

#End Region


#End Region

#Region "1.9 DateTimePicker"

#Region "1.9.1 FieldDateTimePicker"

#Region "InvoiceDate"

    ''' <summary>
    ''' Keeps the collection date at the invoice date plus the payment term in days. For example, 10
    ''' March with an iPaymentTerm of 30 gives 9 April. While reading or resetting, the dates are
    ''' left exactly as loaded.
    ''' </summary>
    Private Sub dteInvoiceDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteInvoiceDate.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            ' Setting dteCollectionDate also raises Instruction_Changed, which passes the same
            ' guard.
            Me.dteCollectionDate.Value = DateAdd(DateInterval.Day, iPaymentTerm, Me.dteInvoiceDate.Value.Date)
            bInstructionChanged = True
        End If
    End Sub

#End Region

#End Region

#End Region

#Region "1.10 GroupBox"
#End Region

#Region "1.11 ListView"

#Region "1.11.1 FieldItemGrid"

#End Region

#End Region

#Region "1.12 TreeView"

#End Region

#Region "1.13 RichTextBox"

    ''' <summary>
    ''' One handler for the header fields that share the same change rule. Any edit made by the user
    ''' marks the instruction as unsaved. Edits made by reset, text refresh or instruction reading
    ''' do not.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteCollectionDate.ValueChanged, txtInvoiceAddress.TextChanged, txtInvoiceTo.TextChanged, txtInvoiceRemark.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

#End Region

#Region "1.14 DataGrid"

#End Region

#Region "1.15 CrystalReportViewer"

#End Region

#Region "1.16 FieldCheckBox"

#End Region

#Region "1.17 EagleButton (No Code)"

#End Region

#Region "1.18 FieldRadioButton"
#End Region

#Region "1.19 NumericBox"
#End Region

#Region "1.20 RichTextBox Instruction"

    Private Sub txtInvoiceNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvoiceNote.TextChanged
        ' A note edit counts as an item change only when a real invoice is selected (a value above
        ' 0). Typing a note with no invoice open leaves bItemChanged unchanged.
        If bNotInitialize And Not bReset And Not bToTextSub And CInt(fcbInvoiceNo.SelectedValue) > 0 Then
            bItemChanged = True
        End If
    End Sub

#End Region

#End Region

#Region "2.0 ContextMenuNavigator"

#Region "2.0.1 CMN Form"

    ''' <summary>
    ''' Opens the label editor for this form and, if a new text was entered, applies it to the
    ''' affected controls through clsMDI.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim 換 As New frmChangeLabel

        With 換
            .rfrmScannedForm = Me
            ' ShowDialog blocks until the editor closes, so its rs and rb properties are read only
            ' after the user is done.
            .ShowDialog()

            ' An empty rsNewText is treated as cancelled, and no translation work is done.
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' When rbReverse is set, both grids are switched back to their fixed column styles
                ' and every grid on the form is translated again from TRANSLATE_DATASET.
                If .rbReverse Then
                    grdDeliveryOrder.ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.CustomerInvoice_Auto
                    grdCustomerInvoice.ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.ALL_0_English
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        換.Dispose()
    End Sub

#End Region

#Region "2.0.3 CMN Systems Directory"
#End Region

#Region "2.0.4 CMN Any/ All right" 'Run right checking

#End Region

#Region "2.0.5 CMN Help"

    ''' <summary>
    ''' Builds the help dialog from help text loaded for this form's name, plus status panels that
    ''' show the current item and the print and collection state.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim 幫 As New frmHelp

        With 幫
            clsEagle.讀幫助(Me.Name, Me.Name)
            ' psHelpTipTitle and psHelpTipNote are read only after the clsEagle call above has run
            ' for this form.
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .pnlName
                ' Shows the selected invoice item's name. When grdCustomerInvoice has none, it
                ' falls back to the delivery grid's selection.
                If grdCustomerInvoice.psProductNameNo = "" Then
                    .Text = grdDeliveryOrder.psProductNameNo
                Else
                    .Text = grdCustomerInvoice.psProductNameNo()
                End If
            End With

            With .pnlStatus1
                ' Shows the flags as they currently stand. batReset sets both flags to False, so
                ' after a reset the dialog shows unprinted and not collecting.
                If bInvoiceInstPrint Then
                    .Text = clsEagle.譯句子("Invoice Printed")
                Else
                    .Text = clsEagle.譯句子("Invoice unprint")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Edit or Use deposit if Printed")
            End With

            With .pnlStatus2
                If bInstCollectionStart Then
                    .Text = clsEagle.譯句子("Collection start")
                Else
                    .Text = clsEagle.譯句子("Not yet Collect")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Edit if start Collection")
            End With

            .ShowDialog()
        End With
        幫.Dispose()
    End Sub

#End Region

#End Region

#Region "2.1 Sub to Export Text"

#Region "2.1.1 Sub Instance Text"
#End Region

#Region "2.1.2 Sub View Text"
#End Region

#Region "2.1.3 Sub Read Text for data Access"
#End Region

#Region "2.1.4 Sub Pop Up Notify"
#End Region

#End Region

#Region "3.0 Reset on Load"

    ''' <summary>
    ''' Returns the form to an empty state with no customer or invoice selected. bReset stays True
    ''' for the whole routine so that the change handlers triggered by the resets below do not mark
    ''' anything as edited.
    ''' </summary>
    Private Sub batReset()
        bReset = True

        ' The IDs of the selected delivery, delivery instruction, invoice item and customer
        ' currency go back to 0, which the code treats as "none".
        iDeliveryID = 0
        iDeliveryInstID = 0
        iInvoiceID = 0
        iCustomerCurID = 0
        ' With iPaymentTerm at 0, a later invoice-date change gives a collection date equal to the
        ' invoice date until a term is loaded again.
        iPaymentTerm = 0
        sInvoiceAttention = ""

        With dteInvoiceDate
            ' Value is clamped to MinDate, because a DateTimePicker throws if it is given a date
            ' below its MinDate.
            If Today() > .MinDate Then
                .Value = Today()
            Else
                .Value = .MinDate
            End If
        End With

        With dteCollectionDate
            If Today() > .MinDate Then
                .Value = Today()
            Else
                .Value = .MinDate
            End If
        End With

        ' Both totals are shown as zero in the form's currency format, so they look the same as
        ' the calculated figures.
        numInvoiceInstAmount.Text = Format(0, sCurrencyFormat)
        numTotalDeposit.Text = Format(0, sCurrencyFormat)

        txtInvoiceTo.ResetText()
        txtInvoiceAddress.ResetText()
        txtInvoiceRemark.ResetText()

        ' The customer list is reloaded for the current field filter and then cleared. The combos
        ' below that depend on it are given the filter -1 directly instead of reading the customer
        ' value.
        With fcbCustomerWithDeliveryUnCollect
            .LoadDataSet()
            .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
            .ResetBox()
        End With

        With fcbDeliveryNoToInvoice
            .ViewByInvoiceCusIDMid = -1
        End With

        With fcbOrderNoToInvoice
            .ViewByInvoiceCusIDMid = -1
        End With

        With fcbInvoiceNo
            ' This tests bInstCollectionStart before it is cleared at the end of this routine, so
            ' the invoice list is reloaded only when the previous invoice had started collection.
            If bInstCollectionStart Then
                .LoadDataSet()
            End If
            .ViewByCustomerID = -1
            .ResetBox()
        End With

        With fcbInvoiceAttention
            .ViewByCustomerIDMid = -1
            .ResetBox()
        End With

        'Load
        'Load Delivery No Grid
        batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

        'Load Invoice & Invoice Delivery Grid
        batReload_grdCustomerInvoice_ViewDeliveryOrderNo()

        '...Text
        Call sbrToText_CustomerInvoiceGrid()
        Call sbrToText_DeliveryOrderGrid()

        '...Currency 
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")

        ' The state flags are cleared last, after every reload that might read them.
        bDeliveryNoSelect = False
        bOrderNoSelect = False
        bInvoiceInstPrint = False
        bInstCollectionStart = False
        bInstructionChanged = False
        bItemChanged = False

        ' The change handlers respond to edits again only from this point on.
        bReset = False
    End Sub

    ''' <summary>
    ''' Reloads the delivery numbers that can be invoiced, limits them to the selected customer (-1
    ''' when none is selected), and clears the selection so no stale delivery stays chosen.
    ''' </summary>
    Private Sub batReload_fcbDeliveryNoToInvoice_ViewInvoiceCus()
        With fcbDeliveryNoToInvoice
            .LoadDataSet()
            If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
                .ViewByInvoiceCusIDMid = -1
            Else
                .ViewByInvoiceCusIDMid = fcbCustomerWithDeliveryUnCollect.SelectedValue()
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Same reload pattern as the delivery-number list, applied to order numbers.
    ''' </summary>
    Private Sub batReload_fcbOrderNoToInvoice_ViewInvoiceCus()
        With fcbOrderNoToInvoice
            .LoadDataSet()
            If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
                .ViewByInvoiceCusIDMid = -1
            Else
                .ViewByInvoiceCusIDMid = fcbCustomerWithDeliveryUnCollect.SelectedValue()
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Loads the delivery grid for the selected customer and then narrows the view by the chosen
    ''' delivery and order numbers.
    ''' </summary>
    Private Sub batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
        With grdDeliveryOrder
            If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
                ' With no customer selected, both filters are -1.
                .FindByInvoiceCusID() = -1
                .FindByPaymentID() = -1
            Else
                .FindByInvoiceCusID() = fcbCustomerWithDeliveryUnCollect.SelectedValue()
                ' The payment filter follows fcbPaymentMode only when bLockPayment is set and an
                ' invoice is selected. Otherwise it is -2. So after btnUpdate saves a new payment
                ' mode, reloading this grid changes which rows appear.
                If bLockPayment And CInt(fcbInvoiceNo.SelectedValue) > 0 Then
                    .FindByPaymentID() = CShort(fcbPaymentMode.SelectedValue)
                Else
                    .FindByPaymentID() = -2
                End If
            End If
            ' The Find filters are set before LoadDeliveryOrder and the View filters after it, and
            ' this order is kept on purpose.
            .LoadDeliveryOrder()
            .ViewByDeliveryInstID() = fcbDeliveryNoToInvoice.SelectedValue
            .ViewByOrderInstID() = fcbOrderNoToInvoice.SelectedValue
        End With
    End Sub

    ''' <summary>
    ''' Loads the items of the selected invoice (-1 when none is selected) and then applies the same
    ''' delivery and order view filters as the delivery grid, so the two grids stay in step.
    ''' </summary>
    Private Sub batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
        'Load Customer Invoice
        With grdCustomerInvoice
            If CInt(fcbInvoiceNo.SelectedValue) = 0 Then
                .FindByInvoiceInstID() = -1
            Else
                .FindByInvoiceInstID() = fcbInvoiceNo.SelectedValue()
            End If
            .LoadCustomerInvoice()

            .ViewByDeliveryInstID() = fcbDeliveryNoToInvoice.SelectedValue
            .ViewByOrderInstID() = fcbOrderNoToInvoice.SelectedValue
        End With
    End Sub

    ''' <summary>
    ''' After a customer change, points the attention list at that customer and fills in the
    ''' collection date and address.
    ''' </summary>
    Private Sub batView_fcbInvoiceAttention_GetInvoiceAddressCollectionTerm_ByCustomerWithDeliveryUnCollect()
        With fcbInvoiceAttention
            If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
                .ViewByCustomerIDMid() = -1
            Else
                .ViewByCustomerIDMid() = fcbCustomerWithDeliveryUnCollect.SelectedValue()
            End If
            ' The attention selection is cleared except during a key-up event, the same rule the
            ' invoice list follows.
            If bKeyUpEvent = False Then
                .SelectedValue = 0
            End If
        End With

        ' With no customer, the collection date falls back to today and the address is cleared.
        ' Either way, setting the date raises Instruction_Changed.
        If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) = 0 Then
            dteCollectionDate.Value = Today
            txtInvoiceAddress.ResetText()
        Else
            ' piCollectionTerm and the address are read only after this clsEagle call for the
            ' customer. For example, a term of 45 gives today plus 45 days.
            clsEagle.讀客戶(fcbCustomerWithDeliveryUnCollect.SelectedValue)
            dteCollectionDate.Value = DateAdd(DateInterval.Day, clsEagle.piCollectionTerm, Today)
            txtInvoiceAddress.Text = clsEagle.取客戶通信處(fcbCustomerWithDeliveryUnCollect.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the invoice total, writes it back through clsEagle, and then refreshes the
    ''' deposit total for the invoice in the customer's currency.
    ''' </summary>
    Private Sub batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
        With clsEagle

            ' The total is formatted first, and the value sent to clsEagle is parsed back from the
            ' box. So it carries any rounding that sCurrencyFormat applies.
            numInvoiceInstAmount.Text = Format(fxCustomerInvoiceInstGrandTotal(), sCurrencyFormat)
            .更客戶發票指示總額_驗已收款(fcbInvoiceNo.SelectedValue(), CDec(numInvoiceInstAmount.Text), EagleClass.ePOP.ALL)

            ' The deposit figure uses iCustomerCurID, so it is only meaningful once that ID has
            ' been set for the selected invoice.
            numTotalDeposit.Text = Format(.算客戶發票指示_指示貨幣_總攤付(fcbInvoiceNo.SelectedValue(), iCustomerCurID), sCurrencyFormat)

        End With
    End Sub

#End Region

#Region "4.0 Control Click"

#Region "4.0.1 EagleButtonNew"

    ''' <summary>
    ''' Starts over for the next invoice: reset, then guard and variable refresh in the same closing
    ''' order the other handlers use, then focus on customer selection.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbCustomerWithDeliveryUnCollect.Focus()
    End Sub

#End Region

#Region "4.0.2 EagleButtonAdd"

    ''' <summary>
    ''' Creates a new invoice header and selects it. Unchecking the box first raises its
    ''' CheckedChanged handler only if it was checked, and that reloads the lists for unfinished
    ''' collections.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        chkShowCollectionDone.Checked = False

        With clsEagle
            iCountAdd = 0
            ' Gets the next invoice number from clsEagle and tries to create the header with it.
            ' The loop repeats while pbExist reports True, up to 300 attempts in total.
            Do
                iCountAdd = iCountAdd + 1
                sInvoiceNo = .取下發票號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstInvoiceNo)
                fcbInvoiceNo.Text = sInvoiceNo


                .新客戶發票指示(fcbCustomerWithDeliveryUnCollect.SelectedValue, fcbPaymentMode.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sInvoiceNo, dteInvoiceDate.Value, dteCollectionDate.Value, _
                    fcbInvoiceAttention.SelectedValue, sInvoiceAttention, txtInvoiceTo.Text, txtInvoiceAddress.Text, txtInvoiceRemark.Text, EagleClass.ePOP.NONE)
            Loop Until .pbExist = False Or iCountAdd = 300

            ' Reaching 300 attempts is reported as a failure to create an invoice number.
            If iCountAdd = 300 Then
                MsgBox(.譯句子("Error when attempt to create Invoice No"))
            End If

            If .pbSuccess Then
                ' After a successful create, the invoice list is reloaded so that the new
                ' piInvoiceInstID can be selected.
                With fcbInvoiceNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piInvoiceInstID
                End With
                batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                sbrToText_DeliveryOrderGrid()

                ' The new header matches what is on screen, so nothing is pending.
                bInstructionChanged = False
            End If
            ' The guard and variable refresh run whether or not the create succeeded.
            sbrDataGuard()
            sbrVariable()
            grdDeliveryOrder.Focus()

        End With
    End Sub

#End Region

#Region "4.0.3 EagleButtonSave"

    ''' <summary>
    ''' Saves the header fields of the selected invoice. Nothing after the call runs unless
    ''' pbSuccess is True, so a failed save leaves bInstructionChanged set.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            .更客戶發票指示(fcbInvoiceNo.SelectedValue, fcbPaymentMode.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, _
                dteInvoiceDate.Value, dteCollectionDate.Value, _
                fcbInvoiceAttention.SelectedValue, sInvoiceAttention, _
                txtInvoiceTo.Text, txtInvoiceAddress.Text, txtInvoiceRemark.Text, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                ' The delivery grid is reloaded only when the invoice has no visible items. Its
                ' payment filter reads the payment mode that was just saved.
                If grdCustomerInvoice.VisibleRowCount = 0 Then
                    batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
                    sbrToText_DeliveryOrderGrid()
                End If
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdDeliveryOrder.Focus()
            End If
        End With
    End Sub

#End Region

#Region "4.0.4 EagleButtonRemove"

    ''' <summary>
    ''' Removes the selected invoice in two stages: first all of its items, then, if no items
    ''' remain, the invoice header itself. Both stages come after an OK/Cancel confirmation.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Invoice No '") & fcbInvoiceNo.Text & .譯句子("' will be Removed permanently!"), MsgBoxStyle.OkCancel, .譯句子("Remove Customer Invoice"))

            If mbrOkCancel = MsgBoxResult.Ok Then
                'Remove Customer Invoice
                If grdCustomerInvoice.VisibleRowCount > 0 Then
                    .刪去客戶發票_依客戶發票指示_標產品交貨_已發票_驗產品交貨指示_已發票及解決(fcbInvoiceNo.SelectedValue, EagleClass.ePOP.ALL)
                    If .pbSuccess Then
                        batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                    End If
                End If

                'Reload Customer Invoice Grid
                batReload_fcbDeliveryNoToInvoice_ViewInvoiceCus()
                batReload_fcbOrderNoToInvoice_ViewInvoiceCus()

                batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
                batReload_grdCustomerInvoice_ViewDeliveryOrderNo()

                sbrToText_CustomerInvoiceGrid()
                sbrToText_DeliveryOrderGrid()

                ' The header is removed only once the reloaded item grid is empty. If the deletion
                ' above failed, rows stay visible and the header is kept.
                If grdCustomerInvoice.VisibleRowCount = 0 Then
                    ' An invoice below the value clsEagle returns for the organization triggers a
                    ' warning about a gap in the number sequence. For example, if 41 is selected
                    ' and the call returns 42, the user is asked. If it returns 41, the removal
                    ' goes ahead without asking.
                    If CInt(fcbInvoiceNo.SelectedValue) < .取最後客戶發票指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                        mbrYesNo = MsgBox(.譯句子("Remove '") & fcbInvoiceNo.Text & _
                                "' will cause inconsecutive. It is recommended to reserve this number for future use." + vbCrLf + _
                                .譯句子("Remove anyway?"), MsgBoxStyle.YesNo, .譯句子("Remove Customer Invoice"))
                    Else
                        mbrYesNo = MsgBoxResult.Yes
                    End If

                    If mbrYesNo = MsgBoxResult.Yes Then
                        .除客戶發票指示(fcbInvoiceNo.SelectedValue, EagleClass.ePOP.ALL)
                        If clsEagle.pbSuccess Then
                            fcbInvoiceNo.LoadDataSet()
                            ' batReset clears the selections, so it runs only after the header has
                            ' been removed.
                            batReset()
                        End If
                    End If
                End If

                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                fcbCustomerWithDeliveryUnCollect.Focus()
            End If
        End With
    End Sub

#End Region

#Region "4.0.5 EagleButtonAccept"

    ''' <summary>
    ''' Adds one delivery item, iDeliveryID, to the selected invoice, using the discount and note
    ''' shown on screen.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            .增客戶發票_標產品交貨_已發票及解決(fcbInvoiceNo.SelectedValue(), iDeliveryID, CDec(numInvoiceDiscountSum.Text), txtInvoiceNote.Text, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                ' This follow-up call on the item's delivery instruction runs only after the item
                ' was added successfully.
                .驗產品交貨指示_已發票(iDeliveryInstID)

                ' Totals are recalculated before the grids reload, so the figures and the lists
                ' match the new item.
                batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                sbrToText_DeliveryOrderGrid()

                batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                With grdCustomerInvoice
                End With
                sbrToText_CustomerInvoiceGrid()

                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                grdDeliveryOrder.Focus()
            End If
        End With
    End Sub

#End Region

#Region "4.0.6 EagleButtonAccept(Delivery Note No)"

    ''' <summary>
    ''' Adds every item of the selected delivery number to the invoice with an empty note, then
    ''' moves focus to the deduct-from-deposit button.
    ''' </summary>
    Private Sub btnAddByDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByDelivery.Click
        With clsEagle
            .增加客戶發票_依產品交貨指示_標產品交貨_已發票及解決(fcbInvoiceNo.SelectedValue, fcbDeliveryNoToInvoice.SelectedValue, "", EagleClass.ePOP.ALL)

            If .pbSuccess Then
                .驗產品交貨指示_已發票(fcbDeliveryNoToInvoice.SelectedValue)

                batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                sbrToText_DeliveryOrderGrid()

                batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                With grdCustomerInvoice
                End With
                sbrToText_CustomerInvoiceGrid()

                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                btnDeductFromDeposit.Focus()
            End If
        End With
    End Sub

#End Region

#Region "4.0.6 EagleButtonAccept(Order Note No)"

    ''' <summary>
    ''' Same flow as adding by delivery number, but keyed by the selected order number. Focus is not
    ''' moved.
    ''' </summary>
    Private Sub btnAddByOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByOrder.Click
        With clsEagle
            .增加客戶發票_依客戶訂單指示_標產品交貨_已發票及解決(fcbInvoiceNo.SelectedValue, fcbOrderNoToInvoice.SelectedValue, "", EagleClass.ePOP.ALL)

            If clsEagle.pbSuccess Then
                .驗產品交貨指示_已發票_依客戶訂單指示(fcbOrderNoToInvoice.SelectedValue)

                batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                sbrToText_DeliveryOrderGrid()

                batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                With grdCustomerInvoice
                End With
                sbrToText_CustomerInvoiceGrid()

                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

#End Region

#Region "4.0.7 EagleButtonDelete"

    ''' <summary>
    ''' Deletes the selected invoice item, iInvoiceID, after confirmation, then runs the same
    ''' follow-up call on iDeliveryInstID and the same refresh order as adding.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Invoice item: '") + grdCustomerInvoice.psProductNameNo & _
                .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Invoice Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪客戶發票_標產品交貨_已發票及解決(iInvoiceID, EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    .驗產品交貨指示_已發票(iDeliveryInstID)

                    batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                    batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                    batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                    sbrToText_CustomerInvoiceGrid()
                    sbrToText_DeliveryOrderGrid()

                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdDeliveryOrder.Focus()
                End If
            End If
        End With
    End Sub

#End Region

#Region "4.0.7 EagleButtonDelete (Delivery Note No)"

    ''' <summary>
    ''' Deletes every invoice item that came from the selected delivery number, then checks that
    ''' delivery and refreshes totals, grids and text in the same order as a single delete.
    ''' </summary>
    Private Sub btnDeleteByDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteByDelivery.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("All Delivery No '") + fcbDeliveryNoToInvoice.Text & _
                 .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Invoice Item"))

            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪去客戶發票_依產品交貨指示_標產品交貨_已發票及解決(fcbInvoiceNo.SelectedValue, fcbDeliveryNoToInvoice.SelectedValue, EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    .驗產品交貨指示_已發票(fcbDeliveryNoToInvoice.SelectedValue)
                    batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                    batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()

                    batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                    sbrToText_CustomerInvoiceGrid()
                    sbrToText_DeliveryOrderGrid()

                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdDeliveryOrder.Focus()
                End If
            End If
        End With
    End Sub

#End Region

#End Region

#Region "5.0 Changes (fcbInvoiceNo SCI TEXTBOX ONLY)"

#End Region

#Region "6.0 VARIABLE (Refer to Form 4)"


#End Region

End Class
