''' <summary>
''' Bill payment: the supplier bills still to pay (or, on request, those paid), each with its amount, what is
''' paid and the balance. With the Finance Tool module a payment is an instalment (frmInstalment) and what is
''' paid is summed from the bill's instalments; without it the paid amount is typed in.
''' </summary>
Public Class frmBillPayment
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Helpers used throughout; clsEagle also does the lookups, the bill query and the payment
	''' update.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
	'Variable for Form Sum & Figure Only
	Private iCurrencyDecimal As Byte
	''' <summary>
	''' Holds -1 while no supplier is chosen; otherwise it holds the supplier's currency, which is
	''' passed to frmInstalment.
	''' </summary>
	Private iSupplierCurID As Short
	Private iSupplierCompanyID As Integer
	''' <summary>
	''' Values of the bill row under the grid cursor, cleared to 0 or an empty string by
	''' sbrToText_BillPaymentGrid when no row is current.
	''' </summary>
	Private iBillInstID As Integer
	Private sBillNo As String
	Private mBillInstAmount, mBillInstPaid, mBillInstBalance As Decimal
	Private sCurrencyFormat, sDateFormat As String
	''' <summary>
	''' Replaced on every reload; it is an empty DataSet, with no tables, while no supplier is
	''' chosen.
	''' </summary>
	Private dsBillPayment As DataSet
	'Variable for CoonCode use only
	Private bNotInitialize, bFieldSelect, bReset, bToTextSub, bDataChanged As Boolean
	Private bFinanceToolLic As Boolean
	Private mbrYesNo As MsgBoxResult
	Private ctlForm, ctlContainer As Control

#Region " < Variable Setting, Error Trapping, Period and Screen Guard  > "
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Text = "Chg'd:" & CStr(bDataChanged) & "   BillInst:" & iBillInstID & "   Cur:" & iSupplierCurID & "   Org:" & CStr(mdiBusinessSuite.ORGANIZATION_ID)
		End If
	End Sub
#End Region

