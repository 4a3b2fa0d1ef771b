' Loads this form's options and lookup data, then keeps its controls in step as the user picks a
' field, a customer, an offer and grid rows. Load runs sbrApplyOption, then sbrApplyConfig, then
' sbrApplyInitialize. The first builds the format strings and HQ flags that sbrApplyConfig hands
' to the combo boxes and grids. Selection then cascades downward: the field filters customers, the
' customer filters offers and attention persons, and the offer fills the instruction controls and
' reloads the price grid. The flags bNotInitialize, bReset, bFieldSelect, bKeyUpEvent and
' bCellChange decide which handlers react. The selection handlers end with sbrDataGuard and then
' sbrVariable.
#Region "Imports"

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports NebulaClassLibrary.Nebula
Imports EagleControlLibrary.FieldComboBox
Imports RalleTro
Imports RalleTro.TabControl
Imports RalleTro.NumberUpDown

#End Region

Partial Public Class frmProductOffer
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Only when mdiBusinessSuite.DESIGN is set, this writes the current IDs and state flags into the
  ''' form caption as a live readout. It does nothing otherwise. It is called after each selection
  ''' change, so the caption follows the latest state.
  ''' </summary>
  Private Sub sbrVariable()
    If mdiBusinessSuite.DESIGN Then
      Me.Text = "Cus:" & CType(fcbCustomer.SelectedValue, String) _
              & " Prd:" & CStr(iProductID) _
              & " Ofr:" & CType(fcbOfferNo.SelectedValue, String) _
              & " Prc:" & CStr(iPriceID) _
              & " Exp:" & CStr(bOfferExpired) _
              & " Till:" & CStr(yPriceWETill.Date) _
              & " O-Old:" & CStr(bOldOffer) _
              & " O-Use:" & CStr(bOfferUsed) _
              & " P-Old:" & CStr(bOldPrice) _
              & " P-Use:" & CStr(bPriceUsed) _
              & " PrdInOfr:" & CStr(bProductInOffer) _
              & " Discon:" & CStr(bDisconProduct)
    End If
  End Sub

  ''' <summary>
  ''' Reads organization options through clsEagle.取選擇值, keyed by option name and
  ''' mdiBusinessSuite.ORGANIZATION_ID. It must run before sbrApplyConfig, which uses the format
  ''' strings and bPaySameHQ/bShipSameHQ set here.
  ''' </summary>
  Private Sub sbrApplyOption()

    With clsEagle
      ' 這三行資料是為了外掛程式 如 如 錄音 語音輸入 有一個地方用到 所以必須放在這
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      '************************************************************************************************************

      .Translate = mdiBusinessSuite.TRANSLATE_DATASET

      ' Get the Decimal From Option
      sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
      ' Each numeric format is "n" plus the stored decimal count. For example, an option value of
      ' 2 gives "n2", so Strings.Format shows 1234.5 as 1,234.50 with the current culture's
      ' separators.
      sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", mdiBusinessSuite.ORGANIZATION_ID)
      sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
      sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
      ' The "p" format multiplies by 100 when displaying. With "p1", 0.125 is shown as 12.5
      ' percent.
      sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
      sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)

      ' These two flags decide, in sbrApplyConfig, whether payment modes and ship methods are
      ' filtered by the current organization.
      bPaySameHQ = CBool(.取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID))
      bShipSameHQ = CBool(.取選擇值("chkShipSameHQ", mdiBusinessSuite.ORGANIZATION_ID))

      ' These decimal counts come from the format strings built just above, passed through
      ' clsNebula.取淨數字, and are not read from the options again.
      .UnitPriceDecimal = CInt(clsNebula.取淨數字(sUnitPriceFormat))
      .CurrencyDecimal = CInt(clsNebula.取淨數字(sCurrencyFormat))

      alProductSale = .取用戶權限_產品銷售(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)
    End With

    With clsMDI
      ' 這三行資料是為了外掛程式 如 如 錄音 語音輸入 有一個地方用到 所以必須放在這
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
    End With

    With numProductFee
      ' The fee box can be edited only when the chkProductFee option is on. Its default text uses
      ' sCurrencyFormat, so that string must already be set above.
      .ReadOnly = Not CBool(clsEagle.取選擇值("chkProductFee", mdiBusinessSuite.ORGANIZATION_ID))
      mProductFee = CDec(clsEagle.取選擇值("numFee", mdiBusinessSuite.ORGANIZATION_ID))
      .Text = Strings.Format(mProductFee, sCurrencyFormat)
    End With

    With nudOfferTax
      ' Tax can be edited only when chkOfferTax is on and chkLockTax is off. VB's And evaluates
      ' both option reads. The result is also kept in bEnableOfferTax.
      If CBool(clsEagle.取選擇值("chkOfferTax", mdiBusinessSuite.ORGANIZATION_ID)) And Not CBool(clsEagle.取選擇值("chkLockTax", mdiBusinessSuite.ORGANIZATION_ID)) Then
        bEnableOfferTax = True
      Else
        bEnableOfferTax = False
      End If
      .Enabled = bEnableOfferTax
      cOfferTax = CDec(clsEagle.取選擇值("nudTax", mdiBusinessSuite.ORGANIZATION_ID))
      .Value = cOfferTax
      .Increment = CDec(clsEagle.取選擇值("nudTaxStep", mdiBusinessSuite.ORGANIZATION_ID))
      ' Tax, GST, charge and tolerance all take their decimal places from the same
      ' nudPercentDecimal option.
      .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID))
    End With
    With nudOfferGST
      ' This is the same rule as for tax: GST is editable only when chkOfferGST is on and
      ' chkLockGST is off.
      If CBool(clsEagle.取選擇值("chkOfferGST", mdiBusinessSuite.ORGANIZATION_ID)) And Not CBool(clsEagle.取選擇值("chkLockGST", mdiBusinessSuite.ORGANIZATION_ID)) Then
        bEnableOfferGST = True
      Else
        bEnableOfferGST = False
      End If
      .Enabled = bEnableOfferGST
      cOfferGST = CDec(clsEagle.取選擇值("nudGST", mdiBusinessSuite.ORGANIZATION_ID))
      .Value = cOfferGST
      .Increment = CDec(clsEagle.取選擇值("nudGSTStep", mdiBusinessSuite.ORGANIZATION_ID))
      .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID))
    End With
    '20081118
    With nudProductCharge
      ' Charge has no lock option; chkProductCharge alone enables it.
      .Enabled = CBool(clsEagle.取選擇值("chkProductCharge", mdiBusinessSuite.ORGANIZATION_ID))
      cProductCharge = CDec(clsEagle.取選擇值("nudCharge", mdiBusinessSuite.ORGANIZATION_ID))
      .Value = cProductCharge
      .Increment = CDec(clsEagle.取選擇值("nudChargeStep", mdiBusinessSuite.ORGANIZATION_ID))
      .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID))
    End With
    '20081118

    With nudProductTolerance

      ' Tolerance gets only its decimal places here; its value and enabled state are not touched
      ' in this routine.
      .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID))
    End With
  End Sub

  ''' <summary>
  ''' Each lookup combo gets the suite's connection values, its display field and its filters, and
  ''' then LoadDataSet is called last. The date pickers take the date format read in sbrApplyOption.
  ''' </summary>
  Private Sub sbrApplyConfig()
    dteOfferDate.CustomFormat = sDateFormat
    dtePriceWEFrom.CustomFormat = sDateFormat

    With fcbCategoryWithProduct
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.MasterProducts_Code_Name
      .FindByItemGroup = eItemGroup.SIZE_Category
      .FindByDisconMasters = eBoolean.FALSE
      .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
      .DisplayField = eField.MasterProducts_Code_Name

      .LoadDataSet()
    End With

    With fcbFieldWithCustomer
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.MasterFields_Code_Name
      .FindByCompanyGroup = eCompanyGroup.CUSTOMER
      .FindByDisconMasters = eBoolean.FALSE
      .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
      .DisplayField = eField.MasterFields_Code_Name

      .LoadDataSet()
    End With

    With fcbCustomer
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.Customer_Code_Name
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .FindByDiscon = eBoolean.FALSE
      .DisplayField = eField.Customer_Code_Name

      ' ViewOrCustomerIDZero is assigned after the customer list has been loaded.
      .LoadDataSet()
      '修訂 1.0.7
      .ViewOrCustomerIDZero = True
    End With

    With fcbOfferNo
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.Offer_No
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .FindByOld = eBoolean.FALSE
      .DisplayField = eField.Offer_No

      .LoadDataSet()
    End With

    With fcbPaymentMode
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.Payment_Code
      If bPaySameHQ Then
        ' When payment modes are shared with HQ, 0 is passed in place of the current organization
        ' ID.
        .FindByORGANIZATION_ID = 0
      Else
        .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      End If
      .DisplayField = eField.Payment_Code

      .LoadDataSet()
    End With

    With fcbShipMethod
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.Ship_Code
      ' This mirrors the payment mode rule, driven by bShipSameHQ.
      If bShipSameHQ Then
        .FindByORGANIZATION_ID = 0
      Else
        .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      End If
      .DisplayField = eField.Ship_Code

      .LoadDataSet()
    End With

    With fcbOfferAttention
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .DisplayField = eField.Person_Code_Family_Phone
      .濾PersonGroup = eCompanyGroup.CUSTOMER
      .DisplayField = eField.Person_Code_Family_Phone
      ' The attention list is filtered to the customer person group. ViewOrPersonIDZero is set
      ' after loading, as for the customer combo.
      .LoadDataSet()
      .ViewOrPersonIDZero = True
    End With

    ' No load call is made here; the product grid is filled in the Load handler through
    ' grdProduct.LoadProduct.
    With grdProduct
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.ProductName
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.FALSE
      .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.ProductName
    End With

    ' The price grid receives all four format strings from sbrApplyOption. It is filled in the
    ' Load handler by batReload_grdProductPriceByOfferStandard.
    With grdProductPrice
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.All
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .ProductQuantityFormat = sProductQuantityFormat
      .UnitPriceFormat = sUnitPriceFormat
      .CurrencyFormat = sCurrencyFormat
      .PercentFormat = sPercentFormat
      .FindByPaymentID = -2
      .FindByShipID = -2

      .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.All
    End With
  End Sub

  Private Sub sbrApplyInitialize()

    With clsEagle
      ' Reads the "Offer No" automatic-number settings for this organization and copies the first
      ' number and the part lengths into fields.
      .讀自動號碼("Offer No", mdiBusinessSuite.ORGANIZATION_ID)
      sFirstOfferNo = .psFirstNo
      iPrefixLen = .piPrefixLength
      iDigitLen = .piDigitLength
      ' The full offer number length is the prefix length plus 2 plus the digit length. For
      ' example, a prefix of 3 and 5 digits gives 10.
      iOfferNoLen = CShort(.piPrefixLength + 2 + .piDigitLength)
    End With

  End Sub

  ''' <summary>
  ''' Walks every top-level control of the form. sbrScanControl recurses below each one.
  ''' </summary>
  Private Sub sbrControlSetting()
    For Each ctlForm In Me.Controls
      sbrScanControl(ctlForm)
    Next
  End Sub

  ''' <summary>
  ''' Sets each control's tooltip from the help text loaded for this form and control name,
  ''' translated by clsEagle.譯句子. It then recurses into the control's children.
  ''' </summary>
  Private Sub sbrScanControl(ByVal ctlAllControl As Control)
    With ctlAllControl
      ' Never Remove This ---------------------------------------------------
      ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
      ' ---------------------------------------------------------------------

      If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
        For Each ctlContainer In .Controls
          sbrScanControl(ctlContainer)
        Next
      End If
    End With
  End Sub

  ''' <summary>
  ''' Order matters. Options come first, because config uses the formats and HQ flags. Translation
  ''' and tooltips come after the controls are configured. bNotInitialize is set only after both
  ''' grids are loaded.
  ''' </summary>
  Private Sub frmProductOffer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call sbrApplyOption()
    Call sbrApplyConfig()
    Call sbrApplyInitialize()

    If mdiBusinessSuite.SHOW_TOOL_TIP Then
      Call sbrControlSetting()
    End If
    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

    ' Uses the suite's default currency until a customer is chosen, at which point the customer's
    ' currency replaces it.
    iCurrencyID = mdiBusinessSuite.CURRENCY_ID
    sCurrencySymbol = clsEagle.取貨幣符號(iCurrencyID)

    ' This is the same offer and attention view value the customer handler uses when no customer
    ' is selected.
    fcbOfferNo.ViewByCustomerID = -1

    fcbOfferAttention.ViewByCustomerIDMid = -1

    grdProduct.LoadProduct()

    Call batReload_grdProductPriceByOfferStandard()

    ' The grid, combo and size handlers check bNotInitialize. Events raised while the grids were
    ' loading above therefore did nothing; from here on they copy rows and refresh state.
    bNotInitialize = True
    Call sbrToText_ProductPriceGrid()
    Call sbrToText_ProductGrid()

    ' The price effective-from date starts at the offer date.
    dtePriceWEFrom.Value = dteOfferDate.Value

    ' The caption shows today's cost for the current iProductID in the current currency, formatted
    ' with sCurrencyFormat.
    grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sCurrencySymbol & _
      Strings.Format(clsEagle.算今日產品成本(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)

    pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
    pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: ")

    ' Both change flags are cleared so that the Closing prompt reacts only to edits made after
    ' loading.
    bInstructionChanged = False
    bItemChanged = False

    Call sbrDataGuard()
    Call sbrVariable()
    fcbCustomer.Focus()
  End Sub

  ''' <summary>
  ''' Three cases. An empty offer that matches clsEagle.取最後產品出價證 must be removed or the close
  ''' cancelled. Unsaved instruction or item changes ask for confirmation. Otherwise the form
  ''' closes. Each branch that lets the close go ahead removes the form name from
  ''' FORM_OPEN_ARRAYLIST.
  ''' </summary>
  Private Sub frmProductOffer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    With clsEagle
      ' The check needs a selected offer greater than 0, a price grid with no visible rows, and an
      ' offer ID equal to the value returned by clsEagle.取最後產品出價證.
      If CInt(fcbOfferNo.SelectedValue) > 0 _
      And (grdProductPrice.VisibleRowCount = 0 _
      And CInt(fcbOfferNo.SelectedValue) = .取最後產品出價證(mdiBusinessSuite.ORGANIZATION_ID)) Then
        mbrOkCancel = MsgBox(.譯句子("Offer No '") & fcbOfferNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OkCancel, .譯句子("Exit " & Me.Text))

        If mbrOkCancel = MsgBoxResult.Cancel Then
          e.Cancel = True
        Else
          ' On OK, the offer is removed with ePOP.ALL before the form is unregistered.
          .除產品出價(CInt(fcbOfferNo.SelectedValue), EagleClass.ePOP.ALL)

          mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
      ElseIf bInstructionChanged Or bItemChanged Then
        ' Answering No cancels the close and keeps the unsaved edits.
        mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
        If mbrYesNo = MsgBoxResult.No Then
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
  ''' Sets bCellChange so that the MouseUp following the same click does not refresh a second time.
  ''' </summary>
  Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
    If grdProduct.NotLoadDataSet And bNotInitialize Then
      bCellChange = True

      Call sbrToText_ProductGrid()

      Call sbrDataGuard()
      Call sbrVariable()
    End If
  End Sub

  ''' <summary>
  ''' Refreshes only when the click did not change the current cell, for example a click on the row
  ''' that is already current. It then clears bCellChange for the next click.
  ''' </summary>
  Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
    If Not bCellChange Then
      Call sbrToText_ProductGrid()

      Call sbrDataGuard()
      Call sbrVariable()
    End If

    bCellChange = False
  End Sub

  ''' <summary>
  ''' After initialization, each resize reassigns ShowColumn to the product name style.
  ''' </summary>
  Private Sub grdProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.SizeChanged
    With grdProduct
      If bNotInitialize Then
        .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.ProductName
      End If
    End With
  End Sub

  Private Sub grdProductPrice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.CurrentCellChanged
    If grdProductPrice.NotLoadDataSet And bNotInitialize Then
      bCellChange = True

      ' The current row is copied only when the grid has visible rows; sbrDataGuard and
      ' sbrVariable still run when it is empty.
      If grdProductPrice.VisibleRowCount > 0 Then Call sbrToText_ProductPriceGrid()

      Call sbrDataGuard()
      Call sbrVariable()
    End If
  End Sub

  Private Sub grdProductPrice_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductPrice.MouseUp
    If Not bCellChange Then
      If grdProductPrice.VisibleRowCount > 0 Then Call sbrToText_ProductPriceGrid()

      Call sbrDataGuard()
      Call sbrVariable()
    End If

    bCellChange = False
  End Sub

  Private Sub grdProductPrice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.SizeChanged
    With grdProductPrice
      If bNotInitialize Then
        .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.All
      End If
    End With
  End Sub

  ''' <summary>
  ''' Clearing bCellChange when either grid loses focus stops a flag left from a cell change
  ''' suppressing the next MouseUp.
  ''' </summary>
  Private Sub grdProduct_Price_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.Leave, grdProduct.Leave
    bCellChange = False
  End Sub

  Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
    'Form 控制
    If fcbFieldWithCustomer.NotSystemChange And bNotInitialize And Not bReset Then
      ' bFieldSelect is held True while the customer combo is changed below, so the customer
      ' handler, which requires Not bFieldSelect, ignores those changes.
      bFieldSelect = True

      With fcbCustomer
        ' The customer box is put back to index 0 before its view is narrowed to the chosen field.
        ' With a field greater than 0, its selected value is then set to -1.
        If .SelectedIndex > 0 Then .SelectedIndex = 0
        .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
        If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = -1
      End With

      ' 這是Offer_No
      With fcbOfferNo
        fcbOfferNo.ViewByCustomerID = -1
        ' When the change comes from a key-up event, the current offer selection is kept.
        If Not bKeyUpEvent Then .SelectedValue = -1
      End With

      bFieldSelect = False

      Call sbrDataGuard()
      Call sbrVariable()
    End If
  End Sub

  ''' <summary>
  ''' Runs only for user changes made after initialization, outside a field change or a reset. It
  ''' reads the customer, then takes that customer's currency, cost caption and default payment
  ''' mode.
  ''' </summary>
  Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomer.SelectedIndexChanged
    ' Form 控制
    If fcbCustomer.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bReset Then

      With clsEagle
        Call .讀客戶(CInt(fcbCustomer.SelectedValue))

        iCurrencyID = .piCurrencyID
        sCurrencySymbol = .取貨幣符號(iCurrencyID)
        grdProduct.CaptionText = .譯句子("Average Product Cost: ") & sCurrencySymbol & _
          Strings.Format(.算今日產品成本(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
        pnlCurrency.Text = .譯縮寫("Currency: ") & .取貨幣名稱(iCurrencyID)
        fcbPaymentMode.SelectedValue = .piPaymentID
      End With

      With fcbOfferNo
        ' A customer value of 0 maps to the no-customer offer view -1. Any other value is used
        ' directly as the filter.
        If CInt(fcbCustomer.SelectedValue) = 0 Then
          .ViewByCustomerID = -1
        Else
          .ViewByCustomerID = CInt(fcbCustomer.SelectedValue)
        End If
        If Not bKeyUpEvent Then .ResetBox()
      End With

      With fcbOfferAttention
        ' Here any value of 0 or below maps to -1, while the offer combo above passes negative
        ' values through unchanged.
        If CInt(fcbCustomer.SelectedValue) <= 0 Then
          .ViewByCustomerIDMid = -1
        Else
          .ViewByCustomerIDMid = CInt(fcbCustomer.SelectedValue)
        End If
        If Not bKeyUpEvent Then .ResetBox()
      End With

      ' Only bInstructionChanged is cleared; bItemChanged keeps its value across customer changes.
      bInstructionChanged = False

      Call sbrDataGuard()
      Call sbrVariable()
    End If
  End Sub


  Private Sub fcbOfferNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOfferNo.SelectedIndexChanged
    ' Form 控制
    If fcbCustomer.NotSystemChange And bNotInitialize And Not bReset Then

      With clsEagle
        ' With no offer selected, the handler exits before sbrDataGuard and sbrVariable run.
        If fcbOfferNo.SelectedValue Is Nothing Then Exit Sub
        Call .讀產品出價(CInt(fcbOfferNo.SelectedValue))

        If .pbDataRead Then
          ' bReadInstruction stays True while the controls are filled from the offer just read,
          ' and is cleared before the price grid reload.
          bReadInstruction = True

          dteOfferDate.Value = .pyOfferDate
          fcbPaymentMode.SelectedValue = .piPaymentID
          fcbShipMethod.SelectedValue = .piShipID
          '顯示 顧客的名子 96/10/20
          With fcbOfferAttention
            ' An attention person ID of 0 means the name is free text, so the box is reset and
            ' shows the stored text. Otherwise the person is selected by ID.
            If clsEagle.piOfferPerID = 0 Then
              .ResetBox()
              sOfferAttention = clsEagle.psOfferAttention
              .Text = sOfferAttention
            Else
              .SelectedValue = clsEagle.piOfferPerID
            End If
          End With

          With nudOfferTax
            '20081015 未成功
            .Text = CType(0, String)
            ' Tax and GST are stored as fractions and shown as percentages. A stored 0.05 appears
            ' as 5.
            .Value = clsEagle.pcOfferTax * 100
          End With
          With nudOfferGST
            '20081015 未成功
            .Text = CType(0, String)
            .Value = clsEagle.pcOfferGST * 100
          End With

          txtOfferRemark.Text = .ptOfferRemark

          bOfferExpired = .pbOfferExpired
          bOldOffer = .pbOldOffer
          ' bOfferUsed comes from a separate query on the offer ID, not from the offer record just
          ' read.
          bOfferUsed = .查產品出價已使用(CInt(fcbOfferNo.SelectedValue))

          bReadInstruction = False

          Call batReload_grdProductPriceByOfferStandard()

          ' Loading Product Price Gird and Calculate the minimum Offer Valid day
          With nudOfferValid
            ' Text is zeroed before Minimum and Value are set. With no price rows the minimum is
            ' 0. Otherwise the first row is copied and both Minimum and Value come from
            ' clsEagle.piOfferValid.
            .Text = CStr(0)

            If grdProductPrice.VisibleRowCount = 0 Then
              .Minimum = Decimal.Zero
            Else
              Call sbrToText_ProductPriceGrid()
              .Minimum = CDec(clsEagle.piOfferValid)
            End If
            .Value = CDec(clsEagle.piOfferValid)
          End With
        End If

        ' This runs even when the offer read fails, using whatever nudOfferValid already holds.
        If nudOfferValid.Value > 0 Then
          ' The validity period counts the offer date as day one. An offer dated on the 1st with
          ' 30 valid days is valid till the 30th.
          pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr(DateAdd(DateInterval.Day, nudOfferValid.Value - 1, dteOfferDate.Value).Date))
        Else
          ' A validity of 0 shows a fixed literal date instead of a computed one.
          pnlOfferValidTill.Text = clsEagle.譯縮寫("Valid till: " & CStr(#12/31/2078#.Date))
        End If

        bInstructionChanged = False

        Call sbrDataGuard()
        Call sbrVariable()

      End With

    End If
  End Sub

End Class
