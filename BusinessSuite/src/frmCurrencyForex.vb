''' <summary>
''' Edits currencies and their exchange-rate history. The upper grid lists currencies with their
''' rate as at today. The lower grid lists the selected currency's rate records within the data
''' period, and the text boxes, country combo, rate box and effective-date picker mirror the
''' selected rows through the sbrToText routines. Load configures the helpers and grids from
''' mdiBusinessSuite settings, loads both grids and only then sets bNotInitialize, so the grid and
''' edit events stay quiet until loading is done. User edits raise bCurrencyChanged or
''' bExchangeChanged, and most handlers end with sbrDataGuard, which enables the six action buttons
''' from the current IDs, flags and field checks. Each action calls a clsEagle method, tests
''' pbSuccess, then reloads both grids and re-reads them into the editors.
''' </summary>
Public Class frmCurrencyForex
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Windows Form Variables & Properties "

#Region " Variables "
    '# Variables for  Class
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Read once at load from clsEagle.取貨幣符號 and shown after "1 =" in the infEqualTo label.
    ''' </summary>
    Private sLocalCurrencySymbol As String
    ''' <summary>
    ''' Id of the currency in the editors, read from the grids. btnNext sets it to -1, and
    ''' sbrDataGuard treats any value of 0 or less as a currency not yet saved.
    ''' </summary>
    Private iCurrencyID As Short
    Private iLastCountryID As Short
    ''' <summary>
    ''' Id of the selected rate record, passed to 改兌換 and 刪兌換 by btnCorrect and btnDelete.
    ''' </summary>
    Private iRateID As Integer
    ''' <summary>
    ''' False until the end of Load. The grid handlers, the text-change handlers and the button
    ''' logic in sbrDataGuard all do nothing while it is False, so loading never marks edits.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by a CurrentCellChanged handler so the MouseUp of the same click skips a second reload.
    ''' It is cleared on MouseUp and on Leave.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only while btnNext clears the editors, so their change events neither set change flags
    ''' nor run the button logic.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' True while an sbrToText routine writes grid values into the editors, so the resulting change
    ''' events are not taken as user edits.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' Unsaved edits to symbol, name, smaller unit or country. Together with bExchangeChanged it
    ''' drives the quit prompt in Closing.
    ''' </summary>
    Private bCurrencyChanged As Boolean
    Private bExchangeChanged As Boolean
    ''' <summary>
    ''' Result of clsEagle.查貨幣已使用 for the current currency. When it is True, sbrDataGuard disables
    ''' btnRemove.
    ''' </summary>
    Private bCurrencyUsed As Boolean
    ''' <summary>
    ''' Copied from the selected grid row. When it is True, Change, Correct and Delete stay
    ''' disabled.
    ''' </summary>
    Private bOldRate As Boolean
    ''' <summary>
    ''' Result of clsEagle.查唯一兌換. When it is True, btnDelete stays disabled.
    ''' </summary>
    Private bOneRateLeft As Boolean
    ''' <summary>
    ''' Effective date of the selected rate. btnChange is enabled only for a picker date later than
    ''' this.
    ''' </summary>
    Private yRateWEFrom As Date
    ''' <summary>
    ''' Lower bound for the picker's MinDate. btnCorrect is enabled only for a picker date later
    ''' than this.
    ''' </summary>
    Private yLastOldRateWEFrom As Date
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' "n" plus the decimal option, used with Format. An option of 4 gives "n4", so 1.5 displays as
    ''' 1.5000 with group separators.
    ''' </summary>
    Private sExchangeRateFormat As String
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite

#End Region


#End Region

