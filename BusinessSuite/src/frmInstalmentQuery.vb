' Queries instalment records for purchase-side (payment) and sale-side (collection) documents and
' shows them in grdInstalment, copying the current row's transaction note into txtTransactNote.
' Load reads organization options for number and date formats, configures every field combo box
' and the grid with the connection settings held on mdiBusinessSuite, then fills the lists and the
' grid. Selections cascade: a field choice filters the supplier or customer list, a supplier or
' customer choice filters the three document lists on its side, and picking any single document
' clears the other five and reloads the grid for it. Shared Boolean flags let handlers tell user
' changes from changes the code makes itself, so one action causes one reload instead of a chain.
' bNotInitialize becomes True only at the end of Load, so handlers stay inert during setup.
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmInstalmentQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Its connection and Translate properties are set in sbrApplyOption before its option, help
    ''' and translation methods (取選擇值, 讀幫助, 譯句子) are used anywhere in the form.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Guard flags read by the event handlers: bNotInitialize is False until Load finishes, bReset
    ''' is True while btnReset restores defaults, bUnselectFCB is True while code rewrites document
    ''' list selections, bPeriodChange is True while a period change reloads everything, and
    ''' bCellChange marks that CurrentCellChanged already copied the note for the current click.
    ''' </summary>
    Private bNotInitialize, bReset, bCellChange, bUnselectFCB, bPeriodChange, bToTextSub, bFieldSelect As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Chooses the grid column style and caption, and whether the "from" or "to" transaction note
    ''' is shown; it is set to PAY when a purchase-side document is picked and to COLLECT when a
    ''' sale-side one is.
    ''' </summary>
    Private eInstalmentType As eType
    ''' <summary>
    ''' Built in sbrApplyOption and handed to the grid in sbrApplyConfig, so sbrApplyOption must run
    ''' first; a decimal option of 2 gives the standard .NET numeric format "n2".
    ''' </summary>
    Private sCurrencyFormat, sExchangeRateFormat, sDateFormat As String
    Private MDI As New mdiBusinessSuite

    Private Sub sbrVariable()


    End Sub

    ''' <summary>
    ''' Points clsEagle and clsMDI at the database, derives the format strings from organization
    ''' options, and sets the period combo and both date pickers to the current data period. The
    ''' date pickers' ValueChanged events fire here, but do nothing because bNotInitialize is still
    ''' False.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' CInt normalizes the stored decimal count before it is appended, e.g. an option of 2
            ' yields "n2"; the exchange-rate option on the next line is appended as returned.
            sCurrencyFormat = "n" & CInt(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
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

        ' The period list is loaded before its Text is set to the current data period.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        ' The pickers start at the first and last day clsNebula gives for the data period;
        ' batReload_grdInstalment_ByInstIDPeriod later reads these values as the grid's date
        ' range.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Gives each combo box and the grid the connection settings and an initial filter, then loads
    ''' its data. Document lists start limited to items that are not cleared or done and fall inside
    ''' the data period; batReload_PurchaseFCB and batReload_SaleFCB later reapply these filters
    ''' from the check boxes and the period combo.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        ' Lists fields of the supplier company group; its selection is passed to
        ' fcbSupplier.ViewByFieldID in fcbFieldWithSupplier_SelectedIndexChanged.
        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' Lists suppliers of this organization that are not discontinued; its selected ID narrows
        ' the three purchase-side document lists.
        With fcbSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
        End With

        With fcbPurchaseNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            .LoadDataSet()
        End With

        ' Unlike the purchase and buy lists, the bill list also requires FindByBill Yes.
        With fcbBillNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBillNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBillNo
            .LoadDataSet()
        End With

        With fcbBuyNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            .LoadDataSet()
        End With

        ' Customer-side counterpart of fcbFieldWithSupplier; its selection drives
        ' fcbCustomer.ViewByFieldID.
        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' Lists customers of this organization that are not discontinued; its selected ID narrows
        ' the three sale-side document lists.
        With fcbCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .LoadDataSet()
        End With

        With fcbOrderNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            .LoadDataSet()
        End With

        With fcbInvoiceNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo
            .LoadDataSet()
        End With

        With fcbSaleNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            .LoadDataSet()
        End With

        ' The grid takes the format strings computed in sbrApplyOption and starts in Payment
        ' style, matching the PAY type that Load sets before the first grid reload.
        With grdInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Payment
            .CurrencyFormat = sCurrencyFormat
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            .ShowColumn = grdInstalment.eGridStyle.Payment
            .CaptionText = clsEagle.譯句子("Instalment: ")
        End With
    End Sub

    ''' <summary>
    ''' Only runs when SHOW_TOOL_TIP is on; starts the recursive tooltip scan from each top-level
    ''' control, using the ctlForm field as the loop variable.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a translated tooltip from the help text stored for this form name and control name,
    ''' then descends into child controls. The recursion reuses the ctlContainer field as its loop
    ''' variable; each level keeps its own enumerator, so an inner level overwriting the field does
    ''' not disturb the outer loop.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        Dim ctl As Control

        ctl = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctl.Name)))

        ' Descends only when the control's exact runtime type is listed in clsMDI.ContainerType;
        ' GetType comparison does not match subclasses of a listed type.
        If Array.IndexOf(clsMDI.ContainerType, ctl.GetType) >= 0 Then
            For Each ctlContainer In ctl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If

        ctl = Nothing
    End Sub

    ''' <summary>
    ''' Order matters: options before config because config uses the format strings, translation
    ''' after controls exist, then the grid is loaded in PAY mode and its note copied, and both
    ''' document-list groups are reloaded. Every SelectedIndexChanged or ValueChanged raised up to
    ''' this point is ignored because bNotInitialize is still False.
    ''' </summary>
    Private Sub frmFormTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        eInstalmentType = eType.PAY
        batReload_grdInstalment_ByInstIDPeriod()
        sbrToText_InstalmentGrid()

        batReload_PurchaseFCB()
        batReload_SaleFCB()

        ' From here on the handlers respond to user changes; everything above ran with them
        ' switched off.
        bNotInitialize = True

        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Acts only once the grid has finished loading and the form is initialized. Setting
    ''' bCellChange tells the MouseUp that follows a click not to copy the note a second time.
    ''' </summary>
    Private Sub grdInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.CurrentCellChanged
        If grdInstalment.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_InstalmentGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers clicks that do not change the current cell, such as clicking the row that is already
    ''' current; the flag is then cleared so the next click is judged on its own.
    ''' </summary>
    Private Sub grdInstalment_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInstalment.MouseUp
        If bCellChange = False Then
            sbrToText_InstalmentGrid()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column style matching eInstalmentType whenever the grid is resized after
    ''' initialization; the style is set again through ShowColumn.
    ''' </summary>
    Private Sub grdInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.SizeChanged
        With grdInstalment
            If bNotInitialize = True Then
                Select Case eInstalmentType
                    Case eType.PAY
                        .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Payment
                    Case eType.COLLECT
                        .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Collection
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the flag when focus leaves the grid, so a True left by a cell change without a mouse
    ''' click cannot make the next MouseUp skip its copy.
    ''' </summary>
    Private Sub grdInstalment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Acts only for a numeric selection once this list's data is loaded. The supplier list is
    ''' moved to its first item and filtered by the field; for a positive field ID its selection is
    ''' set to 0. Purchase lists and the grid reload only outside a reset. CShort throws an
    ''' OverflowException for a field ID outside the Int16 range.
    ''' </summary>
    Private Sub fcbFieldWithSupplier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) = True And fcbFieldWithSupplier.NotLoadDataSet = True Then
            bFieldSelect = True
            With fcbSupplier
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If bReset = False Then
                batReload_PurchaseFCB()
                batReload_grdInstalment_ByInstIDPeriod()
            End If
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Restricts the purchase, bill and buy lists to the chosen supplier and clears their
    ''' selections. A SelectedValue of 0 (no supplier) becomes ViewBySupplierID -1. bUnselectFCB
    ''' keeps the clearing from reaching fcbPurchaseSeries_SelectedIndexChanged, so the grid is not
    ''' reloaded here.
    ''' </summary>
    Private Sub fcbSupplier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplier.SelectedIndexChanged
        If bNotInitialize = True And bReset = False Then
            bUnselectFCB = True
            With fcbPurchaseNo
                If CInt(fcbSupplier.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = fcbSupplier.SelectedValue
                End If
                .SelectedValue = 0
            End With
            With fcbBillNo
                If CInt(fcbSupplier.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = fcbSupplier.SelectedValue
                End If
                .SelectedValue = 0
            End With
            With fcbBuyNo
                If CInt(fcbSupplier.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = fcbSupplier.SelectedValue
                End If
                .SelectedValue = 0
            End With

            bUnselectFCB = False

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Customer-side mirror of fcbFieldWithSupplier_SelectedIndexChanged: filters fcbCustomer by
    ''' field, then reloads the sale-side lists and the grid unless a reset is running. The same
    ''' CShort range limit applies.
    ''' </summary>
    Private Sub fcbFieldWithCustomer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) = True And fcbFieldWithCustomer.NotLoadDataSet = True Then
            bFieldSelect = True
            With fcbCustomer
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If bReset = False Then
                batReload_SaleFCB()
                batReload_grdInstalment_ByInstIDPeriod()
            End If
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Restricts the order, invoice and sale lists to the chosen customer, with 0 mapped to -1, and
    ''' clears their selections. bUnselectFCB is held True while doing so, so the grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub fcbCustomer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomer.SelectedIndexChanged
        If bNotInitialize = True And bReset = False Then
            bUnselectFCB = True
            With fcbOrderNo
                If CInt(fcbCustomer.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomer.SelectedValue
                End If
                .SelectedValue = 0
            End With
            With fcbInvoiceNo
                If CInt(fcbCustomer.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomer.SelectedValue
                End If
                .SelectedValue = 0
            End With
            With fcbSaleNo
                If CInt(fcbCustomer.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomer.SelectedValue
                End If
                .SelectedValue = 0
            End With
            bUnselectFCB = False

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for a user pick: not during setup, reset, a period change, or while code is
    ''' clearing selections. The other five lists are cleared so the grid is filtered by this one
    ''' document, the type switches to PAY, and the grid and note are refreshed.
    ''' </summary>
    Private Sub fcbPurchaseSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbPurchaseNo.SelectedIndexChanged, fcbBillNo.SelectedIndexChanged, fcbBuyNo.SelectedIndexChanged
        If bNotInitialize = True And bUnselectFCB = False And bPeriodChange = False And bReset = False Then
            ' The sender's Name must equal one of the Case labels in sbrUnselectOtherFCB; a
            ' renamed control would leave the other lists selected.
            sbrUnselectOtherFCB(CType(sender, EagleControlLibrary.FieldComboBox).Name)
            eInstalmentType = eType.PAY
            batReload_grdInstalment_ByInstIDPeriod()
            sbrToText_InstalmentGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Sale-side mirror of the handler above; it switches the type to COLLECT, so the grid shows
    ''' collection columns and the "to" note.
    ''' </summary>
    Private Sub fcbSaleSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOrderNo.SelectedIndexChanged, fcbInvoiceNo.SelectedIndexChanged, fcbSaleNo.SelectedIndexChanged
        If bNotInitialize = True And bUnselectFCB = False And bPeriodChange = False And bReset = False Then
            sbrUnselectOtherFCB(CType(sender, EagleControlLibrary.FieldComboBox).Name)
            eInstalmentType = eType.COLLECT
            batReload_grdInstalment_ByInstIDPeriod()
            sbrToText_InstalmentGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' The check box decides whether cleared or done purchase documents are included; the purchase
    ''' lists are rebuilt and the grid reloaded.
    ''' </summary>
    Private Sub chkClearPaid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClearPaid.CheckedChanged
        If bNotInitialize = True And bReset = False Then
            batReload_PurchaseFCB()
            batReload_grdInstalment_ByInstIDPeriod()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Same as chkClearPaid, applied to the order, invoice and sale lists.
    ''' </summary>
    Private Sub chkClearCollect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClearCollect.CheckedChanged
        If bNotInitialize = True And bReset = False Then
            batReload_SaleFCB()
            batReload_grdInstalment_ByInstIDPeriod()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' bPeriodChange stays True while the pickers are moved to the period's dates, so their
    ''' ValueChanged handler and the document-list handlers stay idle. Both list groups and the grid
    ''' are then reloaded once here.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize = True And bReset = False Then
            bPeriodChange = True

            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill

            batReload_PurchaseFCB()
            batReload_SaleFCB()
            batReload_grdInstalment_ByInstIDPeriod()
            sbrToText_InstalmentGrid()

            bPeriodChange = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker: setting From to 15 March while
    ''' Till is 10 March moves Till to 15 March. That assignment raises this handler again for the
    ''' other picker, which reloads before the outer call does. The document lists are filtered by
    ''' the period combo's dates, while the grid uses the pickers' dates, so custom dates narrow
    ''' only the grid.
    ''' </summary>
    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize = True And bPeriodChange = False And bReset = False Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If

            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If

            batReload_PurchaseFCB()
            batReload_SaleFCB()
            batReload_grdInstalment_ByInstIDPeriod()
            sbrToText_InstalmentGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Opens the label editor for this form. A non-empty new text is applied to the affected
    ''' control, and clsEagle.Translate is reassigned from the shared dataset. When rbReverse is
    ''' set, every control on the form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim fChangeLabel As New frmChangeLabel
        With fChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

                If .rbReverse = True Then
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' 讀幫助 is called with the form name as both the form and control key; it fills psHelpTipTitle
    ''' and psHelpTipNote, which are then shown in the help dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim fHelp As New frmHelp
        With fHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the purchase, bill and buy lists under bUnselectFCB, so their selection resets do
    ''' not reload the grid. Find* filters are set before LoadDataSet and View* filters after it.
    ''' chkClearPaid checked selects Yes for FindByClear or FindByDone, otherwise No. Dates come
    ''' from pcbPeriod, not the pickers. Each list ends with SelectedValue 0, so no purchase
    ''' document stays selected.
    ''' </summary>
    Private Sub batReload_PurchaseFCB()
        bUnselectFCB = True

        With fcbPurchaseNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            If chkClearPaid.Checked = True Then
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            .LoadDataSet()

            ' With no supplier selected (value 0), ViewBySupplierID becomes -1; otherwise it
            ' becomes the supplier's ID.
            .ViewOrPurchaseInstIDZero = True

            If CInt(fcbSupplier.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = fcbSupplier.SelectedValue
            End If

            .ViewByPaid = EagleControlLibrary.FieldComboBox.eBoolean.Yes

            .SelectedValue = 0
        End With

        With fcbBillNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBillNo
            If chkClearPaid.Checked = True Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBillNo
            .LoadDataSet()
            .ViewOrBillInstIDZero = True

            If CInt(fcbSupplier.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = fcbSupplier.SelectedValue
            End If

            .ViewByPaid = EagleControlLibrary.FieldComboBox.eBoolean.Yes

            .SelectedValue = 0
        End With

        With fcbBuyNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            If chkClearPaid.Checked = True Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            .LoadDataSet()
            ' In this list, no supplier selected maps to ViewBySupplierID -2 rather than the -1
            ' used by the purchase and bill lists.
            .ViewOrBuyInstIDZero = True

            If CInt(fcbSupplier.SelectedValue) = 0 Then
                .ViewBySupplierID = -2
            Else
                .ViewBySupplierID = fcbSupplier.SelectedValue
            End If

            .ViewByPaid = EagleControlLibrary.FieldComboBox.eBoolean.Yes

            .SelectedValue = 0
        End With

        bUnselectFCB = False
    End Sub

    ''' <summary>
    ''' Sale-side counterpart of batReload_PurchaseFCB: chkClearCollect picks the cleared or done
    ''' filter, the customer selection sets ViewByCustomerID, and each list ends with no selection.
    ''' bUnselectFCB is held True throughout.
    ''' </summary>
    Private Sub batReload_SaleFCB()
        bUnselectFCB = True

        With fcbOrderNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            If chkClearCollect.Checked = True Then
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            .LoadDataSet()
            .ViewOrOrderInstIDZero = True

            If CInt(fcbCustomer.SelectedValue) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = fcbCustomer.SelectedValue
            End If

            .ViewOrInvoiceInstIDZero = False
            .ViewByCollected = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .SelectedValue = 0
        End With

        With fcbInvoiceNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo
            If chkClearCollect.Checked = True Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo
            .LoadDataSet()
            .ViewOrInvoiceInstIDZero = False

            If CInt(fcbCustomer.SelectedValue) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = fcbCustomer.SelectedValue
            End If

            .ViewOrInvoiceInstIDZero = False
            .ViewByCollected = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .SelectedValue = 0
        End With

        With fcbSaleNo
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            If chkClearCollect.Checked = True Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .FindFromDate = pcbPeriod.pyDateFrom
            .FindTillDate = pcbPeriod.pyDateTill
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            .LoadDataSet()
            ' With no customer selected, the sale list uses ViewByCustomerID -2, while the order
            ' and invoice lists use -1.
            .ViewOrSaleInstIDZero = True

            If CInt(fcbCustomer.SelectedValue) = 0 Then
                .ViewByCustomerID = -2
            Else
                .ViewByCustomerID = fcbCustomer.SelectedValue
            End If

            .ViewOrInvoiceInstIDZero = False
            .ViewByCollected = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .SelectedValue = 0
        End With

        bUnselectFCB = False
    End Sub

    ''' <summary>
    ''' Reloads the grid for the pickers' date range. Every document ID filter starts at -2 and is
    ''' replaced only by a positive selection: if fcbBillNo holds 57 and the rest hold 0,
    ''' FindByBillInstID is 57 and the other five stay -2. CInt of an empty selection gives 0, so an
    ''' empty list also leaves -2. The column style and caption follow eInstalmentType.
    ''' </summary>
    Private Sub batReload_grdInstalment_ByInstIDPeriod()
        With grdInstalment
            .FindFromTransactDate = dteDateFrom.Value
            .FindTillTransactDate = dteDateTill.Value

            .FindByPurchaseInstID = -2
            .FindByBillInstID = -2
            .FindByBuyInstID = -2
            .FindByOrderInstID = -2
            .FindByInvoiceInstID = -2
            .FindBySaleInstID = -2

            If CInt(fcbPurchaseNo.SelectedValue) > 0 Then .FindByPurchaseInstID = fcbPurchaseNo.SelectedValue
            If CInt(fcbBillNo.SelectedValue) > 0 Then .FindByBillInstID = fcbBillNo.SelectedValue
            If CInt(fcbBuyNo.SelectedValue) > 0 Then .FindByBuyInstID = fcbBuyNo.SelectedValue
            If CInt(fcbOrderNo.SelectedValue) > 0 Then .FindByOrderInstID = fcbOrderNo.SelectedValue
            If CInt(fcbInvoiceNo.SelectedValue) > 0 Then .FindByInvoiceInstID = fcbInvoiceNo.SelectedValue
            If CInt(fcbSaleNo.SelectedValue) > 0 Then .FindBySaleInstID = fcbSaleNo.SelectedValue

            Select Case eInstalmentType
                Case eType.PAY
                    .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Payment
                    .CaptionText = clsEagle.譯句子("Payment / Instalment: ")
                Case eType.COLLECT
                    .ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Collection
                    .CaptionText = clsEagle.譯句子("Collection / Instalment: ")
            End Select

            .LoadInstalment()
            ' When rows are visible, the last row becomes current. TransferToVariable then exposes
            ' that row's values, including the transaction notes read by sbrToText_InstalmentGrid.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()

            Select Case eInstalmentType
                Case eType.PAY
                    .CaptionText = clsEagle.譯句子("Payment / Instalment: ")
                Case eType.COLLECT
                    .CaptionText = clsEagle.譯句子("Collection / Instalment: ")
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Clears the five document lists other than the named one, under bUnselectFCB, so each
    ''' clearing does not trigger its own grid reload. A name matching no Case clears nothing.
    ''' </summary>
    Private Sub sbrUnselectOtherFCB(ByVal FieldComboBoxName As String)
        bUnselectFCB = True
        Select Case FieldComboBoxName
            Case "fcbPurchaseNo"
                fcbBillNo.SelectedValue = 0
                fcbBuyNo.SelectedValue = 0
                fcbOrderNo.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
                fcbSaleNo.SelectedValue = 0
            Case "fcbBillNo"
                fcbPurchaseNo.SelectedValue = 0
                fcbBuyNo.SelectedValue = 0
                fcbOrderNo.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
                fcbSaleNo.SelectedValue = 0
            Case "fcbBuyNo"
                fcbPurchaseNo.SelectedValue = 0
                fcbBillNo.SelectedValue = 0
                fcbOrderNo.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
                fcbSaleNo.SelectedValue = 0
            Case "fcbOrderNo"
                fcbPurchaseNo.SelectedValue = 0
                fcbBillNo.SelectedValue = 0
                fcbBuyNo.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
                fcbSaleNo.SelectedValue = 0
            Case "fcbInvoiceNo"
                fcbPurchaseNo.SelectedValue = 0
                fcbBillNo.SelectedValue = 0
                fcbBuyNo.SelectedValue = 0
                fcbOrderNo.SelectedValue = 0
                fcbSaleNo.SelectedValue = 0
            Case "fcbSaleNo"
                fcbPurchaseNo.SelectedValue = 0
                fcbBillNo.SelectedValue = 0
                fcbBuyNo.SelectedValue = 0
                fcbOrderNo.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
        End Select
        bUnselectFCB = False
    End Sub

    ''' <summary>
    ''' bReset stays True while defaults are restored, so every handler raised by these assignments
    ''' does nothing. The lists and grid are then reloaded once. The note box is emptied rather than
    ''' refilled, and eInstalmentType keeps its last value.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True

        fcbFieldWithSupplier.SelectedValue = 0
        fcbSupplier.SelectedValue = 0
        fcbFieldWithCustomer.SelectedValue = 0
        fcbCustomer.SelectedValue = 0
        chkClearPaid.Checked = False
        chkClearCollect.Checked = False
        txtTransactNote.ResetText()
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        ' The pickers are restored after the period combo, so the grid reload below uses the full
        ' data period again.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

        batReload_PurchaseFCB()
        batReload_SaleFCB()
        batReload_grdInstalment_ByInstIDPeriod()

        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the current grid row through TransferToVariable. PAY shows ptFromTransactNote and
    ''' COLLECT shows ptToTransactNote.
    ''' </summary>
    Private Sub sbrToText_InstalmentGrid()
        With grdInstalment
            .TransferToVariable()
            Select Case eInstalmentType
                Case eType.PAY
                    txtTransactNote.Text = .ptFromTransactNote
                Case eType.COLLECT
                    txtTransactNote.Text = .ptToTransactNote
            End Select
        End With
    End Sub

    Private Function fxInstructionDataError() As Boolean

    End Function

    Private Function fxItemDataError() As Boolean

    End Function

    Private Sub sbrDataGuard()

    End Sub

    ''' <summary>
    ''' Only PAY and COLLECT are ever assigned in this form. The Select Case blocks have no CONTRA
    ''' branch, so under CONTRA the grid would keep its previous column style and caption.
    ''' </summary>
    Private Enum eType
        PAY
        COLLECT
        CONTRA
    End Enum

End Class
