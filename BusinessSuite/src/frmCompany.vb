' Maintains company records: a grid lists companies, and the fields below it edit one company
' together with its communication (address and contact) record, with buttons to add, correct,
' delete, import or assign in-charge persons. Load passes connection settings to clsEagle, clsMDI
' and every lookup combo, fills the grid, and copies its current row into the fields through
' sbrToText_CompanyGrid. While code is filling controls, Boolean guards (bNotInitialize, bReset,
' bImport, bToTextSub, bSupportAdd) are raised so that the change handlers neither set
' bDataChanged nor cascade lookups. After each state change, sbrDataGuard recomputes which buttons
' are enabled, and sbrVariable refreshes the design caption.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Business_Suite.mdiBusinessSuite
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmCompany
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' All data loading is deferred to the Load handler, so when New returns the controls exist but
    ''' are still empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

#End Region

#Region "Instance variable, Constants and Data type"
    ''' <summary>
    ''' Every database read and write, every lookup ID and every translated message (譯句子) goes
    ''' through this instance. It has no connection until sbrApplyOption assigns the server
    ''' settings, so nothing may call it earlier.
    ''' </summary>
    Dim clsEagle As New EagleClass
    ''' <summary>
    ''' Helper instance; this form calls only 修超出為正整數 to reposition the grid row and 組地址 to build
    ''' tMailAddress.
    ''' </summary>
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    ''' <summary>
    ''' Supplies help texts, the list of container types used for the tooltip scan, and whole-form
    ''' translation; it is configured in sbrApplyOption.
    ''' </summary>
    Dim clsMDI As New clsMDIClass
    Dim MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Default address-format index read from the organization options; batReset and
    ''' sbrToText_CompanyGrid fall back to it when no company is selected.
    ''' </summary>
    Dim iAddressFormat As Byte
    ''' <summary>
    ''' ID of the company shown in the fields; 0 or below means a new, unsaved entry, and
    ''' sbrDataGuard switches the buttons between add mode and edit mode on this value.
    ''' </summary>
    Private iCompanyID As Integer
    ''' <summary>
    ''' ID of the communication record linked to the company; batSupportAdd inserts a new record
    ''' when this is 0 and updates the existing one otherwise.
    ''' </summary>
    Private iCommunicationID As Integer
    ''' <summary>
    ''' The iLast*ID fields hold a combo selection while an editor dialog is open, so the selection
    ''' can be restored after the combo reloads its data.
    ''' </summary>
    Private iLastCountryID As Int16
    Private iLastStateID As Int16
    Private iLastCityID As Int16
    Private iLastFieldID As Int16
    ''' <summary>
    ''' Holds the Name of the checked view radio button; it is matched by literal string in Select
    ''' Case, so renaming those controls silently stops the column switch.
    ''' </summary>
    Private sRadioButton As String
    ''' <summary>
    ''' Holds the Name of the checked group radio button, which batReload_grdCompany maps to a
    ''' company-group filter by literal string.
    ''' </summary>
    Private sGroup As String
    Private tMailAddress As String    'given to Class for DB
    Private sSupportName As String
    Private sComma As String
    ''' <summary>
    ''' Stays False until Load has finished filling the grid, so events raised during setup are
    ''' ignored by every handler that checks it.
    ''' </summary>
    Private bNotInitialize As Boolean   'forbid incomplete Proc
    ''' <summary>
    ''' Not read or written anywhere in this class.
    ''' </summary>
    Private bKeyUpEvent As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so that the MouseUp which follows the same click does not refresh
    ''' the fields a second time.
    ''' </summary>
    Private bCellChange As Boolean
    Private bImport As Boolean    'forbid incomplete Import
    Private bReset As Boolean    'forbid incomplete Reset
    Private bToTextSub As Boolean    'allow _changeEvt in ToText Sub
    Private bDataChanged As Boolean     'something changed
    Private bCompanyUsed As Boolean      'Company is used
    Private bErrorCaught As Boolean      'Different Support Addition
    Private bSupportAdd As Boolean       'allow PlusEvt in AddProf only
    Private bAllBnkSupCusOrgDiscon As Boolean
    Private bDisconCompany As Boolean
    'ByDefault vbOkCancel
    Private mbrOkCancel As MsgBoxResult
    'ByDefault vbYesNo
    Private mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Loop variables for the tooltip scan; they are fields rather than locals, and each recursion
    ''' level keeps its own enumerator.
    ''' </summary>
    Dim ctlForm As Control
    Dim ctlContainer As Control
#End Region

#Region " Common Behaviour of Form "
    ''' <summary>
    ''' Runs only in design mode, where the caption is replaced by the current company ID so the
    ''' state can be watched, e.g. "Com:0" for a new entry.
    ''' </summary>
    Private Sub sbrVariable()
        'display state of variables
        If DESIGN Then
            Me.Text = "Com:" & iCompanyID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig and before anything else uses clsEagle, because it gives
    ''' clsEagle its connection and reads the organization options.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET

            ' The stored option selects the default address format, and sComma below is the
            ' separator later passed to 組地址.
            iAddressFormat = .取選擇值("afbAddressFormat|Index", ORGANIZATION_ID)

            sComma = .取選擇值("txtComma", ORGANIZATION_ID)

            ' Example: with ContactLic set to 1 and Demo and Design Mode both False, the checkbox
            ' is hidden and the permission lookup is never called.
            If CByte(CONFIG_HASHTABLE("ContactLic")) > 1 Or CBool(CONFIG_HASHTABLE("Demo")) Or CBool(CONFIG_HASHTABLE("Design Mode")) Then
                'The placing of the chkAllOrganization visible code is put after the connection setting, only, can get .取用戶全球權限
                If .取用戶全球權限(.取員工人物證(EMPLOYEE_ID)) Then
                    Me.chkAllOrganization.Visible = True
                Else
                    Me.chkAllOrganization.Visible = False
                End If
            Else
                Me.chkAllOrganization.Visible = False
            End If
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        ' The format list is loaded before its index is set, otherwise the index would point into
        ' an empty list.
        With Me.afbAddressFormat
            .LoadAddressFormat()
            .SelectedIndex = iAddressFormat
        End With
    End Sub

    ''' <summary>
    ''' Gives each lookup combo and the grid the same connection settings and loads its data; the
    ''' grid is only configured here, and Load calls LoadCompany afterwards.
    ''' </summary>
    Private Sub sbrApplyConfig()
        'apply Server to Clss specifing in the ConstantModule
        With Me.fcbFieldName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            ' Each FieldComboBox shows one kind of lookup name, chosen by DisplayField before
            ' LoadDataSet fills it.
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With Me.fcbCityName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CityName
            .LoadDataSet()
        End With

        With Me.fcbStateName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.StateName
            .LoadDataSet()
        End With

        With Me.fcbCountryName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        With Me.dcbCompanyName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.CompanyName
            .LoadDistinctData()
        End With

        With Me.dcbCompanyBranch
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.CompanyBranch
            .LoadDistinctData()
        End With

        With Me.grdCompany
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
            ' The initial grid filter is the current organization with all company groups, which
            ' matches the defaults Load later gives sGroup.
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
            .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
        End With
    End Sub

    ''' <summary>
    ''' Assigns a tooltip to every control on the form, recursing into containers; Load calls it
    ''' only when SHOW_TOOL_TIP is set.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' The tooltip text is the help entry for this form and control name, passed through
    ''' translation; the scan descends only into controls whose exact type is listed in
    ''' clsMDI.ContainerType, so children of other control types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If

        End With
    End Sub
#End Region

#Region " Form "
    ''' <summary>
    ''' The order matters: connection and options first, then the lookup data, tooltips and
    ''' translation, and only then the grid load with bNotInitialize still False, so the grid events
    ''' raised by loading do nothing.
    ''' </summary>
    Private Sub frmFormTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        Me.grdCompany.LoadCompany()
        ' From here on the change handlers are live; sbrToText_CompanyGrid then copies the first
        ' current row into the fields under its own bToTextSub guard.
        Me.bNotInitialize = True
        sbrToText_CompanyGrid()
        Me.sGroup = "radAll"
        Me.sRadioButton = "radParticular"
        ' Filling the fields is not a user edit, so the form starts out unchanged and closing it
        ' will not prompt.
        Me.bDataChanged = False
        sbrDataGuard()
        sbrVariable()

        Me.dcbCompanyName.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when bDataChanged is set. Answering No cancels the close and
    ''' skips cleanup; otherwise 除沒用通訊 runs and the form's name is removed from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Me.bDataChanged Then
            Me.mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If Me.mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                clsMDI.除沒用通訊()
                FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            clsMDI.除沒用通訊()
            FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub
#End Region

#Region " CompanyGrid "
    ''' <summary>
    ''' Refreshes the fields when the user moves to another row, but not while the grid is loading
    ''' its data set or before Load has finished.
    ''' </summary>
    Private Sub grdCompany_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdCompany.CurrentCellChanged
        If Me.grdCompany.NotLoadDataSet And Me.bNotInitialize Then
            ' Tells the MouseUp that follows that this click has already been handled.
            Me.bCellChange = True
            sbrToText_CompanyGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers clicks that do not change the current cell, for example clicking the row that is
    ''' already selected; if CurrentCellChanged already refreshed the fields, this refresh is
    ''' skipped once and the flag is cleared.
    ''' </summary>
    Private Sub grdCompany_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCompany.MouseUp
        If Not Me.bCellChange Then
            sbrToText_CompanyGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        Me.bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column style of the chosen view whenever the grid is resized, using the same
    ''' mapping as batShowColumn_Translate but without reloading the data.
    ''' </summary>
    Private Sub grdCompany_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdCompany.SizeChanged
        With Me.grdCompany
            If Me.bNotInitialize Then
                Select Case sRadioButton
                    Case "radParticular"
                        .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
                    Case "radLocation"
                        .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Location
                    Case "radContact"
                        .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Contact
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the flag so that, after leaving the grid, the next click on it is not skipped by
    ''' MouseUp.
    ''' </summary>
    Private Sub grdCompany_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles grdCompany.Leave
        Me.bCellChange = False
    End Sub
