' Prepares the material quote form and keeps its selections, grids and validity dates in step
' while the user works. The Load handler runs sbrApplyOption first, so the format strings and the
' pay/ship flags it reads per organization exist before sbrApplyConfig uses them to set up the
' combo boxes and grids. After that it loads the grids, sets bNotInitialize and clears the change
' flags. The event handlers then react to field, supplier, quote, date and grid changes, and each
' ends by calling sbrDataGuard and sbrVariable. Shared Boolean flags (bNotInitialize, bReset,
' bFieldSelect, bKeyUpEvent, bReadInstruction, bCellChange) stop handlers from reacting to changes
' made by other handlers or during setup.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form
#Region "Application Setting"
	
	''' <summary>
	''' In DESIGN mode, writes the current quote, material, cost and status flags into the window
	''' title so the state after each handler can be watched. Otherwise it does nothing.
	''' </summary>
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Me.Text = "Quo:" & fcbQuoteNo.SelectedValue & _
			          "  Mat:" & iMaterialID & _
			          "  Cos:" & iCostID & _
			          "  Till:" & yCostWETill.Date & _
			          "  Exp:" & bQuoteExpired & _
			          "  Q-Old:" & bOldQuote & _
			          "  Q-Used:" & bQuoteUsed & _
			          "  C-Old:" & bOldCost & _
			          "  C-Used:" & bCostUsed & _
			          "  MatInQuo:" & bMaterialInQuote & _
			          "  Discon:" & bDisconMaterial
			Exit Sub
		End If
	End Sub
	Private Sub sbrApplyOption()
		
		' Gives clsEagle the session's connection details first, because every setting lookup
		' below goes through it.
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET
			
			' The decimal count for each kind of value is appended to "n" to build a standard .NET
			' numeric format string; for example, 2 gives "n2", which shows 1234.5 as 1,234.50.
			sMaterialQuantityFormat = "n" & CStr(.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY))
			sUnitCostFormat = "n" & CStr(.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST))
			sCurrencyFormat = "n" & CStr(.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY))
			sExchangeRateFormat = "n" & CStr(.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.EXCHANGE_RATE))
			' Percent uses the "p" specifier, which multiplies by 100 when formatting, so 0.075
			' with "p1" shows as 7.5 %.
			sPercentFormat = "p" & CStr(.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT))
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
			' These two flags decide, in sbrApplyConfig, which organization filter the payment
			' mode and ship method lists use.
			bPaySameHQ = CBool(.取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID))
			bShipSameHQ = CBool(.取選擇值("chkShipSameHQ", mdiBusinessSuite.ORGANIZATION_ID))
			
			' Derived from the format strings just built, so clsEagle's decimals follow the same
			' organization setting as the grids.
			.UnitCostDecimal = CInt(clsNebula.取淨數字(sUnitCostFormat))
			.CurrencyDecimal = CInt(clsNebula.取淨數字(sCurrencyFormat))
		End With
		
		' The four percentage spin boxes take the PERCENT decimal count directly, matching
		' sPercentFormat.
		With nudQuoteTax
			.DecimalPlaces = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
		End With
		With nudQuoteGST
			.DecimalPlaces = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
		End With
		With nudMaterialCharge
			.DecimalPlaces = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
		End With
		With nudMaterialTolerance
			.DecimalPlaces = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
		End With
		
		' clsMDI needs its own connection and help-tip data set, because sbrScanControl asks it
		' for each control's help text.
		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
		End With
	End Sub
	Private Sub sbrApplyConfig()
		' sDateFormat must already be set by sbrApplyOption, which is why Load calls that method
		' first.
		dteQuoteDate.CustomFormat = sDateFormat
		dteCostWEFrom.CustomFormat = sDateFormat
		
		' Each lookup combo gets connection details and filters before LoadDataSet, because it
		' loads its data with whatever filters are set at that moment.
		With fcbCategoryWithMaterial
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
			.FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.MATERIAL
			.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.NOT_INCLUDE_DISCON
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
			.LoadDataSet()
		End With
		
		With fcbFieldWithSupplier
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME
			.FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.SUPPLIER
			.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.NOT_INCLUDE_DISCON
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME
			.LoadDataSet()
		End With
		
		' Currency follow supplier network
		With fcbSupplier
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SUPPLIER_CODE_COMPANY_NAME
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.NOT_INCLUDE_DISCON
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SUPPLIER_CODE_COMPANY_NAME
			.LoadDataSet()
            ' Set after LoadDataSet, so it only affects later views of the supplier list, not the
            ' initial load.
            .ViewOrSupplierIDZero = True
		End With
		
		With fcbQuoteNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.MATERIAL_QUOTE_NO
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			' Quote numbers are loaded for the current organization only.
			.FindByOld = EagleControlLibrary.FieldComboBox.eBoolean.NOT_INCLUDE_DISCON
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.MATERIAL_QUOTE_NO
			.LoadDataSet()
		End With
		
		' Payment follow supplier network
		With fcbPaymentMode
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.PAYMENT_MODE
			' When the option is on, the payment mode list is filtered with 0 instead of the
			' current organization ID.
			If bPaySameHQ = True Then
				.FindByORGANIZATION_ID = 0
			Else
				.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			End If
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.PAYMENT_MODE
			.LoadDataSet()
		End With
		
		With fcbShipMethod
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SHIP_METHOD
			' The same choice as for payment mode, driven by bShipSameHQ.
			If bShipSameHQ = True Then
				.FindByORGANIZATION_ID = 0
			Else
				.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			End If
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SHIP_METHOD
			.LoadDataSet()
		End With
		
		' The material grid is configured here but loaded only later, in Load, through
		' grdMaterial.LoadMaterial.
		With grdMaterial
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.OTHER_STANDARD
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.NOT_INCLUDE_DISCON
			.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.OTHER_STANDARD
		End With
		
		' The cost grid receives the format strings built in sbrApplyOption, so quantities, costs,
		' currency and percentages show the organization's decimal counts.
		With grdMaterialCost
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.Quotation_Auto
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.UnitCostFormat = sUnitCostFormat
			.CurrencyFormat = sCurrencyFormat
			.PercentFormat = sPercentFormat
			.ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.Quotation_Auto
		End With
	End Sub
	