#Region " < Initialization Data  > "
	''' <summary>
	''' Must run before sbrApplyConfig, which uses the two formats. With 2 decimals the currency
	''' format is "n2", so 1234.5 shows as 1,234.50 under a culture with comma grouping.
	''' </summary>
	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET
			iCurrencyDecimal = CType(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID), Byte)
			sCurrencyFormat = "n" & CStr(iCurrencyDecimal)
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

	Private Sub sbrApplyConfig()
		dtePaymentDate.CustomFormat = sDateFormat
		' A FinanceToolLic of 0 means no Finance Tool module. Only then may the paid amount be typed.
		If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) = 0 Then
			numBillInstPaid.ReadOnly = False
			bFinanceToolLic = False
		Else
			numBillInstPaid.ReadOnly = True
			' The box cannot be typed into, so Tab skips it.
			numBillInstPaid.TabStop = False
			bFinanceToolLic = True
		End If

		' Loaded once; its selected value filters the supplier list through ViewByFieldID.
		With fcbFieldWithSupplier
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.字域名
			.FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.自己
			.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.全部
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.字域名
			.LoadDataSet()
		End With
		' Loaded after the field list because it reads fcbFieldWithSupplier.SelectedValue.
		sbrLoad_fcbSupplierWithBill()

		' The grid of bills: number, dates, amount, paid and balance.
		Dim tsBill As New DataGridTableStyle
		' The style applies only to a bound DataTable whose TableName equals this MappingName, so
		' the bill query must return a table of that name.
		tsBill.MappingName = "dtSupplierBillInstruction"
		sbrAddColumn(tsBill, "BillNo", "Bill No", "", 100)
		sbrAddColumn(tsBill, "BillDate", "Bill Date", sDateFormat, 90)
		sbrAddColumn(tsBill, "PaymentDate", "Pay Date", sDateFormat, 90)
		sbrAddColumn(tsBill, "BillInstAmount", "Amount", sCurrencyFormat, 110)
		sbrAddColumn(tsBill, "BillInstPaid", "Paid", sCurrencyFormat, 110)
		sbrAddColumn(tsBill, "BillInstBalance", "Balance", sCurrencyFormat, 110)
		grdBillPayment.TableStyles.Add(tsBill)
	End Sub

	Private Sub sbrAddColumn(ByVal tsStyle As DataGridTableStyle, ByVal sMappingName As String, ByVal sHeaderText As String, ByVal sFormat As String, ByVal iWidth As Integer)
		Dim dgcColumn As New DataGridTextBoxColumn
		With dgcColumn
			.MappingName = sMappingName
			.HeaderText = clsEagle.譯縮寫(sHeaderText)
			.Format = sFormat
			.Width = iWidth
			' Columns given the currency format are right-aligned; the others keep the default
			' alignment.
			If sFormat = sCurrencyFormat Then .Alignment = HorizontalAlignment.Right
		End With
		tsStyle.GridColumnStyles.Add(dgcColumn)
	End Sub

	''' <summary>Suppliers with bills (not debit notes) still to pay, or with any bill when paid ones are shown.</summary>
	Private Sub sbrLoad_fcbSupplierWithBill()
		With fcbSupplierWithBill
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商名和分行
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Yes
			If chkBillPaymentDone.Checked Then
				.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.All
			Else
				.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
			End If
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商名和分行
			.LoadDataSet()
			' The field filter is applied after loading, taken from the field list's current
			' selection.
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
		End With
	End Sub

	Private Sub sbrControlSetting()
		For Each ctlForm In Controls
			sbrScanControl(ctlForm)
		Next ctlForm
	End Sub

	Private Sub sbrScanControl(ByVal ctlAllControl As Control)
		With ctlAllControl
			ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
			' Recursion happens only for controls whose exact type is in clsMDI.ContainerType.
			If System.Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
				For Each ctlContainer In .Controls
					sbrScanControl(ctlContainer)
				Next ctlContainer
			End If
		End With
	End Sub

	''' <summary>
	''' Options run before config, since the formats feed the grid columns. The first reload runs
	''' while bNotInitialize is still False, so the combo and grid events it raises do nothing;
	''' sbrDataGuard runs after bNotInitialize is True, because before that it leaves the buttons
	''' alone.
	''' </summary>
	Private Sub frmBillPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		' No supplier yet; the first reload gives an empty grid when the supplier list has no
		' selection above 0.
		iSupplierCurID = -1
		pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
		batReload_grdBillPaymentBySupplier()

		bNotInitialize = True
		sbrToText_BillPaymentGrid()
		bDataChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithBill.Focus()
	End Sub

	''' <summary>The form is removed from FORM_OPEN_ARRAYLIST unless the user cancels the close.</summary>
	Private Sub frmBillPayment_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Asks only when a typed amount is unsaved; No cancels the close and keeps the name in
		' FORM_OPEN_ARRAYLIST.
		If bDataChanged Then
			mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Text))
			If mbrYesNo = MsgBoxResult.No Then
				e.Cancel = True
			Else
				mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
			End If
		Else
			mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
		End If
	End Sub
#End Region

