''' <summary>
''' Shows a Windows form that adds, corrects or deletes one company record and, depending on
''' reCompanyType set by the caller, the bank, supplier or customer record tied to that company.
''' Load points the data-bound combo boxes at the database, translates captions and then enables the
''' change handlers. Picking a company name and branch looks up existing IDs through clsEagle and
''' fills the address fields. The flags bNotInitialize, bReset and bSupportAdd keep programmatic
''' updates from counting as user edits, and sbrDataGuard recomputes the button states after each
''' change. Add and Correct first run batSupportAdd to store the location and communication rows,
''' then write the company and its typed record, and they report back to the caller through the
''' Friend ri and rb fields.
''' </summary>
Public Class frmBasicCompany
	Inherits System.Windows.Forms.Form
	Dim clsEagle As New EagleClass
	Dim clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
	''' <summary>
	''' Default address format index read from the organization options; batReset puts the address
	''' format combo back to this value.
	''' </summary>
	Private iAddressFormat As Byte
	''' <summary>
	''' Zero means no communication row is linked yet. batSupportAdd inserts a row when this is zero
	''' and updates the row otherwise, and the company write then stores the resulting ID.
	''' </summary>
	Private iCommunicationID As Integer
	Private tMailAddress As String
	''' <summary>
	''' Names the step of batSupportAdd that is running, so its error message can say whether the
	''' country, state, city or communication write failed.
	''' </summary>
	Private sSupportName As String
	Private sComma As String
	''' <summary>
	''' Stays False until Load has finished, so SelectedIndexChanged and TextChanged events raised
	''' while the lists load are ignored and sbrDataGuard does nothing.
	''' </summary>
	Private bNotInitialize As Boolean
	Private bKeyUpEvent As Boolean
	''' <summary>
	''' True only while batReset clears the controls, so the handlers neither mark data as changed
	''' nor cascade location values.
	''' </summary>
	Private bReset As Boolean
	''' <summary>
	''' Decides whether Closing asks for confirmation; it is cleared after a successful add, correct
	''' or delete.
	''' </summary>
	Private bDataChanged As Boolean
	Private bAllowChangeCurrency As Boolean
	Private bCompanyExist As Boolean
	Private bBnkSupCusExist As Boolean		'Already exist as Bank, Supplier or Customer etc...
	''' <summary>
	''' The Used flags turn off Delete in sbrDataGuard, and the QuoteDone and OfferDone flags lock
	''' the currency combo.
	''' </summary>
	Private bCompanyUsed As Boolean
	Private bBankUsed As Boolean
	Private bSupplierUsed As Boolean
	Private bSupplierQuoteDone As Boolean
	Private bCustomerUsed As Boolean
	Private bCustomerOfferDone As Boolean
	Private bErrorCaught As Boolean
	''' <summary>
	''' Keeps the city, state and country handlers from cascading while batSupportAdd reselects the
	''' IDs it has just written.
	''' </summary>
	Private bSupportAdd As Boolean
	Private mbrOkCancel As MsgBoxResult
	Private mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As Control

	''' <summary>
	''' The caller may preset these IDs before showing the form. When any of bank, supplier or
	''' customer is nonzero, the selection handler keeps riCompanyID instead of resolving it again
	''' from the name and branch text. rbChanged tells the caller that something was saved or
	''' deleted.
	''' </summary>
	Friend riBankID As Int16 				'Returning Parameter
	Friend riCompanyID As Integer
	Friend riSupplierID As Integer
	Friend riCustomerID As Integer
	Friend rbChanged As Boolean
	''' <summary>
	''' Must be set before the form loads, because it picks the captions and decides which typed
	''' record each button writes.
	''' </summary>
	Friend reCompanyType As eCompanyType 'Calling Parameter

	Enum eCompanyType
		Company
		Bank
		Supplier
		Customer
	End Enum

#Region " Form (General) Handler"

    Dim MDI As New mdiBusinessSuite   'To include all Global Variable

    Private Sub sbrVariable()
    End Sub

	''' <summary>
	''' Copies the connection settings into clsEagle and clsMDI, reads the organization's address
	''' format and comma options, and decides once whether the currency may ever be edited on this
	''' form.
	''' </summary>
	Private Sub sbrApplyOption()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' CByte needs a numeric option value from 0 to 255, otherwise the conversion throws
            ' during Load.
            iAddressFormat = CByte(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
            sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
            ' VB's Or does not short-circuit, so all three config entries are converted even when
            ' the first test is already true. For example, a licence value of 1 with Demo and
            ' Design Mode both False gives False, and sbrDataGuard then keeps fcbCurrencyName
            ' disabled.
            If (CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("FinanceToolLic")) >= 2 _
            Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Demo")) _
            Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Design Mode"))) Then
                bAllowChangeCurrency = True
            Else
                bAllowChangeCurrency = False
            End If
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' The format list has to be loaded before SelectedIndex is set, or the stored index would
        ' point past an empty list.
        With afbAddressFormat
            .LoadAddressFormat()
            .SelectedIndex = CInt(iAddressFormat)
        End With
    End Sub

	''' <summary>
	''' Gives each lookup combo the connection settings and loads its list. Currency preselects the
	''' organization default, and the company name box is reset after loading so the form starts
	''' with no company chosen.
	''' </summary>
	Private Sub sbrApplyConfig()

		'Currency
		With fcbCurrencyName
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.Currency
			.LoadDataSet()
			.SelectedValue = mdiBusinessSuite.CURRENCY_ID
		End With

		'City
		With fcbCityName
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.City
			.LoadDataSet()
		End With

		'State
		With fcbStateName
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.State
			.LoadDataSet()
		End With

		'Country
		With fcbCountryName
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.Country
			.LoadDataSet()
		End With

		'Company
		With dcbCompanyName
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.DistinctComboBox.eField.CompanyName
			.LoadDistinctData()
			.ResetBox()
		End With

		'Company Branch
		With dcbCompanyBranch
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.DistinctComboBox.eField.CompanyBranch
			.LoadDistinctData()

		End With
	End Sub

	Private Sub sbrControlSetting()

		For Each ctlForm In Me.Controls
			sbrScanControl(ctlForm)
		Next

	End Sub

	''' <summary>
	''' Sets each control's tooltip to the translated help text for this form's name and the
	''' control's name, then recurses into child controls.
	''' </summary>
	Private Sub sbrScanControl(ByVal ctlAllControl As Control)

		With ctlAllControl
			ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

			' Array.IndexOf compares Type objects exactly, so only types listed in
			' clsMDI.ContainerType are descended into; a subclass of a listed container is not.
			If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then 'If is a container Control Then
				For Each ctlContainer In .Controls
					'Recall this Function
					sbrScanControl(ctlContainer)
				Next
			End If

		End With
	End Sub

	''' <summary>
	''' Options must load before config so the address format is known, and captions are set after
	''' the whole-form translation so the type-specific wording wins over it.
	''' </summary>
	Private Sub frmFormTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then
			sbrControlSetting()
		End If

		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
		Select Case reCompanyType
			Case eCompanyType.Company
				Me.Text = clsEagle.譯句子("Edit Company")
				Me.InfCompanyName.Text = clsEagle.譯句子("Company Name")
			Case eCompanyType.Bank
				Me.Text = clsEagle.譯句子("Edit Bank")
				Me.InfCompanyName.Text = clsEagle.譯句子("Bank Name")
			Case eCompanyType.Supplier
				Me.Text = clsEagle.譯句子("Edit Supplier")
				Me.InfCompanyName.Text = clsEagle.譯句子("Supplier Name")
			Case eCompanyType.Customer
				Me.Text = clsEagle.譯句子("Edit Customer")
				Me.InfCompanyName.Text = clsEagle.譯句子("Customer Name")
		End Select
		' Handlers come alive only from this point, and this sbrDataGuard call gives the first
		' button state for the empty form.
		bNotInitialize = True
		bDataChanged = False
		sbrDataGuard()
		sbrVariable()
		dcbCompanyName.Focus()
	End Sub

	''' <summary>
	''' Answering No cancels the close. Every path that lets the form close runs 除沒用通訊 and removes
	''' this form's name from FORM_OPEN_ARRAYLIST.
	''' </summary>
	Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		If bDataChanged Then
			mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Name))
			If mbrYesNo = MsgBoxResult.No Then
				e.Cancel = True
			Else
				clsMDI.除沒用通訊()
				mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
			End If
		Else
			clsMDI.除沒用通訊()
			mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
		End If
	End Sub

#End Region

#Region " Control Changing"

	''' <summary>
	''' Shared by the name and branch boxes and runs only for user changes after Load and outside a
	''' reset. It rebuilds the exist and used flags and reloads the address fields for the chosen
	''' company.
	''' </summary>
	Private Sub dcbCompanyNameBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbCompanyName.SelectedIndexChanged, dcbCompanyBranch.SelectedIndexChanged
		If bNotInitialize And Not bReset And dcbCompanyName.NotSystemChange And dcbCompanyBranch.NotSystemChange Then
			infExist.ResetText()
			bCompanyExist = False
			bBnkSupCusExist = False

			With clsEagle
				' For example, if the caller preset riSupplierID = 5 together with its
				' riCompanyID, this lookup is skipped and the preset company is kept even when the
				' branch text is edited.
				If riBankID = 0 And riSupplierID = 0 And riCustomerID = 0 Then
					'To avoid finding same company without other selected
					riCompanyID = .取公司證(dcbCompanyName.Text, dcbCompanyBranch.Text)
				End If
				If riCompanyID > 0 Then
					bCompanyExist = True
				Else
					bCompanyExist = False
				End If
				bCompanyUsed = .查公司已使用(riCompanyID)

				' For a non-company type, the typed ID is looked up by riCompanyID and the
				' organization. bBnkSupCusExist, not bCompanyExist, then decides between Add and
				' Correct in sbrDataGuard.
				Select Case reCompanyType
					Case eCompanyType.Company
						If riCompanyID > 0 Then
							infExist.Text = .譯句子("Company exists.")
							bCompanyExist = True
						End If
					Case eCompanyType.Bank
						riBankID = .取公司銀行證(riCompanyID, mdiBusinessSuite.ORGANIZATION_ID)
						If riBankID > 0 Then
							infExist.Text = .譯句子("Bank exists.")
							bBnkSupCusExist = True
						End If
						bBankUsed = clsEagle.查銀行已使用(riBankID)
					Case eCompanyType.Supplier
						riSupplierID = .取公司供應商證(riCompanyID, mdiBusinessSuite.ORGANIZATION_ID)
						If riSupplierID > 0 Then
							infExist.Text = .譯句子("Supplier exists.")
							bBnkSupCusExist = True
						End If
						bSupplierUsed = clsEagle.查供應商已使用(riSupplierID)
						bSupplierQuoteDone = clsEagle.查供應商已報價(riSupplierID)
					Case eCompanyType.Customer
						riCustomerID = .取公司客戶證(riCompanyID, mdiBusinessSuite.ORGANIZATION_ID)
						If riCustomerID > 0 Then
							infExist.Text = .譯句子("Customer exists.")
							bBnkSupCusExist = True
						End If
						bCustomerUsed = clsEagle.查客戶已使用(riCustomerID)
						bCustomerOfferDone = clsEagle.查客戶已出價(riCustomerID)
				End Select

				' Reading the company yields its communication ID, which is then read so the
				' address, phone and web fields can be copied into the controls.
				.讀公司(riCompanyID)
				iCommunicationID = .piCommunicationID

				.讀通訊(iCommunicationID)
				fcbCityName.SelectedValue = .piCityID
				fcbStateName.SelectedValue = .piStateID
				fcbCountryName.SelectedValue = .piCountryID
				txtPlace.Text = .ptPlace
				txtPostalCode.Text = .psPostalCode
				txtPhoneNo.Text = .psPhoneNo
				txtHandphone.Text = .psHandphone
				txtFaxNo.Text = .psFaxNo
				txtEmail.Text = .psEmail
				txtWebSite.Text = .psWebSite
				tMailAddress = .ptMailAddress
			End With

			' After the load, sbrDataGuard recalculates the buttons from the refreshed exist and
			' used flags.
			bDataChanged = True
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Cascades from city to state. When the city has no state (ID 0), the country is taken
	''' straight from the city instead.
	''' </summary>
	Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
		If fcbCityName.NotSystemChange And bNotInitialize And Not bSupportAdd Then
			fcbStateName.SelectedValue = clsEagle.取城市之州證(fcbCityName.SelectedValue)
			If clsEagle.取城市之州證(fcbCityName.SelectedValue) = 0 Then
				fcbCountryName.SelectedValue = clsEagle.取城市之國家證(fcbCityName.SelectedValue)
			End If

			' A cascade during a reset still updates the dependent boxes, but it does not count as
			' a user change.
			If Not bReset Then
				bDataChanged = True
			End If
			sbrVariable()
		End If
	End Sub

	Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
		If fcbStateName.NotSystemChange And bNotInitialize And Not bSupportAdd Then
			fcbCountryName.SelectedValue = clsEagle.取州之國家證(fcbStateName.SelectedValue)
			If Not bReset Then
				bDataChanged = True
			End If
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Also skipped during a reset, so the address format that batReset restored is not overwritten
	''' by the country's format.
	''' </summary>
	Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
		If fcbCountryName.NotSystemChange And bNotInitialize And Not bReset And Not bSupportAdd Then
			afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(fcbCountryName.SelectedValue)
			bDataChanged = True
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' These fields also re-run sbrDataGuard, because a blank company name decides fxDataError and
	''' so whether any button is enabled.
	''' </summary>
	Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbCompanyName.TextChanged, txtPlace.TextChanged, txtEmail.TextChanged, txtWebSite.TextChanged
		If bNotInitialize And Not bReset And dcbCompanyName.NotResetBox Then
			bDataChanged = True
			sbrDataGuard()
		End If
	End Sub

	''' <summary>
	''' These only flag the change; button states are left as they are.
	''' </summary>
	Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles dcbCompanyBranch.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged
		If bNotInitialize And Not bReset Then
			bDataChanged = True
		End If
	End Sub

	Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles txtPostalCode.TextChanged
		If bNotInitialize And Not bReset Then
			bDataChanged = True
		End If
	End Sub

#End Region

#Region " Context Menu"

	''' <summary>
	''' An empty rsNewText means there is nothing to apply. After the affected controls are
	''' retranslated, clsEagle.Translate is reassigned, and a reverse change retranslates the whole
	''' form.
	''' </summary>
	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim newForm As New frmChangeLabel
		With newForm
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Loads the help entry keyed by this form's name and shows its title and note in a modal help
	''' window.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim newForm As New frmHelp
		With newForm
			clsEagle.讀幫助(Me.Name, Me.Name)

			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			With .lstStatus.Items
			End With
			.ShowDialog()
		End With
	End Sub

#End Region

#Region " Button Clicked"

	''' <summary>
	''' IDs are zeroed so the next selection resolves the company again from its name. Because
	''' bReset is True until the end, the ResetBox and ResetText events cause no cascades or change
	''' flags. Callers run sbrDataGuard afterwards, since this method does not.
	''' </summary>
	Private Sub batReset()
		bReset = True
		riCompanyID = 0
		riBankID = 0
		riSupplierID = 0
		riCustomerID = 0
		iCommunicationID = 0

		infExist.ResetText()
		dcbCompanyName.ResetBox()
		dcbCompanyBranch.ResetBox()
		txtPlace.ResetText()
		txtPostalCode.ResetText()
		tMailAddress = ""
		afbAddressFormat.SelectedIndex = iAddressFormat
		fcbCityName.ResetBox()
		fcbStateName.ResetBox()
		fcbCountryName.ResetBox()

		fcbCurrencyName.SelectedValue = mdiBusinessSuite.CURRENCY_ID
		txtPhoneNo.ResetText()
		txtFaxNo.ResetText()
		txtEmail.ResetText()
		txtHandphone.ResetText()
		txtWebSite.ResetText()

		bCompanyExist = False
		bBnkSupCusExist = False
		bCompanyUsed = False
		bBankUsed = False
		bSupplierUsed = False
		bSupplierQuoteDone = False
		bCustomerUsed = False
		bCustomerOfferDone = False
		bDataChanged = False
		bReset = False
	End Sub

	''' <summary>
	''' Writes country, state and city in that order, then the communication row, so the IDs
	''' selected by each step are ready for the next one. Any exception stops the remaining steps,
	''' reports the step held in sSupportName and sets bErrorCaught for the calling button.
	''' </summary>
	Private Sub batSupportAdd()
		bErrorCaught = False
		bSupportAdd = True	'To indicate that it is doing SupportAdd, Avoid StateChanged Event to lock up DataGuard etc...

		Try

			With fcbCountryName
				sSupportName = "Country"
				' The list is reloaded only when pbSuccess is True, but the returned ID is
				' selected either way.
				clsEagle.增國家名稱(.Text, EagleClass.ePOP.SYSTEM)
				If clsEagle.pbSuccess Then
					.LoadDataSet()
				End If
				.SelectedValue = clsEagle.piCountryID
			End With

			With fcbStateName
				sSupportName = "State"
				clsEagle.增州名稱(.Text, EagleClass.ePOP.SYSTEM)
				If clsEagle.pbSuccess Then
					.LoadDataSet()
				End If
				.SelectedValue = clsEagle.piStateID
			End With

			With fcbCityName
				sSupportName = "City"
				clsEagle.增城市名稱(.Text, EagleClass.ePOP.SYSTEM)
				If clsEagle.pbSuccess Then
					.LoadDataSet()
				End If
				.SelectedValue = clsEagle.piCityID
			End With

			sSupportName = "Communication"

			tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, afbAddressFormat.SelectedIndex, sComma)
			' When every communication field is blank and all three location IDs are 0, the
			' company is linked to no communication row. If only the city is set, for example ID
			' 12, a row is added or updated instead.
			If fxNoCommunication() Then
				iCommunicationID = 0
			ElseIf iCommunicationID = 0 Then
				clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
				iCommunicationID = clsEagle.piCommunicationID
			Else
				clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
			End If

		Catch ex As Exception
			MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
			bErrorCaught = True
		End Try
		bSupportAdd = False
	End Sub

	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
		batReset()
		sbrDataGuard()
		sbrVariable()
		dcbCompanyName.Focus()
	End Sub

	''' <summary>
	''' batSupportAdd runs first so that iCommunicationID is current before the company write uses
	''' it.
	''' </summary>
	Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		batSupportAdd()

		If Not bErrorCaught Then

			With clsEagle
				' An existing company is updated rather than duplicated, so adding, say, a
				' supplier for a known company reuses its riCompanyID.
				If Not bCompanyExist Then
					.增公司(iCommunicationID, 0, "", dcbCompanyName.Text, dcbCompanyBranch.Text, "", "", False, EagleClass.ePOP.ALL)
					If .pbSuccess Then
						riCompanyID = .piCompanyID
						bCompanyExist = True
						bCompanyUsed = False
					End If
				Else
					.改公司_基本(riCompanyID, iCommunicationID, dcbCompanyName.Text, dcbCompanyBranch.Text, EagleClass.ePOP.ALL)
				End If
				If .pbSuccess Then
					' The distinct lists are reloaded only when the name or branch text is new,
					' which avoids a reload for names already present.
					If Not dcbCompanyName.Items.Contains(dcbCompanyName.Text) Then
						dcbCompanyName.LoadDistinctData()
					End If
					If Not dcbCompanyBranch.Items.Contains(dcbCompanyBranch.Text) Then
						dcbCompanyBranch.LoadDistinctData()
					End If
					' Company does nothing here, so pbSuccess below still reflects the company
					' write; for the other types it reflects the typed record write.
					Select Case reCompanyType
						Case eCompanyType.Company
						Case eCompanyType.Bank
							.增銀行(riCompanyID, mdiBusinessSuite.ORGANIZATION_ID, "", False, EagleClass.ePOP.ALL)
							If .pbSuccess Then
								riBankID = .piBankID
								bBnkSupCusExist = True
								bBankUsed = False
							End If
						Case eCompanyType.Supplier
							.增供應商(riCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
							If .pbSuccess Then
								riSupplierID = .piSupplierID
								bBnkSupCusExist = True
								bSupplierUsed = False
							End If
						Case eCompanyType.Customer
							.增客戶(riCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
							If .pbSuccess Then
								riCustomerID = .piCustomerID
								bBnkSupCusExist = True
								bCustomerUsed = False
							End If
					End Select
					If .pbSuccess Then
						rbChanged = True
						MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" successfully Added."))
						bDataChanged = False
					Else
						MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" fail to Add."))
					End If
					sbrDataGuard()
					sbrVariable()
					btnNext.Focus()
				End If
			End With

		Else
			MsgBox(clsEagle.譯句子("Error during writing to database, new Company adding aborted!"))
		End If
	End Sub

    ''' <summary>
    ''' Works like Add, but always updates the company and its typed record using the IDs found by
    ''' the selection handler.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click

        batSupportAdd()

        If Not bErrorCaught Then

            With clsEagle
                .改公司_基本(riCompanyID, iCommunicationID, dcbCompanyName.Text, dcbCompanyBranch.Text, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    If Not dcbCompanyName.Items.Contains(dcbCompanyName.Text) Then
                        dcbCompanyName.LoadDistinctData()
                    End If
                    If Not dcbCompanyBranch.Items.Contains(dcbCompanyBranch.Text) Then
                        dcbCompanyBranch.LoadDistinctData()
                    End If
                    Select Case reCompanyType
                        Case eCompanyType.Company
                        Case eCompanyType.Bank
                            .改銀行_基本(riBankID, riCompanyID, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                        Case eCompanyType.Supplier
                            .改供應商_基本(riSupplierID, riCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                        Case eCompanyType.Customer
                            .改客戶_基本(riCustomerID, riCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                    End Select
                    If .pbSuccess Then
                        rbChanged = True
                        MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" successfully Corrected."))
                        bDataChanged = False
                    Else
                        MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" fail to Correct."))
                    End If
                    sbrDataGuard()
                    sbrVariable()
                    btnNext.Focus()
                End If
            End With
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Company correction aborted!"))
        End If
    End Sub

	''' <summary>
	''' For a non-company type the typed record is deleted first, and the company is deleted only
	''' after that succeeds. The Company case sets pbSuccess to True so it goes straight to the
	''' company delete.
	''' </summary>
	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Company: ") & dcbCompanyName.Text & vbCr & .譯句子("Branch: ") & dcbCompanyBranch.Text & vbCr & .譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Company"))
			If mbrOkCancel = MsgBoxResult.Ok Then
				Select Case reCompanyType
					Case eCompanyType.Company
						.pbSuccess = True
					Case eCompanyType.Bank
						.刪銀行(riBankID, riCompanyID, EagleClass.ePOP.ALL)
					Case eCompanyType.Supplier
						.刪供應商(riSupplierID, riCompanyID, EagleClass.ePOP.ALL)
					Case eCompanyType.Customer
						.刪客戶(riCustomerID, riCompanyID, EagleClass.ePOP.ALL)
				End Select
				If .pbSuccess Then
					.刪公司(riCompanyID, EagleClass.ePOP.SYSTEM)

					If .pbSuccess Then
						MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" successfully Deleted."))
						dcbCompanyName.LoadDistinctData()
						dcbCompanyBranch.LoadDistinctData()
						bDataChanged = False
						rbChanged = True
						batReset()
					Else
						MsgBox(dcbCompanyName.Text & " (" & dcbCompanyBranch.Text & ")" & .譯句子(" fail to Delete."))
					End If
					' Runs after batReset on success, so the buttons reflect the cleared form.
					sbrDataGuard()
					sbrVariable()
					dcbCompanyName.Focus()
				End If
			End If
		End With
	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub

#End Region

#Region " Function / Sub"

	''' <summary>
	''' Only a blank company name counts as a data error; the branch and every other field may be
	''' empty.
	''' </summary>
	Private Function fxDataError() As Boolean
		If dcbCompanyName.IsBlank Then
			Return True 'DataError True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Text fields are trimmed, so whitespace-only entries count as empty; the location boxes count
	''' as empty when their selected ID is 0.
	''' </summary>
	Private Function fxNoCommunication() As Boolean
		If txtPlace.Text.Trim = "" And txtPostalCode.Text.Trim = "" _
		And CShort(fcbCityName.SelectedValue) = 0 And CShort(fcbStateName.SelectedValue) = 0 And CShort(fcbCountryName.SelectedValue) = 0 _
		And txtWebSite.Text.Trim = "" _
		And txtPhoneNo.Text.Trim = "" And txtHandphone.Text.Trim = "" And txtFaxNo.Text.Trim = "" _
		And txtEmail.Text.Trim = "" Then
			Return True 'No Communication info
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Does nothing during a reset or before Load ends, so the button states set at those times are
	''' kept.
	''' </summary>
	Private Sub sbrDataGuard()
		If Not bReset And bNotInitialize Then
			If Not fxDataError() Then
				' VB's And binds tighter than Or, so this reads as (non-company type and its
				' record exists) or (Company type and the company exists). For example, a Supplier
				' form for an existing company that has no supplier row enables Add only.
				If reCompanyType <> eCompanyType.Company And bBnkSupCusExist Or _
				reCompanyType = eCompanyType.Company And bCompanyExist Then
					btnAdd.Enabled = False
					btnCorrect.Enabled = True
					Select Case reCompanyType
						Case eCompanyType.Company
							btnDelete.Enabled = Not bCompanyUsed
						Case eCompanyType.Bank
							btnDelete.Enabled = Not bBankUsed
						Case eCompanyType.Supplier
							btnDelete.Enabled = Not bSupplierUsed
						Case eCompanyType.Customer
							btnDelete.Enabled = Not bCustomerUsed
					End Select
				Else
					btnAdd.Enabled = True
					btnCorrect.Enabled = False
					btnDelete.Enabled = False
				End If
			Else
				btnAdd.Enabled = False
				btnCorrect.Enabled = False
				btnDelete.Enabled = False
			End If

			' A bank's currency is never editable. A supplier with a quote, or a customer with an
			' offer, also has its currency locked, even when the config allows currency changes.
			If Me.bAllowChangeCurrency Then
				If reCompanyType = eCompanyType.Bank Or bSupplierQuoteDone Or bCustomerOfferDone Then
					fcbCurrencyName.Enabled = False
				Else
					fcbCurrencyName.Enabled = True
				End If
			Else
				fcbCurrencyName.Enabled = False
			End If
		End If
	End Sub

#End Region


End Class
