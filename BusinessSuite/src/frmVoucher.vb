' Drives one form for creating, correcting, deleting and printing payment vouchers and receipts
' against transactions listed in grdVoucher. Load reads organization options and permission
' levels, configures every lookup combo box and the grid from them, then copies the current grid
' row into the edit controls through sbrToText_VoucherGrid. Each grid move or lookup change goes
' back through that copy step or through sbrGetAddress_LoadpncMailAttention, and then through
' sbrDataGuard, which enables the action buttons. The flags bNotInitialize, bToTextSub, bReset and
' bCellChange stop event handlers from reacting to changes made by the form's own code.
' bDataChanged marks unsaved edits so that closing the form can ask before discarding them.
Option Explicit On
Option Strict On

Imports RalleTro.NumberBox
Imports EagleControlLibrary.FieldComboBox
Imports EagleControlLibrary.PersonNameComboBox
Imports EagleControlLibrary.GridCommon
Imports EagleControlLibrary.VoucherGrid
Imports EagleControlLibrary.VoucherGrid.eGridStyle

Public Class frmVoucher : Inherits System.Windows.Forms.Form

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Permission levels read in sbrApplyOption; a level of 3 or more is what sbrApplyConfig treats
    ''' as access when it picks the grid's transaction type filter.
    ''' </summary>
    Private alPurchasing, alInvoicing, alProductSale, alFinanceTool As Byte
    Private iCurrencyID As Short
    Private iVoucherID, iLastMailToIndex, iCountAdd As Integer
    Private sVoucherNo, sVoucherAttention As String

    ''' <summary>
    ''' True only while chkNameOnly reloads fcbVoucherTo, so fcbVoucherTo_SelectedIndexChanged
    ''' ignores the temporary index changes.
    ''' </summary>
    Private bNameOnlyChecking As Boolean
    ''' <summary>
    ''' bCallForm becomes True in sbrApplyConfig when the form opens for one transaction
    ''' (riTransactID &gt; 0), and sbrToText_VoucherGrid then takes the new voucher's person from
    ''' riVoucherPerID; bIsReceipt picks the number series and is passed to the add and delete
    ''' calls.
    ''' </summary>
    Private bCallForm, bVoucherPrint, bIsReceipt As Boolean
    ''' <summary>
    ''' Prefix and digit lengths copied from clsEagle in sbrApplyInitialize and passed back on every
    ''' request for the next voucher or receipt number.
    ''' </summary>
    Private iPrefixPaymentVoucherLen, iDigitPaymentVoucherLen As Short
    Private iPrefixReceiptLen, iDigitReceiptLen As Short
    Private sCurrencyFormat, sDateFormat As String
    Private sFirstPaymentVoucherNo, sFirstReceiptNo As String

    ''' <summary>
    ''' Stays False until Load has configured and filled the controls; almost every change handler
    ''' checks it so setup work does not mark data as changed or reload lists.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' bCellChange lets MouseUp skip a second refresh after CurrentCellChanged has already done
    ''' one; bReset is True only inside btnNext_Click; bToTextSub is True only inside
    ''' sbrToText_VoucherGrid, so the programmatic edits there do not set bDataChanged.
    ''' </summary>
    Private bCellChange, bReset, bToTextSub As Boolean
    Private bDataChanged As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control

    ''' <summary>
    ''' Friend fields that this form reads but, except riTransactID, never assigns, so they carry
    ''' whatever values the code outside the form sets before Load runs.
    ''' </summary>
    Friend riTransactID, riLoginPersonID, riVoucherPerID As Integer
    Friend rsVoucherTo, rsVoucherAttention, rsTransactionDescription As String
    Friend rtVoucherAddress As String = ""