#Region " < Grid and Combobox Events > "
	Private Sub grdBillPayment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBillPayment.CurrentCellChanged
		' Skipped during btnNext_Click. Moving to another row drops any typed amount: the row's
		' values are read again and bDataChanged is cleared.
		If bNotInitialize And Not bReset Then
			sbrToText_BillPaymentGrid()
			bDataChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub fcbFieldWithSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		If fcbFieldWithSupplier.NotSystemChange And bNotInitialize Then
			' While bFieldSelect is True the supplier handler ignores the changes below, so
			' sbrSupplierChanged runs once, at the end. Picking a field above 0 sets the supplier
			' list to value 0, so sbrSupplierChanged finds no supplier and the bill grid empties.
			bFieldSelect = True
			With fcbSupplierWithBill
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
				If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
			End With
			bFieldSelect = False
			sbrSupplierChanged()
		End If
	End Sub

	Private Sub fcbSupplierWithBill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithBill.SelectedIndexChanged
		' Skipped while the field handler is moving the selection.
		If fcbSupplierWithBill.NotSystemChange And Not bFieldSelect And bNotInitialize Then sbrSupplierChanged()
	End Sub

	Private Sub chkBillPaymentDone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBillPaymentDone.CheckedChanged
		If bNotInitialize Then
			' The supplier list is reloaded with the new filter first, then the bills follow its
			' selection.
			sbrLoad_fcbSupplierWithBill()
			sbrSupplierChanged()
		End If
	End Sub

	Private Sub numBillInstPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numBillInstPaid.TextChanged
		' Only typing marks a change; writes from sbrToText_BillPaymentGrid and from a reset are
		' ignored. sbrDataGuard then checks Pay again against the new text.
		If bNotInitialize And Not bReset And Not bToTextSub Then
			bDataChanged = True
			sbrDataGuard()
		End If
	End Sub

	Private Sub numBillInstPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numBillInstPaid.LostFocus
		' Rewrites a valid number in the currency format on leaving the box, e.g. 1500 becomes
		' 1,500.00 with "n2" and comma grouping.
		If numBillInstPaid.IsNumber Then numBillInstPaid.Text = Format(CDec(numBillInstPaid.Text), sCurrencyFormat)
	End Sub

	Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim frm As New frmChangeLabel
		With frm
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
			End If
		End With
	End Sub

	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim frm As New frmHelp
		With frm
			clsEagle.讀幫助(Name, Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			.pnlName.Text = sBillNo
			' The status shows only when a bill row is current; a balance of 0 or less counts as
			' paid.
			If iBillInstID > 0 Then
				With .pnlStatus1
					If mBillInstBalance <= 0 Then
						.Text = clsEagle.譯句子("Bill paid")
					Else
						.Text = clsEagle.譯句子("Bill not paid")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Pay if the bill is paid in full.")
				End With
			End If
			.ShowDialog()
		End With
	End Sub
#End Region

#Region " < Button Click > "
	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
		' bReset keeps the grid and amount handlers quiet while the supplier list is reset; one
		' sbrSupplierChanged then reloads.
		bReset = True
		fcbSupplierWithBill.ResetBox()
		bReset = False
		sbrSupplierChanged()
		fcbSupplierWithBill.Focus()
	End Sub

	Private Sub btnPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPay.Click
		' Both paths pass the bill's whole paid amount, not the change, to 更供應商帳單指示付款_驗已付款; the
		' grid and row values are reloaded only when pbSuccess is True, while bDataChanged is
		' cleared either way.
		With clsEagle
			If bFinanceToolLic Then
				' The payment is an instalment of the bill; what is paid is then summed from its instalments.
				Dim frmInstalment As New frmInstalment
				With frmInstalment
					.Icon = Icon
					.riBillInstID = iBillInstID
					.riToCompanyID = iSupplierCompanyID
					.riPersonID = 0
					.riInstCurrencyID = iSupplierCurID
					.dteFromTransactDate.Value = dtePaymentDate.Value
					.dcbFromTransactionDescription.Text = clsEagle.譯句子("Payment for Bill No# ") & sBillNo
					' The instalment starts at the whole balance still to pay.
					.rmInstAmount = mBillInstBalance
					.pnlGrandTotal.Text = clsEagle.譯句子("Grand Total: ") & Format(mBillInstBalance, sCurrencyFormat)
					.pnlCurrency.Text = clsEagle.譯句子("Currency: ") & clsEagle.取貨幣名稱(iSupplierCurID)
					.ShowDialog()
				End With
				' Runs after frmInstalment closes, whatever was done there; Math.Round cuts the
				' sum to iCurrencyDecimal places, e.g. 120.456 with 2 places gives 120.46.
				.更供應商帳單指示付款_驗已付款(CInt(fcbSupplierWithBill.SelectedValue), iBillInstID, mdiBusinessSuite.ORGANIZATION_ID, dtePaymentDate.Value, _
				  Math.Round(.算供應商帳單指示_指示貨幣_已付款額(iBillInstID, iSupplierCurID), iCurrencyDecimal), EagleClass.ePOP.ALL)
			Else
				' The typed amount is what the bill has paid in all.
				.更供應商帳單指示付款_驗已付款(CInt(fcbSupplierWithBill.SelectedValue), iBillInstID, mdiBusinessSuite.ORGANIZATION_ID, dtePaymentDate.Value, _
				  CDec(numBillInstPaid.Text), EagleClass.ePOP.ALL)
			End If
			If .pbSuccess Then
				batReload_grdBillPaymentBySupplier()
				sbrToText_BillPaymentGrid()
			End If
		End With
		bDataChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithBill.Focus()
	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Close()
	End Sub
#End Region

#Region " < Control Guard  > "
	Private Sub sbrSupplierChanged()
		With clsEagle
			' The supplier's currency is the bills' currency for instalments.
			If CInt(fcbSupplierWithBill.SelectedValue) = 0 Then
				iSupplierCurID = -1
				iSupplierCompanyID = 0
				pnlCurrency.Text = .譯縮寫("Currency: ")
			Else
				.讀供應商(fcbSupplierWithBill.SelectedValue)
				iSupplierCurID = .piCurrencyID
				iSupplierCompanyID = .piCompanyID
				pnlCurrency.Text = .譯縮寫("Currency: ") & .取貨幣名稱(iSupplierCurID)
			End If
		End With
		' Every supplier change reloads the bills, reads the current row and clears any typed
		' amount.
		batReload_grdBillPaymentBySupplier()
		sbrToText_BillPaymentGrid()
		bDataChanged = False
		sbrDataGuard()
		sbrVariable()
	End Sub

	''' <summary>The chosen supplier's bills; none while no supplier is chosen.</summary>
	Private Sub batReload_grdBillPaymentBySupplier()
		If CInt(fcbSupplierWithBill.SelectedValue) > 0 Then
			dsBillPayment = clsEagle.選供應商帳單指示_付款(fcbSupplierWithBill.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, chkBillPaymentDone.Checked)
		Else
			dsBillPayment = New DataSet
		End If
		' An empty DataSet has no tables, so the grid is unbound instead of indexing Tables(0).
		If dsBillPayment.Tables.Count > 0 Then
			grdBillPayment.DataSource = dsBillPayment.Tables(0)
		Else
			grdBillPayment.DataSource = Nothing
		End If
	End Sub

	Private Sub sbrToText_BillPaymentGrid()
		bToTextSub = True
		' All values are cleared first, so with no supplier, no rows or a cursor of -1 they stay 0
		' and empty.
		iBillInstID = 0
		sBillNo = ""
		mBillInstAmount = 0
		mBillInstPaid = 0
		mBillInstBalance = 0
		' The cursor is checked against DefaultView.Count because the row is read from the view,
		' in the order the grid shows.
		If dsBillPayment.Tables.Count > 0 AndAlso grdBillPayment.CurrentRowIndex >= 0 AndAlso _
		  grdBillPayment.CurrentRowIndex < dsBillPayment.Tables(0).DefaultView.Count Then
			With dsBillPayment.Tables(0).DefaultView(grdBillPayment.CurrentRowIndex)
				iBillInstID = CInt(.Item("BillInstID"))
				sBillNo = CStr(.Item("BillNo"))
				mBillInstAmount = CDec(.Item("BillInstAmount"))
				mBillInstPaid = CDec(.Item("BillInstPaid"))
				mBillInstBalance = CDec(.Item("BillInstBalance"))
			End With
		End If
		grdBillPayment.CaptionText = clsEagle.譯句子("Supplier Bill: ") & sBillNo
		With numBillInstPaid
			' Limits apply only when the amount is typed by hand.
			If Not bFinanceToolLic Then
				' The typed amount may range from 0 to the bill amount, e.g. 0 to 500 for a bill
				' of 500.
				.NumberMax = mBillInstAmount
				.NumberMin = 0
			End If
			' Written under bToTextSub, so the TextChanged handler does not count it as a change.
			.Digit = Format(mBillInstPaid, sCurrencyFormat)
		End With
		pnlBillInstAmount.Text = clsEagle.譯縮寫("Bill Amount: ") & Format(mBillInstAmount, sCurrencyFormat)
		pnlBillInstPaid.Text = clsEagle.譯縮寫("Bill Paid: ") & Format(mBillInstPaid, sCurrencyFormat)
		pnlBillInstBalance.Text = clsEagle.譯縮寫("Bill Balance: ") & Format(mBillInstBalance, sCurrencyFormat)
		bToTextSub = False
	End Sub

	Private Sub sbrDataGuard()
		' Does nothing before setup ends or during a reset, leaving the buttons as they are.
		If Not bReset And bNotInitialize Then
			If iBillInstID <= 0 Then
				btnPay.Enabled = False
			ElseIf bFinanceToolLic Then
				' An instalment pays what is left.
				btnPay.Enabled = mBillInstBalance > 0
			Else
				' Without the module, Pay needs a number that the box does not flag as IsOverflow.
				btnPay.Enabled = numBillInstPaid.IsNumber And Not numBillInstPaid.IsOverflow
			End If
			' Next needs a chosen supplier.
			btnNext.Enabled = CInt(fcbSupplierWithBill.SelectedValue) > 0
		End If
	End Sub
#End Region

End Class
