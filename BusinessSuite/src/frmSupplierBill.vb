' Windows form for building supplier bills. The user picks a supplier, creates or opens a bill
' instruction, then adds rows from grdMaterialReceive (receive lines still to bill) to
' grdSupplierBill (lines already on the chosen bill), one at a time, by receive number or by
' purchase number. The sbrToText routines copy the current row of either grid into the form's
' fields and shared ids, and most handlers then call sbrDataGuard, which enables controls
' according to whether a bill is chosen and whether payment on it has started. The flags
' bNotInitialize, bReset, bToTextSub and bReadInstruction are raised while code itself changes
' controls, so change handlers skip their work and do not mark the bill as edited. Database work
' goes through clsEagle, whose pbSuccess result decides whether the follow-up reloads run.
Option Strict Off
Option Explicit On

Imports EagleControlLibrary
Imports NebulaClassLibrary

Public Class frmSupplierBill

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' clsEagle is given its connection settings in sbrApplyOption, which Load runs before any
    ''' other call on it; clsMDI supplies help tips, translation and saved control values.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Permission level read in sbrApplyOption; sbrApplyConfig forces it to 0 when FinanceToolLic
    ''' is below 1, so the later "&gt;= 3" checks in sbrDataGuard then always fail.
    ''' </summary>
    Private alFinanceTool As Byte
    ''' <summary>
    ''' Number of currency decimals; sCurrencyFormat is built from it, so it also sets the rounding
    ''' of every amount written into a text box.
    ''' </summary>
    Private iCurrencyDecimal As Byte
    ''' <summary>
    ''' Offset passed to the auto bill-number builder in btnNew_Click; it rises by one per attempt
    ''' and stops the loop at 300.
    ''' </summary>
    Private iSecondAdd As Double
    Private iSupplierCurID As Short         'attain from Supplier Bill indicate
    ''' <summary>
    ''' Day count added to the bill date to give the payment date; refreshed from
    ''' clsEagle.piPaymentTerm whenever a payment mode is read.
    ''' </summary>
    Private iPaymentTerm As Short
    ''' <summary>
    ''' iReceiveID, iReceiveInstID and iBillID are filled by the two sbrToText routines and used by
    ''' the add and delete buttons.
    ''' </summary>
    Private iReceiveID As Integer
    Private iReceiveInstID As Integer
    ''' <summary>
    ''' Zero while the current row comes from grdMaterialReceive (sbrToText_MaterialReceive clears
    ''' it), the bill item id when it comes from grdSupplierBill; sbrDataGuard uses this to enable
    ''' either btnAdd or btnDelete.
    ''' </summary>
    Private iBillID As Integer
    Private sBillNo As String
    Private mSurcharge As Decimal

    ''' <summary>
    ''' True once the bill's paid amount is non-zero; sbrDataGuard then locks the bill items and
    ''' dates.
    ''' </summary>
    Private bBillPaymentStart As Boolean
    ''' <summary>
    ''' Shared result of the four fx...In_grd lookup functions.
    ''' </summary>
    Private bContainInDataSet As Boolean
    ''' <summary>
    ''' When set, payment modes are looked up with organisation 0 instead of the current
    ''' organisation.
    ''' </summary>
    Private bPaySameHQ As Boolean

    ''' <summary>
    ''' Format strings like "n2" or "p1", built in sbrApplyOption from organisation options and used
    ''' by every Format call in the form.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sCurrencyFormat As String
    Private sPercentFormat As String
    Private sDateFormat As String

    ''' <summary>
    ''' Stays False until Load has filled the grids and text; most handlers check it, so events
    ''' raised while the form is being set up are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Read in chkShowBillPaymentDone_CheckedChanged: while it is False, reloading the bill list
    ''' also clears the bill selection.
    ''' </summary>
    Private bKeyUpEvent As Boolean
    ''' <summary>
    ''' Set by a grid's CurrentCellChanged so the MouseUp of the same click does not refresh the
    ''' fields a second time.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' bReset, bToTextSub and bReadInstruction are each True only inside batReset, an sbrToText
    ''' routine or the bill-load block, so handlers fired by those programmatic changes skip work
    ''' and leave bInstructionChanged alone.
    ''' </summary>
    Private bReset As Boolean
    Private bToTextSub As Boolean
    ''' <summary>
    ''' bReceiveNoSelect and bPurchaseNoSelect stop the receive and purchase combos from clearing
    ''' each other back when one handler sets the other to 0.
    ''' </summary>
    Private bReceiveNoSelect As Boolean
    Private bPurchaseNoSelect As Boolean
    ''' <summary>
    ''' Set by edits to the bill date, payment date or remark; the Closing handler asks before
    ''' discarding when it is True, and saving or loading a bill clears it.
    ''' </summary>
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean

    ''' <summary>
    ''' Loop variables for the lookup functions that scan grid DataSet rows.
    ''' </summary>
    Private rwMaterialReceive As DataRow
    Private rwSupplierBill As DataRow
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    ''' <summary>
    ''' Loop variables for the recursive control scan that attaches tool tips.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
    Private MDI As New mdiBusinessSuite

