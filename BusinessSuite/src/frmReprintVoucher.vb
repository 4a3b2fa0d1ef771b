' Lists the organization's receipt or payment vouchers within the current data period, filtered to
' those flagged as printed, and lets the user clear a selected voucher's printed flag. On load,
' connection settings go to the helper objects and to the voucher combo box, which then loads its
' list. After that come optional tooltips, form translation and the voucher number layout; only
' then does the form accept radio-button changes. Every route that changes the selection ends by
' calling sbrDataGuard and sbrVariable, so the reprint button and the design-mode caption follow
' the selected voucher id.
Imports System.Data.SqlClient

Public Class frmReprintVoucher
    Inherits System.Windows.Forms.Form

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim iLastReceiptID As Integer
    ''' <summary>
    ''' Stays False until the Load handler finishes, so radio CheckedChanged events raised while the
    ''' form is being built do not reload the combo box.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim mbrOkCancel As MsgBoxResult
    Dim ctlForm As Control
    Dim ctlContainer As Control

    'variables
    Dim sFirstReceiptNo As String 'default receipt no for the organizaation
    Dim iPrefixLen As Short
    Dim iDigitLen As Short 'length of digit for the no
    Dim iReceiptNoLen As Short 'receipt and payment voucher no length
    Dim MDI As mdiBusinessSuite = New mdiBusinessSuite
    ''' <summary>
    ''' In DESIGN mode only, shows the selected voucher id and the organization id in the title bar.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "VouID:" & CStr(fcbVoucherNo.SelectedValue) & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub
    Private Sub sbrApplyConfig()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        ' The display field is set both before and after the filters, and LoadDataSet runs last so
        ' the query uses all of them.
        With fcbVoucherNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.VoucherNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByVoucherType = EagleControlLibrary.FieldComboBox.eVoucherType.Receipt
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.VoucherNo
            .LoadDataSet()
        End With
    End Sub
    Private Sub sbrControlSetting()
        'write any tooltips to any object if required
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets a tooltip on the control, then recurses into its children when its exact runtime type
    ''' is listed in ContainerType. Array.IndexOf compares types for equality, so a subclass of a
    ''' listed container is not descended into.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlControl As Control
        ctlControl = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))
        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType()) >= 0 Then
            For Each ctlContainer In ctlControl.Controls
                Call sbrScanControl(ctlContainer)
            Next
        End If
        ctlControl = Nothing
    End Sub
    ''' <summary>
    ''' Works out how long a typed voucher number must be before KeyUp will look it up.
    ''' </summary>
    Private Sub sbrApplyInitialize()
        With clsEagle
            'receipt is actually use as receipt and payment voucher since these 2 item have same pattern
            .讀自動號碼("Receipt No", mdiBusinessSuite.ORGANIZATION_ID)
            If .pbDataRead = False Then
                ' Fallback when no numbering record was read: organization 5 gives "R05000001".
                sFirstReceiptNo = "R" & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "000001"
            Else
                sFirstReceiptNo = .psFirstNo
            End If
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            ' Total length is prefix plus two organization digits plus the running digits; for
            ' example, prefix 1 and digits 6 give 9, the length of "R05000001".
            iReceiptNoLen = .piPrefixLength + 2 + .piDigitLength
        End With
    End Sub
    ''' <summary>
    ''' Order matters: sbrApplyConfig must load the combo before sbrDataGuard reads its
    ''' SelectedValue, and bNotInitialize is raised only after setup.
    ''' </summary>
    Private Sub frmResetReceiptOrderLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Call sbrApplyInitialize()
        bNotInitialize = True
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    ''' <summary>
    ''' Removes this form's name from the parent's open-forms list when the form closes.
    ''' </summary>
    Private Sub frmReprintReceipt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'add to change parent form array
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    Private Sub fcbReceiptNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbVoucherNo.SelectedIndexChanged
        ' Refreshes only when the selected value is numeric and the combo's NotLoadDataSet flag is
        ' set.
        If IsNumeric(fcbVoucherNo.SelectedValue) And fcbVoucherNo.NotLoadDataSet Then
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbReceiptNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbVoucherNo.KeyUp
        ' Looks up the voucher only once the trimmed text reaches exactly iReceiptNoLen
        ' characters, so partial typing leaves the selection unchanged.
        If Trim(fcbVoucherNo.Text).Length = iReceiptNoLen Then
            'change the value of the combo box
            fcbVoucherNo.SelectedValue = clsEagle.取憑單證(fcbVoucherNo.Text)
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler; each checked one reloads the list with its voucher
    ''' type.
    ''' </summary>
    Private Sub radVoucher_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPaymentVoucher.CheckedChanged, radReceipt.CheckedChanged
        If bNotInitialize Then
            If radReceipt.Checked Then
                With fcbVoucherNo
                    .FindByVoucherType = EagleControlLibrary.FieldComboBox.eVoucherType.Receipt
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.VoucherNo
                    .LoadDataSet()
                End With
            End If
            If radPaymentVoucher.Checked Then
                With fcbVoucherNo
                    .FindByVoucherType = EagleControlLibrary.FieldComboBox.eVoucherType.PaymentVoucher
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.VoucherNo
                    .LoadDataSet()
                End With
            End If
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmEditForm As New frmChangeLabel
        With frmEditForm
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means nothing is applied; otherwise the affected controls are
            ' relabelled and clsEagle is given the translation dataset again.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        frmEditForm.Dispose()
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' The form name is passed as both keys, so the help shown is for the whole form.
            Call clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim LstBoxObjCollection As ListBox.ObjectCollection = .lstStatus.Items
            LstBoxObjCollection = Nothing
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub
    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        ' The prompt text is translated in pieces around the voucher number, which stays
        ' untranslated.
        mbrOkCancel = MsgBox(clsEagle.譯句子("Receipt # '") & fcbVoucherNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Reprint Receipt"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbVoucherNo
                ' The list is reloaded afterwards so it reflects the changed flag, and then the
                ' button state is re-evaluated.
                clsEagle.標憑單已列印(CInt(.SelectedValue), False) '將狀態"更改"為尚未列印
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.VoucherNo
                .LoadDataSet()
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' A Nothing selection converts to 0 under CInt, so the reprint button is disabled whenever no
    ''' voucher with a positive id is selected.
    ''' </summary>
    Private Sub sbrDataGuard()
        If CInt(fcbVoucherNo.SelectedValue) > 0 Then
            btnAllowRePrint.Enabled = True
        Else
            btnAllowRePrint.Enabled = False
        End If
    End Sub
End Class
