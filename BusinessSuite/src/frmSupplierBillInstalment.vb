' Lets the user apply purchase-order deposits against one supplier bill instalment, recording each
' use as a transaction plus an instalment link through EagleClass calls. Choosing a bill in
' fcbBillNo loads grdPurchaseInstalment (the available deposits), then grdInstalment (the uses
' already recorded), and the current row of either grid is copied into the entry fields by the
' sbrToText_* routines. Those routines scan the grids' DataSet tables to total the deposit and its
' used part, and they cap the amount that can be entered. Add, Correct and Delete each finish by
' reloading grdInstalment, recomputing the bill's paid figure and calling sbrDataGuard. The flags
' bNotInitialize, bToTextSub, bReset and bCellChange are shared by every handler to decide when
' events act and when edits mark the form dirty.
Option Strict Off
Option Explicit On 

Public Class frmSupplierBillInstalment

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

    ''' <summary>
    ''' clsEagle receives its connection settings in sbrApplyOption; after each call the code reads
    ''' its result properties (pbSuccess, pbExist, piTransactID, pm...), so those reads must follow
    ''' the call they belong to.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Decimal count for currency, used both to build the "n" format string and as the Math.Round
    ''' precision; for example 2 gives "n2" and rounds to cents.
    ''' </summary>
    Private iCurrencyDecimal As Byte
    ''' <summary>
    ''' Current account and record ids, filled by the sbrToText_* routines and
    ''' sbrCalculatePurchaseDepositUsed; sbrDataGuard enables Add or Correct only when
    ''' iPurchaseInstID and iAccountID are above zero.
    ''' </summary>
    Private iAccountID As Short
    Private iPurchaseInstID As Integer
    Private iTransactID As Integer
    Private iInstalmentID As Integer
    ''' <summary>
    ''' Counts attempts at a generated transaction number in btnAdd_Click, which stops at 10000.
    ''' </summary>
    Private iCountAdd As Integer
    Private sSymbol As String
    ''' <summary>
    ''' Totals for the current purchase instalment, bill and account: the deposit total, the part
    ''' already used, and a rounded difference of two clsEagle sums.
    ''' </summary>
    Private mTotalDepositForBill As Decimal
    Private mDepositUsedForBill As Decimal
    Private mPurchaseInstDepositBalance As Decimal
    ''' <summary>
    ''' True when any grdInstalment row already links the current purchase instalment, bill and
    ''' account; sbrDataGuard uses it to choose between Add and Correct.
    ''' </summary>
    Private bDepositInInstalment As Boolean

    Private sCurrencyFormat, sExchangeRateFormat, sDateFormat As String

    ''' <summary>
    ''' Loop variables for the row scans in the two sbrCalculate routines.
    ''' </summary>
    Private rwPurchaseInstalment, rwInstalment As DataRow

    ''' <summary>
    ''' bNotInitialize becomes True only after Load's first loads; bCellChange keeps MouseUp from
    ''' repeating work that CurrentCellChanged did; bReset is held during btnNext_Click; bToTextSub
    ''' is held while code writes the fields, so change handlers do not mark the form dirty.
    ''' </summary>
    Private bNotInitialize, bCellChange, bReset, bToTextSub As Boolean
    Private bDataChanged As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control

    ''' <summary>
    ''' Set by the caller before the form loads: the instalment currency labels and converts
    ''' amounts, riBillInstID preselects fcbBillNo and is the bill id matched in the row scans and
    ''' passed to 增攤付.
    ''' </summary>
    Friend riInstCurrencyID As Short
    Friend riCompanyID, riBillInstID As Integer

    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Shows the current ids in the caption only when DESIGN is set; it is called at the end of
    ''' each refresh so the caption follows the state.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "PurInst:" & iPurchaseInstID & "   BillInst:" & riBillInstID & _
            "   FrTrnID:" & iTransactID & "   InsID:" & iInstalmentID & _
            "   AccID:" & iAccountID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, which applies the currency, exchange-rate and date formats
    ''' read here from the organization's options.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' CByte raises an error if the stored option is not a whole number from 0 to 255.
            iCurrencyDecimal = CByte(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            sCurrencyFormat = "n" & iCurrencyDecimal
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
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
    ''' Connects the description combo, the bill combo and both grids; only the two combos load data
    ''' here, while the grids load later through the batReload_* routines once their filters are
    ''' set.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteTransactDate.CustomFormat = sDateFormat
        With dcbTransactionDescription
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TRANSACTIONDESCRIPTION
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TRANSACTIONDESCRIPTION
            .LoadDistinctData()
        End With
        With fcbBillNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BILLINSTALMENTNOCUR
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            If Not chkShowBillPaymentDone.Checked Then
            End If
            ' The bill list is limited to bills, and its date range is the start and end of
            ' DATA_PERIOD as returned by clsNebula.
            .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.YES
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BILLINSTALMENTNOCUR
            .LoadDataSet()
        End With
        With grdPurchaseInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .ShowColumn = EagleControlLibrary.PurchaseInstalmentGrid.eGridStyle.SMALL
            .CurrencyFormat = sCurrencyFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.PurchaseInstalmentGrid.eGridStyle.SMALL
        End With
        With grdInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.FULL
            .CurrencyFormat = sCurrencyFormat
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.FULL
        End With
    End Sub

    ''' <summary>
    ''' Sets tooltips on every control when SHOW_TOOL_TIP is on.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Looks up help text by form Name and control Name, translates it, and recurses only into
    ''' controls whose exact type is listed in clsMDI.ContainerType, because Array.IndexOf compares
    ''' Type objects for equality.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: formats before config, then the preselected bill, then the deposit grid
    ''' before the instalment grid. bNotInitialize is set only afterwards, so the combo and grid
    ''' events raised during loading are ignored.
    ''' </summary>
    Private Sub frmPurchaseOrderDepositLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & clsEagle.取貨幣名稱(riInstCurrencyID)
        sSymbol = clsEagle.取貨幣符號(riInstCurrencyID)
        gbxSupplierBill.Text = clsEagle.譯句子("Supplier Bill (") & sSymbol & ")"
        lblCurrencyBalance.Text = clsEagle.譯句子("Balance in ") & sSymbol
        lblCurrencyCredit.Text = clsEagle.譯句子("Credit in ") & sSymbol
        fcbBillNo.SelectedValue = riBillInstID
        batReload_grdPurchaseInstalment_ByBillInst()
        batReload_grdInstalment_ByPurchaseBillInst()
        bNotInitialize = True
        ' The fields are copied only from grids that show rows; bDataChanged is then cleared so
        ' the initial fill does not count as an edit.
        If grdPurchaseInstalment.VisibleRowCount > 0 Then sbrToText_PurchaseInstalment()
        If grdInstalment.VisibleRowCount > 0 Then sbrToText_InstalmentGrid()
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()

        grdPurchaseInstalment.Focus()
    End Sub

    ''' <summary>
    ''' MsgBox style 4 shows Yes and No buttons. Answering No cancels the close; otherwise, and
    ''' whenever nothing changed, the form's Name is removed from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmPurchaseOrderDeposit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), 4, clsEagle.譯句子("Exit " & Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
        End If
    End Sub

    ''' <summary>
    ''' Acts only for user moves after initialization, not while the grid loads. The deposit row is
    ''' read first because it sets iPurchaseInstID and iAccountID, which the instalment reload and
    ''' scans depend on. bCellChange tells the following MouseUp to skip.
    ''' </summary>
    Private Sub grdPurchaseInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseInstalment.CurrentCellChanged
        If grdPurchaseInstalment.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_PurchaseInstalment()
            batReload_grdInstalment_ByPurchaseBillInst()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes when a click does not change the cell, such as a click on the row already current;
    ''' bCellChange is then cleared for the next click.
    ''' </summary>
    Private Sub grdPurchaseDeposit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPurchaseInstalment.MouseUp   '增加跟fill grdInstalment
        If Not bCellChange Then
            sbrToText_PurchaseInstalment()
            batReload_grdInstalment_ByPurchaseBillInst()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Re-applies the column style after a resize once the form is initialized.
    ''' </summary>
    Private Sub grdPurchaseInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseInstalment.SizeChanged
        With grdPurchaseInstalment
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.PurchaseInstalmentGrid.eGridStyle.SMALL
        End With
    End Sub

    ''' <summary>
    ''' Skipped during btnNext_Click, so moving to the last row there does not copy that row's data
    ''' over the cleared fields.
    ''' </summary>
    Private Sub grdInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.CurrentCellChanged
        If grdInstalment.NotLoadDataSet And Not bReset And bNotInitialize Then
            bCellChange = True
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdInstalment_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInstalment.MouseUp
        If Not bCellChange Then
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Re-applies the FULL style on resize, which also replaces the SMALL style set by
    ''' cmnChangeLabel_Click.
    ''' </summary>
    Private Sub grdInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.SizeChanged
        With grdInstalment
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.FULL
        End With
    End Sub

    ''' <summary>
    ''' Clears bCellChange on leaving either grid, so a True left by keyboard moves does not swallow
    ''' the next MouseUp refresh.
    ''' </summary>
    Private Sub grdPurchaseDeposit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.Leave, grdPurchaseInstalment.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Acts only for user selections after initialization. The bill's amount and paid figures come
    ''' from the properties set by 讀供應商帳單指示; for example amount 1000 and paid 250 show a balance of
    ''' 750. Both grids are then reloaded in order and the dirty flag is cleared.
    ''' </summary>
    Private Sub fcbBillNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillNo.SelectedIndexChanged
        If fcbBillNo.NotSystemChange And bNotInitialize Then
            With clsEagle
                .讀供應商帳單指示(CInt(fcbBillNo.SelectedValue))
                numBillInstAmount.Text = Format(.pmBillInstAmount, sCurrencyFormat)
                numBillInstPaid.Text = Format(.pmBillInstPaid, sCurrencyFormat)
                numBillInstBalance.Text = Format(.pmBillInstAmount - .pmBillInstPaid, sCurrencyFormat)
            End With
            batReload_grdPurchaseInstalment_ByBillInst()
            sbrToText_PurchaseInstalment()
            batReload_grdInstalment_ByPurchaseBillInst()
            bNotInitialize = True
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Marks the form dirty on user edits of the description, but not while code writes it.
    ''' </summary>
    Private Sub dcbTransactionDescription_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbTransactionDescription.SelectedIndexChanged, dcbTransactionDescription.TextChanged
        If dcbTransactionDescription.NotSystemChange And bNotInitialize And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the balance equal to amount minus paid; for example 1000 and 400 show 600. CDec raises
    ''' an error if either text is not numeric.
    ''' </summary>
    Private Sub numBillInstPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numBillInstPaid.TextChanged
        If bNotInitialize Then numBillInstBalance.Text = Format(CDec(numBillInstAmount.Text) - CDec(numBillInstPaid.Text), sCurrencyFormat)
    End Sub

    ''' <summary>
    ''' The converted credit is the credit times the exchange rate; for example 100 at rate 7.8
    ''' shows 780. Non-numeric input shows 0. This handler marks the form dirty even when code sets
    ''' the text, but the sbrToText_* routines and btnNext_Click clear bDataChanged afterwards.
    ''' </summary>
    Private Sub numTransactCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransactCredit.TextChanged
        If numTransactCredit.IsNumber Then
            numCurrencyCredit.Text = Format(CDec(numTransactCredit.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
        Else
            numCurrencyCredit.Text = Format(0, sCurrencyFormat)
        End If
        bDataChanged = True
        sbrDataGuard()
    End Sub

    Private Sub numTransactCredit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransactCredit.LostFocus
        If numTransactCredit.IsNumber Then numTransactCredit.Text = Format(CDec(numTransactCredit.Text), sCurrencyFormat)
    End Sub

    ''' <summary>
    ''' Opens the tutorial page, whose address is built from DOMAIN, PRODUCT_ID and PRODUCT_VERSION,
    ''' with the system handler; if starting the process fails, the same address is shown so it can
    ''' be opened by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=101")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=101' with other browser")
        End Try
    End Sub

    ''' <summary>
    ''' Switches the bill list between paid and unpaid bills, reloads it and clears the selection to
    ''' 0, so both reload routines fall back to their -1 filters before the fields are refreshed.
    ''' </summary>
    Private Sub chkBillPaymentDone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize Then
            With fcbBillNo
                If chkShowBillPaymentDone.Checked Then
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.YES
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.NO
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.BILLINSTALMENTNOCUR
                .LoadDataSet()
                .SelectedValue = 0
                batReload_grdPurchaseInstalment_ByBillInst()
                sbrToText_PurchaseInstalment()
                batReload_grdInstalment_ByPurchaseBillInst()
                sbrDataGuard()
                sbrVariable()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Marks the form dirty on user edits of the number, date or note, but not while the
    ''' sbrToText_* routines write them.
    ''' </summary>
    Private Sub General_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransactNo.TextChanged, dteTransactDate.ValueChanged, txtTransactNote.TextChanged
        If bNotInitialize And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Applies a label change returned by frmChangeLabel and refreshes clsEagle's translation set;
    ''' when rbReverse is set, both grids are restyled and the whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel

        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdPurchaseInstalment.ShowColumn = EagleControlLibrary.PurchaseInstalmentGrid.eGridStyle.SMALL
                    grdInstalment.ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.SMALL
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows this form's help entry, naming the bill number from grdInstalment, or from
    ''' grdPurchaseInstalment when that is empty.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelpTip As New frmHelp

        With frmHelpTip
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                If grdInstalment.psBillNo = "" Then
                    .Text = grdPurchaseInstalment.psBillNo
                Else
                    .Text = grdInstalment.psBillNo
                End If
            End With

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' No selection gives CInt 0, and CInt(Nothing) is also 0; both are passed to the grid as -1
    ''' instead of 0.
    ''' </summary>
    Private Sub batReload_grdPurchaseInstalment_ByBillInst()
        With grdPurchaseInstalment
            If CInt(fcbBillNo.SelectedValue) = 0 Then
                .FindByBillInstID = -1
            Else
                .FindByBillInstID = CInt(fcbBillNo.SelectedValue)
            End If
            .LoadPurchaseInstalment()
        End With
    End Sub

    ''' <summary>
    ''' With a bill selected, the grid is filtered by that bill with the fixed -3 as the purchase
    ''' filter; with no bill, both filters are -1.
    ''' </summary>
    Private Sub batReload_grdInstalment_ByPurchaseBillInst()
        With grdInstalment
            If iPurchaseInstID <> 0 Then
            End If
            If CInt(fcbBillNo.SelectedValue) = 0 Then
                .FindByPurchaseInstID = -1
                .FindByBillInstID = -1
            Else
                .FindByPurchaseInstID = -3
                .FindByBillInstID = CInt(fcbBillNo.SelectedValue)
            End If
            .LoadInstalment()
        End With
    End Sub

    ''' <summary>
    ''' Clears the entry fields for a new entry. bReset makes the change handlers and the instalment
    ''' grid's cell event skip their work while the fields are reset and the last row is selected.
    ''' bDataChanged is cleared only after all resets, because the credit reset marks the form
    ''' dirty.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        With clsEagle
            bReset = True
            dteTransactDate.Value = Today
            txtTransactNo.ResetText()
            numTransactCredit.Text = Format(0, sCurrencyFormat)
            numExchangeRate.Text = Format(1, sExchangeRateFormat)
            txtTransactNote.ResetText()
            dcbTransactionDescription.ResetBox()
            If grdInstalment.VisibleRowCount > 0 Then grdInstalment.CurrentRowIndex = grdInstalment.RowCount - 1
            bDataChanged = False
            bReset = False
            sbrDataGuard()
            sbrVariable()

            grdPurchaseInstalment.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Posts a new deposit use. A blank number is replaced with "t" plus the current time, and 增交易
    ''' is retried while it reports pbExist, up to 10000 attempts. A typed number is tried once,
    ''' with ePOP.ALL instead of ePOP.NONE. The one credit amount fills all four amount arguments.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            iCountAdd = 0
            If Trim(txtTransactNo.Text) = "" Then
                Do
                    iCountAdd += 1
                    txtTransactNo.Text = "t" & Now.ToString("yyMMddHHmmss")
                    .增交易(iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, _
                    dteTransactDate.Value, txtTransactNo.Text, _
                    dcbTransactionDescription.Text, _
                    CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
                    CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
                    txtTransactNote.Text, True, EagleClass.ePOP.NONE)
                Loop Until Not .pbExist Or iCountAdd = 10000

                If iCountAdd = 10000 Then MsgBox(.譯句子("Error when attempt to Add Deposit"))
            Else
                .增交易(iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, _
                dteTransactDate.Value, txtTransactNo.Text, _
                dcbTransactionDescription.Text, _
                CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
                CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
                txtTransactNote.Text, True, EagleClass.ePOP.ALL)
            End If
            ' The id is read whatever the outcome, but the transaction is linked to the purchase
            ' instalment and bill through 增攤付 only when pbSuccess is set.
            iTransactID = .piTransactID
            If .pbSuccess Then
                .增攤付(iPurchaseInstID, riBillInstID, 0, 0, 0, 0, iTransactID, iTransactID, EagleClass.ePOP.ALL)

                ' The description list reloads only when the text is new, so it comes to include
                ' the new value.
                If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then dcbTransactionDescription.LoadDistinctData()
                With grdInstalment
                    .LoadInstalment()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With

                ' The paid figure is recomputed in the instalment currency after the change and
                ' then passed, with the selected bill and the entry date, to 更供應商帳單指示付款_驗已付款.
                numBillInstPaid.Text = Format(.算供應商帳單指示_指示貨幣_已付款額(riBillInstID, riInstCurrencyID), sCurrencyFormat)
                .更供應商帳單指示付款_驗已付款(0, CInt(fcbBillNo.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numBillInstPaid.Text), EagleClass.ePOP.ALL)

                sbrToText_InstalmentGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()

                grdPurchaseInstalment.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rewrites the transaction held in iTransactID with the entered values. On success the grid
    ''' keeps a row index computed by clsNebula.修超出為正整數 from the old index and the last index, where
    ''' Add and Delete move to the last row instead.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            .改交易(iTransactID, iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, _
            dteTransactDate.Value, txtTransactNo.Text, _
            dcbTransactionDescription.Text, _
            CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
            CDec(numTransactCredit.Text), CDec(numTransactCredit.Text), _
            txtTransactNote.Text, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then dcbTransactionDescription.LoadDistinctData()
                With grdInstalment
                    .LoadInstalment()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With

                numBillInstPaid.Text = Format(.算供應商帳單指示_指示貨幣_已付款額(riBillInstID, riInstCurrencyID), sCurrencyFormat)
                .更供應商帳單指示付款_驗已付款(0, CInt(fcbBillNo.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numBillInstPaid.Text), EagleClass.ePOP.ALL)

                sbrToText_InstalmentGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()

                grdPurchaseInstalment.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' After OK, the instalment link is deleted first, and the transaction only when that succeeds;
    ''' the grid is then reloaded and the bill's paid figure recomputed as in Add.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Transaction No ") & grdInstalment.psFromTransactNo & " on " & grdInstalment.pyFromTransactDate & .譯句子(" will be Deleted permanently!!"), MsgBoxStyle.OKCancel, .譯句子("Delete use of deposit"))
            If mbrOkCancel = MsgBoxResult.OK Then
                .刪攤付(iInstalmentID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    .刪交易(iTransactID, EagleClass.ePOP.ALL)

                    With grdInstalment
                        .LoadInstalment()
                        If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                    End With

                    numBillInstPaid.Text = Format(.算供應商帳單指示_指示貨幣_已付款額(riBillInstID, riInstCurrencyID), sCurrencyFormat)
                    .更供應商帳單指示付款_驗已付款(0, CInt(fcbBillNo.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numBillInstPaid.Text), EagleClass.ePOP.ALL)

                    sbrToText_InstalmentGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()

                    grdPurchaseInstalment.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' TransferToVariable must run first because the pi/ps/py properties read below come from it.
    ''' Used deposit is recomputed only when grdInstalment shows rows. bToTextSub is held throughout
    ''' so the field writes are not taken as edits.
    ''' </summary>
    Private Sub sbrToText_PurchaseInstalment()
        bToTextSub = True
        With grdPurchaseInstalment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Available Deposit: ")
            iPurchaseInstID = .piPurchaseInstID
            iAccountID = .piAccountID
            dcbTransactionDescription.Text = clsEagle.譯句子("Use Deposit from PO#") & .psPurchaseNo
            sbrCalculateTotalPurchaseDeposit()
            If grdInstalment.VisibleRowCount > 0 Then sbrCalculatePurchaseDepositUsed()
            numTotalDepositForBill.Text = Format(mTotalDepositForBill, sCurrencyFormat)
            numDepositUsedForBill.Text = Format(mDepositUsedForBill, sCurrencyFormat)
            numDepositBalanceForBill.Text = Format(mTotalDepositForBill - mDepositUsedForBill, sCurrencyFormat)
            mPurchaseInstDepositBalance = Math.Round(clsEagle.算採購訂單指示_戶口_指示貨幣_總攤付(iPurchaseInstID, iAccountID, riInstCurrencyID) - clsEagle.算採購訂單指示_戶口_指示貨幣_已使用攤付(iPurchaseInstID, iAccountID, riInstCurrencyID), iCurrencyDecimal)

            If .piCurrencyID <> riInstCurrencyID Then
                numExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(.piCurrencyID, riInstCurrencyID, .pyTransactDate), sExchangeRateFormat)
                ' The cap is the smaller of the deposit balance and the bill balance converted at
                ' the rate. For example, a balance of 800 and a bill balance of 3900 at 7.8 give
                ' min(800, 500) = 500, and the converted balance shows 800 × 7.8 = 6240.
                numTransactCredit.NumberMax = Math.Round(Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text) / CDec(numExchangeRate.Text)), iCurrencyDecimal)
                numTransactCredit.Digit = Format(Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text) / CDec(numExchangeRate.Text)), sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForBill.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
                gbxPurchaseDepositUse.Text = clsEagle.譯句子("Purchase Deposit Use (") & .psSymbol & ")"
            Else
                numExchangeRate.Text = Format(1, sExchangeRateFormat)
                ' Same currency: the rate shows 1 and the cap is the smaller of the two balances;
                ' for example 800 and 600 give 600.
                numTransactCredit.NumberMax = Math.Round(Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text)), iCurrencyDecimal)
                numTransactCredit.Digit = Format(Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text)), sCurrencyFormat)
                numCurrencyBalance.Text = numDepositBalanceForBill.Text
                gbxPurchaseDepositUse.Text = clsEagle.譯句子("Purchase Deposit Use")
            End If
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' The purchase instalment and account are taken from this grid only when it shows rows;
    ''' otherwise the values set from the deposit grid remain. The ids set here are then reset and
    ''' refilled by sbrCalculatePurchaseDepositUsed.
    ''' </summary>
    Private Sub sbrToText_InstalmentGrid()
        bToTextSub = True
        With grdInstalment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Payment / Instalment: ")
            iTransactID = .piToTransactID
            If .VisibleRowCount > 0 Then
                iPurchaseInstID = .piPurchaseInstID
                iAccountID = .piToAccountID
            End If
            iInstalmentID = .piInstalmentID
            sbrCalculateTotalPurchaseDeposit()
            sbrCalculatePurchaseDepositUsed()
            numTotalDepositForBill.Text = Format(mTotalDepositForBill, sCurrencyFormat)
            numDepositUsedForBill.Text = Format(mDepositUsedForBill, sCurrencyFormat)
            numDepositBalanceForBill.Text = Format(mTotalDepositForBill - mDepositUsedForBill, sCurrencyFormat)
            mPurchaseInstDepositBalance = Math.Round(clsEagle.算採購訂單指示_戶口_指示貨幣_總攤付(iPurchaseInstID, iAccountID, riInstCurrencyID) - clsEagle.算採購訂單指示_戶口_指示貨幣_已使用攤付(iPurchaseInstID, iAccountID, riInstCurrencyID), iCurrencyDecimal)

            If .piFromCurrencyID <> riInstCurrencyID Then
                numExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(.piFromCurrencyID, riInstCurrencyID, .pyFromTransactDate), sExchangeRateFormat)
                ' The cap adds back the current row's own credit, since the used total already
                ' includes it; for example credit 200, remaining room 300 and bill balance 1000
                ' allow up to 500.
                numTransactCredit.NumberMax = Math.Round(.pmTransactCredit + Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text) / CDec(numExchangeRate.Text)), iCurrencyDecimal)
                numTransactCredit.Digit = Format(.pmTransactCredit, sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForBill.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
                gbxPurchaseDepositUse.Text = clsEagle.譯句子("Purchase Deposit Use (") & .psFromSymbol & ")"
            Else
                numExchangeRate.Text = Format(1, sExchangeRateFormat)
                numTransactCredit.NumberMax = Math.Round(.pmTransactCredit + Math.Min(CDec(numDepositBalanceForBill.Text), CDec(numBillInstBalance.Text)), iCurrencyDecimal)
                numTransactCredit.Digit = Format(.pmTransactCredit, sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForBill.Text), sCurrencyFormat)
                gbxPurchaseDepositUse.Text = clsEagle.譯句子("Purchase Deposit Use")
            End If
            txtTransactNote.Text = .ptToTransactNote
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Sums TransactDebit over the deposit rows matching the current purchase instalment,
    ''' riBillInstID and account; for example matches of 300 and 200 give 500, and no match gives 0.
    ''' </summary>
    Private Sub sbrCalculateTotalPurchaseDeposit()
        mTotalDepositForBill = 0
        With grdPurchaseInstalment
            For Each rwPurchaseInstalment In .DataSet.Tables("dtPurchaseOrder_Instalment").Rows
                If iPurchaseInstID = CInt(rwPurchaseInstalment("PurchaseInstID")) And _
                riBillInstID = CInt(rwPurchaseInstalment("BillInstID")) And _
                iAccountID = CShort(rwPurchaseInstalment("AccountID")) Then
                    mTotalDepositForBill += CDec(rwPurchaseInstalment("TransactDebit"))
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Resets the ids and transaction fields, then sums TransactCredit over the matching instalment
    ''' rows. Each match overwrites the ids and fields, so the last matching row wins; with no match
    ''' the ids stay 0 and the flag stays False, which makes sbrDataGuard offer Add.
    ''' </summary>
    Private Sub sbrCalculatePurchaseDepositUsed()
        bDepositInInstalment = False
        iTransactID = 0
        iInstalmentID = 0
        mDepositUsedForBill = 0
        dteTransactDate.Value = Today
        txtTransactNo.ResetText()
        txtTransactNote.ResetText()
        If grdInstalment.RowCount > 0 Then
            With grdInstalment
                For Each rwInstalment In .DataSet.Tables("dtInstalment_Transact").Rows
                    If iPurchaseInstID = CInt(rwInstalment("PurchaseInstID")) And _
                    riBillInstID = CInt(rwInstalment("BillInstID")) And _
                    iAccountID = CShort(rwInstalment("ToAccID")) Then
                        bDepositInInstalment = True
                        iTransactID = CInt(rwInstalment("ToTransactID"))
                        iInstalmentID = CInt(rwInstalment("InstalmentID"))
                        mDepositUsedForBill += CDec(rwInstalment("TransactCredit"))
                        dteTransactDate.Value = CDate(rwInstalment("ToTransactDate"))
                        txtTransactNo.Text = CStr(rwInstalment("ToTransactNo"))
                        dcbTransactionDescription.Text = CStr(rwInstalment("ToTransactDescription"))
                        txtTransactNote.Text = CStr(rwInstalment("ToTransactNote"))
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Invalid when the description is blank or only spaces, or when the credit control reports an
    ''' error.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbTransactionDescription.Text.Trim = "" Or numTransactCredit.IsError Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Does nothing while fields are written or reset, or before initialization. With valid input
    ''' and the ids set, an existing use enables Correct, plus Delete when iInstalmentID &gt; 0, and
    ''' no existing use enables only Add. Otherwise Add and Correct are off, but a saved row can
    ''' still be deleted.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If Not fxDataError() And iPurchaseInstID > 0 And riBillInstID > 0 And iAccountID > 0 Then
                If bDepositInInstalment Then
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = True
                    If iInstalmentID > 0 Then
                        btnDelete.Enabled = True
                    Else
                        btnDelete.Enabled = False
                    End If
                Else
                    btnAdd.Enabled = True
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                If iInstalmentID > 0 Then
                    btnDelete.Enabled = True
                Else
                    btnDelete.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
