' Lets the user narrow invoices by a customer field and a customer, browse that customer's invoice
' instalments in a grid up to a chosen date, and record a collection against the selected
' instalment. Load first configures EagleClass, clsMDI and the combo and grid controls from
' mdiBusinessSuite globals, then reloads the grid and copies the current row into the module-level
' amounts. Each field, customer, date or row change goes through
' batReload_grdInvoiceCollectionByCustomer, sbrToText_InvoiceCollectionGrid and
' batCalculateSummaryToTextBox, and then sbrDataGuard sets the buttons from the resulting amounts.
' The Boolean flags stop handlers from reacting while the code itself is changing controls, and
' bDataChanged drives the prompt on closing. The FinanceToolLic config value decides whether
' Collect opens frmInstalment or records the typed amount directly.
Imports EagleControlLibrary.InvoiceCollectionGrid.eGridStyle
Imports EagleControlLibrary.InvoiceCollectionGrid.eSortOrder
Imports EagleControlLibrary.FieldComboBox.eField
Imports EagleControlLibrary.FieldComboBox.eBoolean
Imports EagleControlLibrary.FieldComboBox.eCompanyGroup

Public Class frmInvoiceCollection
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the connection settings and the per-organization option values, and does every lookup
    ''' and update against invoices, customers and currencies; its pbSuccess is checked after each
    ''' update call.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    'Variable for Form Sum & Figure Only
    Private iCurrencyDecimal As Byte
    Private iCustomerCurID As Short   'Default is -1 as System Currency is Common Currency
    ''' <summary>
    ''' Fields from here down are filled from the current grid row by
    ''' sbrToText_InvoiceCollectionGrid and read by the guard, the help form and the collect
    ''' buttons.
    ''' </summary>
    Private iInvoiceInstID As Integer
    Private sInvoiceNo As String
    Private mInvoiceInstAmount As Decimal
    Private mInvoiceInstDeposit As Decimal
    Private mInvoiceInstDepositUsed As Decimal
    Private mInvoiceInstNormalReceived As Decimal
    Private mInvoiceInstBalance As Decimal
    ''' <summary>
    ''' Instalment amount minus deposit used; zero makes fxDataError report an error, and it is the
    ''' amount passed to frmInstalment.
    ''' </summary>
    Private mInvoiceInstAmountAfterDeposit As Decimal
    Private mTotalInvoiceAmount As Decimal
    Private mTotalDepositUsed As Decimal
    Private mTotalInvoiceBalance As Decimal
    ''' <summary>
    ''' Exchange tolerance for the current row; when the remaining balance is non-zero but within
    ''' it, sbrDataGuard shows the settle button.
    ''' </summary>
    Private mAdjustmentLimit As Decimal
    Private sCurrencyFormat As String
    Private sExchangeRateFormat As String
    Private sDateFormat As String
    'Variable for CoonCode use only
    Private bNotInitialize, bFieldSelect, bCellChange, bReset, bToTextSub, bDataChanged As Boolean
    Private bFinanceToolLic As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Used as For Each loop variables by the tooltip scan.
    ''' </summary>
    Private ctlForm, ctlContainer As Control
    Private MDI As New mdiBusinessSuite ' Reference the mdiForm so that can access any property or function

