' Maintains customer records: a grid lists the organization's customers, and entry fields hold the
' company, customer and communication (address and contact) data of the selected or new one. Load
' reads options and configuration, fills the combo boxes and grid, then copies the current grid
' row into the fields. iCustomerID drives the mode: 0 means adding and a positive value means
' correcting, and sbrDataGuard enables the buttons from it and from fxDataError. Saving runs
' batSupportAdd for lookup names and the communication record, then writes the company, then the
' customer. Flags such as bNotInitialize, bReset, bImport, bToTextSub and bSupportAdd are checked
' by the event handlers, so fields filled by code are not taken as user edits.
Imports System.Math
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports Business_Suite.mdiBusinessSuite

Public Class frmCustomer
    ' Declare global variables 
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClasslibrary.NebulaClass
    ''' <summary>
    ''' Supplies help text, the list of container types walked by the tooltip scan, and translation
    ''' of the form's controls.
    ''' </summary>
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' Default address-format index from the organization options; it is restored on reset and used
    ''' for grid rows without a customer.
    ''' </summary>
    Dim iAddressFormat As Byte
    ''' <summary>
    ''' 0 means add mode and a positive value means correct mode; sbrDataGuard and the name lookup
    ''' both branch on it.
    ''' </summary>
    Dim iCustomerID As Int32
    ''' <summary>
    ''' 0 means no company record yet, so btnAdd inserts one; a nonzero value makes btnAdd update
    ''' that company instead.
    ''' </summary>
    Dim iCompanyID As Int32
    ''' <summary>
    ''' 0 makes batSupportAdd insert a new communication record and keep its id; otherwise that
    ''' record is updated.
    ''' </summary>
    Dim iCommunicationID As Int32
    ''' <summary>
    ''' The iLast… fields keep a combo selection across the reload that follows a common-editor
    ''' dialog.
    ''' </summary>
    Dim iLastCountryID As Short
    Dim iLastStateID As Short
    Dim iLastCityID As Short
    Dim iLastFieldID As Short
    ''' <summary>
    ''' Contact permission level from 取用戶權限_聯絡; a value of 3 or more enables btnIncharge, and it is
    ''' forced to 0 when the contact licence is absent.
    ''' </summary>
    Dim alContact As Byte

    ''' <summary>
    ''' Name of the checked view radio button; it selects the grid column style when the grid
    ''' resizes or reloads.
    ''' </summary>
    Dim sRadioButton As String
    ''' <summary>
    ''' Composed mail address; batSupportAdd builds it with 組地址 and passes it to the communication
    ''' write.
    ''' </summary>
    Dim tMailAddress As String
    ''' <summary>
    ''' Label of the write step in progress, shown with the exception text when that step fails.
    ''' </summary>
    Dim sSupportName As String
    Dim sComma As String
    ''' <summary>
    ''' Company note as loaded from the database; company updates pass this rather than
    ''' txtCustomerNote, so the text box only reaches the customer record then.
    ''' </summary>
    Dim tCompanyNote As String

    ''' <summary>
    ''' Stays False until Load has configured everything, so handlers fired while loading do
    ''' nothing.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Set when CurrentCellChanged has already refreshed the fields, so the MouseUp that follows
    ''' the same click skips a second refresh.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' bImport, bReset and bToTextSub are True while code fills fields, so change handlers neither
    ''' cascade nor mark data changed.
    ''' </summary>
    Dim bImport As Boolean
    Dim bReset As Boolean
    Dim bToTextSub As Boolean
    ''' <summary>
    ''' When True, payment modes are loaded for organization 0 instead of the current organization.
    ''' </summary>
    Dim bPaySameHQ As Boolean
    Dim bCustomerUsed As Boolean
    Dim bCustomerActive As Boolean
    Dim bCustomerOfferDone As Boolean
    ''' <summary>
    ''' Unsaved edits; Closing asks for confirmation while this is True.
    ''' </summary>
    Dim bDataChanged As Boolean
    ''' <summary>
    ''' Set by any failed write step; every later step checks it and is skipped.
    ''' </summary>
    Dim bErrorCaught As Boolean
    ''' <summary>
    ''' True while batSupportAdd reloads and reselects the location combos, so their handlers do not
    ''' overwrite each other's values.
    ''' </summary>
    Dim bSupportAdd As Boolean
    ''' <summary>
    ''' Discontinued flag of the selected or imported company or person; it blocks Add and locks the
    ''' discontinue check box.
    ''' </summary>
    Dim bDisconCompanyPerson As Boolean

    Dim mbrOkCancel As MsgBoxResult
    Dim mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' ctlForm and ctlContainer are the loop variables of the tooltip scan.
    ''' </summary>
    Dim ctlForm As Control
    Dim ctlContainer As Control

    Dim MDI As New mdiBusinessSuite
    ' End of Global variables

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Sub Routine Window Function and Initialization "
    ' Variable routine
    Private Sub sbrVariable()
        ' Only when DESIGN is set, the current ids are written into the window caption; otherwise
        ' nothing happens. It is called after each state change.
        If DESIGN Then
            Me.Text = "FieID:" & CType(fcbFieldName.SelectedValue, String) &
            "  CusID:" & CType(iCustomerID, String) &
            "   CtyID:" & CType(fcbCityName.SelectedValue, String) &
            "   StaID:" & CType(fcbStateName.SelectedValue, String) &
            "   CouID:" & CType(fcbCountryName.SelectedValue, String) &
            "   ComID:" & CType(iCompanyID, String) &
            "   CmmID:" & CType(iCommunicationID, String) &
            "  Used:" & CType(bCustomerUsed, String)
        End If
    End Sub

    ' Detail applying routine
    Private Sub sbrApplyOption()
        ' The connection must be set before the options are read; sbrApplyConfig then relies on
        ' alContact and bPaySameHQ set here, so this runs first.
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET

            ' Organization options come from 取選擇值 as strings and are converted here; a non-numeric
            ' or non-Boolean value would throw during Load.
            iAddressFormat = CType(.取選擇值("afbAddressFormat|Index", ORGANIZATION_ID), Byte)
            sComma = .取選擇值("txtComma", ORGANIZATION_ID)
            bPaySameHQ = CType(.取選擇值("chkPaySameHQ", ORGANIZATION_ID), Boolean)
            alContact = .取用戶權限_聯絡(LOGIN_PERSON_ID, ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        With afbAddressFormat
            ' The formats have to be loaded before SelectedIndex is set, or the index would refer
            ' to no item.
            .LoadAddressFormat()
            .SelectedIndex = iAddressFormat
        End With

    End Sub

    ' Configured Applying routine
    Private Sub sbrApplyConfig()
        ' A contact licence below 1 hides btnIncharge and zeros alContact, so sbrDataGuard can
        ' never enable the button later.
        If CType(CONFIG_HASHTABLE("ContactLic"), Byte) >= 1 Then
            btnIncharge.Visible = True
            If alContact >= 3 Then
                btnIncharge.Enabled = True
            Else
                btnIncharge.Enabled = False
            End If
        Else
            btnIncharge.Visible = False
            alContact = 0
        End If

        ' Prepare Field name combo box
        With fcbFieldName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' Prepare Currency name combo box
        With fcbCurrencyName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CurrencyName
            .LoadDataSet()
            ' New entries default to the organization currency.
            .SelectedValue = CURRENCY_ID
        End With

        ' Prepare City name combo box
        With fcbCityName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CityName
            .LoadDataSet()
        End With

        ' Prepare State name combo box
        With fcbStateName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.StateName
            .LoadDataSet()
        End With

        ' Prepare Country name combo box
        With fcbCountryName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        ' Prepare Customer name Grid
        With dcbCustomerName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.CustomerName
            .LoadDistinctData()
        End With

        ' Prepare Customer Branch Grid
        With dcbCustomerBranch
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.CustomerBranch
            .LoadDistinctData()
        End With

        ' Prepare Payment Mode name combo box
        With fcbPaymentMode
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PaymentMode
            ' Organization 0 is passed when payment modes are shared with head office.
            If bPaySameHQ = True Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PaymentMode
            .LoadDataSet()
        End With

        ' Prepare Customer Grid
        With grdCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            ' Only configured here; the rows are loaded by LoadCustomer in Load.
            .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
        End With

    End Sub

    ' Tipster applying routine
    Private Sub sbrControlSetting()
        ' Walks every top-level control; nested controls are reached through sbrScanControl's
        ' recursion.
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlEach As Control = ctlAllControl
        ' Tooltip text is this form's help entry for the control, translated.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, ctlEach.Name)))

        ' Only controls whose type is in ContainerType are entered; children of other controls get
        ' no tooltip.
        If Array.IndexOf(clsMDI.ContainerType, ctlEach.GetType) >= 0 Then
            For Each ctlContainer In ctlEach.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub

#End Region

#Region " Private Sub, Function and others "

    ''' <summary>
    ''' The order matters: options and connection, then combos, tooltips and translation, then the
    ''' grid load, and only then bNotInitialize, so the events raised by LoadCustomer are ignored.
    ''' </summary>
    Private Sub frmCustomerEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        grdCustomer.LoadCustomer()
        bNotInitialize = True
        ' Copies the first selected row into the fields; bToTextSub guards this copy, so it does
        ' not count as an edit.
        sbrToText_CustomerGrid()
        sRadioButton = "radParticular"

        ' Cleared again so the form opens with nothing to save.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        dcbCustomerName.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved edits the user is asked; No cancels the close. Otherwise, and whenever nothing
    ''' changed, 除沒用通訊 runs and the form name leaves FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmCustomerEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"),
            MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))

            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                clsMDI.除沒用通訊()
                FORM_OPEN_ARRAYLIST.Remove(Name)
            End If
        Else
            clsMDI.除沒用通訊()
            FORM_OPEN_ARRAYLIST.Remove(Name)
        End If
    End Sub

    Private Sub grdCustomer_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdCustomer.CurrentCellChanged
        ' Acts only once the grid has finished loading (NotLoadDataSet) and after initialization;
        ' it sets bCellChange for the MouseUp that follows.
        If grdCustomer.NotLoadDataSet = True And bNotInitialize Then
            bCellChange = True
            sbrToText_CustomerGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Catches clicks that do not change the current cell. A click on a new row refreshes in
    ''' CurrentCellChanged, and this MouseUp skips and clears the flag; a click on the same cell
    ''' refreshes only here.
    ''' </summary>
    Private Sub grdCustomer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomer.MouseUp
        If bCellChange = False Then
            sbrToText_CustomerGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the current column style after a resize; an unknown radio name leaves the style as
    ''' it is.
    ''' </summary>
    Private Sub grdCustomer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomer.SizeChanged
        With grdCustomer
            If bNotInitialize Then
                Select Case sRadioButton
                    Case "radParticular" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
                    Case "radLocation" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Location
                    Case "radContact" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Contact
                End Select

            End If
        End With
    End Sub

    ''' <summary>
    ''' Cleared on leaving, so the first click after returning to the grid refreshes through
    ''' MouseUp.
    ''' </summary>
    Private Sub grdCustomer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomer.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Handles both the name and the branch box. The lookup runs only in add mode (iCustomerID =
    ''' 0). When a company with this name and branch exists, its company and address fields are
    ''' filled in. If that company already has a customer in this organization, iCustomerID becomes
    ''' positive and sbrDataGuard switches the form to correct mode; its used and offered flags,
    ''' currency and payment mode are loaded as a pick from the grid loads them.
    ''' </summary>
    Private Sub dcbCustomerName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbCustomerName.SelectedIndexChanged, dcbCustomerBranch.SelectedIndexChanged
        ' Skips loading, reset, import and grid copies, and also changes the combo boxes raise on
        ' their own (NotSystemChange False).
        If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False And dcbCustomerName.NotSystemChange = True And dcbCustomerBranch.NotSystemChange = True Then
            With clsEagle
                ' The lookup runs only while adding; in correct mode a typed name just marks the
                ' data changed.
                If iCustomerID = 0 Then
                    ' simply search the Company which exist in Customer table
                    iCompanyID = .取公司證(dcbCustomerName.Text, dcbCustomerBranch.Text)

                    If iCompanyID > 0 Then
                        ' Smart find the Ordinary Company yet been find by Customer
                        iCustomerID = .取公司客戶證(iCompanyID, ORGANIZATION_ID)
                        bCustomerUsed = .查客戶已使用(iCustomerID)
                        bCustomerOfferDone = .查客戶已出價(iCustomerID)
                        ' Currency and payment mode come from the customer record only when one
                        ' exists; otherwise the current selections stay.
                        If iCustomerID > 0 Then
                            .讀客戶(iCustomerID)
                            fcbCurrencyName.SelectedValue = .piCurrencyID
                            fcbPaymentMode.SelectedValue = .piPaymentID
                        End If
                        .讀公司(iCompanyID)

                        ' Company Section
                        fcbFieldName.SelectedValue = .piFieldID
                        txtCustomerCode.Text = .psCompanyCode
                        txtRegistrationNo.Text = .psRegistrationNo
                        txtCustomerNote.Text = .ptCompanyNote
                        tCompanyNote = .ptCompanyNote
                        chkDisconCustomer.Checked = .pbDisconCompany

                        ' Communication Section
                        iCommunicationID = .piCommunicationID
                        .讀通訊(iCommunicationID)

                        fcbCityName.SelectedValue = .piCityID
                        fcbStateName.SelectedValue = .piStateID
                        fcbCountryName.SelectedValue = .piCountryID
                        txtPlace.Text = .ptPlace

                        txtPostalCode.Text = .psPostalCode
                        txtPhoneNo.Text = .psPhoneNo
                        txtFaxNo.Text = .psFaxNo
                        txtEmail.Text = .psEmail
                        txtHandphone.Text = .psHandphone
                        txtWebSite.Text = .psWebSite
                        tMailAddress = .ptMailAddress
                    End If
                End If
            End With
            ' Runs whether or not a company was found, so any accepted name or branch change marks
            ' the form changed and re-evaluates the buttons.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
        ' Choosing a city selects its state; if the city has state id 0, the country is taken from
        ' the city directly. For example, a city stored with state 0 sets the state box to 0 and
        ' the country to the city's own country.
        If fcbCityName.NotSystemChange = True And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            fcbStateName.SelectedValue = clsEagle.取城市之州證(fcbCityName.SelectedValue)
            If clsEagle.取城市之州證(fcbCityName.SelectedValue) = 0 Then
                fcbCountryName.SelectedValue = clsEagle.取城市之國家證(fcbCityName.SelectedValue)
            End If
            If bReset = False And bToTextSub = False Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange = True And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            ' Choosing a state selects its country, which in turn raises the country handler.
            fcbCountryName.SelectedValue = clsEagle.取州之國家證(fcbStateName.SelectedValue)
            If bReset = False And bToTextSub = False Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        ' Choosing a country applies its address format; this is also skipped during reset, so
        ' batReset's default format is not replaced.
        If fcbCountryName.NotSystemChange = True And bNotInitialize And Not bImport And Not bToTextSub And Not bReset And Not bSupportAdd Then
            afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(fcbCountryName.SelectedValue)
            bDataChanged = True
            sbrVariable()
        End If
    End Sub

    Private Sub nudCollectionTerm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bNotInitialize And bReset = False And bToTextSub = False Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button losing its check as well; only the newly checked one is
    ''' recorded.
    ''' </summary>
    Private Sub radCustomerView_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        If bNotInitialize Then
            If CType(sender, System.Windows.Forms.RadioButton).Checked = True Then
                sRadioButton = CType(sender, System.Windows.Forms.RadioButton).Name
                batShowColumn_Translate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the tutorial address built from DOMAIN and the product fields in the default browser;
    ''' if that fails, the same address is shown so the user can open it elsewhere.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try

            System.Diagnostics.Process.Start(DOMAIN & "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=82")
        Catch x As Exception
            MsgBox("Error while open Web Browser, please visit '" & DOMAIN & "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=82' with other browser")
        End Try
    End Sub

    ''' <summary>
    ''' These fields feed fxDataError, so besides marking the change the button states are
    ''' re-evaluated.
    ''' </summary>
    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebSite.TextChanged, txtEmail.TextChanged, txtPlace.TextChanged, dcbCustomerName.TextChanged
        If bNotInitialize And bReset = False And bToTextSub = False Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' The other combo and text fields only mark data changed; they do not affect which buttons are
    ''' enabled.
    ''' </summary>
    Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles dcbCustomerBranch.TextChanged, fcbCityName.TextChanged, fcbCountryName.TextChanged, fcbCurrencyName.SelectedIndexChanged, fcbFieldName.TextChanged, fcbFieldName.SelectedIndexChanged, fcbStateName.TextChanged
        If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then bDataChanged = True
    End Sub

    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles txtCustomerCode.TextChanged, txtCustomerNote.TextChanged, txtRegistrationNo.TextChanged, chkDisconCustomer.CheckedChanged,
     txtFaxNo.TextChanged, txtHandphone.TextChanged, txtPhoneNo.TextChanged, txtPostalCode.TextChanged
        If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' An empty rsNewText means the dialog made no change. After retranslation clsEagle gets the
    ''' translation set again, and a reverse change also rebuilds the grid columns.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim wfrmChangeLabel As New frmChangeLabel

        With wfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
                If .rbReverse Then batShowColumn_Translate()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The status panels are filled only when a customer is selected; in add mode the dialog shows
    ''' the help text alone.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim wfrmHelp As New frmHelp

        With wfrmHelp
            clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If iCustomerID > 0 Then
                With .pnlName
                    ' Without a branch only the company name is shown.
                    If grdCustomer.psCompanyBranch = "" Then : .Text = grdCustomer.psCompanyName : Else : .Text = grdCustomer.psCompanyNameBranch : End If
                End With

                With .pnlStatus1
                    If bCustomerUsed Then .Text = clsEagle.譯句子("Customer used") Else .Text = clsEagle.譯句子("Customer never use")
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With

                With .pnlStatus2
                    If bDisconCompanyPerson Then .Text = clsEagle.譯句子("Company Discontinued") Else .Text = clsEagle.譯句子("Still continue")
                    .ToolTipText = clsEagle.譯句子("Can't Add if selected / Imported Company was Discontinued")
                End With

                With .pnlStatus3
                    If bCustomerActive Then .Text = clsEagle.譯句子("Customer active") Else .Text = clsEagle.譯句子("Customer inactive")
                    .ToolTipText = clsEagle.譯句子("Can't Discontinued if active")
                End With

                With .pnlStatus4
                    If bCustomerOfferDone Then .Text = clsEagle.譯句子("Offer issued") Else .Text = clsEagle.譯句子("Offer never issue")
                    .ToolTipText = clsEagle.譯句子("Can't change Currency if Offer issued")
                End With
            End If

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' bReset is raised first so the handlers fired by each reset neither mark changes nor run
    ''' sbrDataGuard. Zeroing the three ids puts the form in add mode. Callers must call
    ''' sbrDataGuard afterwards, because it exits while bReset is set.
    ''' </summary>
    Private Sub batReset()
        ' initialize variable
        bReset = True
        iCustomerID = 0
        iCommunicationID = 0
        iCompanyID = 0

        ' initialize Company
        txtCustomerCode.ResetText()
        dcbCustomerName.ResetBox()
        dcbCustomerBranch.ResetBox()
        txtRegistrationNo.ResetText()
        txtCustomerNote.ResetText()

        With chkDisconCustomer
            .Enabled = True
            .Checked = False
        End With

        ' initialize Customer
        fcbFieldName.ResetBox()
        fcbCurrencyName.Enabled = True
        fcbCurrencyName.SelectedValue = CURRENCY_ID
        fcbPaymentMode.SelectedValue = 0
        tCompanyNote = ""

        ' initialize Communication
        txtPlace.ResetText()
        txtPostalCode.ResetText()
        tMailAddress = ""

        ' Returns to the organization's default address format.
        afbAddressFormat.SelectedIndex = iAddressFormat
        fcbCityName.ResetBox()
        fcbStateName.ResetBox()
        fcbCountryName.ResetBox()
        txtPhoneNo.ResetText()
        txtFaxNo.ResetText()
        txtEmail.ResetText()
        txtHandphone.ResetText()
        txtWebSite.ResetText()

        bDisconCompanyPerson = False
        bCustomerUsed = False
        bCustomerActive = False
        bCustomerOfferDone = False
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' Applies the column style for the checked radio button and reloads the grid. It then passes
    ''' the previous row index and the last valid index to 修超出為正整數 to pick the row to show, and
    ''' finally retranslates the form.
    ''' </summary>
    Private Sub batShowColumn_Translate()
        With grdCustomer
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Contact
            End Select
            .LoadCustomer()

            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End If
        End With
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
    End Sub

    ''' <summary>
    ''' Field, country, state and city are each passed to their 增…名稱 call with the typed text. On
    ''' pbSuccess the combo is reloaded, then the id the call reports is selected. The first
    ''' exception stops the remaining steps, shows sSupportName and sets bErrorCaught. bSupportAdd
    ''' is cleared after the Try block, so it is also cleared after a failure.
    ''' </summary>
    Private Sub batSupportAdd()
        bErrorCaught = False
        bSupportAdd = True

        Try
            With fcbFieldName
                sSupportName = "Field"
                clsEagle.增領域名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piFieldID
            End With
            With fcbCountryName
                sSupportName = "Country"
                clsEagle.增國家名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCountryID
            End With
            With fcbStateName
                sSupportName = "State"
                clsEagle.增州名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piStateID
            End With
            With fcbCityName
                sSupportName = "City"
                clsEagle.增城市名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCityID
            End With

            ' The address is composed from the combo texts after they have been reselected, so
            ' names that were just added appear in it.
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, CType(afbAddressFormat.SelectedIndex, Byte), sComma)
            sSupportName = "Communication"
            ' A new communication record is inserted and its id kept for the company write; an
            ' existing one is updated in place.
            If iCommunicationID = 0 Then
                clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text,
                txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, CType(afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
                iCommunicationID = clsEagle.piCommunicationID
            Else
                clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text,
                txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, CType(afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
            End If
        Catch ex As Exception
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            bErrorCaught = True
        End Try
        bSupportAdd = False
    End Sub

    ''' <summary>
    ''' Clears the form into add mode; the import also uses this through PerformClick.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbCustomerName.Focus()
    End Sub

    ''' <summary>
    ''' After the support step, the company is inserted when iCompanyID is 0; a company found by the
    ''' name lookup or by an import of a company is updated instead. The customer is inserted last.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        batSupportAdd()

        If Not bErrorCaught Then
            If iCompanyID = 0 Then
                Try
                    sSupportName = "Company"
                    ' A new company takes its note from txtCustomerNote; the update branch keeps
                    ' the loaded tCompanyNote.
                    clsEagle.增公司(iCommunicationID, fcbFieldName.SelectedValue, txtCustomerCode.Text, dcbCustomerName.Text, dcbCustomerBranch.Text,
                    txtRegistrationNo.Text, txtCustomerNote.Text, chkDisconCustomer.Checked, EagleClass.ePOP.SYSTEM)
                    iCompanyID = clsEagle.piCompanyID
                Catch ex As Exception
                    MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                    bErrorCaught = True
                End Try
            Else
                Try
                    sSupportName = "Company"
                    clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtCustomerCode.Text, dcbCustomerName.Text, dcbCustomerBranch.Text,
                    txtRegistrationNo.Text, tCompanyNote, chkDisconCustomer.Checked, False, EagleClass.ePOP.SYSTEM)
                Catch ex As Exception
                    MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                    bErrorCaught = True
                End Try
            End If
        End If

        If Not bErrorCaught Then
            ' Customer Section
            clsEagle.增客戶(iCompanyID, fcbCurrencyName.SelectedValue, ORGANIZATION_ID, fcbPaymentMode.SelectedValue,
            txtCustomerNote.Text, chkDisconCustomer.Checked, EagleClass.ePOP.ALL)

            ' The name and branch lists are reloaded only when the typed text is not yet in them.
            ' The grid then moves to its last row and the form resets for the next entry.
            If clsEagle.pbSuccess Then
                If Not dcbCustomerName.Items.Contains(dcbCustomerName.Text) Then
                    dcbCustomerName.LoadDistinctData()
                End If
                If Not dcbCustomerBranch.Items.Contains(dcbCustomerBranch.Text) Then
                    dcbCustomerBranch.LoadDistinctData()
                End If

                With grdCustomer
                    .LoadCustomer()
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With

                batReset()
                sbrDataGuard()
                sbrVariable()
                dcbCustomerName.Focus()
            End If
        Else
            ' Shown whenever the support step or the company write failed; the customer insert was
            ' not attempted.
            MsgBox(clsEagle.譯句子("Error during writing to database, new Customer adding aborted!"))
        End If

    End Sub

    ''' <summary>
    ''' Same support step as Add, then updates of both the company and the customer under the
    ''' current ids.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()

        If Not bErrorCaught Then
            Try
                sSupportName = "Company"
                clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtCustomerCode.Text, dcbCustomerName.Text, dcbCustomerBranch.Text,
                txtRegistrationNo.Text, tCompanyNote, chkDisconCustomer.Checked, False, EagleClass.ePOP.SYSTEM)
            Catch ex As Exception
                MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                bErrorCaught = True
            End Try
        End If

        If Not bErrorCaught Then
            'Customer Section
            clsEagle.改客戶(iCustomerID, iCompanyID, fcbCurrencyName.SelectedValue, ORGANIZATION_ID, fcbPaymentMode.SelectedValue,
            txtCustomerNote.Text, chkDisconCustomer.Checked, EagleClass.ePOP.ALL)

            ' On success the grid reloads, keeps a valid row near the old one and copies it back,
            ' so the fields show what was stored.
            If clsEagle.pbSuccess Then
                If Not dcbCustomerName.Items.Contains(dcbCustomerName.Text) Then
                    dcbCustomerName.LoadDistinctData()
                End If
                If Not dcbCustomerBranch.Items.Contains(dcbCustomerBranch.Text) Then
                    dcbCustomerBranch.LoadDistinctData()
                End If

                With grdCustomer
                    .LoadCustomer()
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With
                sbrToText_CustomerGrid()
                bDataChanged = False

                sbrDataGuard()
                sbrVariable()
                grdCustomer.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Customer correction aborted!"))
        End If
    End Sub

    ''' <summary>
    ''' The confirmation names the company and branch from the grid's current row. sbrDataGuard only
    ''' enables Delete for customers that are not used.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Customer: ") & grdCustomer.psCompanyName & _
            vbCr & .譯句子("Branch: ") & grdCustomer.psCompanyBranch & _
            vbCr & .譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Customer"))
        End With
        If mbrOkCancel = MsgBoxResult.OK Then

            With clsEagle
                ' Both the customer and company ids are passed; on success the grid reloads and
                ' the new current row is copied into the fields.
                .刪客戶(iCustomerID, iCompanyID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    grdCustomer.LoadCustomer()

                    sbrToText_CustomerGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdCustomer.Focus()
                End If
            End With
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same pattern serves all four editors: keep the selected id, open the editor on it, and
    ''' if anything changed reload the list and select the kept id again.
    ''' </summary>
    Private Sub btnEditCityName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCityName.Click
        iLastCityID = fcbCityName.SelectedValue
        Dim wfrmCommonEditor As New frmCommonEditor

        With wfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")
            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName
            .ShowDialog()
        End With

        If wfrmCommonEditor.rbChanged Then
            fcbCityName.LoadDataSet()
            fcbCityName.SelectedValue = iLastCityID
        End If
    End Sub

    Private Sub btnEditStateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click
        iLastStateID = fcbStateName.SelectedValue
        Dim wfrmCommonEditor As New frmCommonEditor

        With wfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbStateName.SelectedValue
            .rsFormText = clsEagle.譯句子("State Editor ")
            .rsColumnName = clsEagle.譯句子("State")
            .EditColumn = frmCommonEditor.eColumnName.StateName
            .ShowDialog()
        End With

        If wfrmCommonEditor.rbChanged Then
            fcbStateName.LoadDataSet()
            fcbStateName.SelectedValue = iLastStateID
        End If
    End Sub

    Private Sub btnEditCountryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        iLastCountryID = fcbCountryName.SelectedValue
        Dim wfrmCommonEditor As New frmCommonEditor

        With wfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")
            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName
            .ShowDialog()
        End With

        If wfrmCommonEditor.rbChanged Then
            fcbCountryName.LoadDataSet()
            fcbCountryName.SelectedValue = iLastCountryID
        End If
    End Sub

    Private Sub btnEditFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click
        iLastFieldID = fcbFieldName.SelectedValue
        Dim wfrmCommonEditor As New frmCommonEditor

        With wfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbFieldName.SelectedValue
            .rsFormText = clsEagle.譯句子("Field Editor ")
            .rsColumnName = clsEagle.譯句子("Field")
            .EditColumn = frmCommonEditor.eColumnName.FieldName
            .ShowDialog()
        End With

        If wfrmCommonEditor.rbChanged Then
            fcbFieldName.LoadDataSet()
            fcbFieldName.SelectedValue = iLastFieldID
        End If
    End Sub

    ''' <summary>
    ''' bImport stays True throughout, so the field changes made by the import do not cascade or
    ''' count as edits. An riMasterID of -1 means nothing was chosen. Otherwise the form is first
    ''' reset to add mode, then filled from the chosen master record.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        bImport = True

        Dim wfrmMasterImporter As New frmMasterImporter
        With wfrmMasterImporter
            .Icon = Icon
            .Text = clsEagle.譯句子("Import To Customer")
            .ShowDialog()

            If .riMasterID <> -1 Then
                btnNext.PerformClick()
                sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
            End If
        End With

        bImport = False
        sbrDataGuard()
        sbrVariable()
        btnAdd.Focus()
    End Sub

    ''' <summary>
    ''' The dialog works on the current company and its communication record; afterwards the grid
    ''' row is copied again so the form reflects what the dialog saved.
    ''' </summary>
    Private Sub btnIncharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncharge.Click
        Dim wfrmIncharge As New frmIncharge

        With wfrmIncharge
            .Icon = Icon
            .Text = clsEagle.譯句子("Customer In Charge")
            .riCompanyID = iCompanyID
            .riCompanyCmmID = iCommunicationID
            .pnlName.Text = clsEagle.譯句子("Customer : ") & grdCustomer.psCompanyName
            .pnlBranch.Text = clsEagle.譯句子("Branch / Division : ") & grdCustomer.psCompanyBranch
            .ShowDialog()
        End With

        sbrToText_CustomerGrid()
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' TransferToVariable moves the grid's current row into its p-prefixed properties, which are
    ''' then copied into the fields. bToTextSub silences the change handlers during the copy, and
    ''' bDataChanged is cleared at the end.
    ''' </summary>
    Private Sub sbrToText_CustomerGrid()
        Dim chkDisconCo As CheckBox

        bToTextSub = True
        With grdCustomer
            .TransferToVariable()
            grdCustomer.CaptionText = clsEagle.譯句子("Customer: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            iCustomerID = .piCustomerID
            iCompanyID = .piCompanyID
            iCommunicationID = .piCommunicationID
            ' Used and offer flags are fetched for the row's customer id; they decide later
            ' whether Delete and currency selection are allowed.
            bCustomerUsed = clsEagle.查客戶已使用(iCustomerID)
            bCustomerOfferDone = clsEagle.查客戶已出價(iCustomerID)
            txtCustomerCode.Text = .psCompanyCode

            ' A row without a customer id leaves the customer boxes at their defaults: currency
            ' CURRENCY_ID and payment mode 0.
            If iCustomerID > 0 Then
                ' Customer
                fcbFieldName.SelectedValue = .piFieldID
                dcbCustomerName.Text = .psCompanyName
                dcbCustomerBranch.Text = .psCompanyBranch
                fcbCurrencyName.SelectedValue = .piCurrencyID
                fcbPaymentMode.SelectedValue = .piPaymentID
            Else
                fcbFieldName.ResetBox()
                dcbCustomerName.ResetBox()
                dcbCustomerBranch.ResetBox()
                fcbCurrencyName.SelectedValue = CURRENCY_ID
                fcbPaymentMode.SelectedValue = 0
            End If

            ' Company
            txtRegistrationNo.Text = .psRegistrationNo
            tCompanyNote = .ptCompanyNote
            bDisconCompanyPerson = .pbDisconCompany
            bCustomerActive = clsEagle.查客戶仍活躍(iCustomerID)
            chkDisconCo = chkDisconCustomer

            ' A discontinued company forces the box checked and locked, an active customer forces
            ' it unchecked and locked, and only otherwise does it show the stored customer flag
            ' and stay editable.
            If bDisconCompanyPerson Then
                chkDisconCo.Checked = True
                chkDisconCo.Enabled = False
            ElseIf bCustomerActive Then
                chkDisconCo.Checked = False
                chkDisconCo.Enabled = False
            Else
                chkDisconCo.Checked = grdCustomer.pbDisconCustomer
                chkDisconCo.Enabled = True
            End If

            txtCustomerNote.Text = .ptCustomerNote

            ' Communication
            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            tMailAddress = .ptMailAddress
            ' The stored address format applies only to rows with a customer; other rows use the
            ' organization default.
            If iCustomerID > 0 Then
                afbAddressFormat.SelectedIndex = .piAddressFormat
            Else
                afbAddressFormat.SelectedIndex = iAddressFormat
            End If
            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID

            txtPhoneNo.Text = .psPhoneNo
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtHandphone.Text = .psHandPhone
            txtWebSite.Text = .psWebSite
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' A person import sets iCompanyID to 0, so Add creates a new company from the person's given
    ''' name, full name and identity number, with the branch cleared. A company import keeps its id,
    ''' so Add updates that company. Both paths then read the communication record whose id the
    ''' master read supplies.
    ''' </summary>
    Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Integer, ByVal _MasterID As Integer, ByVal _IsIndividual As Boolean)
        With clsEagle
            If _IsIndividual Then
                ' Person
                .讀人物(_MasterID)

                iCompanyID = 0
                fcbFieldName.SelectedValue = 0
                txtCustomerCode.Text = .psGivenName
                dcbCustomerName.Text = .psFullName
                dcbCustomerBranch.ResetText()
                txtRegistrationNo.Text = .psIdentityNo
                txtCustomerNote.Text = .ptPersonNote
                bDisconCompanyPerson = .pbDisconPerson
            Else
                ' Company
                .讀公司(_MasterID)

                iCompanyID = _MasterID
                fcbFieldName.SelectedValue = .piFieldID
                txtCustomerCode.Text = .psCompanyCode
                dcbCustomerName.Text = .psCompanyName
                dcbCustomerBranch.Text = .psCompanyBranch
                txtRegistrationNo.Text = .psRegistrationNo
                txtCustomerNote.Text = .ptCompanyNote
                tCompanyNote = .ptCompanyNote
                bDisconCompanyPerson = .pbDisconCompany
            End If

            ' Communication
            iCommunicationID = .piCommunicationID
            .讀通訊(iCommunicationID)

            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID
            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            txtPhoneNo.Text = .psPhoneNo
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtHandphone.Text = .psHandphone
            txtWebSite.Text = .psWebSite
            tMailAddress = .ptMailAddress
            afbAddressFormat.SelectedIndex = .piAddressFormat
        End With
    End Sub

    ''' <summary>
    ''' True when the name is blank, or when place, website and email are all blank after trimming.
    ''' For example, name "A", place "", website " " and email "x@y" give False, because the email
    ''' is filled.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbCustomerName.IsBlank Or _
        (Trim(txtPlace.Text) = "" And Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "") Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Exits while a grid copy or a reset is running; the caller re-runs it afterwards. Nothing
    ''' changes before initialization is done.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub Then Exit Sub
        If bReset Then Exit Sub

        If bNotInitialize Then
            ' Add mode: Add is allowed unless the data is incomplete or the source is
            ' discontinued, and Correct, Delete and the in-charge button are off.
            If iCustomerID <= 0 Then
                chkDisconCustomer.Enabled = True
                btnIncharge.Enabled = False
                If fxDataError() Or bDisconCompanyPerson Then btnAdd.Enabled = False Else btnAdd.Enabled = True
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                fcbCurrencyName.Enabled = True
            Else
                ' Correct mode: Add is off, Correct follows fxDataError, Delete is allowed only
                ' for customers that are not used, and the currency is locked once an offer is
                ' issued.
                If alContact >= 3 Then btnIncharge.Enabled = True
                btnAdd.Enabled = False
                If fxDataError() Then btnCorrect.Enabled = False Else btnCorrect.Enabled = True
                If bCustomerUsed Then btnDelete.Enabled = False Else btnDelete.Enabled = True
                If bCustomerOfferDone Then fcbCurrencyName.Enabled = False Else fcbCurrencyName.Enabled = True
            End If

            ' A finance licence value of 1 or less locks the currency in both modes, overriding
            ' the settings above.
            If CType(CONFIG_HASHTABLE("FinanceToolLic"), Byte) <= 1 Then fcbCurrencyName.Enabled = False
        End If

    End Sub

#End Region

End Class