#End Region
    ''' <summary>
    ''' Walks only the form's top-level controls; sbrScanControl recurses into the nested ones.
    ''' </summary>
    Private Sub sbrControlSetting()
        ' Scan each control
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub
    ''' <summary>
    ''' Gives the control a tooltip from clsMDI's help text for this form and control name. It then
    ''' recurses into child controls when the control's exact runtime type appears in
    ''' clsMDI.ContainerType. Array.IndexOf compares types exactly, so a subclass of a listed
    ''' container type is not scanned.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        ' Setup control Tooltip
        With ctlAllControl
            ToolTip1.SetToolTip( _
                ctlAllControl, _
                clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Scan control in control
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub
    ''' <summary>
    ''' The order matters: options, then config, then grid loads. bNotInitialize becomes True only
    ''' after the grids are filled, so the grid and combo handlers ignore the events raised during
    ''' setup.
    ''' </summary>
    Private Sub frmMaterialQuotation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load default layout setting
        Call sbrApplyOption()
        ' This call needs the format strings and the pay/ship flags that sbrApplyOption has just
        ' set.
        Call sbrApplyConfig()

        ' Setting tooltip's to form
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If

        ' Translate object's caption
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The form starts with the session's currency; selecting a supplier later replaces it with
        ' the supplier's currency.
        iCurrencyID = mdiBusinessSuite.CURRENCY_ID
        sCurrencySymbol = clsEagle.取貨幣符號(iCurrencyID)

        '-20060925---- fill quotation no combo box with all even discon supplier (cuz this discon supplier effect whole supplier+category network)
        fcbQuoteNo.ViewBySupplierID = -1

        ' Loaded while bNotInitialize is still False, so any cell-change events raised now are
        ' ignored.
        Call grdMaterial.LoadMaterial()
        Call batReload_grdMaterialCostByQuoteStandard()
        ' From here on the gated handlers respond. The two ToText calls then copy the first rows
        ' of the grids into the detail fields.
        bNotInitialize = True
        Call sbrToText_MaterialCostGrid()
        Call sbrToText_MaterialGrid()

        ' follow quote date and valid raise this from Quote Date & Valid Change
        dteCostWEFrom.Value = dteQuoteDate.Value

        ' Shows the session currency symbol, and the validity text without a date until a quote is
        ' read.
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol
        pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: ")

        ' Available for change
        bInstructionChanged = False
        bItemChanged = False
        Call sbrDataGuard()
        Call sbrVariable()

        fcbSupplier.Focus()
    End Sub

    ''' <summary>
    ''' Three cases. A saved quote (ID above zero) with no visible cost rows must be removed: OK
    ''' deletes it through .除材料報價 with ePOP.ALL, and Cancel keeps the form open. Unsaved edits ask
    ''' for confirmation. Anything else closes at once. Every path that lets the form close also
    ''' removes its name from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmMaterialQuotation_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        With clsEagle
            If CInt(fcbQuoteNo.SelectedValue) > 0 And grdMaterialCost.VisibleRowCount = 0 Then
                mbrOkCancel = MsgBox(.譯句子("Quote No '") & fcbQuoteNo.Text & .譯句子("' have no item, it must be Removed before exit!"), vbOKCancel, .譯句子("Exit " & Me.Text))
                If mbrOkCancel = vbCancel Then
                    e.Cancel = True
                Else
                    .除材料報價(CInt(fcbQuoteNo.SelectedValue), EagleClass.ePOP.ALL)
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            ElseIf bInstructionChanged Or bItemChanged Then
                mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), vbYesNo, .譯句子("Exit " & Me.Text))
                If mbrYesNo = vbNo Then
                    e.Cancel = True
                Else
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs only after setup and when the grid is not reloading. It sets bCellChange so the MouseUp
    ''' that follows the same click does not refresh a second time.
    ''' </summary>
    Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged
        If grdMaterial.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_MaterialGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes on a click that did not change the cell, such as clicking the current row again.
    ''' The flag is then always reset for the next click.
    ''' </summary>
    Private Sub grdMaterial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp
        If bCellChange = False Then
            Call sbrToText_MaterialGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub
    ''' <summary>
    ''' Reapplies the column layout after a resize, but only once setup has finished.
    ''' </summary>
    Private Sub grdMaterial_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.SizeChanged
        With grdMaterial
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.OTHER_STANDARD
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same handshake with bCellChange as the material grid. The detail fields are refreshed only
    ''' while rows remain, so removing the last cost row leaves nothing to read.
    ''' </summary>
    Private Sub grdMaterialCost_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.CurrentCellChanged
        If grdMaterialCost.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            ' this is for when remove last item in q/c
            If grdMaterialCost.VisibleRowCount > 0 Then
                Call sbrToText_MaterialCostGrid()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    Private Sub grdMaterialCost_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialCost.MouseUp
        If bCellChange = False Then
            ' this is for when remove last item in q/c
            If grdMaterialCost.VisibleRowCount > 0 Then
                Call sbrToText_MaterialCostGrid()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdMaterialCost_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.SizeChanged
        With grdMaterialCost
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.Quotation_Auto
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears bCellChange when focus leaves either grid. A cell change that had no MouseUp would
    ''' otherwise make the next click in a grid skip its refresh.
    ''' </summary>
    Private Sub grdMaterial_Cost_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.Leave, grdMaterialCost.Leave
        ' Change it to false when cellchange = true while other object leave fcus
        bCellChange = False
    End Sub
    ''' <summary>
    ''' bFieldSelect is raised while the supplier combo is changed here, so fcbSupplier's own
    ''' handler ignores these changes. The supplier list is then narrowed to the chosen field. When
    ''' a real field is chosen, the supplier selection is set to 0.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If fcbFieldWithSupplier.NotSystemChange And bNotInitialize And Not bReset Then
            bFieldSelect = True
            With fcbSupplier
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            ' The quote list is shown unfiltered (-1). The current quote is cleared unless a KeyUp
            ' lookup is in progress, because that lookup is selecting a quote itself.
            With fcbQuoteNo
                '-20060925----still show full quotation no combo box with all even discon supplier (cuz this discon supplier effect whole supplier+category network)
                .ViewBySupplierID = -1
                If Not bKeyUpEvent Then
                    .SelectedValue = -1
                End If
            End With
            bFieldSelect = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Reads the chosen supplier through clsEagle and takes its currency and payment mode. The
    ''' quote list is then filtered to that supplier, or shown in full (-1) when no supplier ID
    ''' above zero is selected.
    ''' </summary>
    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplier.SelectedIndexChanged
        If fcbSupplier.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bReset Then
            With clsEagle
                .讀供應商(fcbSupplier.SelectedValue)
                iCurrencyID = .piCurrencyID
                sCurrencySymbol = .取貨幣符號(iCurrencyID)
                pnlCurrency.Text = .譯縮寫("Currency: ") & sCurrencySymbol

                fcbPaymentMode.SelectedValue = .piPaymentID
            End With

            With fcbQuoteNo
                '-20060925----still show full quotation no combo box with all even discon supplier (cuz this discon supplier effect whole supplier+category network)
                If CInt(fcbSupplier.SelectedValue) <= 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = fcbSupplier.SelectedValue
                End If

                ' The quote selection is cleared to -1 so that a quote from the previous supplier
                ' does not stay selected, unless the KeyUp lookup is driving the change.
                If Not bKeyUpEvent Then
                    .SelectedValue = -1
                End If
            End With
            bInstructionChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Filters the material grid by the chosen category and by the current search text together,
    ''' then refreshes the detail fields from the grid.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If fcbCategoryWithMaterial.NotSystemChange And bNotInitialize And Not bReset Then
            With grdMaterial
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            End With
            Call sbrToText_MaterialGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected quote's header into the controls. bReadInstruction is held True during
    ''' this so the date and validity handler does not mark these programmatic changes as user
    ''' edits.
    ''' </summary>
    Private Sub fcbQuoteNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbQuoteNo.SelectedIndexChanged
        If fcbQuoteNo.NotSystemChange And bNotInitialize And Not bReset Then
            With clsEagle
                If Not fcbQuoteNo.SelectedValue Is Nothing Then
                    .讀材料報價(fcbQuoteNo.SelectedValue)
                    If .pbDataRead Then
                        bReadInstruction = True
                        dteQuoteDate.Value = .pyQuoteDate
                        fcbPaymentMode.SelectedValue = .piPaymentID
                        fcbShipMethod.SelectedValue = .piShipID
                        ' Stored tax is scaled by 100 for the spin box, so 0.07 shows as 7.
                        With nudQuoteTax
                            .Text = 0
                            .Value = clsEagle.pcQuoteTax * 100
                        End With
                        With nudQuoteGST
                            .Text = 0
                            .Value = clsEagle.pcQuoteGST * 100
                        End With
                        txtQuoteRemark.Text = .ptQuoteRemark

                        bQuoteExpired = .pbQuoteExpired
                        bOldQuote = .pbOldQuote
                        bQuoteUsed = .查材料報價已使用(fcbQuoteNo.SelectedValue)

                        bReadInstruction = False

                        ' The cost grid must be reloaded for the new quote before its row count
                        ' decides the validity minimum.
                        batReload_grdMaterialCostByQuoteStandard()
                        With nudQuoteValid
                            .Text = 0
                            ' With no cost rows the validity can go down to 0. Otherwise the
                            ' minimum is the stored validity, so it can be raised but not lowered.
                            ' Minimum is set before Value so Value is never below Minimum.
                            If grdMaterialCost.VisibleRowCount = 0 Then
                                .Minimum = 0
                            Else
                                '-20060906----
                                Call sbrToText_MaterialCostGrid()

                                .Minimum = clsEagle.piQuoteValid
                            End If
                            .Value = clsEagle.piQuoteValid
                        End With
                    End If

                    ' The till date counts the quote date as day one: 30 valid days from day 1
                    ' runs to day 30. A validity of 0 shows the fixed upper date limit instead.
                    If nudQuoteValid.Value > 0 Then
                        pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr(DateAdd(DateInterval.Day, nudQuoteValid.Value - 1, dteQuoteDate.Value).Date))
                    Else
                        pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr((#12/31/2078#).Date))
                    End If

                    ' Reset caculation on change in Quote/Date/Valid/Tax/GST/SAMEHQ
                    ' No on Quote change
                    bInstructionChanged = False

                    Call sbrDataGuard()
                    Call sbrVariable()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Looks up a typed quote number once the trimmed text is longer than two characters and a
    ''' supplier is selected. The quote ID comes from .取材料報價證 using supplier, organization and text.
    ''' bKeyUpEvent keeps the selection handlers from clearing the quote that is chosen here.
    ''' </summary>
    Private Sub fcbQuoteNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbQuoteNo.KeyUp
        If Trim(fcbQuoteNo.Text).Length > 2 And CInt(fcbSupplier.SelectedValue) > 0 Then
            bKeyUpEvent = True
            With clsEagle
                .讀材料報價(.取材料報價證(fcbSupplier.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, Trim(fcbQuoteNo.Text)))

                If .pbDataRead = True Then
                    bReadInstruction = True

                    ' Reload data
                    dteQuoteDate.Value = .pyQuoteDate
                    ' Minimum is set before Value so that a stored validity below the old minimum
                    ' is accepted. The controls are reset first so the new values replace the text
                    ' shown before.
                    nudQuoteValid.ResetText()
                    nudQuoteValid.Minimum = .piQuoteValid
                    nudQuoteValid.Value = .piQuoteValid
                    fcbPaymentMode.SelectedValue = .piPaymentID
                    fcbShipMethod.SelectedValue = .piShipID
                    ' This selection can raise fcbQuoteNo's own change handler, which reads the
                    ' same quote again.
                    fcbQuoteNo.SelectedValue = .piQuoteID
                    nudQuoteTax.ResetText()
                    nudQuoteTax.Value = .pcQuoteTax * 100
                    nudQuoteGST.ResetText()
                    nudQuoteGST.Value = .pcQuoteGST * 100
                    txtQuoteRemark.Text = .ptQuoteRemark

                    bQuoteExpired = .pbQuoteExpired
                    bOldQuote = .pbOldQuote
                    bQuoteUsed = .查材料報價已使用(fcbQuoteNo.SelectedValue)

                    bReadInstruction = False

                    batReload_grdMaterialCostByQuoteStandard()
                    Call sbrToText_MaterialCostGrid()
                End If
                ' Reset caculation on change in Quote/Date/Valid/Tax/GST/SAMEHQ
                ' No on Quote change
                bInstructionChanged = False

                Call sbrDataGuard()
                Call sbrVariable()
            End With
            bKeyUpEvent = False
        End If
    End Sub
    ''' <summary>
    ''' Handles both the quote date and the validity count. It is skipped during setup, reset and
    ''' ToText copying, so only real edits move the cost effective-from range.
    ''' </summary>
    Private Sub dteQuoteDateValid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteQuoteDate.ValueChanged, nudQuoteValid.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            With dteCostWEFrom
                ' The range is widened first because a DateTimePicker throws when Value falls
                ' outside MinDate–MaxDate, or when MinDate would exceed MaxDate during the change.
                .MinDate = #1/1/1920#
                .MaxDate = #12/31/2078#
                ' With a positive validity, the effective-from date is fixed to the quote date and
                ' the picker is disabled. With 0 it is enabled and may run up to the fixed upper
                ' limit.
                If nudQuoteValid.Value > 0 Then
                    yCostWETill = DateAdd(DateInterval.Day, nudQuoteValid.Value - 1, dteQuoteDate.Value)
                    .Enabled = False
                Else
                    yCostWETill = #12/31/2078#
                    .Enabled = True
                End If
                .Value = dteQuoteDate.Value
                .MinDate = dteQuoteDate.Value.Date
                .MaxDate = yCostWETill
            End With
            ' Available only for old quote as new have no data
            ' Available only for change too
            If CInt(fcbQuoteNo.SelectedValue) > 0 And Not bReadInstruction Then
                bInstructionChanged = True
                bQuoteValidChanged = True
            End If

            ' Same inclusive till-date rule as when a quote is selected, so the panel text matches
            ' yCostWETill.
            If nudQuoteValid.Value > 0 Then
                pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr(DateAdd(DateInterval.Day, nudQuoteValid.Value - 1, dteQuoteDate.Value).Date))
            Else
                pnlQuoteValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr((#12/31/2078#).Date))
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
End Class