#End Region

#Region " dcbCompanyNameBranch && fcbCityName && dcbCountryName && radCompanyForm && radCompanyView"
    ''' <summary>
    ''' When the fields hold a new entry (iCompanyID = 0), choosing a name or branch looks up a
    ''' company with that name and branch pair and loads its company and communication data into the
    ''' fields. The non-zero ID that results makes sbrDataGuard switch to edit mode.
    ''' </summary>
    Private Sub dcbCompanyNameBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbCompanyName.SelectedIndexChanged, dcbCompanyBranch.SelectedIndexChanged
        If Me.bNotInitialize And Not Me.bReset And Not Me.bImport And Not Me.bToTextSub And dcbCompanyName.NotSystemChange And dcbCompanyBranch.NotSystemChange Then
            With clsEagle
                If iCompanyID = 0 Then
                    ' Both combo texts are used, so choosing only the name looks up that name
                    ' together with whatever branch text is currently shown.
                    iCompanyID = .取公司證(Me.dcbCompanyName.Text, Me.dcbCompanyBranch.Text)
                    .讀公司(iCompanyID)
                    Me.fcbFieldName.SelectedValue = .piFieldID
                    Me.txtCompanyCode.Text = .psCompanyCode
                    Me.txtRegistrationNo.Text = .psRegistrationNo
                    Me.txtCompanyNote.Text = .ptCompanyNote
                    Me.chkDisconCompany.Checked = .pbDisconCompany
                    iCommunicationID = .piCommunicationID
                    .讀通訊(iCommunicationID)
                    Me.fcbCityName.SelectedValue = .piCityID
                    Me.fcbStateName.SelectedValue = .piStateID
                    Me.fcbCountryName.SelectedValue = .piCountryID
                    Me.txtPlace.Text = .ptPlace
                    Me.txtPostalCode.Text = .psPostalCode
                    Me.txtPhoneNo.Text = .psPhoneNo
                    Me.txtFaxNo.Text = .psFaxNo
                    Me.txtEmail.Text = .psEmail
                    Me.txtHandphone.Text = .psHandphone
                    Me.txtWebSite.Text = .psWebSite
                    Me.tMailAddress = .ptMailAddress

                End If
            End With
            ' Any user selection here counts as a change, including a selection on an existing
            ' company, where the lookup above is skipped.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a city fills in its state; if the city has no state (ID 0), the country is taken
    ''' from the city directly. bSupportAdd suppresses this cascade while batSupportAdd sets the IDs
    ''' itself.
    ''' </summary>
    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    fcbCityName.SelectedIndexChanged
        If fcbCityName.NotSystemChange And Me.bNotInitialize And Not Me.bImport And Not Me.bToTextSub And Not Me.bSupportAdd Then
            ' Setting the state can raise fcbStateName_SelectedIndexChanged, which in turn may set
            ' the country from that state.
            Me.fcbStateName.SelectedValue = clsEagle.取城市之州證(Me.fcbCityName.SelectedValue)
            If clsEagle.取城市之州證(Me.fcbCityName.SelectedValue) = 0 Then
                fcbCountryName.SelectedValue = clsEagle.取城市之國家證(Me.fcbCityName.SelectedValue)
            End If
            If Not Me.bReset And Not Me.bToTextSub Then Me.bDataChanged = True
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a state sets the country that the state belongs to.
    ''' </summary>
    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange And Me.bNotInitialize And Not Me.bImport And Not Me.bToTextSub And Not Me.bSupportAdd Then
            Me.fcbCountryName.SelectedValue = clsEagle.取州之國家證(Me.fcbStateName.SelectedValue)
            If Not Me.bReset And Not Me.bToTextSub Then Me.bDataChanged = True
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a country applies that country's address format; unlike the city and state
    ''' handlers, this also does nothing during batReset, so a reset keeps the option's default
    ''' format.
    ''' </summary>
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange And Me.bNotInitialize And Not Me.bImport And Not Me.bToTextSub And Not Me.bReset And Not Me.bSupportAdd Then
            Me.afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(Me.fcbCountryName.SelectedValue)
            Me.bDataChanged = True
            sbrVariable()
        End If
    End Sub

    Private Sub radCompanyForm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    radUnspecified.CheckedChanged, radBankNameBranch.CheckedChanged, radSupplierNameBranch.CheckedChanged, _
    radCustomerNameBranch.CheckedChanged, radOrganizationNameBranch.CheckedChanged, radAll.CheckedChanged
        ' CheckedChanged fires both on the button that is unchecked and on the one that becomes
        ' checked; reacting only to the checked one reloads the grid once per switch.
        If Me.bNotInitialize And CType(sender, RadioButton).Checked Then
            sGroup = CType(sender, RadioButton).Name
            Me.batReload_grdCompany()
            Me.sbrToText_CompanyGrid()
            Me.sbrDataGuard()
            Me.sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Changing the view changes only the visible columns (via batShowColumn_Translate) and keeps
    ''' the group filter and the fields as they are.
    ''' </summary>
    Private Sub radCompanyView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radContact.CheckedChanged, radParticular.CheckedChanged, _
    radLocation.CheckedChanged
        If Me.bNotInitialize Then
            If CType(sender, RadioButton).Checked Then
                sRadioButton = CType(sender, RadioButton).Name
                Me.batShowColumn_Translate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggling between the current organization and the wider -2 filter reloads the grid and
    ''' refreshes the fields from its new current row.
    ''' </summary>
    Private Sub chkAllOrganization_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllOrganization.CheckedChanged
        If Me.bNotInitialize Then
            Me.batReload_grdCompany()
            Me.sbrToText_CompanyGrid()
            Me.sbrDataGuard()
            Me.sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' If the browser cannot be started, the same tutorial address is shown in a message box so the
    ''' user can open it by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(DOMAIN & "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=82")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & DOMAIN & "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=82' with other browser")
        End Try
    End Sub
#End Region

#Region " All Control "
    'All only mandated control use changed to spot change
    Private Sub Mandate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbCompanyName.TextChanged, txtEmail.TextChanged, _
    txtPlace.TextChanged, txtWebSite.TextChanged
        ' Only these controls take part in fxDataError, so besides marking a change the handler
        ' re-runs sbrDataGuard to enable or disable Add and Correct while the user types.
        ' NotResetBox additionally ignores text changes caused by ResetBox.
        If Me.bNotInitialize And Not Me.bReset And Not Me.bImport And Not Me.bToTextSub And dcbCompanyName.NotResetBox Then
            Me.bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' These controls do not affect the data check, so the handler only marks the form as changed
    ''' and leaves the buttons untouched.
    ''' </summary>
    Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldName.TextChanged, fcbFieldName.SelectedIndexChanged, _
    fcbCountryName.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, dcbCompanyBranch.TextChanged
        If Me.bNotInitialize And Not Me.bReset And Not Me.bImport And Not Me.bToTextSub Then
            Me.bDataChanged = True
        End If
    End Sub

    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconCompany.CheckedChanged, txtCompanyCode.TextChanged, _
    txtRegistrationNo.TextChanged, txtPostalCode.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtHandphone.TextChanged, txtCompanyNote.TextChanged
        If Me.bNotInitialize And Not Me.bReset And Not Me.bImport And Not Me.bToTextSub Then
            Me.bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the label editor for this form; if it returns new text, the affected controls are
    ''' relabelled. clsEagle.Translate is then reassigned from TRANSLATE_DATASET so that later
    ''' messages use the updated translations.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim myfrmChangeLabel As New frmChangeLabel
        With myfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
                ' In the reverse case the whole form is translated again from the dataset rather
                ' than only the affected controls.
                If .rbReverse Then
                    clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The help dialog shows the form-level help entry; when a saved company is selected, its
    ''' status bar also shows the name and whether the company is used and whether all linked
    ''' parties are discontinued.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim myfrmHelp As New frmHelp
        With myfrmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If iCompanyID > 0 Then
                With .pnlName
                    ' An empty branch shows the plain name; otherwise the combined name-and-branch
                    ' text from the grid is shown.
                    If Me.grdCompany.psCompanyBranch = "" Then
                        .Text = Me.grdCompany.psCompanyName
                    Else
                        .Text = Me.grdCompany.psCompanyNameBranch
                    End If
                End With

                With .pnlStatus1
                    If Me.bCompanyUsed Then
                        .Text = clsEagle.譯句子("Company used")
                    Else
                        .Text = clsEagle.譯句子("Company never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With

                With .pnlStatus2
                    If Me.bAllBnkSupCusOrgDiscon Then
                        .Text = clsEagle.譯句子("All Discontinued")
                    Else
                        .Text = clsEagle.譯句子("Still active")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't mark Discontinue if any Bank, Supplier, Customer or Organization still active.")
                End With
            End If

            .ShowDialog()
        End With
    End Sub
#End Region

#Region " Sub "
    ''' <summary>
    ''' Returns the fields to a blank new entry. bReset is held True throughout so that the change
    ''' handlers fired by these resets neither set bDataChanged nor cascade. The caller must run
    ''' sbrDataGuard afterwards, because sbrDataGuard skips its work while bReset is True.
    ''' </summary>
    Private Sub batReset()
        Me.bReset = True

        ' Clearing both IDs first is what later makes sbrDataGuard treat the form as a new entry
        ' and makes batSupportAdd insert a new communication record.
        Me.iCompanyID = 0
        Me.iCommunicationID = 0

        Me.txtCompanyCode.ResetText()
        Me.dcbCompanyName.ResetBox()
        Me.dcbCompanyBranch.ResetBox()
        Me.txtRegistrationNo.ResetText()
        Me.txtCompanyNote.ResetText()
        Me.chkDisconCompany.Checked = False
        Me.fcbFieldName.ResetBox()

        Me.txtPlace.ResetText()
        Me.txtPostalCode.ResetText()
        Me.tMailAddress = ""
        Me.afbAddressFormat.SelectedIndex = Me.iAddressFormat
        Me.fcbCityName.ResetBox()
        Me.fcbStateName.ResetBox()
        Me.fcbCountryName.ResetBox()

        Me.txtPhoneNo.ResetText()
        Me.txtFaxNo.ResetText()
        Me.txtEmail.ResetText()
        Me.txtHandphone.ResetText()
        Me.txtWebSite.ResetText()

        Me.bCompanyUsed = False
        Me.bAllBnkSupCusOrgDiscon = False
        Me.bDisconCompany = False
        Me.bDataChanged = False
        Me.bReset = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid filter from chkAllOrganization and sGroup and reloads it. An sGroup value
    ''' that matches no case keeps the previous group filter.
    ''' </summary>
    Private Sub batReload_grdCompany()
        With Me.grdCompany
            If chkAllOrganization.Checked Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            End If

            Select Case sGroup
                Case "radUnspecified"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.UnSpecified
                Case "radBankNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Supplier
                Case "radCustomerNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Customer
                Case "radOrganizationNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Organization
                Case "radAll"
                    .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
            End Select
            .LoadCompany()
        End With
    End Sub

    ''' <summary>
    ''' Applies the column style for sRadioButton, reloads the grid, repositions the current row and
    ''' translates the form again, because reloading resets the grid's columns and captions.
    ''' </summary>
    Private Sub batShowColumn_Translate()
        With Me.grdCompany
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Contact
            End Select

            .LoadCompany()
            If .VisibleRowCount > 0 Then
                ' Arguments are the previous row index and the last valid index, RowCount - 1;
                ' e.g. with 5 rows the upper bound passed is 4.
                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End If

        End With
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
    End Sub

    ''' <summary>
    ''' Saves the lookup names and the communication record that the company row refers to, before
    ''' 增公司 or 改公司 runs. Each step adds the typed name, reloads the combo only if the call reports
    ''' pbSuccess, then selects the ID that clsEagle reports.
    ''' </summary>
    Private Sub batSupportAdd()
        Me.bErrorCaught = False
        ' Raised so that selecting country, state and city below does not start the cascading
        ' handlers, which would overwrite the values the user typed.
        Me.bSupportAdd = True
        Try
            With fcbFieldName
                ' sSupportName records the current step, so the error message says which lookup or
                ' record failed.
                sSupportName = "Field"
                clsEagle.增領域名稱(Me.fcbFieldName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piFieldID
            End With
            With fcbCountryName
                sSupportName = "Country"
                clsEagle.增國家名稱(Me.fcbCountryName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCountryID
            End With
            With Me.fcbStateName
                sSupportName = "State"
                clsEagle.增州名稱(Me.fcbStateName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piStateID
            End With
            With Me.fcbCityName
                sSupportName = "City"
                clsEagle.增城市名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCityID
            End With
            sSupportName = "Communication"
            ' The mail address is built from the saved city, state and country texts and the
            ' chosen format, and it is stored with the communication record.
            Me.tMailAddress = clsNebula.組地址(Me.txtPlace.Text, Me.txtPostalCode.Text, Me.fcbCityName.Text, _
                                Me.fcbStateName.Text, Me.fcbCountryName.Text, CType(Me.afbAddressFormat.SelectedIndex, Byte), sComma)
            If iCommunicationID = 0 Then
                clsEagle.增通訊(Me.txtPlace.Text, Me.txtPostalCode.Text, Me.fcbCityName.SelectedValue, Me.fcbStateName.SelectedValue, _
                                Me.fcbCountryName.SelectedValue, Me.txtWebSite.Text, Me.txtPhoneNo.Text, Me.txtHandphone.Text, _
                                Me.txtFaxNo.Text, Me.txtEmail.Text, Me.tMailAddress, CType(Me.afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
                ' The new ID is kept, so btnAdd_Click links the company to this communication
                ' record.
                iCommunicationID = clsEagle.piCommunicationID
            Else
                clsEagle.改通訊(iCommunicationID, Me.txtPlace.Text, Me.txtPostalCode.Text, Me.fcbCityName.SelectedValue, Me.fcbStateName.SelectedValue, _
                                Me.fcbCountryName.SelectedValue, Me.txtWebSite.Text, Me.txtPhoneNo.Text, Me.txtHandphone.Text, _
                                Me.txtFaxNo.Text, Me.txtEmail.Text, Me.tMailAddress, CType(Me.afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
            End If
        Catch ex As Exception
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            ' The callers check this flag and abort the company write, showing their own message
            ' as well.
            Me.bErrorCaught = True
        End Try
        ' Placed after Try so the suppression ends whether or not a step failed.
        Me.bSupportAdd = False
    End Sub
#End Region

#Region " Button Click "
    ''' <summary>
    ''' Starts a new entry: clears the fields and switches the buttons to add mode.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()

        Me.sbrDataGuard()
        sbrVariable()

        Me.dcbCompanyName.Focus()
    End Sub

    ''' <summary>
    ''' Saves the lookups and the communication record first, then inserts the company using the
    ''' communication ID that batSupportAdd produced.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        batSupportAdd()

        If Not Me.bErrorCaught Then
            clsEagle.增公司(iCommunicationID, Me.fcbFieldName.SelectedValue, Me.txtCompanyCode.Text, Me.dcbCompanyName.Text, _
            Me.dcbCompanyBranch.Text, txtRegistrationNo.Text, Me.txtCompanyNote.Text, Me.chkDisconCompany.Checked, EagleClass.ePOP.ALL)

            If clsEagle.pbSuccess Then
                ' The distinct name and branch lists are reloaded only when the saved text is not
                ' already in them, which avoids a reload for every save.
                If Not dcbCompanyName.Items.Contains(Me.dcbCompanyName.Text) Then Me.dcbCompanyName.LoadDistinctData()
                If Not dcbCompanyBranch.Items.Contains(Me.dcbCompanyBranch.Text) Then Me.dcbCompanyBranch.LoadDistinctData()

                With Me.grdCompany
                    .LoadCompany()
                    ' Moves the grid to its last row, then clears the fields for the next entry.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                batReset()
                sbrDataGuard()
                sbrVariable()

                Me.dcbCompanyName.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, new Company adding aborted!"))
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Add, but updates the company under iCompanyID and stays on it: the grid is
    ''' reloaded near its previous row and the fields are refilled from that row.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()

        If Not Me.bErrorCaught Then
            clsEagle.改公司(Me.iCompanyID, iCommunicationID, Me.fcbFieldName.SelectedValue, Me.txtCompanyCode.Text, Me.dcbCompanyName.Text, Me.dcbCompanyBranch.Text, _
            Me.txtRegistrationNo.Text, Me.txtCompanyNote.Text, Me.chkDisconCompany.Checked, True, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                If Not dcbCompanyName.Items.Contains(Me.dcbCompanyName.Text) Then Me.dcbCompanyName.LoadDistinctData()
                If Not dcbCompanyBranch.Items.Contains(Me.dcbCompanyBranch.Text) Then Me.dcbCompanyBranch.LoadDistinctData()

                With Me.grdCompany
                    .LoadCompany()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                sbrToText_CompanyGrid()
                Me.bDataChanged = False
                sbrDataGuard()
                sbrVariable()

                Me.grdCompany.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Company correction aborted!"))
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the grid's name and branch, then deletes iCompanyID.
    ''' sbrDataGuard enables this button only for a company that is not used.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            Me.mbrOkCancel = MsgBox(.譯句子("Company: ") & grdCompany.psCompanyName & vbCr & .譯句子("Branch: ") & grdCompany.psCompanyBranch & vbCr & .譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Company"))
            If Me.mbrOkCancel = MsgBoxResult.Ok Then
                clsEagle.刪公司(iCompanyID, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    Me.grdCompany.LoadCompany()
                    ' After deletion the fields show whichever row the reloaded grid has made
                    ' current.
                    sbrToText_CompanyGrid()
                    Me.bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    Me.grdCompany.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    'OpenEditor
    Private Sub btnEditCityName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCityName.Click
        Me.iLastCityID = Me.fcbCityName.SelectedValue
        Dim myfrmCommonEditor As New frmCommonEditor
        With myfrmCommonEditor
            .Icon = Me.Icon

            .riIdentity = Me.fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")

            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName
            .ShowDialog()
        End With
        ' The list is reloaded only if the editor reports a change.
        If myfrmCommonEditor.rbChanged Then
            Me.fcbCityName.LoadDataSet()
            Me.fcbCityName.SelectedValue = Me.iLastCityID
        End If
    End Sub

    Private Sub btnEditStateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click
        Me.iLastStateID = Me.fcbStateName.SelectedValue
        Dim myfrmCommonEditor As New frmCommonEditor
        With myfrmCommonEditor
            .Icon = Me.Icon

            .riIdentity = Me.fcbStateName.SelectedValue
            .rsFormText = clsEagle.譯句子("State Editor ")

            .rsColumnName = clsEagle.譯句子("State")
            .EditColumn = frmCommonEditor.eColumnName.StateName
            .ShowDialog()
        End With
        If myfrmCommonEditor.rbChanged Then
            Me.fcbStateName.LoadDataSet()
            Me.fcbStateName.SelectedValue = Me.iLastStateID
        End If
    End Sub

    Private Sub btnEditCountryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        Me.iLastCountryID = Me.fcbCountryName.SelectedValue
        Dim myfrmCommonEditor As New frmCommonEditor
        With myfrmCommonEditor
            .Icon = Me.Icon

            .riIdentity = Me.fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")

            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName
            .ShowDialog()
        End With
        If myfrmCommonEditor.rbChanged Then
            Me.fcbCountryName.LoadDataSet()
            Me.fcbCountryName.SelectedValue = Me.iLastCountryID
        End If
    End Sub

    Private Sub btnEditFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click
        Me.iLastFieldID = Me.fcbFieldName.SelectedValue
        Dim myfrmCommonEditor As New frmCommonEditor
        With myfrmCommonEditor
            .Icon = Me.Icon

            .riIdentity = Me.fcbFieldName.SelectedValue
            .rsFormText = clsEagle.譯句子("Field Editor ")

            .rsColumnName = clsEagle.譯句子("Field")
            .EditColumn = frmCommonEditor.eColumnName.FieldName
            .ShowDialog()
        End With
        If myfrmCommonEditor.rbChanged Then
            Me.fcbFieldName.LoadDataSet()
            Me.fcbFieldName.SelectedValue = Me.iLastFieldID
        End If
    End Sub

    ''' <summary>
    ''' Fills the fields from a record picked in the importer. bImport stays True for the whole
    ''' operation, so neither the reset nor the filling marks the data as changed or starts the
    ''' lookup cascades. An riMasterID of -1 is treated as nothing picked.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Me.bImport = True
        Dim myfrmMasterImporter As New frmMasterImporter()
        With myfrmMasterImporter
            .Icon = Me.Icon

            .Text = clsEagle.譯句子("Import To Company")

            .ShowDialog()

            If Not .riMasterID = -1 Then
                ' Resets the form before filling it, so fields that the import leaves untouched
                ' are blank and not left over from the previous record.
                btnNext.PerformClick()
                sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
            End If
        End With
        Me.bImport = False
        ' Run after bImport is cleared; an imported company leaves iCompanyID set to its ID, which
        ' puts the buttons into edit mode, while an imported individual leaves it at 0 (add mode).
        sbrDataGuard()
        sbrVariable()

        Me.btnAdd.Focus()
    End Sub

    ''' <summary>
    ''' Passes the current company and communication IDs to the in-charge dialog, then refreshes the
    ''' fields from the grid, because the dialog may have changed the linked data.
    ''' </summary>
    Private Sub btnIncharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncharge.Click
        Dim myfrmIncharge As New frmIncharge()
        With myfrmIncharge
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Company In-Charge")
            .riCompanyID = iCompanyID
            .riCompanyCmmID = iCommunicationID
            .pnlName.Text = clsEagle.譯句子("Company : ") & grdCompany.psCompanyName
            .pnlBranch.Text = clsEagle.譯句子("Branch / Division : ") & grdCompany.psCompanyBranch

            .ShowDialog()
        End With
        Me.sbrToText_CompanyGrid()
        sbrDataGuard()
        sbrVariable()
    End Sub
#End Region

#Region " Data Control "
    ''' <summary>
    ''' Copies the grid's current row into the fields and IDs. bToTextSub is raised so that setting
    ''' the controls does not mark changes, and it is cleared only after bDataChanged is forced back
    ''' to False.
    ''' </summary>
    Private Sub sbrToText_CompanyGrid()
        Me.bToTextSub = True
        With Me.grdCompany
            .TransferToVariable()

            With Me.grdCompany
                Me.grdCompany.CaptionText = clsEagle.譯句子("Company: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
                iCompanyID = .piCompanyID
                iCommunicationID = .piCommunicationID

                ' Both status flags are queried from the database for every row shown and drive
                ' the Delete and Discontinue controls in sbrDataGuard.
                bCompanyUsed = clsEagle.查公司已使用(iCompanyID)
                bAllBnkSupCusOrgDiscon = clsEagle.查全部銀行供應商客組織戶已中止(iCompanyID)

                txtCompanyCode.Text = .psCompanyCode
                ' With no company in the current row (ID 0 or below, e.g. an empty grid), the
                ' name, branch and field combos are cleared instead of being set.
                If iCompanyID > 0 Then
                    Me.fcbFieldName.SelectedValue = .piFieldID
                    Me.dcbCompanyName.Text = .psCompanyName
                    Me.dcbCompanyBranch.Text = .psCompanyBranch
                Else
                    Me.fcbFieldName.ResetBox()
                    Me.dcbCompanyName.ResetBox()
                    Me.dcbCompanyBranch.ResetBox()
                End If
                txtRegistrationNo.Text = .psRegistrationNo
                chkDisconCompany.Checked = .pbDisconCompany
                txtCompanyNote.Text = .ptCompanyNote

                txtPlace.Text = .ptPlace
                txtPostalCode.Text = .psPostalCode
                tMailAddress = .ptMailAddress
                ' A saved company uses its own stored address format; otherwise the format falls
                ' back to the option default.
                If Me.iCompanyID > 0 Then
                    Me.afbAddressFormat.SelectedIndex = .piAddressFormat
                Else
                    Me.afbAddressFormat.SelectedIndex = Me.iAddressFormat
                End If
                Me.fcbCityName.SelectedValue = .piCityID
                Me.fcbStateName.SelectedValue = .piStateID
                Me.fcbCountryName.SelectedValue = .piCountryID
                Me.txtPhoneNo.Text = .psPhoneNo
                Me.txtFaxNo.Text = .psFaxNo
                Me.txtEmail.Text = .psEmail
                Me.txtHandphone.Text = .psHandPhone
                Me.txtWebSite.Text = .psWebSite
            End With
        End With

        Me.bDataChanged = False
        Me.bToTextSub = False
    End Sub

    ''' <summary>
    ''' Maps an individual's personal data onto the company fields (given name as code, full name as
    ''' name, identity number as registration number) with iCompanyID 0, or loads a company under
    ''' its own ID. Either way, the communication record whose ID was left by that read is then
    ''' loaded.
    ''' </summary>
    Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Integer, ByVal _MasterID As Integer, ByVal _IsIndividual As Boolean)
        With clsEagle
            If _IsIndividual Then
                .讀人物(_MasterID)
                Me.iCompanyID = 0
                Me.fcbFieldName.SelectedValue = 0
                Me.txtCompanyCode.Text = .psGivenName
                Me.dcbCompanyName.Text = .psFullName
                Me.dcbCompanyBranch.ResetText()
                Me.txtRegistrationNo.Text = .psIdentityNo
                Me.txtCompanyNote.Text = .ptPersonNote
            Else
                .讀公司(_MasterID)
                Me.iCompanyID = _MasterID
                Me.fcbFieldName.SelectedValue = .piFieldID
                Me.txtCompanyCode.Text = .psCompanyCode
                Me.dcbCompanyName.Text = .psCompanyName
                Me.dcbCompanyBranch.Text = .psCompanyBranch
                Me.txtRegistrationNo.Text = .psRegistrationNo
                Me.txtCompanyNote.Text = .ptCompanyNote
            End If
            Me.iCommunicationID = .piCommunicationID
            .讀通訊(iCommunicationID)
            Me.fcbCityName.SelectedValue = .piCityID
            Me.fcbStateName.SelectedValue = .piStateID
            Me.fcbCountryName.SelectedValue = .piCountryID
            Me.txtPlace.Text = .ptPlace
            Me.txtPostalCode.Text = .psPostalCode
            Me.txtPhoneNo.Text = .psPhoneNo
            Me.txtFaxNo.Text = .psFaxNo
            Me.txtEmail.Text = .psEmail
            Me.txtHandphone.Text = .psHandphone
            Me.txtWebSite.Text = .psWebSite
            Me.tMailAddress = .ptMailAddress
            Me.afbAddressFormat.SelectedIndex = .piAddressFormat

        End With
    End Sub

    ''' <summary>
    ''' Needs a company name and at least one of Place, Website or Email. And binds tighter than Or,
    ''' so a blank name alone is an error; e.g. a name with only Email filled passes.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If Me.dcbCompanyName.IsBlank Or Trim(Me.txtPlace.Text) = "" And Trim(Me.txtWebSite.Text) = "" And Trim(Me.txtEmail.Text) = "" Then
            fxDataError = True
        Else
            fxDataError = False
        End If
    End Function

    'turn on or close the accessbility of editing button
    Private Sub sbrDataGuard()
        ' Does nothing while fields are being filled or reset, or before Load finishes; callers
        ' therefore re-run it after those steps end.
        If Not Me.bToTextSub And Not Me.bReset And Me.bNotInitialize Then
            ' New entry: Add depends on the data check, Correct, Delete and In-Charge are off, and
            ' Discontinue may be ticked freely.
            If Me.iCompanyID <= 0 Then
                Me.chkDisconCompany.Enabled = True
                Me.btnIncharge.Enabled = False
                If fxDataError() Then
                    Me.btnAdd.Enabled = False
                Else
                    Me.btnAdd.Enabled = True
                End If
                Me.btnCorrect.Enabled = False
                Me.btnDelete.Enabled = False
            Else
                ' Existing company: Discontinue can be changed only when all linked banks,
                ' suppliers, customers and organizations are discontinued, and Delete only when
                ' the company is not used, e.g. a used company leaves only Correct and In-Charge
                ' available.
                If Me.bAllBnkSupCusOrgDiscon Then Me.chkDisconCompany.Enabled = True Else Me.chkDisconCompany.Enabled = False
                Me.btnIncharge.Enabled = True
                Me.btnAdd.Enabled = False
                If fxDataError() Then
                    Me.btnCorrect.Enabled = False
                Else
                    Me.btnCorrect.Enabled = True
                End If
                If Me.bCompanyUsed Then
                    Me.btnDelete.Enabled = False
                Else
                    Me.btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub
#End Region

End Class
