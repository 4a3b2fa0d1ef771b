' Shows one organization's receipt or payment vouchers in a grid, filtered by a date range and a
' voucher type, and copies the current voucher's description and note into text boxes. On load,
' connection settings and formats go to the helper objects and the grid, the grid is filled, and
' only then is bNotInitialize set so the event handlers start to react. Each handler then copies
' the filters into the grid, reloads it and copies the current row's text out.
Option Strict On
Option Explicit On
Imports System.ComponentModel
Imports EagleControlLibrary

Public Class frmVoucherQuery
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' bNotInitialize stays False until load finishes, so values set during setup trigger no
    ''' reloads; bPeriodChange and bReset silence the date pickers' handler; bCellChange records
    ''' that a cell change already refreshed the text boxes.
    ''' </summary>
    Dim bNotInitialize, bPeriodChange, bCellChange, bReset As Boolean
    Dim ctlForm, ctlContainer As Control
    Dim sCurrencyFormat, sDateFormat As String
    Dim MDI As New mdiBusinessSuite

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Private Sub sbrVariable()
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = MDI.SERVER_NAME : .Database = MDI.DATABASE
            .UserID = MDI.USER_ID : .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
            ' The result is a .NET numeric format string: a stored setting of 2 gives "n2", which
            ' shows 1234.5 as 1,234.50 in a typical culture.
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", MDI.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", MDI.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = MDI.SERVER_NAME : .Database = MDI.DATABASE
            .UserID = MDI.USER_ID : .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
        With pcbPeriod
            .LoadPeriod()
            .Text = MDI.DATA_PERIOD
        End With
        ' The pickers start at the bounds of the data period; their ValueChanged handler does
        ' nothing yet because bNotInitialize is still False.
        dteDateFrom.Value = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Must run after sbrApplyOption, which fills sDateFormat and sCurrencyFormat. The filters set
    ''' here cover the data period and receipts; each reload replaces the dates and type with the
    ''' pickers' and radio buttons' values.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat
        With grdVoucher
            .ServerName = MDI.SERVER_NAME : .Database = MDI.DATABASE
            .UserID = MDI.USER_ID : .Password = MDI.PASSWORD
            .ShowColumn = VoucherGrid.eGridStyle.All
            .CurrencyFormat = sCurrencyFormat : .DateFormat = sDateFormat
            .FindByVoucherOrgID = MDI.ORGANIZATION_ID : .SortBy = VoucherGrid.eSortOrder.VoucherDateDesc : .AllowSorting = False
            .FindByVoucherID = -3 : .FindFromVoucherDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillVoucherDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .FindByContra = VoucherGrid.eBoolean.False : .FindByVoucherType = VoucherGrid.eVoucherType.Receipt
            .CaptionText = clsEagle.譯句子("Receipt / Payment Voucher: ")
            .ShowColumn = VoucherGrid.eGridStyle.All
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only controls whose exact type is listed in clsMDI.ContainerType are descended into,
            ' so children of other controls get no tool tip.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: formats are read before the grid is configured, and the grid is loaded before
    ''' bNotInitialize is set and the text boxes are filled.
    ''' </summary>
    Private Sub frmReceiptionQueryLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call sbrApplyOption() : Call sbrApplyConfig()
        If MDI.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
        batReload_grdVoucherByPeriod()
        bNotInitialize = True
        Call sbrToText_VoucherGrid()
        Call sbrVariable()

    End Sub

    Private Sub frmgrdVoucherQuery_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's Name from the MDI list of open forms.
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdVoucher_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.CurrentCellChanged
        ' Cell moves are ignored until the form has loaded.
        If grdVoucher.NotLoadDataSet And bNotInitialize Then
            ' Tells the MouseUp that follows a click on a new cell that the text boxes are already
            ' current.
            bCellChange = True
            Call sbrToText_VoucherGrid()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdVoucher_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdVoucher.MouseUp
        ' A click within the same cell raises no CurrentCellChanged, so this refresh covers it;
        ' the flag is then cleared for the next click.
        If Not bCellChange Then
            Call sbrToText_VoucherGrid()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdVoucher_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.SizeChanged
        With grdVoucher
            If bNotInitialize Then
                .ShowColumn = VoucherGrid.eGridStyle.All
            End If
        End With
    End Sub

    Private Sub grdVoucher_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdVoucher.Leave
        ' Clearing here when focus leaves means a flag set by keyboard navigation cannot skip a
        ' later click's refresh.
        bCellChange = False
    End Sub

#Region "  Nebula 物件 "

    Private Sub radVoucherType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles radPaymentVoucher.CheckedChanged, _
                                        radReceipt.CheckedChanged
        If bNotInitialize Then
            call batReload_grdVoucherByPeriod()
            Call sbrToText_VoucherGrid()
            Call sbrVariable()
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            ' bPeriodChange stops the two date assignments below from each firing the date
            ' handler, so the grid reloads once, after both dates are set.
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            Call batReload_grdVoucherByPeriod()
            Call sbrToText_VoucherGrid()
            bPeriodChange = False
            Call sbrVariable()
        End If
    End Sub

    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            ' Keeps From no later than Till by moving the other picker: setting From to 15 March
            ' while Till is 10 March moves Till to 15 March; a Till change is handled the other
            ' way.
            If CType(sender, DateTimePicker).Name = "dteDateFrom" AndAlso dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            If CType(sender, DateTimePicker).Name = "dteDateTill" AndAlso dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            Call batReload_grdVoucherByPeriod()
            Call sbrToText_VoucherGrid()
            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " SubRoutine 增加刪除更新資料庫的記錄 "

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me : .ShowDialog()
            ' An empty rsNewText means nothing was changed in the dialog.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                ' On reverse, the columns are rebuilt and the whole form is retranslated.
                If .rbReverse Then
                    grdVoucher.ShowColumn = VoucherGrid.eGridStyle.All
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' The form name serves as both lookup keys; the result is read back from clsEagle's
            ' properties.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " SubRoutine 讀入資料庫的記錄 "

    Private Sub batReload_grdVoucherByPeriod()
        With grdVoucher
            .FindFromVoucherDate = dteDateFrom.Value
            .FindTillVoucherDate = dteDateTill.Value
            If radReceipt.Checked = True Then
                .FindByVoucherType = VoucherGrid.eVoucherType.Receipt
            End If
            If radPaymentVoucher.Checked = True Then
                .FindByVoucherType = VoucherGrid.eVoucherType.PaymentVoucher
            End If
            .LoadVoucher()
            ' The guard skips row selection on an empty result; otherwise the last row becomes
            ' current before its fields are transferred.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
        End With
    End Sub

    Private Sub sbrToText_VoucherGrid()
        With grdVoucher
            ' Transferring again picks up whichever row is current now, not just the one chosen on
            ' reload.
            .TransferToVariable()
            txtTransactDescription.Text = .psTransactDescription
            txtVoucherNote.Text = .ptTransactVoucherNote
        End With
    End Sub

#End Region

End Class