#Region " Sub / Function - System Related "
    ''' <summary>
    ''' In design mode the caption shows the current bill instruction, bill, receive instruction and
    ''' receive ids, refreshed after each state change.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "BilInst:" & fcbBillNo.SelectedValue & _
                    "  Bil:" & iBillID & _
                    "  RecInst:" & iReceiveInstID & _
                    "  Rec:" & iReceiveID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, which uses the format strings, bPaySameHQ and alFinanceTool
    ''' set here.
    ''' </summary>
    Private Sub sbrApplyOption()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The option value is appended to "n", so an option of 2 gives "n2" and 1234.5 is
            ' shown as 1,234.50.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            iCurrencyDecimal = CByte(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            ' Both date pickers show dates in the organisation's chosen format.
            dteBillDate.CustomFormat = sDateFormat
            dtePaymentDate.CustomFormat = sDateFormat
            bPaySameHQ = CBool(.取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID))
            alFinanceTool = .取用戶權限_金融公具(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub

    ''' <summary>
    ''' Configures the deposit button and points every combo and grid at the server, organisation
    ''' and data period; the combos load their lists here, while the grids only get their filters
    ''' and are loaded later.
    ''' </summary>
    Private Sub sbrApplyConfig()
        ' FinanceToolLic 1 or more with a permission of 3 or more gives a visible, enabled button;
        ' license 1 with permission 2 gives a visible but disabled button; license 0 hides it and
        ' zeroes the permission.
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("FinanceToolLic")) >= 1 Then
            btnDeductFromDeposit.Visible = True
            If alFinanceTool >= 3 Then
                btnDeductFromDeposit.Enabled = True
            Else
                btnDeductFromDeposit.Enabled = False
            End If
        Else
            btnDeductFromDeposit.Visible = False
            alFinanceTool = 0
        End If

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.SUPPLIER
            .FindByDisconMasters = FieldComboBox.eBoolean.NO
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbSupplierWithReceiveUnPaid
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByDone = FieldComboBox.eBoolean.NO
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With fcbReceiveNoToBill
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ReceiveNoToBill
            .FindByBillOrgID = mdiBusinessSuite.ORGANIZATION_ID
            ' Receive, purchase and bill combos and both grids are limited to the start and end
            ' dates of mdiBusinessSuite.DATA_PERIOD.
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.ReceiveNoToBill
            .LoadDataSet()
            .ViewOrReceiveInstIDZero = True
        End With

        With fcbPurchaseNoToBill
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.PurchaseNoToBill
            .FindByBillOrgID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.PurchaseNoToBill
            .LoadDataSet()
            .ViewOrPurchaseInstIDZero = True
        End With

        With fcbBillNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.BillNoToBill
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = FieldComboBox.eBoolean.NO
            .FindByBill = FieldComboBox.eBoolean.YES
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.BillNoToBill
            .LoadDataSet()
        End With

        With fcbPaymentMode
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.PaymentMode
            ' With bPaySameHQ the payment mode list is searched with organisation 0 rather than
            ' this organisation.
            If bPaySameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.PaymentMode
            .LoadDataSet()
        End With

        With grdMaterialReceive
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = MaterialReceiveGrid.eGridStyle.SupplierBill_Auto
            .CurrencyFormat = sCurrencyFormat
            .MaterialQuantityFormat = sMaterialQuantityFormat
            ' Only receive lines that are ready to bill and not yet billed for this organisation
            ' and period are listed.
            .FindByBillOrgID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscrepancyInstID = -2
            .FindByBillDone = MaterialReceiveGrid.eBoolean.NO
            .FindByReadyToBill = MaterialReceiveGrid.eBoolean.YES
            .FindFromReceiveDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillReceiveDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .ShowColumn = MaterialReceiveGrid.eGridStyle.SupplierBill_Auto
        End With

        With grdSupplierBill
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = SupplierBillGrid.eGridStyle.NORMAL
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromBillDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillBillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .ShowColumn = SupplierBillGrid.eGridStyle.NORMAL
        End With
    End Sub

    ''' <summary>
    ''' Walks every top-level control; sbrScanControl descends into containers.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets each control's tool tip from the translated help text for this form and control name,
    ''' then recurses into children when the control's type is listed in clsMDI.ContainerType.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlTemp As Control = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlTemp.Name)))
        If Array.IndexOf(clsMDI.ContainerType, ctlTemp.GetType) >= 0 Then
            For Each ctlContainer In ctlTemp.Controls
                Call sbrScanControl(ctlContainer)
            Next
        End If
        ctlTemp = Nothing
    End Sub

    ''' <summary>
    ''' Restores saved control values for this form from PARAMETER_HASHTABLE; called on load and
    ''' after btnNext resets the form.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Only chkLockPayment's state is stored, under a key built from organisation, form and control
    ''' name, and the whole table is then written to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkLockPayment.Name, ""), chkLockPayment.Checked.ToString)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    ''' <summary>
    ''' Load order matters: options, config, tool tips and translation first, then the initial grid
    ''' loads, and only then is bNotInitialize raised so later events are handled.
    ''' </summary>
    Private Sub frmSupplierBillLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")

        ' -1 makes the dependent combos show no supplier's entries until a supplier is chosen.
        fcbReceiveNoToBill.ViewBySupplierID = -1
        fcbBillNo.ViewBySupplierID = -1
        fcbPurchaseNoToBill.ViewBySupplierID = -1

        ' Loads both grids while bNotInitialize is still False, so their cell-change events do
        ' nothing.
        Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
        Call batReload_grdSupplierBill_ViewReceivePurchaseNo()

        bNotInitialize = True

        Call sbrToText_SupplierBill()
        Call sbrToText_MaterialReceive()

        With clsEagle
            ' Reads payment mode 0 to get a starting payment term for the date arithmetic.
            .讀付款(0)
            iPaymentTerm = .piPaymentTerm
        End With

        sbrApplyParameter()

        bInstructionChanged = False
        bItemChanged = False

        Call sbrDataGuard()
        Call sbrVariable()

        fcbSupplierWithReceiveUnPaid.Focus()
    End Sub

    ''' <summary>
    ''' Closing a bill that has no items requires removing it: OK removes the instruction and
    ''' closes, Cancel keeps the form open. Otherwise unsaved instruction edits prompt Yes/No. When
    ''' the close goes ahead, the form name is taken out of FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmSupplierBill_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        With clsEagle
            ' VB "And" evaluates both sides, so grdSupplierBill.DataSet must already be loaded
            ' even when no bill is selected.
            If CInt(fcbBillNo.SelectedValue) > 0 And grdSupplierBill.DataSet.Tables("dtSupplierBill_MaterialReceive").Rows.Count = 0 Then
                mbrOkCancel = MsgBox(.譯句子("Bill No '") & fcbBillNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OkCancel, .譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    Call .除供應商帳單指示(CInt(fcbBillNo.SelectedValue), EagleClass.ePOP.ALL)
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                If bInstructionChanged Then
                    mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
                    If mbrYesNo = MsgBoxResult.No Then
                        e.Cancel = True
                    Else
                        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                    End If
                Else
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            End If
        End With
    End Sub
#End Region
#Region " Sub / Function - Grid Related "

    ''' <summary>
    ''' Acts only when the grid is not loading (NotLoadDataSet) and the form is initialised;
    ''' bCellChange marks the click as handled for the MouseUp that follows.
    ''' </summary>
    Private Sub grdMaterialReceive_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.CurrentCellChanged
        If grdMaterialReceive.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_MaterialReceive()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers clicks that did not move the current cell, such as clicking the current row again;
    ''' the flag is cleared after every MouseUp either way.
    ''' </summary>
    Private Sub grdMaterialReceive_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialReceive.MouseUp
        If bCellChange = False Then
            Call sbrToText_MaterialReceive()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column layout after a resize so column widths follow the grid size.
    ''' </summary>
    Private Sub grdMaterialReceive_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.SizeChanged
        With grdMaterialReceive
            If bNotInitialize Then
                .ShowColumn = MaterialReceiveGrid.eGridStyle.SupplierBill_Auto
            End If
        End With
    End Sub

    ''' <summary>
    ''' sbrToText_SupplierBill is skipped when the bill grid has no visible rows, so the fields keep
    ''' the material-receive values.
    ''' </summary>
    Private Sub grdSupplierBill_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.CurrentCellChanged
        If grdSupplierBill.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            If grdSupplierBill.VisibleRowCount > 0 Then
                Call sbrToText_SupplierBill()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdSupplierBill_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSupplierBill.MouseUp
        If bCellChange = False Then
            If grdSupplierBill.VisibleRowCount > 0 Then
                Call sbrToText_SupplierBill()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdSupplierBill_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.SizeChanged
        With grdSupplierBill
            If bNotInitialize Then
                .ShowColumn = SupplierBillGrid.eGridStyle.NORMAL
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clearing the flag when focus leaves either grid stops a stale flag from swallowing the next
    ''' click's refresh.
    ''' </summary>
    Private Sub grdMaterialReceiveBill_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.Leave, grdSupplierBill.Leave
        bCellChange = False
    End Sub

