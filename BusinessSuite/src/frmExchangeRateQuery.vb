' Lets the user look up exchange rates: the upper grid lists each currency's rate as at a chosen
' date, and the lower grid shows the selected currency's rate history within a date range taken
' from a period picker or two date pickers. Load reads organization options, configures both
' grids, loads them, and only then sets bNotInitialize so control events stop being ignored.
' Afterwards, any change of date, period or selected currency funnels through
' sbrToText_CurrencyForexGrid and batReload_grdForexHistoryByPeriodCurrency. The flags
' bPeriodChange, bReset and bCellChange stop one user action from triggering the same reload more
' than once.
Option Strict Off
Option Explicit On 

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports Business_Suite.mdiBusinessSuite

Public Class frmExchangeRateQuery

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Currency selected in the upper grid, copied by sbrToText_CurrencyForexGrid and used as the
    ''' history filter.
    ''' </summary>
    Dim iCurrencyID As Short


    ''' <summary>
    ''' Despite its name, this is False while the form is loading and True once Load finishes; every
    ''' value-changed handler does nothing until then.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' True while the period handler writes both date pickers, so the date handler neither clamps
    ''' nor reloads in between.
    ''' </summary>
    Dim bPeriodChange As Boolean
    Dim bFieldSelect As Boolean
    Dim bCategorySelect As Boolean
    ''' <summary>
    ''' Set when CurrentCellChanged has already reloaded, so the MouseUp that follows the same click
    ''' skips a second reload.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' True during btnReset_Click so that the pickers and period combo it sets do not each reload
    ''' the grids.
    ''' </summary>
    Dim bReset As Boolean
    ''' <summary>
    ''' Shared loop variables for the recursive tooltip scan.
    ''' </summary>
    Dim ctlForm, ctlContainer As System.Windows.Forms.Control


    ''' <summary>
    ''' Filled by sbrApplyOption and read by sbrApplyConfig, so the option step must run first.
    ''' </summary>
    Dim sExchangeRateFormat As String
    Dim sDateFormat As String

    Dim MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫後加入任何初始設定
    End Sub

    'Application Variable
    Private Sub sbrVariable()
        ' Debug aid: in design mode the title bar shows the current currency ID.
        If DESIGN Then
            Me.Text = "CurID: " & iCurrencyID.ToString
        End If
    End Sub

    Private Sub sbrApplyOption()
        'EagleClass
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' The stored decimal count is appended to "n", so a value of 4 gives the numeric
            ' format "n4".
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With


        With pcbPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        ' The date range starts as the bounds of the default data period, matching the period text
        ' set just above.
        dteDateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)
    End Sub

    Private Sub sbrApplyConfig()

        dteRateAsAt.CustomFormat = sDateFormat
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With grdCurrencyForex
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Code_Name
            .SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.Name
            .FindByRateAsAt = Today()
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .CaptionText = clsEagle.譯句子("Exchange Rate: ")
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Code_Name
        End With

        With grdForexHistory
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Name_Code
            .SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.Currency_Library
            ' The history grid begins with the same range as the date pickers, so its first load
            ' agrees with what they show.
            .FindFromRateWEFrom = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillRateWEFrom = clsNebula.取時期之結束日(DATA_PERIOD)
            .FindOrLastRate = True
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .CaptionText = clsEagle.譯句子("Rate History: ")
            .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Name_Code
        End With
    End Sub

    Private Sub sbrControlSetting()

        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)


        'Local variable
        Dim ctlControl As Windows.Forms.Control


        ctlControl = ctlAllControl
        ' Each control's tooltip is its help text for this form and control name, passed through
        ' translation.
        Call ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))

        ' Only controls whose type appears in clsMDI.ContainerType are descended into, so controls
        ' inside other kinds of control get no tooltip.
        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
            For Each ctlContainer In ctlControl.Controls
                Call sbrScanControl(ctlContainer)
            Next
        End If

        ctlControl = Nothing


    End Sub

    Private Sub frmBankRecordQueryLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Options must load before config, because config applies the formats that the options
        ' step reads.
        sbrApplyOption()
        sbrApplyConfig()

        If SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        'Call MDIClass to translate the form.
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)


        With grdCurrencyForex
            .LoadCurrencyForex()
        End With
        ' This must run before the history reload, because it sets iCurrencyID, which the reload
        ' filters on.
        sbrToText_CurrencyForexGrid()

        batReload_grdForexHistoryByPeriodCurrency()

        With clsEagle
            ' Reads currency 0 and shows its name and symbol as the local currency in the status
            ' panel.
            .讀貨幣(0)
            pnlCurrency.Text = "Local currency: " & .psCurrencyName & " (" & .psSymbol & ")"
        End With

        ' Set last, so that values assigned during loading raise change events that do nothing.
        bNotInitialize = True

        sbrVariable()

    End Sub

    Private Sub frmBankRecordQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Drops this form's name from the shared list of open forms.
        Call FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdCurrencyForex_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrencyForex.CurrentCellChanged

        ' Reacts only when the grid reports NotLoadDataSet, and flags the change so the MouseUp
        ' from the same click is skipped.
        If grdCurrencyForex.NotLoadDataSet Then
            bCellChange = True
            sbrToText_CurrencyForexGrid()
            batReload_grdForexHistoryByPeriodCurrency()
            sbrVariable()
        End If

    End Sub

    Private Sub grdCurrencyForex_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCurrencyForex.MouseUp

        ' Clicking the cell that is already current raises no CurrentCellChanged, so here the
        ' click itself refreshes the selection and history.
        If bCellChange = False Then
            sbrToText_CurrencyForexGrid()
            batReload_grdForexHistoryByPeriodCurrency()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' After initialization, a resize reapplies the Code_Name column style.
    ''' </summary>
    Private Sub grdCurrencyForex_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrencyForex.SizeChanged
        With grdCurrencyForex
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Code_Name
            End If
        End With
    End Sub

    Private Sub grdCurrencyForex_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCurrencyForex.Leave
        ' Clears a flag left by a keyboard cell change, so that a later click is not wrongly
        ' skipped.
        bCellChange = False
    End Sub

    Private Sub grdForexHistory_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdForexHistory.SizeChanged
        With grdForexHistory
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Name_Code
            End If
        End With
    End Sub

    Private Sub dteRateAsAt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteRateAsAt.ValueChanged
        If bNotInitialize And bReset = False Then
            With grdCurrencyForex
                ' A new as-at date reloads the rate list, then the history for whichever currency
                ' is selected in it.
                .FindByRateAsAt = dteRateAsAt.Value
                .LoadCurrencyForex()
            End With
            sbrToText_CurrencyForexGrid()
            batReload_grdForexHistoryByPeriodCurrency()
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And bReset = False Then
            ' Writing both pickers raises the date handler twice; the flag suppresses both calls,
            ' leaving a single reload below.
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            batReload_grdForexHistoryByPeriodCurrency()
            bPeriodChange = False
        End If
    End Sub

    Private Sub dteDateFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        ' One handler serves both pickers; the sender's name decides which bound is pulled along
        ' so that From never exceeds Till.
        If bNotInitialize And bPeriodChange = False And bReset = False Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                ' For example, moving From to the 20th while Till is the 15th sets Till to the
                ' 20th. That assignment re-enters this handler, which reloads before this call
                ' also reloads.
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateTill.Value = dteDateFrom.Value
                End If
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateFrom.Value = dteDateTill.Value
                End If
            End If
            batReload_grdForexHistoryByPeriodCurrency()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me

            .ShowDialog()
            ' An empty new text means the dialog was closed without a change, and nothing is
            ' applied.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
                ' On reverse, the grid column styles are restored and the whole form is translated
                ' again.
                If .rbReverse Then
                    grdCurrencyForex.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Code_Name
                    grdForexHistory.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Name_Code
                    clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelp As New frmHelp

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()

        End With

    End Sub

    Private Sub batReload_grdForexHistoryByPeriodCurrency()

        With grdForexHistory
            .FindFromRateWEFrom = dteDateFrom.Value
            .FindTillRateWEFrom = dteDateTill.Value
            ' A currency ID of 0 is not passed to the grid; it is sent as -2 instead.
            If iCurrencyID = 0 Then
                .FindByCurrencyID = -2
            Else
                .FindByCurrencyID = iCurrencyID
            End If
            .LoadCurrencyForex()
            ' Selects the last row, for example index 4 when there are 5 rows, then copies that
            ' row into the grid's variables; an empty result leaves the selection unchanged.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
            .TransferToVariable()
        End With
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Restores today's as-at date and the default period while every change handler is muted,
        ' then reloads the history once at the end.
        bReset = True
        dteRateAsAt.Value = Today
        grdCurrencyForex.FindByRateAsAt = dteRateAsAt.Value
        grdCurrencyForex.LoadCurrencyForex()
        sbrToText_CurrencyForexGrid()
        With pcbPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)
        batReload_grdForexHistoryByPeriodCurrency()
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the selected row of the upper grid, keeps its currency ID for the history filter, and
    ''' puts that currency's name in the history caption.
    ''' </summary>
    Private Sub sbrToText_CurrencyForexGrid()
        With grdCurrencyForex
            .TransferToVariable()
            iCurrencyID = .piCurrencyID
        End With

        With grdForexHistory
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("History for ") & grdCurrencyForex.psCurrencyName
        End With
    End Sub
End Class
