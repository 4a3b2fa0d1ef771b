' Shows the remittance transactions for one account, or for all, over a date range in
' grdRemittance, with debit, credit and balance totals in status panels and the current row's note
' in a text box. On Load, sbrApplyOption sets connection details, formats and the default period,
' and sbrApplyConfig then sets up the combos and grid from those values. The first grid load
' happens before bNotInitialize is set, and the change handlers only act after that. Each filter
' change calls batReload_grdTransactByPeriodAccount and then sbrToText_TransactGrid. The flags
' bReset, bPeriodChange and bCellChange stop chained control events from reloading or refreshing
' twice.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Partial Public Class frmRemittanceQuery
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' clsEagle supplies the option values and the 譯句子/譯縮寫 text calls, and clsMDI supplies the
    ''' help-tip text and form-wide translation.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Running totals that sbrCalculateTotal zeroes and rebuilds from the grid rows on each reload.
    ''' </summary>
    Private dTotalDebit As Decimal
    Private dTotalCredit As Decimal
    Private rwTransact As DataRow
    ''' <summary>
    ''' Stays False until Load has done its first reload. Events raised while the controls are being
    ''' set up therefore do not trigger reloads.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    ''' <summary>
    ''' True only inside btnReset_Click, so the change events its control assignments raise skip
    ''' their own reloads and the reset reloads once at the end.
    ''' </summary>
    Private bReset As Boolean
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so the MouseUp that follows the same click does not refresh the
    ''' note again; MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True while the period handler writes both date pickers, so their ValueChanged handler does
    ''' not reload once per picker.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' Loop variables for the tooltip scan, held as fields instead of locals.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' "n" plus the organization's decimal setting; for example a setting of 2 gives "n2", which
    ''' formats 1234.5 with two decimals and group separators.
    ''' </summary>
    Private sCurrencyFormat As String
    Private sDateFormat As String

#Region " Routine Area "

    ''' <summary>
    ''' Only when the DESIGN flag is on, this puts the selected account value in the form caption;
    ''' every refresh path calls it last.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "AccID: " & CStr(fcbAccountWithTransact.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads sCurrencyFormat and sDateFormat set here.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With pcbPeriod

            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD

        End With
        ' These writes raise ValueChanged, but bNotInitialize is still False, so no reload
        ' happens.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    ''' <summary>
    ''' Both combos list only accounts for this organization that are not discontinued. The grid's
    ''' first date range is the data period, contra rows are excluded, and user sorting is off so
    ''' rows stay in date-then-ID order.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With dteDateFrom
            .CustomFormat = sDateFormat
        End With
        With dteDateTill
            .CustomFormat = sDateFormat
        End With

        With fcbAccountTypeWithAccount
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.AccountTypeName
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.AccountTypeName
            .LoadDataSet()
        End With
        With fcbAccountWithTransact
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.AccountCodeName
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.AccountCodeName
            .LoadDataSet()
            ' Set after LoadDataSet, so it applies from the next load of this combo onward.
            .ViewOrAccountIDZero = True
        End With
        With grdRemittance
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = RemittanceGrid.eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindByFromORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .SortBy = RemittanceGrid.eSortOrder.TransactDate_TransactID
            .AllowSorting = False
            .FindFromTransactDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillTransactDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByContra = RemittanceGrid.eBoolean.No
            .CaptionText = clsEagle.譯句子("Transaction / Remittance: ")
            .ShowColumn = RemittanceGrid.eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
        End With

    End Sub

    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Gives each control a tooltip from clsMDI.載幫助 keyed by form and control name. It recurses
    ''' only into controls whose type is listed in clsMDI.ContainerType, so children of other types
    ''' get no tooltip.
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

#End Region

#Region " Form Event Area "

    Private Sub frmTransactQueryLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' This runs while bNotInitialize is False, so sbrCalculateTotal skips the totals. The
        ' panels below are then set to zero explicitly.
        batReload_grdTransactByPeriodAccount()
        bNotInitialize = True

        sbrToText_TransactGrid()
        pnlTotalDebit.Text = clsEagle.譯句子("Total Debit: ") & Format(0, sCurrencyFormat)
        pnlTotalCredit.Text = clsEagle.譯句子("Total Credit: ") & Format(0, sCurrencyFormat)
        pnlBalance.Text = clsEagle.譯句子("Balance: ") & Format(0, sCurrencyFormat)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Takes the form's name out of the open-form list.
    ''' </summary>
    Private Sub frmgrdRemittanceLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

    Private Sub grdRemittance_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.CurrentCellChanged
        ' Ignores cell changes while the grid is loading its data set or before the form has
        ' finished loading.
        If grdRemittance.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_TransactGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub grdRemittance_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdRemittance.MouseUp
        ' Refreshes the note on a click only if CurrentCellChanged has not already done so for the
        ' same click.
        If Not bCellChange Then
            sbrToText_TransactGrid()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdRemittance_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.SizeChanged
        With grdRemittance
            ' Reapplies the column style after resizing, but not during setup.
            If bNotInitialize Then
                .ShowColumn = RemittanceGrid.eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
            End If
        End With
    End Sub

    Private Sub grdRemittance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Acts only on a numeric type value and once the combo has finished loading.
    ''' </summary>
    Private Sub fcbAccountTypeName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccountTypeWithAccount.SelectedIndexChanged

        If IsNumeric(fcbAccountTypeWithAccount.SelectedValue) And fcbAccountTypeWithAccount.NotLoadDataSet Then
            With fcbAccountWithTransact
                ' The account combo is moved back to its first entry and limited to the chosen
                ' type. Its value is then set to 0, which batReload treats as no single account.
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByAccountTypeIDMid = CShort(fcbAccountTypeWithAccount.SelectedValue)
                .ViewOrCompanyIDZero = True
                .SelectedValue = 0
            End With
            If Not bReset Then
                batReload_grdTransactByPeriodAccount()
                sbrToText_TransactGrid()
            End If
            sbrVariable()
        End If

    End Sub

    Private Sub fcbAccountWithTransact_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccountWithTransact.SelectedIndexChanged

        ' Also skipped during a reset, since btnReset_Click reloads once itself.
        If IsNumeric(fcbAccountWithTransact.SelectedValue) And fcbAccountWithTransact.NotLoadDataSet And Not bReset Then
            ' The currency panel shows the chosen account's currency name, looked up by account
            ' value.
            pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & clsEagle.取戶口貨幣名稱(CShort(fcbAccountWithTransact.SelectedValue))
            batReload_grdTransactByPeriodAccount()
            If grdRemittance.VisibleRowCount > 0 Then
                grdRemittance.CurrentRowIndex = grdRemittance.RowCount - 1
            End If
            sbrToText_TransactGrid()
            sbrVariable()
        End If

    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged

        ' The picker writes below are covered by bPeriodChange, so only this handler reloads the
        ' grid.
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            batReload_grdTransactByPeriodAccount()
            sbrToText_TransactGrid()
            bPeriodChange = False
            sbrVariable()
        End If

    End Sub

    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged

        ' One handler serves both pickers. The sender's name decides which end was moved, and the
        ' other end is pulled to it so From never exceeds Till. For example, moving From to the
        ' 20th while Till is the 15th sets Till to the 20th.
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" AndAlso dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            If CType(sender, DateTimePicker).Name = "dteDateTill" AndAlso dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            batReload_grdTransactByPeriodAccount()
            sbrToText_TransactGrid()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The checkbox switches both combos between listing and not listing discontinued accounts.
    ''' Both are reloaded before the grid is reloaded with the current selection.
    ''' </summary>
    Private Sub chkIncludeDiscon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconAccount.CheckedChanged

        If bNotInitialize Then
            With fcbAccountTypeWithAccount
                If chkDisconAccount.Checked Then .FindByDiscon = FieldComboBox.eBoolean.Yes Else .FindByDiscon = FieldComboBox.eBoolean.No
                .DisplayField = FieldComboBox.eField.AccountTypeName
                .LoadDataSet()
            End With
            With fcbAccountWithTransact
                If chkDisconAccount.Checked Then .FindByDiscon = FieldComboBox.eBoolean.Yes Else .FindByDiscon = FieldComboBox.eBoolean.No
                .DisplayField = FieldComboBox.eField.AccountCodeName
                .LoadDataSet()
            End With
            batReload_grdTransactByPeriodAccount()
            sbrToText_TransactGrid()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The label dialog reports its result through its rs/rb properties. An empty rsNewText means
    ''' no change was made.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' In reverse mode, the grid's column style and the whole form are translated again
                ' from the dataset.
                If .rbReverse = True Then
                    'translate again
                    grdRemittance.ShowColumn = RemittanceGrid.eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelp As New frmHelp

        With frmHelp
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote on clsEagle, and the help dialog shows
            ' them.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()

    End Sub

#End Region

#Region " Transact Tab Area "

    ''' <summary>
    ''' Pushes the date range and account filter into the grid and reloads it. It then selects the
    ''' last row if any rows are visible, copies that row into the grid's variables and recomputes
    ''' the totals.
    ''' </summary>
    Private Sub batReload_grdTransactByPeriodAccount()

        With grdRemittance
            .FindFromTransactDate = dteDateFrom.Value
            .FindTillTransactDate = dteDateTill.Value
            ' An account value of zero or below, such as the 0 the type handler and reset assign,
            ' is sent to the grid as -1.
            If CShort(fcbAccountWithTransact.SelectedValue) <= 0 Then
                .FindByFromAccID = -1
            Else
                .FindByFromAccID = CShort(fcbAccountWithTransact.SelectedValue)
            End If
            .LoadRemittance()
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
            .TransferToVariable()

        End With
        sbrCalculateTotal()

    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click

        ' While bReset is True, the assignments below do not reload through their handlers. The
        ' checkbox handler still runs because it checks only bNotInitialize.
        bReset = True
        chkDisconAccount.Checked = False
        fcbAccountTypeWithAccount.SelectedValue = 0
        fcbAccountWithTransact.SelectedValue = 0
        txtTransactNote.ResetText()
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReload_grdTransactByPeriodAccount()
        bReset = False

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Close()

    End Sub

    ''' <summary>
    ''' TransferToVariable copies the current row into the grid's pt properties, and the note box
    ''' then takes ptTransactRemitNote.
    ''' </summary>
    Private Sub sbrToText_TransactGrid()

        With grdRemittance
            .TransferToVariable()
            txtTransactNote.Text = .ptTransactRemitNote
        End With

    End Sub

    Private Sub sbrCalculateTotal()

        ' Skipped until the form has finished loading.
        If bNotInitialize Then

            dTotalDebit = 0
            dTotalCredit = 0

            For Each rwTransact In grdRemittance.DataSet.Tables("dtRemittance_Transact").Rows
                dTotalDebit += CDec(rwTransact.Item("FromTransactDebit"))
                dTotalCredit += CDec(rwTransact.Item("FromTransactCredit"))
            Next
            pnlTotalDebit.Text = clsEagle.譯句子("Total Debit: ") & Format(dTotalDebit, sCurrencyFormat)
            pnlTotalCredit.Text = clsEagle.譯句子("Total Credit: ") & Format(dTotalCredit, sCurrencyFormat)
            ' Balance is credit minus debit. For example, debits of 300 and credits of 500 give
            ' 200, and debits of 500 with credits of 300 give -200.
            pnlBalance.Text = clsEagle.譯句子("Balance: ") & Format(dTotalCredit - dTotalDebit, sCurrencyFormat)
        End If

    End Sub

#End Region

End Class