#End Region
#Region " Sub / Function - Combo Boxes Related "
    ''' <summary>
    ''' Changing the field filter resets the supplier combo to its first entry and limits it to
    ''' suppliers with that field; for a field id above 0 the selection is then set to 0.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If fcbFieldWithSupplier.NotSystemChange And bNotInitialize Then
            With fcbSupplierWithReceiveUnPaid
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Supplier 0 means none: the dependent combos go back to -1 and the currency label is cleared.
    ''' Otherwise they are filtered by the supplier and its currency is shown.
    ''' </summary>
    Private Sub fcbSupplierWithReceive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithReceiveUnPaid.SelectedIndexChanged
        If fcbSupplierWithReceiveUnPaid.NotSystemChange And bNotInitialize Then
            With fcbSupplierWithReceiveUnPaid
                If CInt(.SelectedValue) = 0 Then
                    iSupplierCurID = 0
                    fcbReceiveNoToBill.ViewBySupplierID = -1
                    fcbPurchaseNoToBill.ViewBySupplierID = -1
                    fcbBillNo.ViewBySupplierID = -1
                    dtePaymentDate.Value = Today
                    pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
                Else
                    fcbReceiveNoToBill.ViewBySupplierID = CInt(.SelectedValue)
                    fcbPurchaseNoToBill.ViewBySupplierID = CInt(.SelectedValue)
                    fcbBillNo.ViewBySupplierID = CInt(.SelectedValue)
                    iSupplierCurID = clsEagle.取供應商貨幣證(CInt(.SelectedValue))
                    pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & _
                                       clsEagle.取貨幣名稱(iSupplierCurID)
                End If
            End With

            ' The receive, purchase and bill selections are cleared because they belonged to the
            ' previous supplier.
            fcbReceiveNoToBill.SelectedValue = 0
            fcbPurchaseNoToBill.SelectedValue = 0
            fcbBillNo.SelectedValue = 0

            Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
            Call sbrToText_MaterialReceive()

            ' Switching supplier drops the unsaved-change flag, so no exit prompt follows.
            bInstructionChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a receive number clears the purchase number, and both grids show only that receive
    ''' instruction. bReceiveNoSelect is raised while the purchase combo is set to 0, so its handler
    ''' does not clear the receive combo back.
    ''' </summary>
    Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNoToBill.SelectedIndexChanged
        If fcbReceiveNoToBill.NotSystemChange And bNotInitialize And bPurchaseNoSelect = False Then
            bReceiveNoSelect = True
            fcbPurchaseNoToBill.SelectedValue = 0

            mSurcharge = 0.0

            With grdMaterialReceive
                .ViewByReceiveInstID = CInt(fcbReceiveNoToBill.SelectedValue)
                .ViewByPurchaseInstID = 0
            End With
            Call sbrToText_MaterialReceive()

            With grdSupplierBill
                .ViewByReceiveInstID = CInt(fcbReceiveNoToBill.SelectedValue)
                .ViewByPurchaseInstID = 0
            End With
            Call sbrToText_SupplierBill()

            bReceiveNoSelect = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the receive handler: a purchase number clears the receive number and filters both
    ''' grids by the purchase instruction, with bPurchaseNoSelect blocking the echo.
    ''' </summary>
    Private Sub fcbPurchaseNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPurchaseNoToBill.SelectedIndexChanged
        If fcbPurchaseNoToBill.NotSystemChange And bNotInitialize And bReceiveNoSelect = False Then
            bPurchaseNoSelect = True
            fcbReceiveNoToBill.SelectedValue = 0
            With clsEagle
            End With

            With grdMaterialReceive
                .ViewByReceiveInstID = 0
                .ViewByPurchaseInstID = CInt(fcbPurchaseNoToBill.SelectedValue)
            End With
            Call sbrToText_MaterialReceive()

            With grdSupplierBill
                .ViewByReceiveInstID = 0
                .ViewByPurchaseInstID = CInt(fcbPurchaseNoToBill.SelectedValue)
            End With
            Call sbrToText_SupplierBill()

            bPurchaseNoSelect = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected bill instruction into the form. bReadInstruction is raised while the
    ''' payment mode and dates are set, so their handlers neither recompute the payment date nor
    ''' mark the bill as changed.
    ''' </summary>
    Private Sub fcbBillNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillNo.SelectedIndexChanged
        If fcbBillNo.NotSystemChange And bNotInitialize Then
            With clsEagle
                .讀供應商帳單指示(CInt(fcbBillNo.SelectedValue))
                bReadInstruction = True
                ' Bill 0 gets payment mode 0; any other bill uses the payment mode stored on the
                ' instruction.
                If CInt(fcbBillNo.SelectedValue) = 0 Then
                    fcbPaymentMode.SelectedValue = 0
                Else
                    fcbPaymentMode.SelectedValue = .piPaymentID
                End If
                dteBillDate.Value = .pyBillDate
                dtePaymentDate.Value = .pyPaymentDate
                numBillInstAmount.Text = Format(.pmBillInstAmount, sCurrencyFormat)
                numBillInstPaid.Text = Format(.pmBillInstPaid, sCurrencyFormat)
                ' A paid amount of 0 leaves the bill editable; any other amount, such as 50.00,
                ' marks payment as started and sbrDataGuard locks the items.
                If .pmBillInstPaid = 0 Then
                    bBillPaymentStart = False
                Else
                    bBillPaymentStart = True
                End If
                ' The payment term is read only after the combo holds the bill's payment mode.
                .讀付款(CShort(fcbPaymentMode.SelectedValue))
                iPaymentTerm = .piPaymentTerm
                bReadInstruction = False
                numTotalDeposit.Text = Format(.算供應商帳單指示_指示貨幣_總攤付(CInt(fcbBillNo.SelectedValue), iSupplierCurID), sCurrencyFormat)
            End With

            ' Both grids are reloaded for the new bill; the bill grid's fields are copied only
            ' when it has rows.
            Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
            Call sbrToText_MaterialReceive()
            Call batReload_grdSupplierBill_ViewReceivePurchaseNo()

            If grdSupplierBill.VisibleRowCount > 0 Then
                Call sbrToText_SupplierBill()
            End If

            bInstructionChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbBillNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbBillNo.KeyUp
        If Trim(fcbBillNo.Text).Length > 2 And CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) > 0 Then

        End If
    End Sub

    ''' <summary>
    ''' Ignored during reset and while a bill is being read. Otherwise the payment date becomes bill
    ''' date plus term: a 30-day term on a bill dated the 1st gives a payment date 30 days later.
    ''' </summary>
    Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged
        If bNotInitialize And Not bReset And Not bReadInstruction Then
            With clsEagle
                .讀付款(CShort(fcbPaymentMode.SelectedValue))
                iPaymentTerm = .piPaymentTerm
            End With
            dtePaymentDate.Value = DateAdd(DateInterval.Day, iPaymentTerm, dteBillDate.Value.Date)

            ' When the change came from sbrToText_MaterialReceive, the reload is skipped, because
            ' that routine is itself running from a grid refresh.
            If Not bToTextSub Then
                Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                Call sbrToText_MaterialReceive()
                Call sbrDataGuard()
                Call sbrVariable()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the supplier and bill lists so they either include or leave out completed bills,
    ''' then filters them again by the current field and supplier.
    ''' </summary>
    Private Sub chkShowBillPaymentDone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowBillPaymentDone.CheckedChanged
        If bNotInitialize Then
            With fcbSupplierWithReceiveUnPaid
                .DisplayField = FieldComboBox.eField.CompanyNameBranch
                .FindByDone = FieldComboBox.eBoolean.NO
                If chkShowBillPaymentDone.Checked Then
                    .FindByDone = FieldComboBox.eBoolean.YES
                Else
                    .FindByDone = FieldComboBox.eBoolean.NO
                End If
                .DisplayField = FieldComboBox.eField.CompanyNameBranch
                .LoadDataSet()
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With

            With fcbBillNo
                .DisplayField = FieldComboBox.eField.BillNoToBill
                If chkShowBillPaymentDone.Checked Then
                    .FindByDone = FieldComboBox.eBoolean.YES
                Else
                    .FindByDone = FieldComboBox.eBoolean.NO
                End If
                .DisplayField = FieldComboBox.eField.BillNoToBill
                .LoadDataSet()
                ' Supplier 0 shows no bills (-1); otherwise only that supplier's bills are shown.
                If CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = CInt(fcbSupplierWithReceiveUnPaid.SelectedValue)
                End If
                If bKeyUpEvent = False Then
                    .SelectedValue = 0
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' The lock option changes the payment filter in batReloadView_grdMaterialReceive_..., so the
    ''' receive grid is reloaded.
    ''' </summary>
    Private Sub chkLockPayment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLockPayment.CheckedChanged
        If bNotInitialize Then
            Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
            Call sbrToText_MaterialReceive()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A user edit of the bill date moves the payment date by the current term and marks the
    ''' instruction as changed.
    ''' </summary>
    Private Sub dteBillDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteBillDate.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            dtePaymentDate.Value = DateAdd(DateInterval.Day, iPaymentTerm, dteBillDate.Value.Date)
            bInstructionChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Remark and payment date edits mark the instruction as changed. The payment date set by code
    ''' in dteBillDate_ValueChanged also arrives here, which sets the flag again.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillRemark.TextChanged, dtePaymentDate.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Note edits count only while a bill is selected.
    ''' </summary>
    Private Sub txtBillNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillNote.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub And CInt(fcbBillNo.SelectedValue) > 0 Then
            bItemChanged = True
        End If
    End Sub
#End Region
#Region " Sub / Function - Menu Related "
    ''' <summary>
    ''' Lets the user relabel controls; a non-empty new text is applied to the affected controls,
    ''' and a reverse change also reapplies the grid layouts and retranslates the whole form.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            If Not (.rsNewText = "") Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterialReceive.ShowColumn = MaterialReceiveGrid.eGridStyle.SupplierBill_Auto
                    grdSupplierBill.ShowColumn = SupplierBillGrid.eGridStyle.NORMAL
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the help dialog from clsEagle's help text. The name panel prefers the bill grid's
    ''' material and falls back to the receive grid's; the status panel is filled only when the bill
    ''' has items.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim HelpForm As New frmHelp

        With HelpForm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .pnlName
                If grdSupplierBill.psMaterialNameNo = "" Then
                    .Text = grdMaterialReceive.psMaterialNameNo
                Else
                    .Text = grdSupplierBill.psMaterialNameNo
                End If
            End With

            If grdSupplierBill.VisibleRowCount > 0 Then
                With .pnlStatus1
                    If bBillPaymentStart Then
                        .Text = clsEagle.譯句子("Payment started")
                    Else
                        .Text = clsEagle.譯句子("Not yet pay")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if start")
                End With
            End If

            .ShowDialog()

        End With
        HelpForm.Dispose()
    End Sub