#Region " < Variable Setting, Error Trapping, Period and Screen Guard  > "
    ''' <summary>
    ''' Shows diagnostics in the title bar only when the DESIGN flag is on: the changed flag, the
    ''' organization and the current Max/Min bounds of the collect amount.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Chg'd:" & CStr(bDataChanged) & _
                      "   Org:" & CStr(mdiBusinessSuite.ORGANIZATION_ID) & _
                      "  Max:" & Strings.Format(Me.numCollectAmount.NumberMax, sCurrencyFormat) & _
                      "  Min:" & Strings.Format(Me.numCollectAmount.NumberMin, sCurrencyFormat)
        End If
    End Sub
#End Region

#Region " < Initialization Data  > "
    ''' <summary>
    ''' Must run before sbrApplyConfig, because the currency and date formats built here are handed
    ''' on to the date picker and the grid. For example, an option value of 2 gives sCurrencyFormat
    ''' "n2", so 1234.5 is shown with two decimals and group separators.
    ''' </summary>
    Private Sub sbrApplyOption()
        '* SET VARIABLE FOR EAGLECLASS *
        With Me.clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            'READ OPTIONS SETTING BEFORE DESIGN FORMATTING
            iCurrencyDecimal = CType(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID), Byte)
            sCurrencyFormat = "n" & CStr(iCurrencyDecimal)
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        '* SET VARIABLE FOR VARIABLE *
        With Me.clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub
    ''' <summary>
    ''' Uses the license value to decide how the collect amount is entered, then sets each lookup
    ''' control's connection and filters and loads its data.
    ''' </summary>
    Private Sub sbrApplyConfig()
        'Give Option to User for Visibility or Keep At default Invisible that Set By Config of ThisForm
        '* ENHANCE THE EDITING CONTROLS OF FORM *
        Me.dteDueBy.CustomFormat = sDateFormat
        ' A license value of 0 lets the user type the amount. Any other value makes the field
        ' read-only and drops it from the tab order, because with the license the amount is
        ' captured in frmInstalment.
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) = 0 Then
            Me.numCollectAmount.ReadOnly = False
            bFinanceToolLic = False
        Else
            Me.numCollectAmount.ReadOnly = True
            Me.numCollectAmount.TabStop = False
            bFinanceToolLic = True
        End If

        '* SET VARIABLE AND CONTROL DATA FOR GRID AND FORM *
        With Me.fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldName
            .LoadDataSet()
        End With
        ' Customer list filtered to this organization's printed invoices that are not done;
        ' chkCollectionDone later switches the done filter.
        With Me.fcbCustomerWithInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        ' First load hides invoices whose collection is done and limits invoice dates to the start
        ' and end of the current data period as computed by clsNebula.
        With Me.grdInvoiceCollection
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = LastReceived
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByCollectionDone = EagleControlLibrary.InvoiceCollectionGrid.eBoolean.Hide
            .FindFromInvoiceDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillInvoiceDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .ShowColumn = LastReceived
        End With
    End Sub
    ''' <summary>
    ''' Walks the top-level controls and hands each one to sbrScanControl, which assigns the
    ''' tooltips.
    ''' </summary>
    Private Sub sbrControlSetting()
        'Move The HelpToolTip to ABC MultiColumn Array Checking when Turn On Via OptionSetting
        For Each Me.ctlForm In Me.Controls
            '* SET VARIABLE AND CONTROL PROPERTY'S DATA *
            sbrScanControl(Me.ctlForm)
        Next Me.ctlForm
    End Sub
    ''' <summary>
    ''' Sets the help tooltip on the control, then recurses into its children only when its exact
    ''' type is listed in clsMDI.ContainerType. Array.IndexOf compares Type objects, so a subclass
    ''' of a listed container type is not descended into.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        'Move The HelpToolTip to ABC MultiColumn Array Checking when Turn On Via OptionSetting
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, Me.clsEagle.譯句子(Me.clsMDI.載幫助(Me.Name, .Name)))
            If System.Array.IndexOf(Me.clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                ' The shared field is reassigned at each recursion level; each For Each keeps its
                ' own enumerator, so the outer loops still visit every child.
                For Each Me.ctlContainer In .Controls
                    '* SET VARIABLE AND CONTROL PROPERTY'S DATA, PASS BY REF *
                    sbrScanControl(Me.ctlContainer)
                Next Me.ctlContainer
            End If
        End With
    End Sub
    ''' <summary>
    ''' The order matters. Options and config come first so formats exist, and tooltips and
    ''' translation follow. The first grid reload runs while bNotInitialize is still False, so the
    ''' handlers it triggers do nothing; only afterwards are the row fields, the guard and the focus
    ''' set.
    ''' </summary>
    Private Sub frmInvoiceCollectionLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '* SET VARIABLE FOR EAGLECLASS & VARIABLE & FORM CONTROL *
        sbrApplyOption()

        '* ENHANCE THE EDITING CONTROLS OF FORM, SET VARIABLE AND CONTROL DATA FOR GRID AND FORM *
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        Me.clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' -1 stands for no customer currency; the customer combo handler replaces it with the
        ' selected customer's currency.
        Me.iCustomerCurID = -1
        Me.pnlCurrency.Text = Me.clsEagle.譯縮寫("Currency: ")
        batReload_grdInvoiceCollectionByCustomer()

        'Initialization finished and can net do sbrToText_InvoiceCollectionGrid()
        bNotInitialize = True
        sbrToText_InvoiceCollectionGrid()
        ' Cleared after the first fill so that the form opens as unchanged.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        Me.fcbCustomerWithInvoice.Focus()
    End Sub
    ''' <summary>
    ''' With unsaved changes, answering No cancels the close. Every close that goes ahead removes
    ''' this form's name from the open-forms list.
    ''' </summary>
    Private Sub frmInvoiceCollectionLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(Me.clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, Me.clsEagle.譯句子("Exit " & Me.Text))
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

#Region " < Invoice Collection Grid Event > "
    ''' <summary>
    ''' Acts only on user navigation: it is skipped while the grid is loading data, during a reset
    ''' and before initialization. It sets bCellChange so the MouseUp that follows does not refresh
    ''' a second time.
    ''' </summary>
    Private Sub grdInvoiceCollection_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInvoiceCollection.CurrentCellChanged
        'Get correct selectedNick when User Click grdInvoiceCollection CurrentCell and also Manual Scroll grdInvoiceCollectionGrid
        If Me.grdInvoiceCollection.NotLoadDataSet = True And bReset = False And bNotInitialize = True Then
            bCellChange = True
            sbrToText_InvoiceCollectionGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes only when the click did not change the current cell, for example a click on the
    ''' same cell, a row header or the upper edge. It then clears the flag for the next click.
    ''' </summary>
    Private Sub grdInvoiceCollection_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInvoiceCollection.MouseUp
        'Get correct selectedNick when User Click grdInvoiceCollection's Cell or Row or Upper Edge
        If bCellChange = False Then
            sbrToText_InvoiceCollectionGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdInvoiceCollection_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInvoiceCollection.SizeChanged
        'Set the screen near Complete Show
        With Me.grdInvoiceCollection
            ' Re-applies the visible column set after a resize, but only once Load has finished.
            If bNotInitialize Then .ShowColumn = LastReceived
        End With
    End Sub
    ''' <summary>
    ''' Clears the flag so the first MouseUp after the user comes back to the grid is not skipped.
    ''' </summary>
    Private Sub grdInvoiceCollection_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInvoiceCollection.Leave
        'Reason with bCellChange also refer to grdInvoiceCollection_MouseUp
        bCellChange = False
    End Sub
#End Region

#Region " < Combobox Selection Changed  > "
    ''' <summary>
    ''' Rebuilds the customer list for the chosen field. The work is done only for user changes
    ''' after initialization.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        'When combobox clear ActiveText and DropDown SelectedIndex Change Programcially in Designing, DataGuard will trigger by this
        If Me.fcbFieldWithCustomer.NotSystemChange = True And bNotInitialize = True Then
            'When Field changed bFieldSelect switch on, it will cause the Grid send back 0 lines in batReload, so batCalculateSummaryToTextBox have a default output
            'When customer or date changed batCalculateSummaryToTextBox as Customer query
            bFieldSelect = True
            With Me.fcbCustomerWithInvoice
                ' Moves the customer back to the first entry before the list is filtered by the
                ' new field. For a positive field ID it also selects customer 0, so the grid
                ' reload below queries with customer -1.
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = Me.fcbFieldWithCustomer.SelectedValue
                If CShort(Me.fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            batReload_grdInvoiceCollectionByCustomer()
            ' Setting dteDueBy to Today raises dteDueBy_ValueChanged when the date was different,
            ' and that handler reloads the grid once more.
            batResetEditingColumn()
            bFieldSelect = False
            sbrDataGuard()
            sbrVariable()
            bDataChanged = False
        End If
    End Sub
    ''' <summary>
    ''' The guard on bFieldSelect keeps this handler idle while fcbFieldname_SelectedIndexChanged is
    ''' changing the selection programmatically.
    ''' </summary>
    Private Sub fcbCustomerWithInvoice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithInvoice.SelectedIndexChanged
        'When combobox clear ActiveText and DropDown SelectedIndex Change Programcially in Designing, DataGuard will trigger by this
        If Me.fcbCustomerWithInvoice.NotSystemChange = True And bFieldSelect = False And bNotInitialize = True Then
            ' Runs before the currency is switched below, so any reload it causes through the date
            ' handler still uses the previous iCustomerCurID; the reload at the end repeats the
            ' work with the new one.
            batResetEditingColumn()
            With Me.clsEagle
                'To give the default currency code for customer if Field without Customer selected
                If CInt(Me.fcbCustomerWithInvoice.SelectedValue) = 0 Then
                    .讀客戶(-1)
                    Me.iCustomerCurID = -1
                    Me.pnlCurrency.Text = .譯縮寫("Currency: ")
                Else
                    .讀客戶(Me.fcbCustomerWithInvoice.SelectedValue)
                    ' The customer's currency becomes the currency for every later deposit,
                    ' received-amount and exchange-rate calculation on this form.
                    Me.iCustomerCurID = .piCurrencyID
                    Me.pnlCurrency.Text = .譯縮寫("Currency: ") & .取貨幣名稱(iCustomerCurID)
                End If
            End With
            batReload_grdInvoiceCollectionByCustomer()
            sbrToText_InvoiceCollectionGrid()
            batCalculateSummaryToTextBox()
            sbrDataGuard()
            sbrVariable()
            bDataChanged = False
        End If
    End Sub
#End Region

#Region " < TextChanged  > "
    ''' <summary>
    ''' Only user edits mark the form changed, because the code's own fills run with bToTextSub set.
    ''' The guard is re-evaluated on every change so the Collect button follows the typed amount.
    ''' </summary>
    Private Sub numCollectAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCollectAmount.TextChanged
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' Reformats a valid number to the currency format; with "n2", typing 1234.5 becomes 1,234.50.
    ''' Setting Text raises TextChanged again, which marks the form changed.
    ''' </summary>
    Private Sub numCollectAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCollectAmount.LostFocus
        'To solve issue when User move from numReceivedAmount to another textbox not support Strerr
        'Allow system check the amount overflow using TextChanged and CusDesc_Error 
        If Me.numCollectAmount.IsNumber = True Then Me.numCollectAmount.Text = Strings.Format(CDec(Me.numCollectAmount.Text), sCurrencyFormat)
    End Sub
    ''' <summary>
    ''' Switches between collected and not-collected invoices for both the customer list and the
    ''' grid. The collect amount is zeroed first, and bDataChanged is cleared at the end because
    ''' that zeroing raises TextChanged.
    ''' </summary>
    Private Sub chkCollectedInvoice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCollectionDone.CheckedChanged
        'To shift the type of Invoice Found
        Me.numCollectAmount.Text = Strings.Format(0, sCurrencyFormat)
        'Avoid customer become Zero as Collection Done more than Collection Remaining
        With Me.fcbCustomerWithInvoice
            If Me.chkCollectionDone.Checked Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .DisplayField = CompanyNameBranch
            .LoadDataSet()
            ' Re-applies the field filter after LoadDataSet, so the rebuilt list still matches the
            ' selected field.
            .ViewByFieldID = Me.fcbFieldWithCustomer.SelectedValue
        End With
        batReload_grdInvoiceCollectionByCustomer()
        sbrDataGuard()
        bDataChanged = False
    End Sub
    ''' <summary>
    ''' The date is the cut-off both for the grid's collection dates and for the summary totals, so
    ''' the grid, the row fields and the totals are all recomputed.
    ''' </summary>
    Private Sub dteDueBy_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDueBy.ValueChanged
        'Date as Invoice Filter and CollectionAmount Calculator
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            batReload_grdInvoiceCollectionByCustomer()
            sbrToText_InvoiceCollectionGrid()
            batCalculateSummaryToTextBox()
            sbrDataGuard()
            sbrVariable()
            bDataChanged = False
        End If
    End Sub
    ''' <summary>
    ''' Marks the form changed under the same guards as the amount box, so programmatic fills are
    ''' ignored.
    ''' </summary>
    Private Sub Particular_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
        End If
    End Sub
#End Region

#Region " < ContextMenu Click  > "
    ''' <summary>
    ''' Opens frmChangeLabel modally. When it returns new text, only the affected controls are
    ''' re-translated. On reverse, the grid columns are re-applied and the whole form is translated
    ''' again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim Inputmessage As New frmChangeLabel
        With Inputmessage
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Me.clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Points clsEagle back at the global translation dataset after the label change.
                Me.clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    Me.grdInvoiceCollection.ShowColumn = LastReceived
                    Me.clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills frmHelp with the form's help text and the current invoice number. With rows visible,
    ''' the status panels explain the two conditions under which fxDataError blocks collection:
    ''' nothing left after deposit, and deposit used without the finance-tool license.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            Me.clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = Me.clsEagle.psHelpTipTitle
            .txtHelpNote.Text = Me.clsEagle.psHelpTipNote
            With .pnlName
                .Text = Me.grdInvoiceCollection.psInvoiceNo
            End With
            If Me.grdInvoiceCollection.VisibleRowCount > 0 Then
                With .pnlStatus1
                    If Me.mInvoiceInstAmountAfterDeposit = 0 Then
                        .Text = Me.clsEagle.譯句子("Full Collection in advance")
                    Else
                        .Text = Me.clsEagle.譯句子("Not advance full Collection")
                    End If
                    .ToolTipText = Me.clsEagle.譯句子("Can’t Collect if full Collection made by Deposit or advance.")
                End With
                With .pnlStatus2
                    If Me.bFinanceToolLic = False And Me.mInvoiceInstDepositUsed > 0 Then
                        .Text = Me.clsEagle.譯句子("Deposit or advance")
                        .ToolTipText = Me.clsEagle.譯句子("Finance Tool module require to Collect payment with Deposit or advance.")
                    Else
                        .Text = ""
                        .ToolTipText = ""
                    End If
                End With
            Else
                With .pnlStatus1
                    .Text = ""
                    .ToolTipText = ""
                End With
            End If

            .ShowDialog()
            ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
            ' closes.
            .Dispose()
        End With
    End Sub
#End Region

#Region " < To Grid Substantive > "
    ''' <summary>
    ''' Sets the grid filters from the checkbox, the customer and the date, then loads. Customer
    ''' value 0 becomes -1. The summary totals are computed only for a real customer, before the new
    ''' rows load, so they use the iInvoiceInstID held from the previous row.
    ''' </summary>
    Private Sub batReload_grdInvoiceCollectionByCustomer()
        'THIS REFRESH GRID ACCORDING CUSTOMER AND PERIOD'S FIGURE
        With Me.grdInvoiceCollection
            If Me.chkCollectionDone.Checked Then
                .FindByCollectionDone = EagleControlLibrary.InvoiceCollectionGrid.eBoolean.Show
            Else
                .FindByCollectionDone = EagleControlLibrary.InvoiceCollectionGrid.eBoolean.Hide
            End If
            If CInt(Me.fcbCustomerWithInvoice.SelectedValue) = 0 Then
                .FindByCustomerID = -1
            Else
                .FindByCustomerID = CInt(Me.fcbCustomerWithInvoice.SelectedValue)
                batCalculateSummaryToTextBox()
            End If
            .FindFromCollectionDate = #1/1/2000#
            ' Collection dates run from a fixed early start up to the date the user picked.
            .FindTillCollectionDate = Me.dteDueBy.Value
            .LoadInvoiceCollection()
        End With

    End Sub
    ''' <summary>
    ''' bToTextSub is held on for the duration so any control events raised meanwhile are ignored.
    ''' Each total is rounded to iCurrencyDecimal places with Math.Round's default to-even rule;
    ''' with 2 places, 10.005 becomes 10.00 and 10.015 becomes 10.02.
    ''' </summary>
    Private Sub batCalculateSummaryToTextBox()
        bToTextSub = True
        '* CALCULATE CUSTOMER COLLECTION SUM AND TRANSFER TO CONTROL *
        Me.mTotalInvoiceAmount = Math.Round(Me.clsEagle.算客戶發票指示_收款日_稅後總額(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, Me.dteDueBy.Value, Me.chkCollectionDone.Checked), Me.iCurrencyDecimal)
        Me.mTotalDepositUsed = Math.Round(Me.clsEagle.算客戶發票指示_指示貨幣_收款日_攤付已使用(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, Me.dteDueBy.Value, True, Me.chkCollectionDone.Checked, Me.iCustomerCurID), Me.iCurrencyDecimal)
        Me.mTotalInvoiceBalance = Math.Round(Me.clsEagle.算客戶發票指示_收款日_總餘額(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, Me.dteDueBy.Value, Me.chkCollectionDone.Checked), Me.iCurrencyDecimal)

        bToTextSub = False
    End Sub
    ''' <summary>
    ''' Returns the editing area to its blank state: the date is set to Today, the captions lose
    ''' their figures, and the collect amount is zero in currency format.
    ''' </summary>
    Private Sub batResetEditingColumn()
        Me.dteDueBy.Value = Today
        With Me.clsEagle
            Me.pnlInvoiceInstAmount.Text = .譯縮寫("Invoice Amount: ")
            Me.pnlInvoiceInstDeposit.Text = .譯縮寫("Deposit Used: ")
            Me.pnlInvoiceInstReceived.Text = .譯縮寫("Invoice Received: ")
            Me.pnlInvoiceInstBalance.Text = .譯縮寫("Invoice Balance: ")
            Me.pnlCurrency.Text = .譯縮寫("Currency: ")
        End With
        With Me.numCollectAmount
            .Digit = Strings.Format(0, sCurrencyFormat)
        End With
    End Sub
#End Region

#Region " < Button Pressed  > "
    ''' <summary>
    ''' bReset stays True while the customer list is reloaded and cleared, so cell changes, amount
    ''' edits and the guard ignore the intermediate states. It is cleared before sbrDataGuard,
    ''' because the guard does nothing while it is set.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        bReset = True
        Me.iCustomerCurID = -1
        Me.btnInvoiceSettled.Visible = False
        With Me.fcbCustomerWithInvoice
            .LoadDataSet()
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = Me.fcbFieldWithCustomer.SelectedValue
            .SelectedValue = 0
        End With
        batReload_grdInvoiceCollectionByCustomer()
        batResetEditingColumn()
        bDataChanged = False
        bReset = False
        sbrDataGuard()
        sbrVariable()
        Me.fcbCustomerWithInvoice.Focus()
    End Sub
#Region " < Collect  > "
    ''' <summary>
    ''' Marks the current instalment as settled for its full instalment amount, dated today. The
    ''' screen is refreshed only if the update reports success.
    ''' </summary>
    Private Sub btnInvoiceSettled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvoiceSettled.Click
        With Me.clsEagle
            .更客戶發票指示收款_驗已收款(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, Today, Me.mInvoiceInstAmount, EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batReload_grdInvoiceCollectionByCustomer()
                batCalculateSummaryToTextBox()
                sbrToText_InvoiceCollectionGrid()
                bDataChanged = False
                sbrDataGuard()
                Me.fcbCustomerWithInvoice.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' The sign of the typed amount chooses the flow. A positive amount banks in a cheque, a
    ''' negative one prints a refund cheque for the absolute amount, and zero does nothing. In both
    ''' cheque flows, a successful print links the new transaction to the instalment, then records
    ''' the received amount recomputed in the customer currency.
    ''' </summary>
    Private Sub btnPayCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dNumInOutput As Decimal = CDec(Me.numCollectAmount.Text)
        If dNumInOutput > 0 Then
            ' Warns when unused deposit remains; with a deposit of 500 and 200 used, the 300 left
            ' brings up the prompt.
            If Me.mInvoiceInstDeposit - Me.mInvoiceInstDepositUsed > 0 Then
                mbrYesNo = MsgBox(Me.clsEagle.譯句子("This Invoice No still have balance Deposit, you can use it at Customer Invoice." & vbNewLine & _
                                   "Continue anyway?"), MsgBoxStyle.YesNo, Me.clsEagle.譯句子("Instalment / Collection"))
            Else
                mbrYesNo = MsgBoxResult.Yes
            End If
            If mbrYesNo = MsgBoxResult.Yes Then
                Dim frmChequeBankIn As New frmChequeBankIn
                With frmChequeBankIn
                    .Icon = Me.Icon
                    .rbFromCaller = True
                    .chkAddAfterPrint.Checked = True
                    .riCollectCurID = Me.iCustomerCurID
                    .rsDescription = Me.clsEagle.譯句子("Collection for Invoice No# ") & Me.sInvoiceNo
                    ' The amount is passed only when it parses as a number; the credit box is
                    ' locked so the bank-in matches the collect amount.
                    If Me.numCollectAmount.IsNumber Then .rmAmount = CDec(Me.numCollectAmount.Text)
                    .numTransactCredit.Text = Me.numCollectAmount.Text
                    .chkAddAfterPrint.Enabled = False
                    .numTransactCredit.ReadOnly = True
                    .ShowDialog()
                End With
                ' Nothing is recorded unless the cheque was actually printed.
                If frmChequeBankIn.rbPrinted = True Then
                    With Me.clsEagle
                        .增攤付(0, 0, 0, 0, Me.iInvoiceInstID, 0, 0, frmChequeBankIn.riToTransactID, EagleClass.ePOP.ALL)
                        '* COMPLETE COLLECT, SAVE THE INFO *
                        .更客戶發票指示收款_驗已收款(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, frmChequeBankIn.dteDate.Value, Math.Round(.算客戶發票指示_指示貨幣_已收款額(Me.iInvoiceInstID, Me.iCustomerCurID), Me.iCurrencyDecimal), EagleClass.ePOP.ALL)
                        If .pbSuccess = True Then
                            batReload_grdInvoiceCollectionByCustomer()
                            batCalculateSummaryToTextBox()
                            sbrToText_InvoiceCollectionGrid()
                            bDataChanged = False
                            sbrDataGuard()
                        End If
                    End With
                End If
            End If
        ElseIf dNumInOutput = 0 Then
        ElseIf dNumInOutput < 0 Then
            Dim frmChequePrinter As New frmChequePrinter
            With frmChequePrinter
                .Icon = Me.Icon
                .rbFromCaller = True
                .chkAddAfterPrint.Checked = True
                ' The refund is made out to the customer's company, and the group, discontinued
                ' and organization controls are locked so the payee cannot be changed.
                .rsGroup = .radCustomerNameBranch.Name
                .riCompanyID = Me.clsEagle.取客戶公司證(Me.fcbCustomerWithInvoice.SelectedValue)
                .riPayCurID = Me.iCustomerCurID
                .rsTransactNo = ""
                If Me.numCollectAmount.IsNumber Then .rmAmount = Math.Abs(CDec(Me.numCollectAmount.Text))
                .numAmount.Text = Math.Abs(CDec(Me.numCollectAmount.Text)).ToString
                .txtRemark.Text = Me.clsEagle.譯句子("Invoice No:") & Me.sInvoiceNo
                .gbxGroup.Enabled = False
                .chkDiscontinued.Enabled = False
                .chkAllOrganization.Enabled = False
                .chkAddAfterPrint.Enabled = False
                .txtPay.ReadOnly = True
                .numAmount.ReadOnly = True
                .ShowDialog()
            End With
            If frmChequePrinter.rbPrinted = True Then
                With Me.clsEagle
                    .增攤付(0, 0, 0, 0, Me.iInvoiceInstID, 0, frmChequePrinter.riFromTransactID, frmChequePrinter.riToTransactID, EagleClass.ePOP.ALL)
                    .更客戶發票指示收款_驗已收款(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, frmChequePrinter.dteDate.Value, Math.Round(.算客戶發票指示_指示貨幣_已收款額(Me.iInvoiceInstID, Me.iCustomerCurID), Me.iCurrencyDecimal), EagleClass.ePOP.ALL)
                    If .pbSuccess = True Then
                        batReload_grdInvoiceCollectionByCustomer()
                        batCalculateSummaryToTextBox()
                        sbrToText_InvoiceCollectionGrid()
                        bDataChanged = False
                        sbrDataGuard()
                    End If
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives the same unused-deposit warning as the cheque flow. With the license, the instalment
    ''' is captured in frmInstalment. Without it, the typed amount is recorded directly, dated with
    ''' the chosen cut-off date.
    ''' </summary>
    Private Sub btnCollect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollect.Click
        If Me.mInvoiceInstDeposit - Me.mInvoiceInstDepositUsed > 0 Then
            mbrYesNo = MsgBox(Me.clsEagle.譯句子("This Invoice No still have balance Deposit, you can use it at Customer Invoice." & vbNewLine & _
                               "Continue anyway?"), MsgBoxStyle.YesNo, Me.clsEagle.譯句子("Instalment / Collection"))
        Else
            mbrYesNo = MsgBoxResult.Yes
        End If
        If mbrYesNo = MsgBoxResult.Yes Then
            ' * FINANCE TOOL MODULE: IF HAVE DEPOSIT, ALLOW ADD INSTALMENT * 
            If Me.bFinanceToolLic = True Then
                '* GET LEGH CUSTOMER ID FOR CONSIDERING DEPOSIT *
                Me.clsEagle.讀客戶(Me.fcbCustomerWithInvoice.SelectedValue)
                Dim frmInstalment As New frmInstalment
                With frmInstalment
                    .Icon = Me.Icon
                    .riInvoiceInstID = Me.iInvoiceInstID
                    .riFromCompanyID = Me.clsEagle.piCompanyID
                    .riPersonID = 0
                    .riInstCurrencyID = Me.iCustomerCurID
                    '* DEFAULT DESCRIPTION FOR TRANSACT *
                    .dcbToTransactionDescription.Text = Me.clsEagle.譯句子("Collection for Invoice No# ") & Me.sInvoiceNo
                    ' The balance after deposit is passed as the instalment amount, together with
                    ' the deposit already used.
                    .nudDepositPercent.Value = 100
                    '* PASS THE BALANCE FOR INSTALMENT *
                    .rmInstAmount = Me.mInvoiceInstAmountAfterDeposit
                    '* PASS THE BALANCE DEPOSIT *
                    .rdInstDepositUsed = Me.mInvoiceInstDepositUsed
                    .pnlGrandTotal.Text = Me.clsEagle.譯句子("Grand Total: ") & Strings.Format(Me.mInvoiceInstAmountAfterDeposit, sCurrencyFormat)
                    .pnlCurrency.Text = Me.clsEagle.譯句子("Currency: ") & Me.clsEagle.取貨幣名稱(Me.iCustomerCurID)
                    .ShowDialog()
                    '- UPDATE GRID AND SUMMARY AFTER RETURN FROM CAPTURING INSTALMENT
                    batReload_grdInvoiceCollectionByCustomer()
                    sbrToText_InvoiceCollectionGrid()
                    batCalculateSummaryToTextBox()
                End With
                frmInstalment.Dispose()
                '- NORMAL COLLECT PAYMENT - FINANCE TOOL NOT ACTIVE
            Else
                With Me.clsEagle
                    .更客戶發票指示收款_驗已收款(Me.fcbCustomerWithInvoice.SelectedValue, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, Me.dteDueBy.Value, CDec(Me.numCollectAmount.Text), EagleClass.ePOP.ALL)
                    If .pbSuccess = True Then
                        batReload_grdInvoiceCollectionByCustomer()
                        sbrToText_InvoiceCollectionGrid()
                        batCalculateSummaryToTextBox()
                    End If
                End With
            End If
            ' Both paths finish by clearing the changed flag and re-evaluating the buttons.
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
            Me.fcbCustomerWithInvoice.Focus()
        End If
    End Sub
#End Region
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " < Control Guard  > "
    ''' <summary>
    ''' Copies the grid's current row into the form fields with bToTextSub set, so the control
    ''' changes made here are not taken as user edits. For example, an instalment of 1000 with 300
    ''' deposit used and 500 received in the grid shows 200 as normal received, and 700 is left
    ''' after deposit.
    ''' </summary>
    Private Sub sbrToText_InvoiceCollectionGrid()
        bToTextSub = True
        'Avoid Erros before NumberBox Efective Number Setting
        With Me.grdInvoiceCollection
            ' Makes the grid load its current row into its p-prefixed properties; the reads below
            ' depend on this call coming first.
            .TransferToVariable()
            .CaptionText = Me.clsEagle.譯句子("Invoice Item: ")
            Me.iInvoiceInstID = .piInvoiceInstID
            Me.sInvoiceNo = .psInvoiceNo
            Me.mInvoiceInstAmount = .pmInvoiceInstAmount

            '* READ INSTALMENT TO DEPOSIT *
            Me.mInvoiceInstDeposit = Math.Round(Me.clsEagle.算客戶發票指示_指示貨幣_總攤付(Me.iInvoiceInstID, iCustomerCurID), Me.iCurrencyDecimal)
            '* READ INSTALMENT DEPOSIT USED *
            Me.mInvoiceInstDepositUsed = Math.Round(Me.clsEagle.算客戶發票指示_指示貨幣_收款日_攤付已使用(0, Me.iInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, _
                                                                                              Me.dteDueBy.Value, True, Me.chkCollectionDone.Checked, Me.iCustomerCurID), Me.iCurrencyDecimal)
            Me.mInvoiceInstNormalReceived = .pmInvoiceInstReceived - Me.mInvoiceInstDepositUsed
            Me.mInvoiceInstBalance = .pmInvoiceInstBalance
            Me.mInvoiceInstAmountAfterDeposit = Me.mInvoiceInstAmount - Me.mInvoiceInstDepositUsed
            '* SET INVOICE MAX AMOUNT *
            With Me.numCollectAmount
                ' Without the license the typed amount is bounded to 0 up to the instalment
                ' amount, and fxDataError uses these bounds through IsOverflow.
                If Me.bFinanceToolLic = False Then
                    .NumberMax = Me.mInvoiceInstAmount
                    .NumberMin = 0
                End If
                ' The collect amount starts at the full instalment amount.
                .Digit = Strings.Format(Me.mInvoiceInstAmount, sCurrencyFormat)
            End With
            '* CALCULATE EXCHANGE TOLARANCE *
            mAdjustmentLimit = Me.clsEagle.算兌換率調整值(Me.clsEagle.算日期之貨幣兌換率(mdiBusinessSuite.CURRENCY_ID, Me.iCustomerCurID, .pyCollectionDate), Me.iCurrencyDecimal, 3)

            Me.pnlInvoiceInstAmount.Text = Me.clsEagle.譯縮寫("Invoice Amount: ") & Strings.Format(Me.mInvoiceInstAmount, sCurrencyFormat)
            Me.pnlInvoiceInstDeposit.Text = Me.clsEagle.譯縮寫("Deposit Used: ") & Strings.Format(Me.mInvoiceInstDepositUsed, sCurrencyFormat)
            Me.pnlInvoiceInstReceived.Text = Me.clsEagle.譯縮寫("Invoice Received: ") & Strings.Format(Me.mInvoiceInstNormalReceived, sCurrencyFormat)
            Me.pnlInvoiceInstBalance.Text = Me.clsEagle.譯縮寫("Invoice Balance: ") & Strings.Format(.pmInvoiceInstBalance, sCurrencyFormat)
        End With
        bToTextSub = False
    End Sub
    ''' <summary>
    ''' Reports an error when the amount is not a number or nothing is left after deposit. Without
    ''' the license it also reports one when the amount is outside its bounds or any deposit has
    ''' been used. For example, with no license and 50 deposit used, any amount is rejected.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If Me.numCollectAmount.NotNumber Or _
            Me.mInvoiceInstAmountAfterDeposit = 0 Or _
            (Me.bFinanceToolLic = False And (Me.numCollectAmount.IsOverflow Or Me.mInvoiceInstDepositUsed > 0)) Then  'Con_ Invoice have Deposit and No FinanceTool Module
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Does nothing during a reset or before initialization. An empty grid hides Settle and
    ''' disables Collect. With the license, Collect is enabled for a valid amount of zero or more.
    ''' </summary>
    Private Sub sbrDataGuard()
        'Note: DataGuard Must contain a Condition before used sbrChangedRecord(ByVal SetBol as Boolean)
        If bReset = False And bNotInitialize = True Then
            If Me.grdInvoiceCollection.VisibleRowCount <= 0 Then
                Me.btnInvoiceSettled.Visible = False
                Me.btnCollect.Enabled = False
            Else
                If Me.bFinanceToolLic = True Then 'bFinanceToolLic = true, FinanceTool Module Registering is Available 
                    '** 1 ** IF RECEIVED AMOUNT NOT ERROR TO COLLECT WHOLE
                    If fxDataError() = False Then
                        Dim dNumInOutput As Decimal = CDec(Me.numCollectAmount.Text)
                        If dNumInOutput > 0 Then
                            Me.btnCollect.Enabled = True
                        ElseIf dNumInOutput = 0 Then
                            Me.btnCollect.Enabled = True
                        ElseIf dNumInOutput < 0 Then
                            Me.btnCollect.Enabled = False
                        End If
                    Else
                        Me.btnCollect.Enabled = False
                    End If
                    '** 2 ** Check Settled Invoice Available
                    If Me.mAdjustmentLimit >= Math.Abs(Me.mInvoiceInstBalance) And Me.mInvoiceInstBalance <> 0 Then
                        Me.btnInvoiceSettled.Visible = True
                    Else
                        Me.btnInvoiceSettled.Visible = False
                    End If
                    '**3** IF RECEIVED AMOUNT NOT ERROR AND NO DEPOSIT, ALLOW INVOICE COLLECTION AT HERE
                Else
                    ' Without the license Settle is always hidden, and Collect follows fxDataError
                    ' alone.
                    Me.btnInvoiceSettled.Visible = False
                    If fxDataError() = False Then
                        Me.btnCollect.Enabled = True
                    Else
                        Me.btnCollect.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
