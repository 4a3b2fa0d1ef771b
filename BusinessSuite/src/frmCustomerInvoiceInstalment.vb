' Lets the user apply a customer order's deposit to a customer invoice instalment, and keeps the
' form's buttons and fields in step with the grids. Choosing an invoice in fcbInvoiceNo reloads
' grdOrderInstalment with that invoice's order-instalment rows and grdInstalment with its
' deposit-use rows. Picking a row in either grid copies it into the edit fields through the
' sbrToText_ subs, which call the two calculation subs to work out the deposit total, the amount
' used, the balance and the debit limit. The Add, Correct and Delete buttons call clsEagle, then
' reload grdInstalment, recompute the received amount and refill the fields. Shared IDs and
' boolean flags decide which event handlers may act, and sbrDataGuard sets which buttons are
' enabled.
Imports NebulaClassLibrary.NebulaClass
Public Class frmCustomerInvoiceInstalment
    Inherits System.Windows.Forms.Form

#Region " Glocal Variable Declaration "
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' ID of the order instalment being worked on. It is taken from the order grid, and is
    ''' overwritten from the instalment grid when that grid shows rows.
    ''' </summary>
    Private iOrderInstID As Integer
    Private iTransactID As Integer
    Private iInstalmentID As Integer
    ''' <summary>
    ''' Attempt counter for the generated-number loop in btnAdd_Click, which stops after 10000
    ''' tries.
    ''' </summary>
    Private iCountAdd As Integer
    Private iCurrencyDecimal As Integer
    Private iAccountID As Short
    ''' <summary>
    ''' Sum of TransactCredit over the order-grid rows that match the current order instalment,
    ''' invoice and account.
    ''' </summary>
    Private mTotalDepositForInvoice As Decimal
    ''' <summary>
    ''' Sum of TransactDebit over the instalment-grid rows with the same match. Subtracting it from
    ''' the total gives the balance shown in numDepositBalanceForInvoice.
    ''' </summary>
    Private mDepositUsedForInvoice As Decimal
    Private mOrderInstDepositBalance As Decimal
    Private sSymbol As String

    ''' <summary>
    ''' Loop variables for the row scans in the calculation subs; they hold no state between calls.
    ''' </summary>
    Private rwOrderInstalment As DataRow
    Private rwInstalment As DataRow

    ''' <summary>
    ''' False until Form Load has filled the grids, then True. Most handlers check it, so the events
    ''' raised while the form is first filled are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by a grid's CurrentCellChanged handler so that the MouseUp that follows the same click
    ''' does not refresh a second time. MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only while btnNext_Click clears the fields. It blocks grdInstalment_CurrentCellChanged
    ''' and sbrDataGuard while the row selection moves.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' True while an sbrToText_ sub writes into the edit fields, so those writes are not counted as
    ''' user edits and do not switch buttons mid-fill.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' Set by user edits and cleared after each fill or save. When it is set, the Closing handler
    ''' asks before letting the form close.
    ''' </summary>
    Private bDataChanged As Boolean
    ''' <summary>
    ''' True when sbrCalculateOrderDepositUsed finds an existing deposit use for the current order,
    ''' invoice and account. sbrDataGuard then offers Correct instead of Add.
    ''' </summary>
    Private bDepositInInstalment As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    Dim ctlForm As Control
    Dim ctlContainer As Control

    ''' <summary>
    ''' Friend fields that the opening code must set before the form is shown, because Form Load
    ''' reads riInstCurrencyID and riInvoiceInstID directly.
    ''' </summary>
    Friend riCompanyID As Integer
    Friend riInvoiceInstID As Integer
    Friend riInstCurrencyID As Short

    Dim MDI As New mdiBusinessSuite
    Dim sCurrencyFormat As String
    Dim sExchangeRateFormat As String
    Dim sDateFormat As String


#End Region

#Region "Sub Rountine"

    ''' <summary>
    ''' In design mode only, writes the working IDs into the form caption so the current state can
    ''' be seen.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "OrdInst:" & iOrderInstID & "   InvoiceInst:" & riInvoiceInstID & _
                "   FrTrnID:" & iTransactID & "   InsID:" & iInstalmentID & "   AccID:" & iAccountID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, because the format strings built here are handed to the
    ''' grids and the date picker there.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
            iCurrencyDecimal = CShort(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            ' The decimal option becomes a .NET numeric format, so 2 gives "n2" and Format(1234.5,
            ' "n2") gives "1,234.50" under a culture that groups with commas.
            sCurrencyFormat = "n" & iCurrencyDecimal
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Points the lookup controls and both grids at the database and applies the display formats.
    ''' fcbInvoiceNo only lists invoices within the start and end dates of DATA_PERIOD.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteTransactDate.CustomFormat = sDateFormat

        With dcbTransactionDescription
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            .LoadDistinctData()
        End With

        With fcbInvoiceNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerInvoiceInstInvoiceID
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            If chkShowCollectionDone.Checked = False Then
            End If
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerInvoiceInstInvoiceID
            .LoadDataSet()
        End With

        With grdOrderInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.OrderInstalmentGrid.eGridStyle.ForPurchaseDeposit
            .CurrencyFormat = sCurrencyFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.OrderInstalmentGrid.eGridStyle.ForPurchaseDeposit
        End With

        With grdInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.InvoiceCollection
            .CurrencyFormat = sCurrencyFormat
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.InvoiceCollection
        End With
    End Sub

    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls      'Loop through all of the controls in the form, set tooltip text if the control's tag property is <> "".
            sbrScanControl(ctlForm) 'Call the sbrScanControl Sub. 
        Next

    End Sub

    ''' <summary>
    ''' Sets a tooltip for the control using the help text that clsMDI.載幫助 returns for this form and
    ''' control, passed through 譯句子. It then recurses into the children of any control whose type is
    ''' listed in clsMDI.ContainerType, so controls nested in panels or group boxes also get
    ''' tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlChild As Control

        ctlChild = ctlAllControl

        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlChild.Name)))

        If Array.IndexOf(clsMDI.ContainerType, ctlChild.GetType) >= 0 Then 'The type of the child control is one of the container types, then...
            For Each ctlContainer In ctlChild.Controls
                sbrScanControl(ctlContainer)  'Use recursion; call the sbrScanControl sub, and pass the control found.
            Next
        End If
    End Sub


#End Region

#Region "Initial Setting in Form Load, Reload and Closing"

    ''' <summary>
    ''' The steps run in a fixed order: options, then config, then translation and currency
    ''' captions. Next the invoice is selected and both grids are reloaded. Only after that is
    ''' bNotInitialize set, so the selection changes and cell events raised during loading are
    ''' ignored.
    ''' </summary>
    Private Sub frmPurchaseOrderDepositLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & clsEagle.取貨幣名稱(riInstCurrencyID)
        sSymbol = clsEagle.取貨幣符號(riInstCurrencyID)
        gbxCustomerInvoice.Text = clsEagle.譯句子("Customer Invoice (") & sSymbol & ")"
        lblCurrencyBalance.Text = clsEagle.譯句子("Balance in ") & sSymbol
        lblCurrencyDebit.Text = clsEagle.譯句子("Debit in ") & sSymbol

        ' Selecting the invoice that the caller passed in is what the two reload calls below
        ' filter on.
        fcbInvoiceNo.SelectedValue = riInvoiceInstID

        batReload_grdOrderInstalment_ByInvoiceInst()
        batReload_grdInstalment_ByPurchaseInvoiceInst()

        bNotInitialize = True
        ' Each grid is copied into the fields only when it has visible rows. Filling from the
        ' instalment grid second lets its IDs override those taken from the order grid.
        If grdOrderInstalment.VisibleRowCount > 0 Then sbrToText_OrderInstalment()
        If grdInstalment.VisibleRowCount > 0 Then sbrToText_InstalmentGrid()
        ' Cleared after the initial fill, so values written during loading do not trigger the
        ' unsaved-changes prompt.
        bDataChanged = False

        sbrDataGuard()

        sbrVariable()

        grdOrderInstalment.Focus()
    End Sub

    ''' <summary>
    ''' When there are unsaved changes, answering No cancels the close. In every other case the
    ''' form's name is removed from FORM_OPEN_ARRAYLIST, so the form can be opened again.
    ''' </summary>
    Private Sub frmPurchaseOrderDepositLite_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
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
#End Region

#Region "Handle Events"

    ''' <summary>
    ''' Runs only after loading and only when the grid reports NotLoadDataSet, so the refresh
    ''' happens for user navigation and not for a dataset reload. Changing the order row also
    ''' reloads the instalment grid.
    ''' </summary>
    Private Sub grdOrderInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOrderInstalment.CurrentCellChanged
        If grdOrderInstalment.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_OrderInstalment()
            batReload_grdInstalment_ByPurchaseInvoiceInst()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Covers a click on the row that is already current, where CurrentCellChanged does not fire.
    ''' If a cell change just ran the refresh, this skips it and clears the flag.
    ''' </summary>
    Private Sub grdPurchaseDeposit_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOrderInstalment.MouseUp
        If bCellChange = False Then
            sbrToText_OrderInstalment()
            batReload_grdInstalment_ByPurchaseInvoiceInst()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    ''' <summary>
    ''' Reapplies the column style after a resize, but only once loading is done.
    ''' </summary>
    Private Sub grdOrderInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOrderInstalment.SizeChanged
        With grdOrderInstalment
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.OrderInstalmentGrid.eGridStyle.ForPurchaseDeposit
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the order grid, with one difference: it is also skipped while btnNext_Click
    ''' moves the row, so the reset fields are not refilled.
    ''' </summary>
    Private Sub grdInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.CurrentCellChanged
        If grdInstalment.NotLoadDataSet And Not bReset And bNotInitialize Then
            bCellChange = True
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub grdInstalment_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInstalment.MouseUp
        If bCellChange = False Then
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.SizeChanged
        With grdInstalment
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.InvoiceCollection
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the click flag when focus leaves either grid, so a stale flag cannot suppress the
    ''' next MouseUp refresh.
    ''' </summary>
    Private Sub grdPurchaseDeposit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.Leave, grdOrderInstalment.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reacts only to changes made by the user after loading. It reads the chosen invoice through
    ''' clsEagle and shows its amount, its received amount and their difference, then reloads both
    ''' grids.
    ''' </summary>
    Private Sub fcbInvoiceNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbInvoiceNo.SelectedIndexChanged
        If fcbInvoiceNo.NotSystemChange And bNotInitialize Then
            With clsEagle
                .讀客戶發票指示(fcbInvoiceNo.SelectedValue)
                numInvoiceInstAmount.Text = Format(.pmInvoiceInstAmount, sCurrencyFormat)
                numInvoiceInstReceived.Text = Format(.pmInvoiceInstReceived, sCurrencyFormat)
                numInvoiceInstBalance.Text = Format(.pmInvoiceInstAmount - .pmInvoiceInstReceived, sCurrencyFormat)
            End With

            ' The order grid is reloaded and copied into the fields before the instalment grid is
            ' reloaded, because the instalment reload depends on the same invoice selection.
            batReload_grdOrderInstalment_ByInvoiceInst()
            sbrToText_OrderInstalment()
            batReload_grdInstalment_ByPurchaseInvoiceInst()
            bNotInitialize = True
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles both a new selection and typed text. Changes are counted only outside a programmatic
    ''' fill, so the default description set by sbrToText_OrderInstalment does not mark the form as
    ''' changed.
    ''' </summary>
    Private Sub dcbTransactionDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbTransactionDescription.SelectedIndexChanged, dcbTransactionDescription.TextChanged
        If dcbTransactionDescription.NotSystemChange And bNotInitialize And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the balance equal to the amount minus the received amount; for example 1000 - 300
    ''' shows 700. CDec throws if either box holds text that is not numeric.
    ''' </summary>
    Private Sub numInvoiceInstReceived_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numInvoiceInstReceived.TextChanged
        If bNotInitialize Then numInvoiceInstBalance.Text = Format(CDec(numInvoiceInstAmount.Text) - CDec(numInvoiceInstReceived.Text), sCurrencyFormat)
    End Sub
    ''' <summary>
    ''' Shows the debit converted at the current rate; for example a debit of 100 at rate 2 shows
    ''' 200. Non-numeric input shows 0. This handler does not check bToTextSub, which is why the
    ''' fill subs clear bDataChanged at their end.
    ''' </summary>
    Private Sub numTransactDebit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numTransactDebit.TextChanged
        If numTransactDebit.IsNumber Then
            numCurrencyDebit.Text = Format(CDec(numTransactDebit.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
        Else
            numCurrencyDebit.Text = Format(0, sCurrencyFormat)
        End If
        bDataChanged = True
        sbrDataGuard()
    End Sub
    ''' <summary>
    ''' Rewrites a valid number in the currency format when focus leaves the box, so with "n2" an
    ''' entry of 100 shows as "100.00".
    ''' </summary>
    Private Sub numTransactDebit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransactDebit.LostFocus
        If numTransactDebit.IsNumber Then
            numTransactDebit.Text = Format(CDec(numTransactDebit.Text), sCurrencyFormat)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the online tutorial for this topic in the default browser. If starting the browser
    ''' throws, the address is shown in a message box instead.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=101")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=101' with other browser")
        End Try
    End Sub

    Private Sub chkCollectionDone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bNotInitialize Then
            With fcbInvoiceNo
                If chkShowCollectionDone.Checked Then
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Irrelevant
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerInvoiceInstInvoiceID
                .LoadDataSet()
                .SelectedValue = 0

                batReload_grdOrderInstalment_ByInvoiceInst()
                sbrToText_OrderInstalment()
                batReload_grdInstalment_ByPurchaseInvoiceInst()

                bDataChanged = False

                sbrDataGuard()

                sbrVariable()
            End With
        End If
    End Sub

    Private Sub General_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransactNo.TextChanged, txtTransactNote.TextChanged, dteTransactDate.ValueChanged
        If bNotInitialize And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Opens the label editor on this form and applies the new text to the affected control. When
    ''' the dialog reports a reverse, it resets both grid column styles and translates every control
    ''' again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmCL As New frmChangeLabel
        With frmCL
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdOrderInstalment.ShowColumn = EagleControlLibrary.OrderInstalmentGrid.eGridStyle.ForPurchaseDeposit
                    grdInstalment.ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.OrderCollection
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows this form's help text. The name panel shows the invoice number from the instalment
    ''' grid, or the order grid's number when that one is empty.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objHelp As New frmHelp
        With objHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .pnlName
                If grdInstalment.psInvoiceNo = "" Then
                    .Text = grdOrderInstalment.psInvoiceNo
                Else
                    .Text = grdInstalment.psInvoiceNo
                End If
            End With

            .ShowDialog()
        End With
    End Sub

#Region "Data Access Button"

    ''' <summary>
    ''' When no invoice is selected (value 0), -1 is passed as the invoice filter, so the grid is
    ''' not filtered on ID 0.
    ''' </summary>
    Private Sub batReload_grdOrderInstalment_ByInvoiceInst()
        With grdOrderInstalment
            If CInt(fcbInvoiceNo.SelectedValue) = 0 Then
                .FindByInvoiceInstID = -1
            Else
                .FindByInvoiceInstID = fcbInvoiceNo.SelectedValue
            End If
            .LoadOrderInstalment()
        End With
    End Sub

    Private Sub batReload_grdInstalment_ByPurchaseInvoiceInst()
        With grdInstalment
            If iOrderInstID = 0 Then

            Else

            End If

            ' Sends the same -1 pair when no invoice is selected. Otherwise the chosen invoice is
            ' combined with the order filter value below.
            If CInt(fcbInvoiceNo.SelectedValue) = 0 Then
                .FindByOrderInstID = -1
                .FindByInvoiceInstID = -1
            Else
                .FindByOrderInstID = -3 'Filter for Deposit only
                .FindByInvoiceInstID = fcbInvoiceNo.SelectedValue
            End If
            .LoadInstalment()
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Clears the edit fields for a new entry and moves the instalment grid to its last row. bReset
    ''' is held True so that neither the row move nor sbrDataGuard refills the fields or changes the
    ''' buttons during the reset.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        With clsEagle

            bReset = True

            dteTransactDate.Value = Today
            txtTransactNo.ResetText()
            numTransactDebit.Text = Format(0, sCurrencyFormat)
            txtTransactNote.ResetText()
            dcbTransactionDescription.ResetBox()

            With grdInstalment
                If .VisibleRowCount > 0 Then
                    .CurrentRowIndex = .RowCount - 1
                End If
            End With

            bDataChanged = False

            bReset = False

            sbrDataGuard()

            sbrVariable()

            grdOrderInstalment.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Adds a transaction for the entered debit, then links it to the current order instalment and
    ''' invoice instalment, then refreshes the received amount and the fields.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            iCountAdd = 0

            ' With no transaction number entered, a number is made from "t" plus the current time
            ' to the second. If the call sets pbExist, meaning the number already exists, the loop
            ' tries again, for at most 10000 attempts.
            If Trim(txtTransactNo.Text) = "" Then
                Do
                    iCountAdd += 1
                    txtTransactNo.Text = "t" & Now.ToString("yyMMddHHmmss")
                    .增交易(iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, dteTransactDate.Value, _
                    txtTransactNo.Text, dcbTransactionDescription.Text, CDec(numTransactDebit.Text), _
                    CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), _
                    txtTransactNote.Text, True, EagleClass.ePOP.NONE)
                Loop Until .pbExist = False Or iCountAdd = 10000
                If iCountAdd = 10000 Then MsgBox(.譯句子("Error when attempt to Add Deposit"))
            Else
                .增交易(iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, dteTransactDate.Value, _
                    txtTransactNo.Text, dcbTransactionDescription.Text, CDec(numTransactDebit.Text), _
                    CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), _
                    txtTransactNote.Text, True, EagleClass.ePOP.ALL)
            End If

            ' Taken before the success check, so iTransactID always holds the ID from the latest
            ' call, whatever the outcome.
            iTransactID = .piTransactID

            If .pbSuccess Then
                .增攤付(0, 0, 0, iOrderInstID, riInvoiceInstID, 0, iTransactID, iTransactID, EagleClass.ePOP.ALL)

                ' The distinct description list is reloaded only when a new description was typed.
                If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then
                    dcbTransactionDescription.LoadDistinctData()
                End If

                With grdInstalment
                    .LoadInstalment()
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With

                ' The received amount is recomputed from stored data and passed straight to the
                ' invoice update. numInvoiceInstReceived_TextChanged then updates the balance box.
                numInvoiceInstReceived.Text = Format(.算客戶發票指示_指示貨幣_已收款額(riInvoiceInstID, riInstCurrencyID), sCurrencyFormat)

                .更客戶發票指示收款_驗已收款(0, fcbInvoiceNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numInvoiceInstReceived.Text), EagleClass.ePOP.ALL)

                sbrToText_InstalmentGrid()

                bDataChanged = False

                sbrDataGuard()

                sbrVariable()

                grdOrderInstalment.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the edited fields over the transaction iTransactID, which the last fill took from the
    ''' selected or matching instalment row. The follow-up steps are the same as for Add.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle

            .改交易(iTransactID, iAccountID, riCompanyID, 0, mdiBusinessSuite.EMPLOYEE_ID, dteTransactDate.Value, _
                txtTransactNo.Text, dcbTransactionDescription.Text, CDec(numTransactDebit.Text), _
                CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), CDec(numTransactDebit.Text), _
                txtTransactNote.Text, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                If Not dcbTransactionDescription.Items.Contains(dcbTransactionDescription.Text) Then
                    dcbTransactionDescription.LoadDistinctData()
                End If

                ' The reload tries to keep the row that was current: the old index and the last
                ' index are passed to clsNebula.修超出為正整數, and its result is selected.
                With grdInstalment
                    .LoadInstalment()
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With

                numInvoiceInstReceived.Text = Format(.算客戶發票指示_指示貨幣_已收款額(riInvoiceInstID, riInstCurrencyID), sCurrencyFormat)

                .更客戶發票指示收款_驗已收款(0, fcbInvoiceNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numInvoiceInstReceived.Text), EagleClass.ePOP.ALL)

                sbrToText_InstalmentGrid()

                bDataChanged = False

                sbrDataGuard()

                sbrVariable()

                grdOrderInstalment.Focus()
            End If

        End With
    End Sub

    ''' <summary>
    ''' After OK, removes the instalment link first. The transaction itself is deleted only if that
    ''' first call reports success, so when the first step fails the transaction stays.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Transaction No ") & grdInstalment.psToTransactNo & " on " & CStr(grdInstalment.pyToTransactDate) & _
                .譯句子(" will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete use of deposit"))

            If mbrOkCancel = MsgBoxResult.OK Then
                .刪攤付(iInstalmentID, EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    .刪交易(iTransactID, EagleClass.ePOP.ALL)

                    With grdInstalment
                        .LoadInstalment()
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With

                    numInvoiceInstReceived.Text = Format(.算客戶發票指示_指示貨幣_已收款額(riInvoiceInstID, riInstCurrencyID), sCurrencyFormat)

                    .更客戶發票指示收款_驗已收款(0, fcbInvoiceNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, dteTransactDate.Value, CDec(numInvoiceInstReceived.Text), EagleClass.ePOP.ALL)

                    sbrToText_InstalmentGrid()

                    bDataChanged = False

                    sbrDataGuard()

                    sbrVariable()

                    grdOrderInstalment.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#Region "Temp Variable to TextBox / ComboBox"

    ''' <summary>
    ''' Copies the current order-grid row into the working IDs and a default description, then
    ''' computes the deposit figures and the debit limit. bToTextSub is set around the fill so the
    ''' field writes are not counted as edits.
    ''' </summary>
    Private Sub sbrToText_OrderInstalment()
        bToTextSub = True
        With grdOrderInstalment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Available Deposit: ")
            iOrderInstID = .piOrderInstID
            iAccountID = .piAccountID
            dcbTransactionDescription.Text = clsEagle.譯句子("Use Deposit from Order No ") & .psOrderNo

            sbrCalculateTotalOrderDeposit()

            ' The used amount is recomputed only when the instalment grid shows rows.
            If grdInstalment.VisibleRowCount > 0 Then
                sbrCalculateOrderDepositUsed()
            End If

            numTotalDepositForInvoice.Text = Format(mTotalDepositForInvoice, sCurrencyFormat)
            numDepositUsedForInvoice.Text = Format(mDepositUsedForInvoice, sCurrencyFormat)
            numDepositBalanceForInvoice.Text = Format(mTotalDepositForInvoice - mDepositUsedForInvoice, sCurrencyFormat)

            mOrderInstDepositBalance = Math.Round(clsEagle.算客戶訂單指示_戶口_指示貨幣_總攤付(iOrderInstID, iAccountID, riInstCurrencyID) _
                - clsEagle.算客戶訂單指示_戶口_指示貨幣_攤付已使用(iOrderInstID, iAccountID, riInstCurrencyID), iCurrencyDecimal)

            ' When the order currency differs from the invoice currency, the rate for the row's
            ' transaction date is looked up. The debit is capped at the smaller of the deposit
            ' balance and the invoice balance divided by that rate. For example, a balance of 500,
            ' an invoice balance of 800 and a rate of 2 give min(500, 400) = 400, and the
            ' converted balance shows 500 × 2 = 1000.
            If .piCurrencyID <> riInstCurrencyID Then '不同貨幣
                numExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(.piCurrencyID, riInstCurrencyID, .pyTransactDate), sExchangeRateFormat)
                numTransactDebit.NumberMax = Math.Round(Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text) / CDec(numExchangeRate.Text)), iCurrencyDecimal)
                numTransactDebit.Digit = Format(Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text) / CDec(numExchangeRate.Text)), sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForInvoice.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
                gbxOrderDepositUse.Text = clsEagle.譯句子("Order Deposit Use (") & .psSymbol & ")"
            Else                        '同一 Currency
                ' Same currency: the rate is 1 and the cap is simply min(deposit balance, invoice
                ' balance); for example min(500, 800) = 500.
                numExchangeRate.Text = Format(1, sExchangeRateFormat)
                numTransactDebit.NumberMax = Math.Round(Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text)), iCurrencyDecimal)
                numTransactDebit.Digit = Format(Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text)), sCurrencyFormat)
                numCurrencyBalance.Text = numDepositBalanceForInvoice.Text
                gbxOrderDepositUse.Text = clsEagle.譯句子("Order Deposit Use")
            End If

        End With
        bDataChanged = False
        bToTextSub = False
    End Sub
    ''' <summary>
    ''' Copies the selected deposit-use row into the fields. The IDs are taken from the row only
    ''' when rows are visible; otherwise the values from the order grid are kept. The debit limit
    ''' then adds the row's own amount back, because that amount is already counted as used.
    ''' </summary>
    Private Sub sbrToText_InstalmentGrid()
        bToTextSub = True
        With grdInstalment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Collection / Instalment: ")

            iTransactID = .piFromTransactID
            If .VisibleRowCount > 0 Then
                iOrderInstID = .piOrderInstID
                iAccountID = .piFromAccountID
            End If
            iInstalmentID = .piInstalmentID

            sbrCalculateTotalOrderDeposit()
            sbrCalculateOrderDepositUsed()

            numTotalDepositForInvoice.Text = Format(mTotalDepositForInvoice, sCurrencyFormat)
            numDepositUsedForInvoice.Text = Format(mDepositUsedForInvoice, sCurrencyFormat)
            numDepositBalanceForInvoice.Text = Format(mTotalDepositForInvoice - mDepositUsedForInvoice, sCurrencyFormat)

            mOrderInstDepositBalance = Math.Round(clsEagle.算客戶訂單指示_戶口_指示貨幣_總攤付(iOrderInstID, iAccountID, riInstCurrencyID) _
                - clsEagle.算客戶訂單指示_戶口_指示貨幣_攤付已使用(iOrderInstID, iAccountID, riInstCurrencyID), iCurrencyDecimal)

            If .piToCurrencyID <> riInstCurrencyID Then '不同貨幣
                numExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(.piToCurrencyID, riInstCurrencyID, .pyToTransactDate), sExchangeRateFormat)
                ' Different currency: the cap is the row's pmTransactDebit plus min(balance,
                ' invoice balance ÷ rate), and the box starts at pmTransactDebit.
                numTransactDebit.NumberMax = Math.Round(.pmTransactDebit + Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text) / CDec(numExchangeRate.Text)), iCurrencyDecimal)
                numTransactDebit.Digit = Format(.pmTransactDebit, sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForInvoice.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
                gbxOrderDepositUse.Text = clsEagle.譯句子("Order Deposit Use (") & .psToSymbol & ")"
            Else                        '同一 Currency
                numExchangeRate.Text = Format(1, sExchangeRateFormat)
                ' Same currency: for example, a row amount of 100 with a balance of 300 and an
                ' invoice balance of 700 gives a cap of 100 + min(300, 700) = 400.
                numTransactDebit.NumberMax = Math.Round(.pmTransactCredit + Math.Min(CDec(numDepositBalanceForInvoice.Text), CDec(numInvoiceInstBalance.Text)), iCurrencyDecimal)
                numTransactDebit.Digit = Format(.pmTransactCredit, sCurrencyFormat)
                numCurrencyBalance.Text = Format(CDec(numDepositBalanceForInvoice.Text), sCurrencyFormat)
                gbxOrderDepositUse.Text = clsEagle.譯句子("Order Deposit Use")
            End If

            txtTransactNote.Text = .ptToTransactNote

        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region "Temp Variable Calculation"

    ''' <summary>
    ''' Scans every order-grid row. Only rows whose order instalment, invoice and account all match
    ''' add their credit to the total, so matching rows of 300 and 200 give 500. No match gives 0.
    ''' </summary>
    Private Sub sbrCalculateTotalOrderDeposit()
        mTotalDepositForInvoice = 0
        For Each rwOrderInstalment In grdOrderInstalment.DataSet.Tables("dtCustomerOrder_Instalment").Rows
            If (iOrderInstID = CInt(rwOrderInstalment("OrderInstID"))) And (riInvoiceInstID = CInt(rwOrderInstalment("InvoiceInstID"))) _
            And (iAccountID = CShort(rwOrderInstalment("AccountID"))) Then
                '全是Deposit
                mTotalDepositForInvoice += CDec(rwOrderInstalment("TransactCredit"))
            End If
        Next
    End Sub
    ''' <summary>
    ''' First resets the usage IDs, the total and the edit fields to defaults, so that when no row
    ''' matches the form is ready for a new entry. Each matching row adds its debit to the total;
    ''' the IDs and text fields keep the values of the last matching row. For example, debits of 100
    ''' and 50 give 150 used.
    ''' </summary>
    Private Sub sbrCalculateOrderDepositUsed()
        bDepositInInstalment = False
        iTransactID = 0
        iInstalmentID = 0
        mDepositUsedForInvoice = 0
        dteTransactDate.Value = Today
        txtTransactNo.ResetText()
        txtTransactNote.ResetText()

        If grdInstalment.RowCount > 0 Then
            For Each rwInstalment In grdInstalment.DataSet.Tables("dtInstalment_Transact").Rows
                If (iOrderInstID = CInt(rwInstalment("OrderInstID"))) And (riInvoiceInstID = CInt(rwInstalment("InvoiceInstID"))) _
                And (iAccountID = CShort(rwInstalment("FromAccID"))) Then
                    bDepositInInstalment = True
                    iTransactID = rwInstalment("FromTransactID")
                    iInstalmentID = rwInstalment("InstalmentID")
                    mDepositUsedForInvoice += CDec(rwInstalment("TransactDebit"))

                    dteTransactDate.Value = rwInstalment("FromTransactDate")
                    txtTransactNo.Text = rwInstalment("FromTransactNo")
                    dcbTransactionDescription.Text = rwInstalment("FromTransactDescription")
                    txtTransactNote.Text = rwInstalment("FromTransactNote")
                End If
            Next
        End If
    End Sub

#End Region

#Region "Set Button Enabled"

    ''' <summary>
    ''' Reports an error when the description is blank after trimming or when the debit box reports
    ''' IsError.
    ''' </summary>
    Private Function fxDataError() As Boolean

        If dcbTransactionDescription.Text.Trim = "" Or numTransactDebit.IsError Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Does nothing while the form is filling, resetting or loading. Otherwise it sets the buttons
    ''' from the current data.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' With valid input and a positive order instalment, invoice and account: an existing
            ' use offers Correct, plus Delete when an instalment ID is known; with no existing
            ' use, only Add is offered.
            If Not fxDataError() And iOrderInstID > 0 And riInvoiceInstID > 0 And iAccountID > 0 Then
                If bDepositInInstalment Then
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = True
                    If iInstalmentID > 0 Then btnDelete.Enabled = True Else btnDelete.Enabled = False
                Else
                    btnAdd.Enabled = True
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If
            Else
                ' With invalid input or a missing ID, Add and Correct are disabled, but Delete
                ' stays enabled whenever an instalment is selected, so a record can still be
                ' removed.
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                If iInstalmentID > 0 Then btnDelete.Enabled = True Else btnDelete.Enabled = False
            End If
        End If
    End Sub

#End Region
End Class