#End Region
#Region " Sub / Function - Data Related "
    ''' <summary>
    ''' Returns the form to its no-bill state. bReset is held True throughout, so handlers fired by
    ''' the control changes below do nothing.
    ''' </summary>
    Private Sub batReset()
        bReset = True

        iReceiveID = 0
        iReceiveInstID = 0
        iBillID = 0
        iSupplierCurID = 0
        iPaymentTerm = 0
        sBillNo = ""

        ' Keeps the date from falling below the picker's MinDate.
        With dteBillDate
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With

        With dtePaymentDate
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With
        numBillInstAmount.Text = Format(0, sCurrencyFormat)
        numBillInstPaid.Text = Format(0, sCurrencyFormat)
        numTotalDeposit.Text = Format(0, sCurrencyFormat)
        txtBillRemark.ResetText()

        ' Reloads the supplier list and clears its selection while keeping the field filter.
        With fcbSupplierWithReceiveUnPaid
            .LoadDataSet()
            .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            .ResetBox()
        End With


        With fcbReceiveNoToBill
            .ViewBySupplierID = -1
        End With

        With fcbPurchaseNoToBill
            .ViewBySupplierID = -1
        End With
        mSurcharge = 0.0

        ' bBillPaymentStart is read here before it is cleared below; the bill list is reloaded
        ' only when the previous bill had payments.
        With fcbBillNo
            If bBillPaymentStart Then
                .LoadDataSet()
            End If
            .ViewBySupplierID = -1
            .ResetBox()
        End With

        fcbPaymentMode.SelectedValue = 0

        ' The grids reload with supplier 0 and bill 0, so both are filtered to -1.
        Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
        Call batReload_grdSupplierBill_ViewReceivePurchaseNo()

        Call sbrToText_SupplierBill()
        Call sbrToText_MaterialReceive()

        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")

        bReceiveNoSelect = False
        bPurchaseNoSelect = False
        bBillPaymentStart = False
        bInstructionChanged = False
        bItemChanged = False

        bReset = False
    End Sub

    ''' <summary>
    ''' Reloads the receive-number list after bill items change and filters it by the current
    ''' supplier, or -1 for none, then clears the selection.
    ''' </summary>
    Private Sub batReload_fcbReceiveNoToBill_ViewSupplier()
        With fcbReceiveNoToBill
            .LoadDataSet()

            If CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = CInt(fcbSupplierWithReceiveUnPaid.SelectedValue)
            End If
            .SelectedValue = 0
        End With
    End Sub

    Private Sub batReload_fcbPurchaseNoToBill_ViewSupplier()
        With fcbPurchaseNoToBill
            .LoadDataSet()

            If CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = CInt(fcbSupplierWithReceiveUnPaid.SelectedValue)
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Central reload of the receive grid. Supplier 0 becomes -1, and the payment mode filter
    ''' applies only when chkLockPayment is checked and a bill is selected. After the load, the
    ''' receive and purchase view filters are reapplied from the combos.
    ''' </summary>
    Private Sub batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
        With grdMaterialReceive
            If CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) = 0 Then
                .FindBySupplierID = -1
            Else
                .FindBySupplierID = CInt(fcbSupplierWithReceiveUnPaid.SelectedValue)
            End If

            ' Example: lock checked, bill 12 selected and payment mode 3 list only receive lines
            ' with payment 3; with lock off or no bill, -2 is passed instead.
            If chkLockPayment.Checked And CInt(fcbBillNo.SelectedValue) > 0 Then
                .FindByPaymentID = CShort(fcbPaymentMode.SelectedValue)
            Else
                .FindByPaymentID = -2
            End If

            .LoadMaterialReceive()
            .ViewByReceiveInstID = CInt(fcbReceiveNoToBill.SelectedValue)
            .ViewByPurchaseInstID = CInt(fcbPurchaseNoToBill.SelectedValue)

        End With
    End Sub

    ''' <summary>
    ''' Bill 0 becomes -1 for the find filter, then the rows are loaded and the current receive and
    ''' purchase view filters are applied.
    ''' </summary>
    Private Sub batReload_grdSupplierBill_ViewReceivePurchaseNo()
        With grdSupplierBill
            If CInt(fcbBillNo.SelectedValue) = 0 Then
                .FindByBillInstID = -1
            Else
                .FindByBillInstID = CInt(fcbBillNo.SelectedValue)
            End If
            .LoadSupplierBill()
            .ViewByReceiveInstID = CInt(fcbReceiveNoToBill.SelectedValue)
            .ViewByPurchaseInstID = CInt(fcbPurchaseNoToBill.SelectedValue)
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the bill total from clsEagle, stores it, and refreshes the deposit figure for the
    ''' bill in the supplier's currency.
    ''' </summary>
    Private Sub batCalculateUpdate_BillInstAmount_TotalDeposit()
        With clsEagle
            ' The total is rounded by the currency format before CDec reads it back, so with "n2"
            ' a total of 100.456 is shown and stored as 100.46.
            numBillInstAmount.Text = Format(fxSupplierBillInstGrandTotal(), sCurrencyFormat)
            .更供應商帳單指示總額_驗已付款(CInt(fcbBillNo.SelectedValue), CDec(numBillInstAmount.Text), EagleClass.ePOP.ALL)
            numTotalDeposit.Text = Format(.算供應商帳單指示_指示貨幣_總攤付(CInt(fcbBillNo.SelectedValue), iSupplierCurID), sCurrencyFormat)
        End With
    End Sub

    ''' <summary>
    ''' Starts a new bill: reset, restore saved options, then refresh control states.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call batReset()
        Call sbrApplyParameter()
        Call sbrDataGuard()
        Call sbrVariable()
        fcbSupplierWithReceiveUnPaid.Focus()
    End Sub

    ''' <summary>
    ''' Opens the instalment dialog for the selected bill, using the supplier's company and currency
    ''' read just before.
    ''' </summary>
    Private Sub btnDeductFromDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductFromDeposit.Click
        clsEagle.讀供應商(CInt(fcbSupplierWithReceiveUnPaid.SelectedValue))
        Dim frmSupplierBillInstalment As New frmSupplierBillInstalment

        With frmSupplierBillInstalment
            .Icon = Me.Icon
            .riBillInstID = CInt(fcbBillNo.SelectedValue)
            .riCompanyID = clsEagle.piCompanyID
            .riInstCurrencyID = clsEagle.piCurrencyID
            .numBillInstAmount.Text = Me.numBillInstAmount.Text
            .numBillInstPaid.Text = Me.numBillInstPaid.Text
            ' Balance is amount minus paid: 500.00 billed with 200.00 paid shows 300.00.
            .numBillInstBalance.Text = Format(CDec(Me.numBillInstAmount.Text) - CDec(Me.numBillInstPaid.Text), sCurrencyFormat)
            .chkShowBillPaymentDone.Checked = chkShowBillPaymentDone.Checked
            .dteTransactDate.MinDate = dteBillDate.Value.Date
            .dteTransactDate.Value = dteBillDate.Value.Date
            .fcbBillNo.Enabled = False
            .chkShowBillPaymentDone.Enabled = False
            .ShowDialog()
            ' The paid figure after the dialog decides whether payment has started, and so whether
            ' sbrDataGuard locks the bill.
            Me.numBillInstPaid.Text = .numBillInstPaid.Text
        End With

        If CDec(Me.numBillInstPaid.Text) <> 0 Then
            bBillPaymentStart = True
        Else
            bBillPaymentStart = False
        End If

        Call sbrDataGuard()
        Call sbrVariable()
        btnNext.Focus()
    End Sub

    ''' <summary>
    ''' With the bill number box empty, numbers are generated as "b" plus a date code from the bill
    ''' date and iSecondAdd. A taken number (pbExist) retries with the next offset, up to 300 tries.
    ''' A typed number is used as is.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            If Trim(fcbBillNo.Text) = "" Then
                iSecondAdd = 0
                Do
                    sBillNo = "b" & clsNebula.編自動日期碼(dteBillDate.Value, iSecondAdd)
                    iSecondAdd = iSecondAdd + 1
                    fcbBillNo.Text = sBillNo
                    .新供應商帳單指示(CInt(fcbSupplierWithReceiveUnPaid.SelectedValue), _
                                        CShort(fcbPaymentMode.SelectedValue), _
                                        mdiBusinessSuite.EMPLOYEE_ID, _
                                        mdiBusinessSuite.ORGANIZATION_ID, _
                                        sBillNo, _
                                        dteBillDate.Value, _
                                        dtePaymentDate.Value, _
                                        txtBillRemark.Text, _
                                        EagleClass.ePOP.NONE)
                Loop Until (.pbExist = False Or iSecondAdd = 300)

                ' After 300 failed tries the user is told; pbSuccess then stops the success block.
                If iSecondAdd = 300 Then
                    MsgBox(.譯句子("Error when attempt to create Supplier Bill No"))
                End If
            Else
                .新供應商帳單指示(CInt(fcbSupplierWithReceiveUnPaid.SelectedValue), _
                                        CShort(fcbPaymentMode.SelectedValue), _
                                        mdiBusinessSuite.EMPLOYEE_ID, _
                                        mdiBusinessSuite.ORGANIZATION_ID, _
                                        fcbBillNo.Text, _
                                        dteBillDate.Value, _
                                        dtePaymentDate.Value, _
                                        txtBillRemark.Text, _
                                        EagleClass.ePOP.ALL)
            End If

            ' On success the completed-bills filter is switched off, the bill list is reloaded and
            ' the new instruction is selected by clsEagle.piBillInstID. The lock option is also
            ' saved.
            If .pbSuccess Then
                chkShowBillPaymentDone.Checked = False
                With fcbBillNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piBillInstID
                End With
                sbrSaveParameter()
                bInstructionChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                grdMaterialReceive.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the instruction's payment mode, dates and remark, then recomputes the total and
    ''' deposit.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            .更供應商帳單指示(CInt(fcbBillNo.SelectedValue), _
                                    CShort(fcbPaymentMode.SelectedValue), _
                                    mdiBusinessSuite.EMPLOYEE_ID, _
                                    dteBillDate.Value, _
                                    dtePaymentDate.Value, _
                                    txtBillRemark.Text, _
                                    EagleClass.ePOP.ALL)
            If .pbSuccess Then
                Call batCalculateUpdate_BillInstAmount_TotalDeposit()

                ' While the bill has no items the receive grid is reloaded, since its payment
                ' filter follows the payment mode just saved.
                If grdSupplierBill.VisibleRowCount = 0 Then
                    Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                    Call sbrToText_MaterialReceive()
                End If
                sbrSaveParameter()
                bInstructionChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                grdMaterialReceive.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, all items are removed first when any exist, then lists and grids are
    ''' reloaded. Only if the bill grid is then empty is the instruction itself removed and the form
    ''' reset.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Bill No '") & fcbBillNo.Text & .譯句子("' will be Removed permanently!"), MsgBoxStyle.OkCancel, .譯句子("Remove Supplier Bill"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                If grdSupplierBill.VisibleRowCount > 0 Then
                    Call .刪去供應商帳單_依供應商帳單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單(CInt(fcbBillNo.SelectedValue), EagleClass.ePOP.ALL)
                    If .pbSuccess Then
                        Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                    End If
                End If
                Call batReload_fcbReceiveNoToBill_ViewSupplier()
                Call batReload_fcbPurchaseNoToBill_ViewSupplier()
                Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                Call sbrToText_SupplierBill()
                Call sbrToText_MaterialReceive()
                If grdSupplierBill.VisibleRowCount = 0 Then
                    Call .除供應商帳單指示(CInt(fcbBillNo.SelectedValue), EagleClass.ePOP.ALL)
                    If .pbSuccess Then
                        fcbBillNo.LoadDataSet()
                        Call batReset()
                    End If
                End If
                bItemChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                fcbSupplierWithReceiveUnPaid.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds the current receive line (iReceiveID from sbrToText_MaterialReceive) with the discount
    ''' parsed from numBillDiscountSum, then refreshes the receive instruction, totals and both
    ''' grids.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            .增供應商帳單_標材料接收_已帳單及處理(CInt(fcbBillNo.SelectedValue), _
                                    iReceiveID, _
                                    CDec(numBillDiscountSum.Text), _
                                    txtBillNote.Text, _
                                    EagleClass.ePOP.ALL)
            If .pbSuccess Then
                .驗材料接收指示_已帳單(iReceiveInstID)
                Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                With grdSupplierBill
                End With
                Call sbrToText_SupplierBill()
                Call sbrToText_MaterialReceive()
                bItemChanged = False
                Call sbrDataGuard()
                grdMaterialReceive.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds every line of the selected receive number to the bill, then refreshes that receive
    ''' instruction, the totals and both grids.
    ''' </summary>
    Private Sub btnAddByReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByReceive.Click
        With clsEagle
            .增加供應商帳單_依材料接收指示_標材料接收_已帳單及處理(CInt(fcbBillNo.SelectedValue), _
                                                CInt(fcbReceiveNoToBill.SelectedValue), _
                                                "", _
                                                EagleClass.ePOP.ALL)
            If .pbSuccess Then
                .驗材料接收指示_已帳單(CInt(fcbReceiveNoToBill.SelectedValue))
                Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                Call sbrToText_MaterialReceive()
                Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                With grdSupplierBill
                End With
                Call sbrToText_SupplierBill()
                bItemChanged = False
                Call sbrDataGuard()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds every line of the selected purchase number, then refreshes the matching receive
    ''' instructions, totals and grids.
    ''' </summary>
    Private Sub btnAddByPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByPurchase.Click
        With clsEagle
            .增加供應商帳單_依採購訂單指示_標材料接收_已帳單及處理(CInt(fcbBillNo.SelectedValue), _
                                                    CInt(fcbPurchaseNoToBill.SelectedValue), _
                                                    "", _
                                                    EagleClass.ePOP.ALL)
            If .pbSuccess Then
                .驗材料接收指示_已帳單_依採購訂單指示(CInt(fcbPurchaseNoToBill.SelectedValue))
                Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                Call sbrToText_MaterialReceive()
                Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                With grdSupplierBill
                End With
                Call sbrToText_SupplierBill()
                bItemChanged = False
                Call sbrDataGuard()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the bill item in iBillID, which holds the bill grid's current row because
    ''' sbrDataGuard enables this button only when iBillID is above 0.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdSupplierBill.psBillNo & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Bill Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Call .刪供應商帳單_標材料接收_已帳單及處理(iBillID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    Call .驗材料接收指示_已帳單(iReceiveInstID)
                    Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                    Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                    Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                    Call sbrToText_SupplierBill()
                    Call sbrToText_MaterialReceive()
                    bItemChanged = False
                    Call sbrDataGuard()
                    grdMaterialReceive.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes all bill items of the selected receive number from the bill after confirmation.
    ''' </summary>
    Private Sub btnDeleteByReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteByReceive.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("All Supplier DO No '") & fcbReceiveNoToBill.Text & "' will be deleted permanently!", MsgBoxStyle.OkCancel, .譯句子("Delete Bill Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Call .刪去供應商帳單_依材料接收指示_標材料接收_已帳單及處理(CInt(fcbBillNo.SelectedValue), CInt(fcbReceiveNoToBill.SelectedValue), EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    Call .驗材料接收指示_已帳單(CInt(fcbReceiveNoToBill.SelectedValue))
                    Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                    Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                    Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                    Call sbrToText_SupplierBill()
                    Call sbrToText_MaterialReceive()
                    bItemChanged = False
                    Call sbrDataGuard()
                    grdMaterialReceive.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the purchase number's items from the bill, then reloads the receive and purchase
    ''' lists, since their numbers may become billable again.
    ''' </summary>
    Private Sub btnDeleteByPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteByPurchase.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & fcbPurchaseNoToBill.Text & "' will be deleted from '" & fcbBillNo.Text & "' permanently!", MsgBoxStyle.OkCancel, .譯句子("Delete Bill Item By Purchase Order"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Call .刪去供應商帳單_依採購訂單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單( _
                                                    CInt(fcbBillNo.SelectedValue), CInt(fcbPurchaseNoToBill.SelectedValue), EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    Call batCalculateUpdate_BillInstAmount_TotalDeposit()
                    Call batReload_fcbReceiveNoToBill_ViewSupplier()
                    Call batReload_fcbPurchaseNoToBill_ViewSupplier()
                    Call batReloadView_grdMaterialReceive_BySupplierPayment_ViewReceivePurchaseNo()
                    Call batReload_grdSupplierBill_ViewReceivePurchaseNo()
                    Call sbrToText_SupplierBill()
                    Call sbrToText_MaterialReceive()
                    bItemChanged = False
                    Call sbrDataGuard()
                    grdMaterialReceive.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closing runs frmSupplierBill_Closing, which may cancel.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the receive grid's current row into ids, amounts and panels. iBillID is zeroed so the
    ''' form treats a receive line, not a bill item, as current. bToTextSub blocks the handlers that
    ''' the payment-mode change triggers.
    ''' </summary>
    Private Sub sbrToText_MaterialReceive()
        bToTextSub = True
        Dim recMaterialBill As MaterialReceiveGrid = grdMaterialReceive
        With recMaterialBill
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Supplier DO No: ") & .psReceiveNo

            iReceiveID = .piReceiveID
            iReceiveInstID = .piReceiveInstID
            iBillID = 0
            ' With lock checked and no bill yet, the payment mode follows the receive line's
            ' payment, so a new bill takes that mode.
            If .VisibleRowCount > 0 And CInt(fcbBillNo.SelectedValue) = 0 Then
                If chkLockPayment.Checked Then
                    fcbPaymentMode.SelectedValue = .piPaymentID
                End If
            End If
            numBillExtended.Text = Format(.pmReceiveExtended, sCurrencyFormat)
            numBillDiscountSum.Text = Format(.pmReceiveDiscountSum, sCurrencyFormat)

            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
            pnlPurchaseNo.Text = clsEagle.譯縮寫("PO # ") & .psPurchaseNo
            pnlTax.Text = clsEagle.譯縮寫("Duty: ") & Format(.pcQuoteTax, sPercentFormat)
            pnlGST.Text = clsEagle.譯縮寫("VAT: ") & Format(.pcQuoteGST, sPercentFormat)
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Copies the bill grid's current row into the form. The receive ids are overwritten only when
    ''' the grid has rows, so an empty bill grid keeps the receive grid's ids.
    ''' </summary>
    Private Sub sbrToText_SupplierBill()
        bToTextSub = True
        Dim dgrSupplierBill As SupplierBillGrid = grdSupplierBill
        With dgrSupplierBill
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Bill Item: ")

            iBillID = .piBillID
            If .VisibleRowCount > 0 Then
                iReceiveID = .piReceiveID
                iReceiveInstID = .piReceiveInstID
            End If
            txtBillNote.Text = .ptBillNote
            numBillExtended.Text = Format(.pmBillExtended, sCurrencyFormat)
            numBillDiscountSum.Text = Format(.pmBillDiscountSum, sCurrencyFormat)
            If .VisibleRowCount > 0 Then
                pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
                pnlPurchaseNo.Text = clsEagle.譯縮寫("PO # ") & .psPurchaseNo
                pnlTax.Text = clsEagle.譯縮寫("Duty: ") & Format(.pcQuoteTax, sPercentFormat)
                pnlGST.Text = clsEagle.譯縮寫("VAT: ") & Format(.pcQuoteGST, sPercentFormat)
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Scans every row of the receive grid's table and returns True if any has the given
    ''' PurchaseInstID; sbrDataGuard uses it to enable the add-by-purchase button.
    ''' </summary>
    Private Function fxPuchaseInstIDIn_grdMaterialReceive(ByVal iPuchaseInstID As Integer) As Boolean
        bContainInDataSet = False
        If bNotInitialize And grdMaterialReceive.RowCount > 0 Then
            For Each rwMaterialReceive In grdMaterialReceive.DataSet.Tables("dtMaterialReceive_PurchaseOrder").Rows
                If iPuchaseInstID = CInt(rwMaterialReceive.Item("PurchaseInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        Return bContainInDataSet
    End Function

    ''' <summary>
    ''' Same scan by ReceiveInstID, used to enable the add-by-receive button.
    ''' </summary>
    Private Function fxReceiveInstIDIn_grdMaterialReceive(ByVal iReceiveInstID As Integer) As Boolean
        bContainInDataSet = False
        If bNotInitialize And grdMaterialReceive.RowCount > 0 Then
            For Each rwMaterialReceive In grdMaterialReceive.DataSet.Tables("dtMaterialReceive_PurchaseOrder").Rows
                If iReceiveInstID = CInt(rwMaterialReceive.Item("ReceiveInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        Return bContainInDataSet
    End Function

    ''' <summary>
    ''' Scans the bill's item table for the purchase instruction, used to enable the
    ''' delete-by-purchase button.
    ''' </summary>
    Private Function fxPuchaseInstIDIn_grdSupplierBill(ByVal iPuchaseInstID As Integer) As Boolean
        If bNotInitialize And grdSupplierBill.RowCount > 0 Then
            bContainInDataSet = False
            For Each rwSupplierBill In grdSupplierBill.DataSet.Tables("dtSupplierBill_MaterialReceive").Rows
                If iPuchaseInstID = CInt(rwSupplierBill.Item("PurchaseInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        Return bContainInDataSet
    End Function

    ''' <summary>
    ''' Scans the bill's item table for the receive instruction, used to enable the
    ''' delete-by-receive button.
    ''' </summary>
    Private Function fxReceiveInstIDIn_grdSupplierBill(ByVal iReceiveInstID As Integer) As Boolean
        If bNotInitialize And grdSupplierBill.RowCount > 0 Then
            bContainInDataSet = False
            For Each rwSupplierBill In grdSupplierBill.DataSet.Tables("dtSupplierBill_MaterialReceive").Rows
                If iReceiveInstID = CInt(rwSupplierBill.Item("ReceiveInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        Return bContainInDataSet
    End Function

    ''' <summary>
    ''' Returns clsEagle's total for the selected bill, or 0 when no bill is selected.
    ''' </summary>
    Private Function fxSupplierBillInstGrandTotal() As Decimal
        ' 取稅後小總額

        If CInt(fcbBillNo.SelectedValue) > 0 Then
            Return clsEagle.算供應商帳單指示_稅後小總額(CInt(fcbBillNo.SelectedValue))
        Else
            Return 0.0
        End If

    End Function

    ''' <summary>
    ''' Sets every control's enabled state from form state, and does nothing while text is copied, a
    ''' bill is read, the form resets or load is still running. There are three states: no bill, a
    ''' bill with no payment yet, and a bill with payment started.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
            ' No bill: supplier and bill choices are open, item editing is off, and btnNew needs a
            ' supplier plus at least one receive row.
            If CInt(fcbBillNo.SelectedValue) <= 0 Then
                fcbFieldWithSupplier.Enabled = True
                fcbSupplierWithReceiveUnPaid.Enabled = True
                fcbReceiveNoToBill.Enabled = False
                fcbPurchaseNoToBill.Enabled = False
                fcbBillNo.Enabled = True

                chkShowBillPaymentDone.Enabled = True
                dteBillDate.Enabled = True
                dtePaymentDate.Enabled = True
                fcbPaymentMode.Enabled = True
                chkLockPayment.Enabled = True
                btnDeductFromDeposit.Enabled = False
                btnNext.Enabled = False
                If CInt(fcbSupplierWithReceiveUnPaid.SelectedValue) > 0 And grdMaterialReceive.RowCount > 0 Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnUpdate.Enabled = False
                btnRemove.Enabled = False

                gbxBillItem.Enabled = False

                btnAddByReceive.Enabled = False
                btnDeleteByReceive.Enabled = False
                btnAdd.Enabled = False
                btnDelete.Enabled = False

                btnAddByPurchase.Enabled = False
                btnDeleteByPurchase.Enabled = False
            Else
                ' A bill is chosen: the supplier and bill choices are frozen until Next resets the
                ' form.
                fcbFieldWithSupplier.Enabled = False
                fcbSupplierWithReceiveUnPaid.Enabled = False
                fcbBillNo.Enabled = False

                chkShowBillPaymentDone.Enabled = False

                btnNew.Enabled = False
                gbxBillItem.Enabled = True

                ' Unpaid bill: dates, payment and item buttons stay open. Add-by and delete-by
                ' buttons depend on whether the chosen number appears in the receive grid or in
                ' the bill grid.
                If bBillPaymentStart = False Then
                    fcbReceiveNoToBill.Enabled = True
                    fcbPurchaseNoToBill.Enabled = True

                    dteBillDate.Enabled = True
                    dtePaymentDate.Enabled = True
                    fcbPaymentMode.Enabled = True
                    chkLockPayment.Enabled = True
                    btnUpdate.Enabled = True
                    btnRemove.Enabled = True

                    If grdSupplierBill.VisibleRowCount > 0 Then
                        btnNext.Enabled = True

                        If CInt(fcbPurchaseNoToBill.SelectedValue) > 0 Then
                            If fxPuchaseInstIDIn_grdMaterialReceive(CInt(fcbPurchaseNoToBill.SelectedValue)) Then
                                btnAddByPurchase.Enabled = True
                            Else
                                btnAddByPurchase.Enabled = False
                            End If

                            If fxPuchaseInstIDIn_grdSupplierBill(CInt(fcbPurchaseNoToBill.SelectedValue)) Then
                                btnDeleteByPurchase.Enabled = True
                            Else
                                btnDeleteByPurchase.Enabled = False
                            End If
                        Else
                            btnAddByPurchase.Enabled = False
                            btnDeleteByPurchase.Enabled = False
                        End If

                        If CInt(fcbReceiveNoToBill.SelectedValue) > 0 Then
                            If fxReceiveInstIDIn_grdMaterialReceive(CInt(fcbReceiveNoToBill.SelectedValue)) Then
                                btnAddByReceive.Enabled = True
                            Else
                                btnAddByReceive.Enabled = False
                            End If

                            If fxReceiveInstIDIn_grdSupplierBill(CInt(fcbReceiveNoToBill.SelectedValue)) Then
                                btnDeleteByReceive.Enabled = True
                            Else
                                btnDeleteByReceive.Enabled = False
                            End If
                        Else
                            btnAddByReceive.Enabled = False
                            btnDeleteByReceive.Enabled = False
                        End If

                        If iBillID > 0 Then
                            btnDelete.Enabled = True
                        Else
                            btnDelete.Enabled = False
                        End If
                    Else
                        btnNext.Enabled = False
                        btnDeleteByReceive.Enabled = False
                        btnDelete.Enabled = False
                        btnDeleteByPurchase.Enabled = False

                        If CInt(fcbPurchaseNoToBill.SelectedValue) > 0 Then
                            If fxPuchaseInstIDIn_grdMaterialReceive(CInt(fcbPurchaseNoToBill.SelectedValue)) Then
                                btnAddByPurchase.Enabled = True
                            Else
                                btnAddByPurchase.Enabled = False
                            End If
                        Else
                            btnAddByPurchase.Enabled = False
                        End If

                        If CInt(fcbReceiveNoToBill.SelectedValue) > 0 Then
                            If fxReceiveInstIDIn_grdMaterialReceive(CInt(fcbReceiveNoToBill.SelectedValue)) Then
                                btnAddByReceive.Enabled = True
                            Else
                                btnAddByReceive.Enabled = False
                            End If
                        Else
                            btnAddByReceive.Enabled = False
                        End If

                    End If
                    ' A single line can be added only while a receive row is current (iBillID 0)
                    ' and the receive grid has rows.
                    If grdMaterialReceive.VisibleRowCount > 0 Then
                        If iBillID > 0 Then
                            btnAdd.Enabled = False
                        Else
                            btnAdd.Enabled = True
                        End If
                    Else
                        btnAdd.Enabled = False
                    End If

                Else
                    fcbReceiveNoToBill.Enabled = False
                    fcbPurchaseNoToBill.Enabled = False

                    dteBillDate.Enabled = False
                    dtePaymentDate.Enabled = False
                    fcbPaymentMode.Enabled = True
                    chkLockPayment.Enabled = True
                    btnDeductFromDeposit.Enabled = True
                    btnNext.Enabled = True
                    btnUpdate.Enabled = False
                    btnRemove.Enabled = False
                    btnAddByReceive.Enabled = False
                    btnDeleteByReceive.Enabled = False
                    btnAdd.Enabled = False
                    btnDelete.Enabled = False
                    btnAddByPurchase.Enabled = False
                    btnDeleteByPurchase.Enabled = False

                End If

                ' Decides the deposit button last and overrides the branches above: it needs a
                ' deposit above 0, a bill amount above 0 and a permission of 3 or more, so a
                ' deposit of 0 disables it even on a paid bill.
                If CDec(numTotalDeposit.Text) > 0 And CDec(numBillInstAmount.Text) > 0 And _
                        alFinanceTool >= 3 Then
                    btnDeductFromDeposit.Enabled = True
                Else
                    btnDeductFromDeposit.Enabled = False
                End If

            End If

        End If

    End Sub

#End Region

End Class