#Region " Windows Form Sub Procedure "

    ''' <summary>
    ''' In DESIGN mode only, writes the state fields into the title bar, for example "CurID:3
    ''' RatID:12  Used:False  OldRate:False  1Left:True".
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then _
            Me.Text = "CurID:" & iCurrencyID & _
                    "  RatID:" & iRateID & _
                    "  Used:" & bCurrencyUsed & _
                    "  OldRate:" & bOldRate & _
                    "  1Left:" & bOneRateLeft
    End Sub

    ''' <summary>
    ''' Copies connection settings into clsEagle and clsMDI and reads the two display formats. It
    ''' must run before sbrApplyConfig, which hands those formats to the picker and grids.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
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
    ''' Points the country combo and both grids at the same database. grdCurrency looks up rates as
    ''' at today, while grdForex searches between the two dates that clsNebula derives from
    ''' DATA_PERIOD.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteEffectiveDate.CustomFormat = sDateFormat

        With fcbCountryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryNameAlias
            .LoadDataSet()
        End With

        With grdCurrency
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Currency
            .FindByRateAsAt = Today
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Currency
        End With

        With grdForex
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.DetailForexList
            .FindFromRateWEFrom = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillRateWEFrom = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastRate = True
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.DetailForexList
        End With
    End Sub

    ''' <summary>
    ''' Walks the top-level controls. sbrScanControl recurses into any control whose type is in
    ''' clsMDI.ContainerType, so nested controls also get tool tips.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tip is the help text clsMDI.載幫助 returns for this form and control name, passed
            ' through clsEagle.譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Windows Form Event "

    ''' <summary>
    ''' Order matters here: formats before config, currency grid before forex grid, and
    ''' bNotInitialize only after both grids are filled. grdForex filters by the iCurrencyID that
    ''' sbrToText_CurrencyGrid reads from the current currency row.
    ''' </summary>
    Private Sub frmForexEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sLocalCurrencySymbol = clsEagle.取貨幣符號(0)
        ' Provisional label. sbrToText_CurrencyGrid rewrites it with the selected currency's
        ' symbol.
        infEqualTo.Text = txtSymbol.Text & " 1 = " & sLocalCurrencySymbol

        With grdCurrency
            .LoadCurrencyForex()
        End With
        sbrToText_CurrencyGrid()

        With grdForex
            .FindByCurrencyID = iCurrencyID
            .LoadCurrencyForex()
            ' Selects the newest rate row, the last one, when the grid has any rows.
            If .RowCount > 0 Then .CurrentRowIndex = .RowCount - 1
        End With
        bNotInitialize = True
        sbrToText_ForexGrid()
        ' Demo condition: the config "Demo" entry is true, DESIGN is off and the server name
        ' contains a backslash. sbrDataGuard uses the same test to disable every action button.
        If CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Demo")) And Not _
        mdiBusinessSuite.DESIGN And clsNebula.查句子含字(mdiBusinessSuite.SERVER_NAME, "\") Then
            MsgBox("Demo database, some function disabled.")
        End If
        ' Both flags start cleared so the freshly loaded editors count as unmodified before
        ' sbrDataGuard sets the buttons.
        bCurrencyChanged = False
        bExchangeChanged = False
        sbrDataGuard()
        sbrVariable()
        numExchangeRate.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved changes, No cancels the close. Every path that lets the form close removes its
    ''' name from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmForexEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bCurrencyChanged Or bExchangeChanged Then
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
    ''' Runs only when grdCurrency.NotLoadDataSet is true and loading is complete. It re-reads the
    ''' currency row, reloads grdForex for that currency and selects its last rate. Setting
    ''' bCellChange keeps the MouseUp of the same click from repeating the work.
    ''' </summary>
    Private Sub grdCurrency_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrency.CurrentCellChanged
        If grdCurrency.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_CurrencyGrid()
            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers clicks that leave the current cell unchanged and so raise no CurrentCellChanged.
    ''' Re-reading the row then discards unsaved edits in the editors.
    ''' </summary>
    Private Sub grdCurrency_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCurrency.MouseUp
        If Not bCellChange And bNotInitialize Then
            sbrToText_CurrencyGrid()
            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column style after a resize, once loading is done.
    ''' </summary>
    Private Sub grdCurrency_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrency.SizeChanged
        With grdCurrency
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Currency
        End With
    End Sub

    ''' <summary>
    ''' Re-reads only the rate fields; the currency fields and grdCurrency are left as they are.
    ''' </summary>
    Private Sub grdForex_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdForex.CurrentCellChanged
        If grdForex.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_ForexGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdForex_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdForex.MouseUp
        If Not bCellChange And bNotInitialize Then
            sbrToText_ForexGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdForex_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdForex.SizeChanged
        With grdForex
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.DetailForexList
        End With
    End Sub

    ''' <summary>
    ''' Shared by both grids, so a pending bCellChange never outlives focus.
    ''' </summary>
    Private Sub grdCurrency_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrency.Leave, grdForex.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Responds only when fcbCountryName.NotSystemChange is true. Values set by sbrToText or
    ''' btnNext don't mark the currency as changed.
    ''' </summary>
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange Then
            If Not bReset And Not bToTextSub Then bCurrencyChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the symbol, name and smaller-unit boxes. It refreshes the "1 =" label so it
    ''' follows the symbol being typed.
    ''' </summary>
    Private Sub txtSymbol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSymbol.TextChanged, txtCurrencyName.TextChanged, txtSmallerUnit.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bCurrencyChanged = True
            infEqualTo.Text = txtSymbol.Text & " 1 = " & sLocalCurrencySymbol
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a valid number in the rate format when focus leaves, for example 2.5 becomes 2.5000
    ''' with "n4".
    ''' </summary>
    Private Sub numExchangeRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numExchangeRate.LostFocus
        If numExchangeRate.IsNumber Then
            numExchangeRate.Text = Format(CDec(numExchangeRate.Text), sExchangeRateFormat)
        End If
    End Sub

    Private Sub fcbCountryName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bCurrencyChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the rate box and the date picker's ValueChanged. Either one marks the exchange
    ''' data as changed.
    ''' </summary>
    Private Sub numExchangeRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numExchangeRate.TextChanged, dteEffectiveDate.ValueChanged

        If bNotInitialize And Not bReset And Not bToTextSub Then
            bExchangeChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Re-evaluates the buttons after the date is left, since Change and Correct compare the picker
    ''' date.
    ''' </summary>
    Private Sub dteEffectiveDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteEffectiveDate.LostFocus
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Opens frmChangeLabel on this form. A non-empty rsNewText is applied through clsMDI.翻譯影響的物件.
    ''' When rbReverse is set, the grid styles are reapplied and the whole form goes through
    ''' 翻譯表格所有物件 again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmToChange As New frmChangeLabel
        With frmToChange
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                With clsEagle
                    .Translate = mdiBusinessSuite.TRANSLATE_DATASET
                End With
                If .rbReverse Then
                    grdCurrency.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Currency
                    grdForex.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.DetailForexList
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the help dialog from the fields clsEagle.讀幫助 sets. The name and status panels are
    ''' filled only for a saved currency, one with iCurrencyID greater than 0.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmToHelp As New frmHelp
        With frmToHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            If iCurrencyID > 0 Then
                With .pnlName
                    .Text = grdCurrency.psCurrencyName
                End With
                With .pnlStatus1
                    If bCurrencyUsed Then
                        .Text = clsEagle.譯句子("Currency used")
                    Else
                        .Text = clsEagle.譯句子("Currency never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With
                With .pnlStatus2
                    If bOldRate Then
                        .Text = clsEagle.譯句子("Old Exchange Rate")
                    Else
                        .Text = clsEagle.譯句子("Latest Exchange Rate")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit old Exchange Rate")
                End With
            End If

            .ShowDialog()
        End With
    End Sub

#End Region

#Region " Sub Routine "

    ''' <summary>
    ''' Reloads grdForex for the current currency without touching its selection or the editors.
    ''' </summary>
    Private Sub batReload_grdForexByCurrency()
        With grdForex
            .FindByCurrencyID = iCurrencyID
            .LoadCurrencyForex()
        End With
    End Sub


#End Region

#Region " Button Sub Procedure "

    ''' <summary>
    ''' Clears the editors for entering a new currency. bReset stops their change events from
    ''' marking edits, and iCurrencyID -1 sends sbrDataGuard into the new-currency branch, where
    ''' only btnNew can be enabled.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        bReset = True
        iCurrencyID = -1
        iRateID = 0
        yRateWEFrom = Now.Date

        txtSymbol.ResetText()
        txtCurrencyName.ResetText()
        txtSmallerUnit.ResetText()
        numExchangeRate.Text = "1"
        ' MinDate is lowered before Value is set. Otherwise a MinDate later than today, left by
        ' the previous currency, would reject today's date.
        dteEffectiveDate.MinDate = New Date(2000, 1, 1)
        dteEffectiveDate.Value = Now.Date
        fcbCountryName.ResetBox()

        bOldRate = False
        bOneRateLeft = False
        bCurrencyUsed = False

        bCurrencyChanged = False
        bExchangeChanged = False
        bReset = False

        sbrDataGuard()
        sbrVariable()
        numExchangeRate.Focus()
    End Sub

    ''' <summary>
    ''' First passes the typed country text to 增國家名稱. On pbSuccess it reloads the combo, then
    ''' selects piCountryID so the SelectedValue passed to 新貨幣兌換 below comes from
    ''' clsEagle.piCountryID.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With fcbCountryName
            Try
                clsEagle.增國家名稱(.Text, EagleClass.ePOP.SYSTEM)
            Catch err As Exception
                MsgBox(err.Message)
            End Try
            If clsEagle.pbSuccess Then
                .LoadDataSet()
            End If
            .SelectedValue = clsEagle.piCountryID
        End With

        ' The rate is rounded to 10 decimals before saving, so 1.23456789012345 is stored as
        ' 1.2345678901.
        clsEagle.新貨幣兌換(fcbCountryName.SelectedValue, txtSymbol.Text, _
        txtCurrencyName.Text, txtSmallerUnit.Text, Math.Round(CDec(numExchangeRate.Text), 10), _
        dteEffectiveDate.Value, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            With grdCurrency
                .LoadCurrencyForex()
                ' Selects the last currency row. grdForex is then filtered by the iCurrencyID that
                ' sbrToText_CurrencyGrid reads from that row.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_CurrencyGrid()

            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()

            bCurrencyChanged = False
            sbrDataGuard()
            sbrVariable()
            numExchangeRate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same country step as btnNew, then saves the currency fields for iCurrencyID with
    ''' 更貨幣; no rate is passed.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With fcbCountryName
            Try
                clsEagle.增國家名稱(.Text, EagleClass.ePOP.SYSTEM)
            Catch err As Exception
                MsgBox(err.Message)
            End Try
            If clsEagle.pbSuccess Then
                .LoadDataSet()
            End If
            .SelectedValue = clsEagle.piCountryID
        End With

        clsEagle.更貨幣(iCurrencyID, fcbCountryName.SelectedValue, txtSymbol.Text, _
        txtCurrencyName.Text, txtSmallerUnit.Text, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            With grdCurrency
                .LoadCurrencyForex()
                ' Keeps the previous currency row. The previous RowIndex and the last index go to
                ' clsNebula.修超出為正整數, and the row it returns is selected.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_CurrencyGrid()

            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()

            bCurrencyChanged = False
            sbrDataGuard()
            sbrVariable()
            grdCurrency.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After OK and a successful 除貨幣兌換, both grids are reloaded and both change flags are cleared,
    ''' since the edited currency's rows are gone.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdCurrency.psCurrencyName & _
                .譯句子("' & all its exchange rate will be Deleted permanently!"), _
                vbOKCancel, .譯句子("Remove Currency"))
            If mbrOkCancel = vbOK Then
                .除貨幣兌換(iCurrencyID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    With grdCurrency
                        .LoadCurrencyForex()
                    End With
                    sbrToText_CurrencyGrid()

                    With grdForex
                        .FindByCurrencyID = iCurrencyID
                        .LoadCurrencyForex()
                        If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                    End With
                    sbrToText_ForexGrid()

                    bCurrencyChanged = False
                    bExchangeChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdCurrency.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sends the rate box and picker date for the current currency to 換兌換. sbrDataGuard enables
    ''' this button only for a current rate whose picker date is later than yRateWEFrom.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChange.Click

        clsEagle.換兌換(iCurrencyID, CDec(numExchangeRate.Text), _
            dteEffectiveDate.Value, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            With grdCurrency
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_CurrencyGrid()

            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()

            bExchangeChanged = False
            sbrDataGuard()
            sbrVariable()
            grdCurrency.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Unlike btnChange, this also passes iRateID, naming the selected record. sbrDataGuard enables
    ''' it only when the picker date is later than yLastOldRateWEFrom.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        clsEagle.改兌換(iRateID, iCurrencyID, CDec(numExchangeRate.Text), dteEffectiveDate.Value, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then

            With grdCurrency
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_CurrencyGrid()

            With grdForex
                .FindByCurrencyID = iCurrencyID
                .LoadCurrencyForex()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_ForexGrid()

            bExchangeChanged = False
            sbrDataGuard()
            sbrVariable()
            grdCurrency.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The prompt shows the selected rate's effective date from yRateWEFrom.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Currency: ") & grdCurrency.psCurrencyName & _
            vbCrLf & clsEagle.譯句子("Effective Date: ") & yRateWEFrom.Date & _
            vbCrLf & "will be deleted permanently!", _
            vbOKCancel, clsEagle.譯句子("Delete Exchange Rate"))
        If mbrOkCancel = vbOK Then
            clsEagle.刪兌換(iRateID, iCurrencyID, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                With grdCurrency
                    .LoadCurrencyForex()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With

                ' This path does not call sbrToText_CurrencyGrid, so bOneRateLeft is refreshed
                ' here for sbrDataGuard.
                bOneRateLeft = clsEagle.查唯一兌換(iCurrencyID)

                With grdForex
                    .FindByCurrencyID = iCurrencyID
                    .LoadCurrencyForex()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                sbrToText_ForexGrid()

                bExchangeChanged = False
                sbrDataGuard()
                sbrVariable()
                grdCurrency.Focus()
            End If
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The selected country id is saved before the editor opens. If rbChanged comes back set, the
    ''' reloaded combo reselects the same id.
    ''' </summary>
    Private Sub btnEditCountryName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        iLastCountryID = fcbCountryName.SelectedValue

        Dim ctlEditor As New frmCommonEditor()

        With ctlEditor
            .riIdentity = fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")
            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName

            .ShowDialog()
        End With

        If ctlEditor.rbChanged Then
            fcbCountryName.LoadDataSet()
            fcbCountryName.SelectedValue = iLastCountryID
        End If
    End Sub
#End Region


#Region " Function "
    ''' <summary>
    ''' True when the symbol or name is blank after Trim, so "  " counts as blank, or when the
    ''' country combo is blank. It blocks btnNew and btnUpdate.
    ''' </summary>
    Private Function fxCurrencyDataError() As Boolean
        If Trim(txtSymbol.Text) = "" Or Trim(txtCurrencyName.Text) = "" Or _
        fcbCountryName.IsBlank Then Return True
        Return False
    End Function

    ''' <summary>
    ''' True when the rate box reports an error. It blocks btnNew, btnChange and btnCorrect.
    ''' </summary>
    Private Function fxForexDataError() As Boolean
        If numExchangeRate.IsError Then Return True
        Return False
    End Function
#End Region


#Region " Text Procedure "
    ''' <summary>
    ''' Copies the selected currency row into the state fields and editors, with bToTextSub on so
    ''' the change handlers ignore these writes. It ends with bCurrencyChanged cleared.
    ''' </summary>
    Private Sub sbrToText_CurrencyGrid()
        bToTextSub = True
        With grdCurrency
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Exchange Rate as at ") & Now.Date

            iCurrencyID = .piCurrencyID
            iRateID = .piRateID
            bCurrencyUsed = clsEagle.查貨幣已使用(iCurrencyID)
            bOneRateLeft = clsEagle.查唯一兌換(iCurrencyID)

            fcbCountryName.SelectedValue = .piCountryID
            txtSymbol.Text = .psSymbol
            txtCurrencyName.Text = .psCurrencyName
            txtSmallerUnit.Text = .psSmallerUnit

            numExchangeRate.Text = Format(.pmExchangeRate, sExchangeRateFormat)
            bOldRate = .pbOldRate
            yLastOldRateWEFrom = clsEagle.取最後舊兌換率生效日(iCurrencyID)
            yRateWEFrom = .pyRateWEFrom
            ' MinDate becomes the last old-rate date. The picker then shows whichever is later of
            ' that date and today, so a new rate can't be dated before the last old one.
            With dteEffectiveDate
                .MinDate = yLastOldRateWEFrom
                If yLastOldRateWEFrom > Now.Date Then
                    .Value = yLastOldRateWEFrom
                Else
                    .Value = Now.Date
                End If
            End With

            infEqualTo.Text = txtSymbol.Text & " 1 = " & sLocalCurrencySymbol
        End With
        bCurrencyChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' iRateID is always taken from the row, but the other fields are read only when grdForex shows
    ''' rows. Otherwise the editors keep the values sbrToText_CurrencyGrid wrote.
    ''' </summary>
    Private Sub sbrToText_ForexGrid()
        bToTextSub = True
        With grdForex
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("History for ") & .psCurrencyName
            iRateID = .piRateID
            If .VisibleRowCount > 0 Then
                iCurrencyID = .piCurrencyID
                numExchangeRate.Text = Format(.pmExchangeRate, sExchangeRateFormat)
                bOldRate = .pbOldRate
                yRateWEFrom = .pyRateWEFrom
                With dteEffectiveDate
                    ' For a current rate the picker may not go below the last old-rate date. An
                    ' old rate resets MinDate to 2000-01-01 so its own earlier date can be
                    ' displayed.
                    If Not bOldRate Then
                        yLastOldRateWEFrom = clsEagle.取最後舊兌換率生效日(iCurrencyID)
                        .MinDate = yLastOldRateWEFrom
                    Else
                        yLastOldRateWEFrom = New Date(2000, 1, 1)
                        .MinDate = yLastOldRateWEFrom
                    End If
                    .Value = yRateWEFrom
                End With
            End If
        End With
        bExchangeChanged = False
        bToTextSub = False
    End Sub
#End Region


#Region " Data Guard "

    ''' <summary>
    ''' Sets the buttons only outside sbrToText and btnNext and after loading. Example for a saved
    ''' current rate dated D: a picker date after D enables both Change and Correct. A date after
    ''' yLastOldRateWEFrom but not after D enables only Correct.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iCurrencyID <= 0 Then
                If Not fxCurrencyDataError() And Not fxForexDataError() Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                btnChange.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnNew.Enabled = False

                If Not fxCurrencyDataError() Then
                    btnUpdate.Enabled = True
                Else
                    btnUpdate.Enabled = False
                End If
                If Not bCurrencyUsed Then
                    btnRemove.Enabled = True
                Else
                    btnRemove.Enabled = False
                End If
                If Not fxForexDataError() And Not bOldRate Then
                    If dteEffectiveDate.Value > yRateWEFrom Then
                        btnChange.Enabled = True
                    Else
                        btnChange.Enabled = False
                    End If
                    If dteEffectiveDate.Value > yLastOldRateWEFrom Then
                        btnCorrect.Enabled = True
                    Else
                        btnCorrect.Enabled = False
                    End If
                Else
                    btnChange.Enabled = False
                    btnCorrect.Enabled = False
                End If
                If Not bOneRateLeft Then
                    If Not bOldRate Then
                        btnDelete.Enabled = True
                    Else
                        btnDelete.Enabled = False
                    End If
                Else
                    btnDelete.Enabled = False
                End If
            End If
        End If

        ' The demo test runs whatever the flags are and disables every action button.
        If CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Demo")) And Not _
        mdiBusinessSuite.DESIGN And clsNebula.查句子含字(mdiBusinessSuite.SERVER_NAME, "\") Then
            btnNew.Enabled = False
            btnUpdate.Enabled = False
            btnRemove.Enabled = False
            btnChange.Enabled = False
            btnCorrect.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub
#End Region

    Private Sub temp()
    End Sub

End Class
