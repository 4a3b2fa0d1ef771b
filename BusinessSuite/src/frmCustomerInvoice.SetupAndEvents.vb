' Sets up the customer invoice form and routes its control events. On Load it copies the
' connection settings and organization options from the MDI parent into clsEagle and clsMDI, then
' uses them to configure filters and formats on each combo box and both grids. It also reads the
' invoice auto-number layout, adds tooltips and translation, loads the grids, and only then sets
' bNotInitialize. Every handler is gated on bNotInitialize and on the control's NotSystemChange,
' so events raised while loading or by code do not cascade. After user selections the handlers
' reload views and copy grid data into fields with the sbrToText methods, then end with
' sbrDataGuard and sbrVariable. Shared flags coordinate the handlers: bCellChange pairs a grid's
' CurrentCellChanged with its MouseUp, bDeliveryNoSelect and bOrderNoSelect keep the two number
' combos exclusive, bReadInstruction mutes the payment handler, and bInstructionChanged feeds the
' unsaved-change prompt on Closing.
Partial Class frmCustomerInvoice
    Inherits System.Windows.Forms.Form

#Region " Development Use Only "

    ''' <summary>
    ''' Puts the current iInvoiceID in the title bar only while the MDI parent's DESIGN flag is on.
    ''' Every handler calls it last, so the caption follows the latest value, and the Closing
    ''' prompts, which reuse Me.Text, show it in that mode.
    ''' </summary>
    Private Sub sbrVariable()
        'Development Use Only
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "InvID: " & iInvoiceID.ToString()
        End If
    End Sub

#End Region

#Region " Starting Control Setting "

    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads bPaySameHQ, alFinanceTool and the format strings
    ''' set here. The connection properties are assigned first because every .取選擇值 call below runs
    ''' against that connection.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' Each stored digit count is appended to a standard .NET format letter. A value of 2
            ' gives "n2", which shows 1234.5 as "1,234.50". In the same way "p1" shows 0.125 as
            ' "12.5%".
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The currency decimal is held as a Byte and the currency format is rebuilt from it. A
            ' stored value that is not a whole number from 0 to 255 makes CType throw here.
            iCurrencyDecimal = CType(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID), Byte)
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The raw date pattern goes to both date pickers as CustomFormat and later to
            ' grdCustomerInvoice.DateFormat, so all three display dates the same way.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            dteInvoiceDate.CustomFormat = sDateFormat
            dteCollectionDate.CustomFormat = sDateFormat
            ' bPaySameHQ later decides which organization ID filters the payment modes.
            ' alFinanceTool is compared against 3 in sbrApplyConfig.
            bPaySameHQ = CType(.取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID), Boolean)
            bLockPayment = CType(.取選擇值("chkLockPayment", mdiBusinessSuite.ORGANIZATION_ID), Boolean)
            alFinanceTool = .取用戶權限_金融公具(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)

        End With
        ' clsMDI needs the same connection plus the help-tip dataset, which sbrScanControl reads
        ' through .載幫助 to build tooltip text.
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Each combo box gets its connection, display field and Find filters before LoadDataSet, so
    ''' the load uses them. The View flags are set only after the load. The two grids get their
    ''' filters here but no load call; the Load handler loads them later with the batReload methods.
    ''' </summary>
    Private Sub sbrApplyConfig()
        ' A missing "FinanceToolLic" key gives Nothing, which converts to Byte 0 and hides the
        ' button. With a licence, a permission level of 2 shows the button disabled and a level of
        ' 3 or more enables it. Without a licence alFinanceTool is forced to 0, so any later
        ' permission check sees no rights.
        If CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("FinanceToolLic"), Byte) >= 1 Then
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

        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AbbName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Debtors
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.False
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AbbName
            .LoadDataSet()
        End With

        With fcbPaymentMode
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PayName
            ' When bPaySameHQ is on, payment modes are found with organization ID 0 instead of the
            ' logged-in organization.
            If bPaySameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PayName
            .LoadDataSet()
        End With

        With fcbCustomerWithDeliveryUnCollect
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AbbName_WithDeliveryUnCollect
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AbbName_WithDeliveryUnCollect
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With

        ' The delivery numbers, order numbers, invoice numbers and both grids all take their date
        ' range from the start and end of the same DATA_PERIOD, so the lists and grids cover one
        ' period.
        With fcbDeliveryNoToInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryNo_InvoiceWithDelivery
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryNo_InvoiceWithDelivery
            .LoadDataSet()
            .ViewOrDeliveryInstIDZero = True
        End With

        With fcbOrderNoToInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo_NoInvoice
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo_NoInvoice
            .LoadDataSet()
            .ViewOrOrderInstIDZero = True
        End With

        ' Invoice numbers are limited to instructions that are neither printed nor done within the
        ' period. This is the only View...Zero flag in this method set to False.
        With fcbInvoiceNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo_ByCustomerID
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.False
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceNo_ByCustomerID
            .LoadDataSet()
            .ViewOrInvoiceInstIDZero = False
        End With

        With fcbInvoiceAttention
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PersonName
            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Debtors
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PersonName
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With

        ' Lists only deliveries that are cleared, ready to invoice and not yet invoiced, dated
        ' within the period. The payment filter uses the -2 noted on the line below.
        With grdDeliveryOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.CustomerInvoice_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDeliveryClear = EagleControlLibrary.DeliveryOrderGrid.eBoolean.Yes
            .FindByReadyToInvoice = EagleControlLibrary.DeliveryOrderGrid.eBoolean.Yes
            .FindByInvoiceDone = EagleControlLibrary.DeliveryOrderGrid.eBoolean.No
            .FindFromDeliveryDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDeliveryDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByPaymentID = -2 '-2:see NebulaClass.DeliveryOrderClass, TABLE: customer_invoice_instruction(*)
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.CustomerInvoice_Auto
        End With

        With grdCustomerInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.InvoiceInstruction_NORMAL

            .ProductQuantityFormat = sProductQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromInvoiceDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillInvoiceDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByPaymentID = -2 '-2:see NebulaClass.DeliveryOrderClass, TABLE: customer_invoice_instruction(*)
            .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.InvoiceInstruction_NORMAL
        End With
    End Sub

    ''' <summary>
    ''' Reads the "Invoice No" auto-number layout. The full length is the prefix plus 2 plus the
    ''' digits: a prefix of 3 and 5 digits gives iInvoiceNoLen = 10, kept as Int16.
    ''' </summary>
    Private Sub sbrApplyInitialize()
        With clsEagle
            .讀自動號碼("Invoice No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstInvoiceNo = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            iInvoiceNoLen = CType(.piPrefixLength + 2 + .piDigitLength, Int16)
        End With
    End Sub

    ''' <summary>
    ''' Runs only when SHOW_TOOL_TIP is set, and walks every top-level control.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Tooltip text is looked up by form name and control name, then passed through .譯句子. The
    ''' method recurses only into controls whose exact runtime type appears in clsMDI.ContainerType,
    ''' because Array.IndexOf compares the Type objects; a subclass of a listed type is not entered.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " Form Level "

    ''' <summary>
    ''' The order matters: the options feed the config, and the config sets the filters the grid
    ''' loads use. The customer-dependent combos start at -1, the same value the customer handlers
    ''' restore when no customer is chosen. bNotInitialize becomes True only after both grids have
    ''' loaded, so no gated handler reacts to loading.
    ''' </summary>
    Private Sub frmCustomerInvoiceLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        Call sbrApplyInitialize()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        fcbDeliveryNoToInvoice.ViewByInvoiceCusIDMid = -1
        fcbOrderNoToInvoice.ViewByInvoiceCusIDMid = -1
        fcbInvoiceNo.ViewByCustomerID = -1
        fcbInvoiceAttention.ViewByCustomerIDMid = -1
        Call batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
        Call batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
        bNotInitialize = True
        sbrToText_CustomerInvoiceGrid()
        sbrToText_DeliveryOrderGrid()
        With clsEagle
            ' Reading payment 0 sets a default iPaymentTerm before any payment mode is chosen. The
            ' payment handler reads the term the same way for the selected mode.
            .讀付款(0)
            iPaymentTerm = .piPaymentTerm
        End With
        ' Clears any change flags raised by the text copies above, so a freshly opened form does
        ' not prompt on exit.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        sbrVariable()
        fcbCustomerWithDeliveryUnCollect.Focus()
    End Sub


    ''' <summary>
    ''' Every path that lets the form close removes Me.Name from FORM_OPEN_ARRAYLIST; only the
    ''' cancel answers keep the form open and registered. Because And does not short-circuit, the
    ''' last-instruction lookup on the If line runs on every close, even when no invoice is
    ''' selected.
    ''' </summary>
    Private Sub frmCustomerInvoiceLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '*****************
        'Check if Customer Invoice No have no Item , and it is the Last Instruction issued
        '   >   Ask user whether remove it
        'Check if nothing changed
        '   >   Ask user whether save it
        'Remove from FormOpenArrayList
        '*****************
        With clsEagle
            'Check if Customer Invoice No have no Item , and it is the Last Instruction issued
            '   >   Ask user whether remove it
            If CType(fcbInvoiceNo.SelectedValue, Integer) > 0 And grdCustomerInvoice.VisibleRowCount = 0 And CType(fcbInvoiceNo.SelectedValue, Integer) = .取最後客戶發票指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                ' This case applies only when the selected instruction has no rows and equals the
                ' value .取最後客戶発票指示證 returns for the organization. OK deletes it with ePOP.ALL and
                ' closes; Cancel keeps the form open.
                mbrOkCancel = MsgBox(clsEagle.譯句子("Invoice No '") & fcbInvoiceNo.Text & clsEagle.譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True 'no close
                Else
                    .除客戶發票指示(CType(fcbInvoiceNo.SelectedValue, Integer), EagleClass.ePOP.ALL)
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            ElseIf bInstructionChanged Then
                ' This prompt appears only when no empty instruction is pending. Answering Yes
                ' discards the edits and closes.
                mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
                If mbrYesNo = MsgBoxResult.No Then
                    e.Cancel = True 'no close
                Else
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        End With
    End Sub

#End Region

#Region " grdDeliveryOrder "

    ''' <summary>
    ''' Acts only after initialization and when the grid is not in the middle of loading. Setting
    ''' bCellChange stops the MouseUp of the same click from repeating the refresh.
    ''' </summary>
    Private Sub grdDeliveryOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.CurrentCellChanged
        If grdDeliveryOrder.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_DeliveryOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' For a click on a new cell, CurrentCellChanged sets the flag and refreshes, and this handler
    ''' skips the work and clears the flag. A click on the current cell raises no cell change, so
    ''' this handler does the refresh itself.
    ''' </summary>
    Private Sub grdDeliveryOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDeliveryOrder.MouseUp
        If Not bCellChange Then
            sbrToText_DeliveryOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reassigns the same column style used at setup whenever the grid is resized after loading.
    ''' </summary>
    Private Sub grdDeliveryOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.SizeChanged
        With grdDeliveryOrder
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.CustomerInvoice_Auto
            End If
        End With
    End Sub

#End Region

#Region " grdCustomerInvoice "

    Private Sub grdCustomerInvoice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerInvoice.CurrentCellChanged
        If grdCustomerInvoice.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            ' The fields are copied only when a row is visible, while the data guard and the
            ' caption update still run for an empty grid.
            If grdCustomerInvoice.VisibleRowCount > 0 Then
                sbrToText_CustomerInvoiceGrid()
            End If
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdCustomerInvoice_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomerInvoice.MouseUp
        If Not bCellChange Then
            If grdCustomerInvoice.VisibleRowCount > 0 Then
                sbrToText_CustomerInvoiceGrid()
            End If
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdCustomerInvoice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerInvoice.SizeChanged
        With grdCustomerInvoice
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.InvoiceInstruction_NORMAL
            End If
        End With
    End Sub

    ''' <summary>
    ''' If the current cell changed from the keyboard and no MouseUp followed, bCellChange would
    ''' stay True. Clearing it on Leave keeps the next click from being skipped.
    ''' </summary>
    Private Sub grdDeliveryOrderInvoice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.Leave, grdCustomerInvoice.Leave
        bCellChange = False
    End Sub

#End Region

#Region " pnlInvoiceInstruction "

#Region " fcbCustomer "

    ''' <summary>
    ''' Returns the customer combo to its first entry and filters it by the chosen field. For a
    ''' field ID above 0 it also sets the customer value to 0. It then reloads the delivery grid,
    ''' resets the dependent combos to -1 and clears the address. SelectedValue must convert to
    ''' Short.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If fcbFieldWithCustomer.NotSystemChange And bNotInitialize Then
            With fcbCustomerWithDeliveryUnCollect
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CType(fcbFieldWithCustomer.SelectedValue, Short)
                If CType(fcbFieldWithCustomer.SelectedValue, Short) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            Call batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
            Call sbrToText_DeliveryOrderGrid()
            fcbDeliveryNoToInvoice.ViewByInvoiceCusIDMid = -1
            fcbOrderNoToInvoice.ViewByInvoiceCusIDMid = -1
            fcbInvoiceNo.ViewByCustomerID = -1
            fcbInvoiceAttention.ViewByCustomerIDMid = -1
            txtInvoiceAddress.ResetText()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCustomerWithDelivery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDeliveryUnCollect.SelectedIndexChanged
        If fcbCustomerWithDeliveryUnCollect.NotSystemChange And bNotInitialize Then
            With clsEagle
                ' A customer value of 0 resets the dependent filters to -1, clears and locks
                ' Invoice To, and drops the currency. Otherwise the number lists and invoice list
                ' are filtered by the customer ID, its text becomes the editable Invoice To, and
                ' its currency ID and name are looked up.
                If CType(fcbCustomerWithDeliveryUnCollect.SelectedValue, Integer) = 0 Then
                    fcbDeliveryNoToInvoice.ViewByInvoiceCusIDMid = -1
                    fcbOrderNoToInvoice.ViewByInvoiceCusIDMid = -1
                    fcbInvoiceNo.ViewByCustomerID = -1
                    txtInvoiceTo.ResetText()
                    txtInvoiceTo.ReadOnly = True
                    iCustomerCurID = 0
                    pnlCurrency.Text = .譯縮寫("Currency: ")
                Else
                    fcbDeliveryNoToInvoice.ViewByInvoiceCusIDMid = CType(fcbCustomerWithDeliveryUnCollect.SelectedValue, Integer)
                    fcbOrderNoToInvoice.ViewByInvoiceCusIDMid = CType(fcbCustomerWithDeliveryUnCollect.SelectedValue, Integer)
                    txtInvoiceTo.Text = fcbCustomerWithDeliveryUnCollect.Text
                    txtInvoiceTo.ReadOnly = False
                    fcbInvoiceNo.ViewByCustomerID = CType(fcbCustomerWithDeliveryUnCollect.SelectedValue, Integer)
                    iCustomerCurID = .取客戶貨幣證(CType(fcbCustomerWithDeliveryUnCollect.SelectedValue, Integer))
                    pnlCurrency.Text = .譯縮寫("Currency: ") & .取貨幣名稱(iCustomerCurID)
                End If
            End With
            ' When bKeyUpEvent is set, the delivery, order and invoice selections are kept;
            ' otherwise each is reset to 0.
            If Not bKeyUpEvent Then
                fcbDeliveryNoToInvoice.SelectedValue = 0
                fcbOrderNoToInvoice.SelectedValue = 0
                fcbInvoiceNo.SelectedValue = 0
            End If
            Call batView_fcbInvoiceAttention_GetInvoiceAddressCollectionTerm_ByCustomerWithDeliveryUnCollect()
            Call batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
            Call sbrToText_DeliveryOrderGrid()
            ' A new customer selection counts as a clean state, so this clears the unsaved-change
            ' flag that a TextChanged during the selection may have set.
            bInstructionChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only text changes made by the user after loading mark the instruction as changed. The
    ''' customer and invoice selection handlers clear the flag again.
    ''' </summary>
    Private Sub fcbCustomerWithDeliveryUnCollect_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDeliveryUnCollect.TextChanged
        If fcbCustomerWithDeliveryUnCollect.NotSystemChange And bNotInitialize Then
            bInstructionChanged = True
        End If
    End Sub

#End Region

#Region " fcbDeliveryNo "

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbDeliveryNoToInvoice.SelectedIndexChanged
        ' bDeliveryNoSelect stays True while this runs, so setting the order combo to 0 does not
        ' run the order handler's body, which checks the flag; the order handler guards this one
        ' the same way. Both grids are filtered by the delivery instruction ID, with the order ID
        ' set to 0.
        If fcbDeliveryNoToInvoice.NotSystemChange And bNotInitialize And Not bOrderNoSelect Then
            bDeliveryNoSelect = True
            fcbOrderNoToInvoice.SelectedValue = 0
            With grdDeliveryOrder
                .ViewByDeliveryInstID = CType(fcbDeliveryNoToInvoice.SelectedValue, Integer)
                .ViewByOrderInstID = 0
            End With
            sbrToText_DeliveryOrderGrid()

            With grdCustomerInvoice
                .ViewByDeliveryInstID = CType(fcbDeliveryNoToInvoice.SelectedValue, Integer)
                .ViewByOrderInstID = 0
            End With
            sbrToText_CustomerInvoiceGrid()
            bDeliveryNoSelect = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " fcbOrderNo "

    Private Sub fcbOrderNoToInvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOrderNoToInvoice.SelectedIndexChanged
        ' Mirrors the delivery handler but filters by order instruction. It first reads the order
        ' instruction to fill Invoice To, attention, address and mSurcharge.
        If fcbOrderNoToInvoice.NotSystemChange And bNotInitialize And Not bDeliveryNoSelect Then
            bOrderNoSelect = True
            fcbDeliveryNoToInvoice.SelectedValue = 0
            With clsEagle
                .讀客戶訂單指示(CType(fcbOrderNoToInvoice.SelectedValue, Integer))
                txtInvoiceTo.Text = .psInvoiceTo
                With fcbInvoiceAttention
                    .SelectedValue = clsEagle.piInvoicePerID
                    ' The order's attention text is assigned after its person ID.
                    .Text = clsEagle.psInvoiceAttention
                End With
                txtInvoiceAddress.Text = .ptInvoiceAddress
                mSurcharge = .pmOrderSurcharge
            End With

            With grdDeliveryOrder
                .ViewByDeliveryInstID = 0
                .ViewByOrderInstID = CType(fcbOrderNoToInvoice.SelectedValue, Integer)
            End With
            sbrToText_DeliveryOrderGrid()

            With grdCustomerInvoice
                .ViewByDeliveryInstID = 0
                .ViewByOrderInstID = CType(fcbOrderNoToInvoice.SelectedValue, Integer)
            End With
            sbrToText_CustomerInvoiceGrid()
            bOrderNoSelect = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " fcbInvoiceNo "

    Private Sub fcbInvoiceNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbInvoiceNo.SelectedIndexChanged
        If fcbInvoiceNo.NotSystemChange And bNotInitialize Then
            With clsEagle
                ' Instruction 0 is read as well, and in that case the payment mode is set to 0.
                ' bReadInstruction stays True while the fields are copied, so the payment handler
                ' ignores the programmatic payment change and does not read the term or reload the
                ' grid.
                .讀客戶發票指示(CType(fcbInvoiceNo.SelectedValue, Integer))
                bReadInstruction = True
                If CType(fcbInvoiceNo.SelectedValue, Integer) = 0 Then
                    fcbPaymentMode.SelectedValue = 0
                Else
                    fcbPaymentMode.SelectedValue = .piPaymentID
                End If
                dteInvoiceDate.Value = .pyInvoiceDate
                dteCollectionDate.Value = .pyCollectionDate
                fcbCustomerWithDeliveryUnCollect.Word = .psInvoiceTo
                txtInvoiceTo.Text = .psInvoiceTo
                With fcbInvoiceAttention
                    ' A person ID of 0 means the attention is free text: the box is reset and
                    ' shows the stored text, also kept in sInvoiceAttention. Otherwise the person
                    ' is selected by ID.
                    If clsEagle.piInvoicePerID = 0 Then
                        .ResetBox()
                        sInvoiceAttention = clsEagle.psInvoiceAttention
                        .Text = sInvoiceAttention
                    Else
                        .SelectedValue = clsEagle.piInvoicePerID
                    End If
                End With
                txtInvoiceAddress.Text = .ptInvoiceAddress
                txtInvoiceRemark.Text = .ptInvoiceRemark
                numInvoiceInstAmount.Text = Format(.pmInvoiceInstAmount, sCurrencyFormat)
                numInvoiceInstReceived.Text = Format(.pmInvoiceInstReceived, sCurrencyFormat)
                bInvoiceInstPrint = .pbInvoiceInstPrint
                ' Any nonzero received amount marks collection as started: a received amount of 0
                ' gives False.
                If .pmInvoiceInstReceived = 0 Then
                    bInstCollectionStart = False
                Else
                    bInstCollectionStart = True
                End If
                ' The total deposit is calculated for this instruction in the customer's currency
                ' iCustomerCurID, so it depends on the customer handler having set that ID.
                numTotalDeposit.Text = Format(.算客戶發票指示_指示貨幣_總攤付(CType(fcbInvoiceNo.SelectedValue, Integer), iCustomerCurID), sCurrencyFormat)
                bReadInstruction = False
            End With
            Call batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
            Call sbrToText_DeliveryOrderGrid()
            Call batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
            If grdCustomerInvoice.VisibleRowCount > 0 Then
                Call sbrToText_CustomerInvoiceGrid()
            End If

            ' The values just read are the saved state, so the change flag is cleared after
            ' copying.
            bInstructionChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbInvoiceNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbInvoiceNo.KeyUp
    End Sub

#End Region

#Region " fcbPaymentMode "

    Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged
        ' Ignored while bReset or bReadInstruction is set, so only a user's choice recalculates
        ' the term.
        If fcbPaymentMode.NotSystemChange And bNotInitialize And Not bReset And Not bReadInstruction Then
            With clsEagle
                .讀付款(CType(fcbPaymentMode.SelectedValue, Int16))
                iPaymentTerm = .piPaymentTerm
            End With
            ' The collection date is the invoice date's date part plus the term in days: a term of
            ' 30 gives a date 30 days later at midnight.
            dteCollectionDate.Value = DateAdd(DateInterval.Day, iPaymentTerm, dteInvoiceDate.Value.Date)
            ' When bToTextSub is set, only the collection date is updated and the grid is not
            ' reloaded.
            If bToTextSub Then Exit Sub
            Call batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
            Call sbrToText_DeliveryOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#End Region

End Class
