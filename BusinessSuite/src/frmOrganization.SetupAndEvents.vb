' Sets up the organization form and tracks edits on it. On Load, connection settings from
' mdiBusinessSuite are copied into clsEagle, clsMDI, the lookup combo boxes and the grid, and the
' lists and the first grid row are loaded. Only after that is bNotInitialize raised. Most handlers
' check that flag together with bReset, bImport, bToTextSub or bSupportAdd, so values the code
' fills in are not counted as user edits. User edits set bDataChanged, and Closing checks it to
' ask before unsaved changes are lost.
#Region " Imports "

Imports RalleTro
Imports EagleControlLibrary
Imports System.ComponentModel
#End Region

Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form

#Region " Sub Routine "

    '==========================================================================================
    '   Sub Routine: sbrVariable
    '==========================================================================================
    Private Sub sbrVariable()
        ' Only when mdiBusinessSuite.DESIGN is on, the caption is replaced with the current
        ' organization, city, state, country, company and communication IDs. Each handler calls
        ' this after changing data, so the caption follows the record.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "OrgID:" & iOrganizationID & _
                    "   CtyID:" & fcbCityName.SelectedValue & _
                    "   StaID:" & fcbStateName.SelectedValue & _
                    "   CouID:" & fcbCountryName.SelectedValue & _
                    "   ComID:" & iCompanyID & _
                    "   CmmID:" & iCommunicationID
        End If
    End Sub

    '==========================================================================================
    '   Sub Routine: sbrApplyOption
    '==========================================================================================
    Private Sub sbrApplyOption()
        ' Apply Eagle Option
        With clsEagle
            ' The clsEagle connection values are set before any clsEagle lookup in this form,
            ' starting with the 取選擇值 option reads below.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            iAddressFormat = .取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
            sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
            ' bmm picks the unit. When it is true, only the measurement word is set and the
            ' designer's limits on the size boxes stay as they are.
            bmm = .取選擇值("radmm", mdiBusinessSuite.ORGANIZATION_ID)

            If bmm Then
                sMeasurement = clsEagle.譯句子("mm")
            Else
                sMeasurement = clsEagle.譯句子("Inch")
                ' change label to inch
                lblUnit.Text = clsEagle.譯句子("Unit(Inch)")
                ' In inch mode, all ten logo, artistic name, accreditor, certification body and
                ' trade mark size boxes get 3 decimal places and a maximum of 21.65. The mm branch
                ' changes none of them.
                nudLogoWidth.DecimalPlaces = 3
                nudLogoWidth.Maximum = CDec(21.65)
                nudLogoHeight.DecimalPlaces = 3
                nudLogoHeight.Maximum = CDec(21.65)
                nudArtisticNameWidth.DecimalPlaces = 3
                nudArtisticNameWidth.Maximum = CDec(21.65)
                nudArtisticNameHeight.DecimalPlaces = 3
                nudArtisticNameHeight.Maximum = CDec(21.65)
                nudAccreditorWidth.DecimalPlaces = 3
                nudAccreditorWidth.Maximum = CDec(21.65)
                nudAccreditorHeight.DecimalPlaces = 3
                nudAccreditorHeight.Maximum = CDec(21.65)
                nudCertificationBodyWidth.DecimalPlaces = 3
                nudCertificationBodyWidth.Maximum = CDec(21.65)
                nudCertificationBodyHeight.DecimalPlaces = 3
                nudCertificationBodyHeight.Maximum = CDec(21.65)
                nudTradeMarkWidth.DecimalPlaces = 3
                nudTradeMarkWidth.Maximum = CDec(21.65)
                nudTradeMarkHeight.DecimalPlaces = 3
                nudTradeMarkHeight.Maximum = CDec(21.65)
            End If
        End With

        ' Apply MDI Option
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' clsMDI gets the same connection values plus the help tip dataset, which
            ' sbrScanControl later uses through 載幫助.
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With afbAddressFormat
            ' The list is filled first, so the SelectedIndex assignment on the next line refers to
            ' an item the list actually holds.
            .LoadAddressFormat()
            .SelectedIndex = iAddressFormat
        End With
    End Sub

    '==========================================================================================
    '   Sub Routine: sbrApplyConfig
    '==========================================================================================
    Private Sub sbrApplyConfig()
        ' Load on FieldName Field (Full Load)
        With fcbFieldName
            ' Every lookup control below follows one pattern: connection values, then the display
            ' field, then the load call. The load has to come last because it depends on the
            ' values set before it.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' Load on Currency Field (Full Load)
        With fcbCurrencyName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CurrencyCountry
            .LoadDataSet()
        End With

        ' Load City Name Field (Full Load)
        With fcbCityName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CityName
            .LoadDataSet()
        End With

        ' Load State Name Field (Full Load)
        With fcbStateName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.StateName
            .LoadDataSet()
        End With

        ' Load Country Name Field (Full Load)
        With fcbCountryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        ' Load Organization Name Field
        With dcbOrganizationName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = DistinctComboBox.eField.OrganizationName
            .LoadDistinctData()
        End With

        ' Load Organization Branch Field
        With dcbOrganizationBranch
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = DistinctComboBox.eField.OrganizationBranch
            .LoadDistinctData()
        End With

        ' Load Organization Grid
        With grdOrganization
            ' The grid only gets its connection and starting column style here. Its rows are
            ' loaded later in the Load handler by LoadOrganization.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = OrganizationGrid.eGridStyle.Particular
        End With
    End Sub

    '==========================================================================================
    '   Sub Routine: sbrControlSetting
    '==========================================================================================
    Private Sub sbrControlSetting()
        ' Only top-level controls are walked here. sbrScanControl recurses into the nested ones.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    
    '==========================================================================================
    '   Sub Routine: sbrScanControl
    '==========================================================================================
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Every control visited gets a tooltip, containers included. The text comes from
            ' clsMDI.載幫助, keyed by this form's name and the control's name, and is then passed
            ' through clsEagle.譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' The code descends only when the control's exact runtime type is listed in
            ' clsMDI.ContainerType. Array.IndexOf compares Type objects, so a subclass of a listed
            ' container type does not match, and its children are skipped.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " Event "
    ''' <summary>
    ''' The order matters. Options and config must come before translation and the grid load.
    ''' bNotInitialize stays false until the first row is shown, so handlers triggered by this setup
    ''' do nothing. bDataChanged is cleared at the end.
    ''' </summary>
    Private Sub frmOrganizationLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' gBlankImage is read from picLogo before the first record is shown.
        gBlankImage = fxReadPictureBoxToImage(picLogo)
        grdOrganization.LoadOrganization()

        ' Make value generated
        bNotInitialize = True
        ' This runs after bNotInitialize is raised, so the grid-gated paths are active from here
        ' on.
        sbrToText_OrganizationGrid()
        sRadioButton = "radParticular"

        ' The demo notice appears only outside design mode. The "Demo" config entry is used
        ' directly as the condition.
        If mdiBusinessSuite.CONFIG_HASHTABLE("Demo") And Not mdiBusinessSuite.DESIGN Then _
            MsgBox(clsEagle.譯句子("Demo database, some function disabled."))
        ' Cleared after all setup is done, so that opening the form never counts as an unsaved
        ' change when the Closing handler checks.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        dcbOrganizationName.Focus()
    End Sub

    '==========================================================================================
    '   Event: Windows Closing
    '==========================================================================================
    Private Sub frmOrganizationLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The close is cancelled only if the user answers No. Every path that lets the form close
        ' removes its name from FORM_OPEN_ARRAYLIST.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    '==========================================================================================
    '   Event: Data Grid Current Cell Changed
    '==========================================================================================
    Private Sub grdOrganization_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOrganization.CurrentCellChanged
        ' Acts only when the grid is not loading its dataset and the form is initialized. Setting
        ' bCellChange tells the MouseUp that follows a click that the row has already been loaded.
        If grdOrganization.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_OrganizationGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    '==========================================================================================
    '   Event: Data Grid Mouse Up 
    '==========================================================================================
    Private Sub grdOrganization_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdOrganization.MouseUp
        ' Example: clicking a new row fires CurrentCellChanged, which loads the row and sets the
        ' flag, so MouseUp skips the load and clears the flag. Clicking the row that is already
        ' current fires no cell change, so MouseUp loads the row itself.
        If Not bCellChange Then
            sbrToText_OrganizationGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    '==========================================================================================
    '   Event: Data Grid Size Changed
    '==========================================================================================
    Private Sub grdOrganization_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOrganization.SizeChanged
        With grdOrganization
            ' Reapplies the column style chosen by sRadioButton after a resize. An unrecognized
            ' value leaves the style unchanged, while batShowColumn_Translate falls back to
            ' Particular in that case.
            If bNotInitialize Then
                Select Case sRadioButton
                    Case "radParticular"
                        .ShowColumn = OrganizationGrid.eGridStyle.Particular
                    Case "radLocation"
                        .ShowColumn = OrganizationGrid.eGridStyle.Location
                    Case "radContact"
                        .ShowColumn = OrganizationGrid.eGridStyle.Contact
                End Select
            End If
        End With
    End Sub

    Private Sub grdOrganization_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOrganization.Leave
        ' Clears a bCellChange left set by a cell change that had no MouseUp after it, such as
        ' keyboard movement. Otherwise the next click's reload would be skipped.
        bCellChange = False
    End Sub

    Private Sub dcbOrganizationName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbOrganizationName.SelectedIndexChanged, dcbOrganizationBranch.SelectedIndexChanged
        ' Shared by the name and branch boxes. Runs only for changes both boxes report as not made
        ' by the system, after setup, and outside reset, import and row loading.
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbOrganizationName.NotSystemChange And dcbOrganizationBranch.NotSystemChange Then
            With clsEagle
                ' The lookup runs only while iOrganizationID is -1. A result above 0 fills the
                ' form from the stored company and its communication record. A result of 0 shows a
                ' message and clicks Next. Any other value changes nothing. After a result of 0 or
                ' above, later edits to the name or branch skip the lookup.
                If iOrganizationID = -1 Then
                    iCompanyID = .取公司證(dcbOrganizationName.Text, dcbOrganizationBranch.Text)
                    iOrganizationID = .取公司之組織證(iCompanyID)
                    If iOrganizationID > 0 Then
                        .讀公司(iCompanyID)
                        fcbFieldName.SelectedValue = .piFieldID
                        txtOrganizationCode.Text = .psCompanyCode
                        txtRegistrationNo.Text = .psRegistrationNo
                        txtOrganizationNote.Text = .ptCompanyNote
                        chkDisconOrganization.Checked = .pbDisconCompany

                        iCommunicationID = .piCommunicationID
                        ' 讀通訊 must run before the following properties are read, because they are
                        ' taken from this communication record. tMailAddress is kept in a
                        ' variable, not in a control.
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

                    ElseIf iOrganizationID = 0 Then
                        MsgBox(clsEagle.譯句子("Can't add head quarter to Branch"))
                        btnNext.PerformClick()
                    End If
                End If
            End With
            ' The data is marked changed every time the guard passes, whether or not a lookup ran.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    '==========================================================================================
    '   Event: Company Information Panel City Name Field Selected Index Changed
    '==========================================================================================
    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
        If fcbCityName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            ' The state comes from the city. If the city has state ID 0, the country is taken from
            ' the city instead. Otherwise the country is left to the state handler.
            fcbStateName.SelectedValue = clsEagle.取城市之州證(fcbCityName.SelectedValue)
            If clsEagle.取城市之州證(fcbCityName.SelectedValue) = 0 Then 'City name no belong to any state
                fcbCountryName.SelectedValue = clsEagle.取城市之國家證(fcbCityName.SelectedValue)
            End If

            sbrCreateLocationContact()
            ' bReset is not part of the outer guard here, so during a reset the location contact
            ' is still rebuilt but the record is not marked changed. The state handler works the
            ' same way.
            If Not bReset And Not bToTextSub Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    '==========================================================================================
    '   Event: Company Information Panel State Name Field Selected Index Changed
    '==========================================================================================
    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            fcbCountryName.SelectedValue = clsEagle.取州之國家證(fcbStateName.SelectedValue)
            sbrCreateLocationContact()
            If Not bReset And Not bToTextSub Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    '==========================================================================================
    '   Event: Company Information Panel Country Name Field Selected Index Changed
    '==========================================================================================
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bReset And Not bSupportAdd Then
            ' Picking a country sets the address format from that country. Unlike the city and
            ' state handlers, this one is skipped entirely during a reset.
            afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(fcbCountryName.SelectedValue)
            sbrCreateLocationContact()
            bDataChanged = True
            sbrVariable()
        End If
    End Sub

    '==========================================================================================
    '   Event: Tab Page Selected Index Changed
    '==========================================================================================
    Private Sub tbcCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcOrganization.SelectedIndexChanged
        If bNotInitialize Then
            ' Switching tabs reapplies the grid column style and runs the form-wide clsMDI
            ' translation again.
            batShowColumn_Translate()
        End If
    End Sub

    '==========================================================================================
    '   Event: Logo Image Text Changed
    '==========================================================================================
    Private Sub nudForImage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLogoWidth.TextChanged, nudLogoHeight.TextChanged, nudArtisticNameWidth.TextChanged, nudArtisticNameHeight.TextChanged, nudAccreditorWidth.TextChanged, nudAccreditorHeight.TextChanged, nudCertificationBodyHeight.TextChanged, nudCertificationBodyWidth.TextChanged, nudTradeMarkHeight.TextChanged, nudTradeMarkWidth.TextChanged
        ' Fires on every text change in any of the ten size boxes. It resizes the images, marks
        ' the data changed and re-runs sbrDataGuard.
        If bNotInitialize And Not bImport And Not bReset And Not bToTextSub Then
            sbrImageResize()
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    '==========================================================================================
    '   Event: Person Data Grid View Check Changed
    '==========================================================================================
    Private Sub radPersonView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        If bNotInitialize Then
            ' CheckedChanged fires for the button being unchecked as well as the one being
            ' checked. Only the checked one records its name, so the columns switch once per
            ' selection.
            If CType(sender, RadioButton).Checked Then
                sRadioButton = DirectCast(sender, Control).Name
                batShowColumn_Translate()
            End If
        End If
    End Sub

    Private Sub chkLetterHeadImage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLetterHeadImage.CheckedChanged
        ' Enables or disables the image group box and all ten size boxes together. There is no
        ' bNotInitialize check, so this also runs when the checkbox is set during loading.
        If chkLetterHeadImage.Checked Then
            gbxUpdateImage.Enabled = True
            nudLogoWidth.Enabled = True
            nudLogoHeight.Enabled = True
            nudArtisticNameWidth.Enabled = True
            nudArtisticNameHeight.Enabled = True
            nudAccreditorWidth.Enabled = True
            nudAccreditorHeight.Enabled = True
            nudCertificationBodyWidth.Enabled = True
            nudCertificationBodyHeight.Enabled = True
            nudTradeMarkWidth.Enabled = True
            nudTradeMarkHeight.Enabled = True
        Else
            gbxUpdateImage.Enabled = False
            nudLogoWidth.Enabled = False
            nudLogoHeight.Enabled = False
            nudArtisticNameWidth.Enabled = False
            nudArtisticNameHeight.Enabled = False
            nudAccreditorWidth.Enabled = False
            nudAccreditorHeight.Enabled = False
            nudCertificationBodyWidth.Enabled = False
            nudCertificationBodyHeight.Enabled = False
            nudTradeMarkWidth.Enabled = False
            nudTradeMarkHeight.Enabled = False
        End If
    End Sub

    '==========================================================================================
    '   Event: Location Contact Organization
    '==========================================================================================
    Private Sub AddressContact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.TextChanged, txtPostalCode.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtHandphone.TextChanged, txtEmail.TextChanged, txtWebSite.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged, afbAddressFormat.SelectedIndexChanged
        ' Any address or contact edit rebuilds the location contact text. Several of these
        ' controls are also handled by Mandate_TextChanged, GeneralComboBox_Changed or
        ' GeneralText_Changed, so one change can run more than one handler.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bImport Then
            sbrCreateLocationContact()
            bDataChanged = True
        End If
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' The help address is built from DOMAIN, PRODUCT_ID, PRODUCT_VERSION and a fixed topic
            ' number, and Process.Start opens it with the default handler. If that fails, the same
            ' address is shown in the message so it can be opened by hand.
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=82")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=82' with other browser")
        End Try
    End Sub

    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged, txtWebSite.TextChanged, txtPlace.TextChanged, dcbOrganizationName.TextChanged
        ' Unlike the general change handlers, this one also re-runs sbrDataGuard at once. For the
        ' name box, dcbOrganizationName.NotResetBox must also be true.
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbOrganizationName.NotResetBox Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    '==========================================================================================
    '   Event: General Combo Box Changed
    '==========================================================================================
    Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbOrganizationBranch.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged, fcbFieldName.TextChanged, fcbFieldName.SelectedIndexChanged, fcbCurrencyName.SelectedIndexChanged
        ' Only sets the changed flag. sbrDataGuard is not refreshed here.
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    '==========================================================================================
    '   Event: General Text Changed
    '==========================================================================================
    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostalCode.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtHandphone.TextChanged, txtOrganizationCode.TextChanged, txtOrganizationNote.TextChanged, txtRegistrationNo.TextChanged, chkDisconOrganization.CheckedChanged, txtLocationContact.TextChanged
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    '==========================================================================================
    '   Event: Picture Click
    '==========================================================================================
    Private Sub picPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click, picArtisticName.Click, picAccreditor.Click, picCertificationBody.Click, picTradeMark.Click
        ' Records which picture box was clicked and a label for it, then re-runs sbrDataGuard. A
        ' name not listed leaves sTargetPicture as it was.
        picTargetPicture = CType(sender, PictureBox)
        With picTargetPicture
            Select Case .Name
                Case "picLogo" : sTargetPicture = "Logo"
                Case "picArtisticName" : sTargetPicture = "Artistic Name"
                Case "picAccreditor" : sTargetPicture = "Accreditor"
                Case "picCertificationBody" : sTargetPicture = "Certification Body"
                Case "picTradeMark" : sTargetPicture = "Trade Mark"
            End Select
        End With
        sbrDataGuard()
    End Sub

    '==========================================================================================
    '   Event: Change Label
    '==========================================================================================
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' The modal label editor is given this form to scan. Only a non-empty new text is applied.
        ' clsEagle.Translate is then reset from TRANSLATE_DATASET, and a reverse change also
        ' reapplies the grid columns. Dispose is called because a form shown with ShowDialog is
        ' not disposed when it closes.
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then batShowColumn_Translate()
            End If
            .Dispose()
        End With
    End Sub

    '==========================================================================================
    '   Event: Help
    '==========================================================================================
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            ' The help entry is read with the form name as both keys. The name and status panels
            ' are filled only when the grid shows at least one row.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If grdOrganization.VisibleRowCount > 0 Then
                With .pnlName
                    ' With no branch the panel shows just the company name. Otherwise it shows the
                    ' name followed by the branch in parentheses.
                    If grdOrganization.psCompanyBranch = "" Then
                        .Text = grdOrganization.psCompanyName
                    Else
                        .Text = grdOrganization.psCompanyName & " (" & grdOrganization.psCompanyBranch & ")"
                    End If
                End With

                With .pnlStatus1
                    If bDisconCompanyPerson Then
                        .Text = clsEagle.譯句子("Company Discontinued")
                    Else
                        .Text = clsEagle.譯句子("Still continue")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add if imported Company was Discontinued")
                End With

                With .pnlStatus2
                    If bOrganizationActive Then
                        .Text = clsEagle.譯句子("Organization active")
                    Else
                        .Text = clsEagle.譯句子("Organization inactive")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Discontinued if active")
                End With
            End If

            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

#Region " User Function "

    '==========================================================================================
    '   User Sub Routine: batShowColumn_Translate
    '==========================================================================================
    Private Sub batShowColumn_Translate()
        'Body Section
        With grdOrganization
            ' Case Else falls back to Particular. The whole form is then translated again through
            ' clsMDI on every call.
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = OrganizationGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = OrganizationGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = OrganizationGrid.eGridStyle.Contact
                Case Else
                    .ShowColumn = OrganizationGrid.eGridStyle.Particular
            End Select
        End With
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub

    '==========================================================================================
    '   ROUTINE: batSupportAdd
    '==========================================================================================
    Private Sub batSupportAdd()
        ' bSupportAdd is raised so the city, state and country handlers ignore the SelectedValue
        ' assignments below. bErrorCaught lets the caller see whether a step failed.
        bErrorCaught = False
        bSupportAdd = True

        Try
            sSupportName = "Letterhead Image."

            ' Steps run in the order Field, Country, State, City. sSupportName is updated before
            ' each one, so the catch can name the step that failed.
            With fcbFieldName
                sSupportName = "Field"
                clsEagle.增領域名稱(.Text, EagleClass.ePOP.SYSTEM)
                ' The list is reloaded only when the add succeeds, so the new entry can appear.
                ' SelectedValue is then set from the returned ID either way.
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

        Catch ex As Exception
            ' An exception stops the remaining steps. For example, a failure at State leaves City
            ' untouched. The error is not rethrown, so bSupportAdd is lowered on both paths.
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            bErrorCaught = True
        End Try

        bSupportAdd = False
    End Sub

#End Region

End Class