#Region " Windows Form Designer generated code "

    Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    'To view what is the current form and Transaction ID on the Title Bar
    Private Sub sbrVariable()
        ' Only when mdiBusinessSuite.DESIGN is set, puts the current voucher, transaction,
        ' company, person, currency and attention values in the title bar for inspection.
        If mdiBusinessSuite.DESIGN Then Me.Text = "Vou:" & iVoucherID & "   rTrn:" & riTransactID & _
               "   Com:" & CType(fcbVoucherTo.SelectedValue, Integer) & "   Per:" & CType(fcbFullName.SelectedValue, Integer) & _
               "   Cur:" & CStr(iCurrencyID) & "   Attn:" & pncVoucherAttention.Text
    End Sub

    Private Sub sbrApplyOption()
        ' Must run before sbrApplyConfig, because that method reads the currency and date formats
        ' and the four permission levels that are set here.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The format string is "n" plus the organization's decimal option, so an option of 2
            ' gives "n2" and amounts show two decimals.
            sCurrencyFormat = "n" & CStr(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            alPurchasing = CType(.取用戶權限_採購(riLoginPersonID, mdiBusinessSuite.ORGANIZATION_ID), Byte)
            alInvoicing = CType(.取用戶權限_發票(riLoginPersonID, mdiBusinessSuite.ORGANIZATION_ID), Byte)
            alProductSale = CType(.取用戶權限_產品銷售(riLoginPersonID, mdiBusinessSuite.ORGANIZATION_ID), Byte)
            alFinanceTool = CType(.取用戶權限_金融公具(riLoginPersonID, mdiBusinessSuite.ORGANIZATION_ID), Byte)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrApplyConfig()
        dteVoucherDate.CustomFormat = sDateFormat
        With dcbTransactionDescription
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            .LoadDistinctData()
        End With
        With fcbVoucherTo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.CompanyNameBranch
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.All
            .FindByCompanyGroup = eCompanyGroup.Master
            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCompanyIDZero = True
        End With
        With fcbFullName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.FullName
            .FindByORGANIZATION_ID = -2
            .FindByMasterORGANIZATION_IDs = -2
            .DisplayField = eField.FullName
            .LoadDataSet()
        End With
        With pncVoucherAttention
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByPersonID = 0
            .LoadPersonName()
            .SelectedValue = -1
        End With
        'Load Currency
        With fcbSymbol
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.CurrencyID
            .LoadDataSet()
        End With
        With grdVoucher
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = eGridStyle.All
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindByAccountOrgID = mdiBusinessSuite.ORGANIZATION_ID
            ' A form opened for one transaction shows only that transaction. Otherwise the
            ' permissions choose the filter: Purchasing 3 with Invoicing 3 gives Both, Purchasing
            ' 3 with Invoicing 1 and Product Sale 0 gives Purchasing, and only Invoicing or
            ' Product Sale at 3 gives Invoice_Vessel. When Finance Tool is 3 or more the filter is
            ' Both.
            If riTransactID > 0 Then
                bCallForm = True
                .FindByTransactID = riTransactID
            ElseIf (alPurchasing >= 3 And (alInvoicing >= 3 Or alProductSale >= 3)) Or alFinanceTool >= 3 Then
                .FindByTransactType = eTransactType.Both
            Else
                ' Both checks can run in turn and the second wins, but reaching this branch means
                ' they cannot both be true. When no level reaches 3, FindByTransactType is left as
                ' the grid has it.
                If alPurchasing >= 3 Then
                    .FindByTransactType = eTransactType.Purchasing
                End If
                If alInvoicing >= 3 Or alProductSale >= 3 Then
                    .FindByTransactType = eTransactType.Invoice_Vessel
                End If
            End If
            .FindFromTransactDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillTransactDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByContra = EagleControlLibrary.VoucherGrid.eBoolean.No 'not contra
            .ShowColumn = eGridStyle.All
        End With
    End Sub

    Private Sub sbrApplyInitialize()
        With clsEagle
            ' Called twice, once with the key "Payment Voucher No" and once with "Receipt No".
            ' After each call psFirstNo, piPrefixLength and piDigitLength are copied out before
            ' the next call can overwrite them.
            .讀自動號碼("Payment Voucher No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstPaymentVoucherNo = .psFirstNo
            iPrefixPaymentVoucherLen = .piPrefixLength
            iDigitPaymentVoucherLen = .piDigitLength
        End With
        With clsEagle
            .讀自動號碼("Receipt No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstReceiptNo = .psFirstNo
            iPrefixReceiptLen = .piPrefixLength
            iDigitReceiptLen = .piDigitLength
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a translated help tooltip on each control and recurses into any control whose type
    ''' appears in clsMDI.ContainerType, so controls nested in panels or groups also get tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub frmVoucherLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: options supply the formats and permissions to the config step, and
        ' the grid must be loaded before its current row can be copied into the controls.
        sbrApplyOption()
        sbrApplyConfig()
        sbrApplyInitialize()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        fcbFullName.Enabled = False

        With grdVoucher
            .LoadVoucher()
            If .VisibleRowCount > 0 Then
                ' Starts on the last grid row when the grid has any rows.
                .CurrentRowIndex = .RowCount - 1
            End If
        End With

        ' Set after the grid load so its cell events are ignored, but before sbrDataGuard, which
        ' does nothing while this flag is False.
        bNotInitialize = True

        sbrToText_VoucherGrid()

        ' For a form opened on a transaction whose row has no voucher yet, the caller's
        ' description replaces the one copied from the grid.
        If bCallForm And iVoucherID = 0 Then
            With pncVoucherAttention
            End With
            dcbTransactionDescription.Text = rsTransactionDescription
        End If

        bDataChanged = False

        sbrDataGuard()
        sbrVariable()

        grdVoucher.Focus()
    End Sub

    Private Sub frmVoucherLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only unsaved edits lead to a Yes/No prompt. Answering No cancels the close, and any
        ' other way out removes this form's name from the MDI's open-forms list.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
                        MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If

    End Sub

#Region " grdVoucher "

    Private Sub grdVoucher_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.CurrentCellChanged
        ' Reacts only to user moves after initialization, and only when the grid is not in the
        ' middle of reloading its data set. It sets bCellChange so the MouseUp that follows does
        ' not repeat the refresh.
        If grdVoucher.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_VoucherGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdVoucher_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdVoucher.MouseUp
        ' A click that leaves the current cell unchanged raises no CurrentCellChanged, so the
        ' refresh happens here instead. The flag is cleared in both cases so the next click is
        ' judged afresh.
        If Not bCellChange Then
            sbrToText_VoucherGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdVoucher_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.SizeChanged
        With grdVoucher
            ' Column layout is reapplied on every resize once the form is initialized.
            If bNotInitialize Then .ShowColumn = eGridStyle.All

        End With
    End Sub

    Private Sub grdVoucher_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.Leave
        bCellChange = False
    End Sub

#End Region

    Private Sub fcbVoucherTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbVoucherTo.SelectedIndexChanged
        ' When the company changes and chkIndividual is checked, the person list is reloaded for
        ' the new company before the address and attention list are refreshed.
        If fcbVoucherTo.NotSystemChange And bNotInitialize And Not bNameOnlyChecking Then
            If chkIndividual.Checked Then batReload_fcbFullName()
            sbrGetAddress_LoadpncMailAttention()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbFullName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFullName.SelectedIndexChanged
        If fcbFullName.NotSystemChange And bNotInitialize Then
            sbrGetAddress_LoadpncMailAttention()
            ' A person change counts as an edit only when it does not come from a reset or from
            ' copying the grid row.
            If Not bReset And Not bToTextSub Then bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles both typing and list selection, so any user change to the description sets
    ''' bDataChanged and rechecks the buttons.
    ''' </summary>
    Private Sub dcbTransactionDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbTransactionDescription.TextChanged, dcbTransactionDescription.SelectedIndexChanged
        If dcbTransactionDescription.NotSystemChange And bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub pncVoucherAttention_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pncVoucherAttention.SelectedIndexChanged
        If bNotInitialize Then
            ' A selected value of 0 is replaced by -1, and that assignment raises this handler
            ' again with -1.
            If CType(pncVoucherAttention.SelectedValue, Integer) = 0 Then
                pncVoucherAttention.SelectedValue = -1
            End If
            If Not bReset And Not bToTextSub Then bDataChanged = True
        End If
    End Sub

    Private Sub pncVoucherAttention_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pncVoucherAttention.TextChanged
        If bNotInitialize Then
            ' Keeps sVoucherAttention in step with the typed text and rechecks the buttons,
            ' because fxDataError reads the attention text.
            sVoucherAttention = pncVoucherAttention.Text
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub Particular_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbVoucherTo.TextChanged, numVoucherAmount.TextChanged
        ' Company text and amount changes both feed fxDataError, so apart from marking the change
        ' they rerun sbrDataGuard.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

#Region " formatting "

    Private Sub numVoucherAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numVoucherAmount.LostFocus
        ' On leaving the amount box, a valid number is reformatted with sCurrencyFormat, so 1234.5
        ' shows as 1,234.50 under "n2" with a comma-grouping culture. Invalid text is left as
        ' typed.
        If numVoucherAmount.IsNumber Then
            numVoucherAmount.Text = Strings.Format(CDec(numVoucherAmount.Text), sCurrencyFormat)
        End If
    End Sub

#End Region

#Region " cmn "

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Opens the tutorial address in the default browser; if starting the browser throws,
            ' the same address is shown in a message so the user can open it by hand.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&TopicID=103")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&TopicID=103' with other browser")
        End Try
    End Sub

    Private Sub radGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDiscontinued.CheckedChanged
        ' Toggling the discontinued filter clears the attention list's person filter, reloads both
        ' company and person lists and then refreshes the address and attention text.
        If bNotInitialize And Not bToTextSub Then
            With pncVoucherAttention
                .FindByPersonID = 0
                .LoadPersonName()
            End With
            batReload_fcbVoucherTo()
            batReload_fcbFullName()
            sbrGetAddress_LoadpncMailAttention()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub chkNameOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNameOnly.CheckedChanged
        If bNotInitialize Then
            bNameOnlyChecking = True
            ' Saves the selected position, because reloading under the other display member resets
            ' the selection to value 0; the same index is selected again afterwards.
            iLastMailToIndex = fcbVoucherTo.SelectedIndex
            batReload_fcbVoucherTo()
            fcbVoucherTo.SelectedIndex = iLastMailToIndex
            bNameOnlyChecking = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub chkIndividualLeft_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLeft.CheckedChanged, chkIndividual.CheckedChanged
        ' Runs without the bNotInitialize check, so the person list and address are also rebuilt
        ' when sbrToText_VoucherGrid changes these check boxes.
        batReload_fcbFullName()
        sbrGetAddress_LoadpncMailAttention()
    End Sub

    Private Sub Particular_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoucherAddress.TextChanged, dteVoucherDate.ValueChanged, txtVoucherNote.TextChanged, fcbSymbol.SelectedIndexChanged
        ' Only marks unsaved changes; these fields are not part of fxDataError, so the buttons are
        ' not rechecked.
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim ChangeLabel As New frmChangeLabel
        With ChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog made no change. With rbReverse set, the grid
            ' columns and every translated label are reapplied from the dataset.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdVoucher.ShowColumn = eGridStyle.All
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        ChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The voucher number and printed status appear in the help form only when the current
            ' row already has a voucher.
            If iVoucherID > 0 Then
                With .pnlName
                    .Text = grdVoucher.psVoucherNo
                End With
                With .pnlStatus1
                    If bVoucherPrint Then
                        .Text = clsEagle.譯句子("Printed")
                    Else
                        .Text = clsEagle.譯句子("Not yet Print")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Printed")
                End With
            End If
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

#End Region

#Region " reload fcb "

    Private Sub batReload_fcbVoucherTo()
        With fcbVoucherTo
            .DisplayField = eField.CompanyNameBranch
            ' The check box chooses the display member only. The list's value stays CompanyID, and
            ' after loading the selection is set to value 0.
            If chkNameOnly.Checked Then
                .DisplayMember = "CompanyName"
            Else
                .DisplayMember = "CompanyNameBranch"
            End If
            .ValueMember = "CompanyID"
            If chkDiscontinued.Checked Then
                .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
            .SelectedValue = 0
        End With
    End Sub

    Private Sub batReload_fcbFullName()
        With fcbFullName
            ' With chkIndividual checked, loads persons belonging to the company currently
            ' selected in fcbVoucherTo, and includes people who have left when chkLeft is checked.
            ' Otherwise the list and chkLeft are disabled. Either way the selection ends on value
            ' 0.
            If chkIndividual.Checked Then
                .DisplayField = eField.FullName
                .DisplayMember = "FullName"
                .ValueMember = "PersonID"
                If chkLeft.Checked Then
                    .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                Else
                    .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.No
                End If
                .FindByMasterCompanyID = CType(fcbVoucherTo.SelectedValue, Integer)
                .DisplayField = eField.FullName
                .LoadDataSet()
                .ViewByPersonID = 0
                .Enabled = True
                chkLeft.Enabled = True
            Else
                .ViewByPersonID = -2
                .Enabled = False
                chkLeft.Enabled = False
            End If
            .ViewOrPersonIDZero = True
            .SelectedValue = 0
        End With
    End Sub

#End Region

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' bReset stays True while the fields are cleared, so their change handlers neither set
        ' bDataChanged nor rerun sbrDataGuard. It is cleared before the final sbrDataGuard.
        bReset = True
        iVoucherID = 0
        sVoucherNo = ""
        sVoucherAttention = ""
        dteVoucherDate.Value = Today
        txtVoucherAddress.ResetText()
        txtVoucherNote.ResetText()
        numVoucherAmount.Text = Strings.Format(0, sCurrencyFormat)
        ' For a form opened on a transaction, the caller's person and attention text are restored
        ' instead of being left blank.
        If riTransactID > 0 Then
            With pncVoucherAttention
                .FindByPersonID = riVoucherPerID
                .LoadPersonName()
                .Text = rsVoucherAttention
            End With
        End If
        dcbTransactionDescription.ResetBox()
        chkIndividual.Checked = False
        batReload_fcbVoucherTo()
        bVoucherPrint = False
        bDataChanged = False
        bReset = False
        sbrDataGuard()
        grdVoucher.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle

            iCountAdd = 0
            ' Each pass asks for the next number in the series chosen by the totals: debit 500
            ' against credit 0 takes a payment voucher number, equal totals take a receipt number.
            ' The voucher is then submitted, and the loop repeats while pbExist reports the number
            ' as already taken. It stops after 300 passes.
            Do
                iCountAdd = iCountAdd + 1
                If grdVoucher.pmTransactDebit > grdVoucher.pmTransactCredit Then
                    sVoucherNo = .取下付憑號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixPaymentVoucherLen, iDigitPaymentVoucherLen, sFirstPaymentVoucherNo)
                Else
                    sVoucherNo = .取下收據號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixReceiptLen, iDigitReceiptLen, sFirstReceiptNo)
                End If
                .增憑單(riTransactID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteVoucherDate.Value, sVoucherNo, _
                CType(fcbFullName.SelectedValue, Integer), pncVoucherAttention.Text, fcbVoucherTo.Text, txtVoucherAddress.Text, _
                txtVoucherNote.Text, bIsReceipt, EagleClass.ePOP.NONE)
            Loop Until Not .pbExist Or iCountAdd = 300
            If iCountAdd = 300 Then
                MsgBox(.譯句子("Error when attempt to create Receipt / Payment Voucher No"))
            End If
            If .pbSuccess Then
                ' A new description is not yet in the distinct list, so the list is reloaded to
                ' include it.
                If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then
                    dcbTransactionDescription.LoadDistinctData()
                End If
                With grdVoucher
                    .LoadVoucher()
                    If .VisibleRowCount > 0 Then
                        ' The row is chosen from clsNebula.修超出為正整數, given the previous RowIndex
                        ' and the last index RowCount - 1.
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With
                sbrToText_VoucherGrid()
                bDataChanged = False
                sbrDataGuard()
                btnPrint.Focus()
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click

        With clsEagle

            ' Updates the existing voucher by iVoucherID. The number and the receipt flag are not
            ' passed, so only the date, person, attention, recipient, address and note are sent.
            .改憑單(iVoucherID, mdiBusinessSuite.EMPLOYEE_ID, dteVoucherDate.Value, _
            CType(fcbFullName.SelectedValue, Integer), pncVoucherAttention.Text, fcbVoucherTo.Text, txtVoucherAddress.Text, txtVoucherNote.Text, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                With grdVoucher
                    .LoadVoucher()
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With
                sbrToText_VoucherGrid()
                bDataChanged = False
                sbrDataGuard()
                btnPrint.Focus()
            End If

        End With

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Voucher No. '") & grdVoucher.psVoucherNo & .譯句子("' will be Deleted permanently!"), _
             MsgBoxStyle.OkCancel, .譯句子("Delete Voucher"))
            ' Deletion runs only after OK. A successful delete reloads the grid and moves to its
            ' last row, because the deleted voucher's row position can no longer be relied on.
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪憑單(iVoucherID, mdiBusinessSuite.ORGANIZATION_ID, bIsReceipt, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then
                        dcbTransactionDescription.LoadDistinctData()
                    End If
                    With grdVoucher
                        .LoadVoucher()
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With
                    sbrToText_VoucherGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    btnNext.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim Sheet As New frmVoucherSheet

        With Sheet
            .Icon = Me.Icon
            .riVoucherID = iVoucherID
            .riTransactID = riTransactID
            .rsVoucherNo = sVoucherNo
            .riCurrencyID = CType(fcbSymbol.SelectedValue, Short)
            ' The voucher type follows the same debit-against-credit rule as numbering. Both radio
            ' buttons are disabled so the sheet cannot switch type.
            If grdVoucher.pmTransactDebit > grdVoucher.pmTransactCredit Then
                .Text = clsEagle.譯句子("Payment Voucher for ") & sVoucherNo
                .rsVoucherType = "Payment Voucher"
                .radPaymentVoucher.Checked = True
            Else
                .Text = clsEagle.譯句子("Receipt for ") & sVoucherNo
                .rsVoucherType = "Receipt"
                .radReceipt.Checked = True
            End If
            .radPaymentVoucher.Enabled = False
            .radReceipt.Enabled = False
            .ShowDialog()
        End With
        ' After a print the grid is reloaded, so the row's printed state comes back through
        ' sbrToText_VoucherGrid and sbrDataGuard then locks correcting, deleting and printing.
        If Sheet.rbPrinted Then
            With grdVoucher
                .LoadVoucher()
                If .VisibleRowCount > 0 Then
                    .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End If
            End With
            sbrToText_VoucherGrid()
            sbrDataGuard()
            btnNext.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrGetAddress_LoadpncMailAttention()
        ' The address comes from the selected person when fcbVoucherTo is at index 0 and a person
        ' with an ID above 0 is selected. Otherwise it comes from the caller's rtVoucherAddress
        ' when that is not blank, or else from the selected company.
        If fcbVoucherTo.SelectedIndex = 0 And CType(fcbFullName.SelectedValue, Integer) > 0 Then
            txtVoucherAddress.Text = clsEagle.取人物通信處(CType(fcbFullName.SelectedValue, Integer))
        ElseIf rtVoucherAddress.Trim <> "" Then
            txtVoucherAddress.Text = rtVoucherAddress
        Else
            txtVoucherAddress.Text = clsEagle.取公司通信處(CType(fcbVoucherTo.SelectedValue, Integer))
        End If
        With pncVoucherAttention
            .FindByPersonID = CType(fcbFullName.SelectedValue, Integer)
            .LoadPersonName()
            sVoucherAttention = .Text
        End With
    End Sub

#Region " sub "

    ''' <summary>
    ''' Copies the current grid row into every edit control, with bToTextSub set so none of those
    ''' assignments counts as an edit. Rows that already have a voucher (piVoucherID &gt; 0) supply
    ''' the voucher's own date, person, attention, description and address. Rows without one supply
    ''' the transaction date, a person taken from the caller's riVoucherPerID or from the row's
    ''' piPersonID, and the caller's attention text.
    ''' </summary>
    Private Sub sbrToText_VoucherGrid()
        bToTextSub = True
        With grdVoucher
            .TransferToVariable()
            ' The check boxes are set before both lists are reloaded, because
            ' batReload_fcbFullName reads chkIndividual and chkLeft.
            If .piPersonID > 0 Then
                chkIndividual.Checked = True
            Else
                chkIndividual.Checked = False
            End If
            chkDiscontinued.Checked = .pbDisconCompany
            chkLeft.Checked = .pbDisconPerson
            batReload_fcbVoucherTo()
            batReload_fcbFullName()
            sbrGetAddress_LoadpncMailAttention()

            riTransactID = .piTransactID

            iVoucherID = .piVoucherID

            ' An existing voucher keeps its stored receipt flag. For a row without one, the flag
            ' comes from the totals: debit 300 and credit 0 gives a payment voucher, debit 0 and
            ' credit 300 gives a receipt.
            If iVoucherID > 0 Then
                bIsReceipt = .pbIsReceipt
                If Not bIsReceipt Then
                    .CaptionText = clsEagle.譯句子("Payment Voucher No : ") & .psVoucherNo
                Else
                    .CaptionText = clsEagle.譯句子("Receipt No : ") & .psVoucherNo
                End If
            Else
                If .pmTransactDebit > .pmTransactCredit Then
                    .CaptionText = clsEagle.譯句子("Payment Voucher No : ") & .psVoucherNo
                    bIsReceipt = False
                Else
                    .CaptionText = clsEagle.譯句子("Receipt No : ") & .psVoucherNo
                    bIsReceipt = True
                End If
            End If
            fcbSymbol.SelectedValue = .piCurrencyID
            sVoucherNo = .psVoucherNo

            fcbVoucherTo.SelectedValue = grdVoucher.piCompanyID
            If iVoucherID > 0 Then
                dteVoucherDate.Value = .pyVoucherDate
                With fcbVoucherTo
                    ' A company ID of 0 means the recipient is free text, so the selection is
                    ' cleared with -1 and the stored name is typed in.
                    If grdVoucher.piCompanyID = 0 Then
                        .SelectedValue = -1
                        .Text = grdVoucher.psVoucherTo
                    End If
                End With
                If .piVoucherPerID > 0 Then
                    chkIndividual.Checked = True
                Else
                    chkIndividual.Checked = False
                End If
                fcbFullName.SelectedValue = .piVoucherPerID
                With pncVoucherAttention
                    .FindByPersonID = CType(fcbFullName.SelectedValue, Integer)
                    .LoadPersonName()
                    sVoucherAttention = grdVoucher.psVoucherAttention
                    ' Clearing the selection before setting Text keeps the stored attention text,
                    ' even when it does not match a listed name.
                    .SelectedValue = -1
                    .Text = sVoucherAttention
                End With
                dcbTransactionDescription.Text = .psTransactDescription
            Else
                dteVoucherDate.Value = .pyTransactDate
                With fcbVoucherTo
                    If grdVoucher.piCompanyID = 0 Then
                        .SelectedValue = -1
                        .Text = rsVoucherTo
                    End If
                End With
                If bCallForm Then
                    If riVoucherPerID > 0 Then
                        chkIndividual.Checked = True
                    Else
                        chkIndividual.Checked = False
                    End If
                    fcbFullName.SelectedValue = riVoucherPerID
                Else
                    If .piPersonID > 0 Then
                        chkIndividual.Checked = True
                    Else
                        chkIndividual.Checked = False
                    End If
                    fcbFullName.SelectedValue = .piPersonID
                End If
                With pncVoucherAttention
                    .FindByPersonID = CType(fcbFullName.SelectedValue, Integer)
                    .LoadPersonName()
                    sVoucherAttention = rsVoucherAttention
                    .SelectedValue = -1
                    .Text = sVoucherAttention
                End With
                With dcbTransactionDescription
                    .ResetBox()
                    dcbTransactionDescription.Text = grdVoucher.psTransactDescription
                End With
            End If
            ' Debit and credit are added together, so a row with debit 250 and credit 0 shows 250
            ' formatted with sCurrencyFormat.
            numVoucherAmount.Text = Strings.Format(.pmTransactDebit + .pmTransactCredit, sCurrencyFormat)
            If iVoucherID > 0 Then
                txtVoucherAddress.Text = .ptVoucherAddress
            End If
            txtVoucherNote.Text = .ptTransactVoucherNote
            bVoucherPrint = .pbVoucherPrint

            ' The recipient label follows the totals as well: "Pay to" when debit exceeds credit,
            ' and "Receive from" otherwise, including when they are equal.
            If .pmTransactDebit > .pmTransactCredit Then
                infVoucherTo.Text = clsEagle.譯句子("Pay to")
            Else
                infVoucherTo.Text = clsEagle.譯句子("Receive from")
            End If
        End With
        ' Resetting bDataChanged at the end drops any change flags raised while the row was being
        ' copied.
        bDataChanged = False
        bToTextSub = False

    End Sub

    Private Function fxDataError() As Boolean
        ' The data counts as incomplete when both the recipient and the attention text are blank,
        ' when the description is blank or when the amount box reports an error. A blank recipient
        ' with attention text filled in still passes.
        If (Trim(fcbVoucherTo.Text) = "" And Trim(pncVoucherAttention.Text) = "") Or Trim(dcbTransactionDescription.Text) = "" Or numVoucherAmount.IsError Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub sbrDataGuard()
        ' Does nothing during a reset, while the grid row is being copied or before
        ' initialization, so the buttons keep their last state in those windows.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If fxDataError() Then
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                ' Even with incomplete data, an existing voucher that has not been printed can
                ' still be deleted.
                If iVoucherID > 0 And Not bVoucherPrint Then
                    btnDelete.Enabled = True
                Else
                    btnDelete.Enabled = False
                End If
                btnPrint.Enabled = False
            Else
                ' With complete data, an existing unprinted voucher can be corrected, deleted or
                ' printed, while a printed one locks all three. Add is enabled only for a row
                ' without a voucher that belongs to a transaction (riTransactID > 0).
                If iVoucherID > 0 Then
                    btnAdd.Enabled = False
                    If bVoucherPrint Then
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                        btnPrint.Enabled = False
                    Else
                        btnCorrect.Enabled = True
                        btnDelete.Enabled = True
                        btnPrint.Enabled = True
                    End If
                Else
                    If riTransactID > 0 Then
                        btnAdd.Enabled = True
                    Else
                        btnAdd.Enabled = False
                    End If
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                    btnPrint.Enabled = False
                End If
            End If
        End If
    End Sub

#End Region

End Class
