' Sets up and handles events for the organization information form. On load it gives the two
' helper objects and four lookup combo boxes the shared connection settings, reads options,
' company, communication and letterhead image data, and converts stored image sizes into
' millimetres or inches. Change tracking rests on two flags: bNotInitialize becomes True only
' after loading, so only later edits set bDataChanged. The Closing handler checks bDataChanged
' before letting the form go. Clicking a picture box picks the target for the load and clear image
' buttons, and the toolbar links open web pages built from the form's fields.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro

Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form

#Region " Non-Classical "

    Private Sub sbrVariable()

    End Sub

    ''' <summary>
    ''' Connection properties are assigned before any 取選擇值 read, since each read is keyed by the
    ''' current organization ID. Assigning chkLetterHeadImage.Checked here raises its CheckedChanged
    ''' handler, so the image controls are enabled or disabled before the form is shown.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            iAddressFormat = CByte(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
            sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
            chkLetterHeadImage.Checked = .取選擇值("chkLetterHeadImage", mdiBusinessSuite.ORGANIZATION_ID)
            ' bmm decides the unit for the whole form: the size conversions in Load and the
            ' defaults in btnClearImage both branch on it.
            bmm = .取選擇值("radmm", mdiBusinessSuite.ORGANIZATION_ID)

            If bmm = True Then
                sMeasurement = "mm"
            Else
                ' Only the inch branch changes the size controls. Inch values need three decimal
                ' places and a smaller ceiling; the millimetre branch keeps whatever the designer
                ' set.
                sMeasurement = "Inch"

                '翻譯Unit
                lblUnit.Text = clsEagle.譯句子("Unit(Inch)")

                '改變NumericUpDown(nud) Decimal位置
                nudLogoWidth.DecimalPlaces = 3
                nudLogoWidth.Maximum = 21.65D
                nudLogoHeight.DecimalPlaces = 3
                nudLogoHeight.Maximum = 21.65D

                nudArtisticNameWidth.DecimalPlaces = 3
                nudArtisticNameWidth.Maximum = 21.65D
                nudArtisticNameHeight.DecimalPlaces = 3
                nudArtisticNameHeight.Maximum = 21.65D

                nudAccreditorWidth.DecimalPlaces = 3
                nudAccreditorWidth.Maximum = 21.65D
                nudAccreditorHeight.DecimalPlaces = 3
                nudAccreditorHeight.Maximum = 21.65D

                nudCertificationBodyWidth.DecimalPlaces = 3
                nudCertificationBodyWidth.Maximum = 21.65D
                nudCertificationBodyHeight.DecimalPlaces = 3
                nudCertificationBodyHeight.Maximum = 21.65D

                nudTradeMarkWidth.DecimalPlaces = 3
                nudTradeMarkWidth.Maximum = 21.65D
                nudTradeMarkHeight.DecimalPlaces = 3
                nudTradeMarkHeight.Maximum = 21.65D
            End If
        End With
        ' HelpTipDataSet has to be in place before sbrControlSetting asks clsMDI.載幫助 for tooltip
        ' text.
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Each lookup combo gets connection settings and a DisplayField before LoadDataSet. Load runs
    ''' this before assigning any SelectedValue, so the IDs read later have items to match.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbFieldName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCityName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CityName
            .LoadDataSet()
        End With
        With fcbStateName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.StateName
            .LoadDataSet()
        End With

        With fcbCountryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

    End Sub

#End Region

#Region " Control Setting "

    ''' <summary>
    ''' Walks the form's top-level controls. The nested ones are reached through sbrScanControl's
    ''' recursion.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Gives every visited control a translated tooltip, then recurses into its children. It only
    ''' descends when the control's exact runtime type is listed in clsMDI.ContainerType, because
    ''' Array.IndexOf compares Type objects by equality and a subclass of a listed container is not
    ''' matched.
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

#Region " Load "

    ''' <summary>
    ''' The order matters: options and lookup data first, then translation, then record values, and
    ''' dirty tracking switched on last. Until bNotInitialize is set, the change handlers fired by
    ''' filling the controls do not mark the form as changed.
    ''' </summary>
    Private Sub frmOrganizationLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '載入設定集
        sbrApplyOption()

        '載入下拉式選單用資料集
        sbrApplyConfig()

        '載入控制元件幫助
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        '翻譯所有控制元件屬性
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Captured before any stored image is put into picLogo, so gBlankImage keeps the
        ' designer's picture. btnClearImage later uses it to clear a picture.
        gBlankImage = fxReadPictureBoxToImage(picLogo)

#Region " Read Initial "

#Region " Read Organization & Information "

        ' The organization read supplies the company and communication IDs. Both must be copied
        ' before 讀公司 and 讀通訊 run, because those reads refill the same object.
        With clsEagle
            '讀選擇出來的組織
            .讀組織(0)
            '把ID放入區域變數, 以供日後存取
            iCommunicationID = .piCommunicationID
            iCompanyID = .piCompanyID
            txtLocationContact.Text = .ptLocationContact

            '讀公司
            .讀公司(iCompanyID)
            ' Setting SelectedValue on the lookup combos can raise their SelectedIndexChanged
            ' handlers. While loading, those handlers cannot set bDataChanged because
            ' bNotInitialize is still False.
            fcbFieldName.SelectedValue = .piFieldID
            txtOrganizationCode.Text = .psCompanyCode
            txtOrganizationName.Text = .psCompanyName
            txtOrganizationBranch.Text = .psCompanyBranch
            txtRegistrationNo.Text = .psRegistrationNo
            txtOrganizationNote.Text = .ptOrganizationNote
            txtLocationContact.Text = .ptLocationContact

            '讀通訊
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
            ' The mail address is kept in a field rather than shown in a control.
            tMailAddress = .ptMailAddress

        End With

#End Region

#Region " Read Image "

        ' Images and their sizes come from two separate reads. The size read follows the image
        ' read, so the converted sizes are in place before sbrImageResize runs.
        With clsEagle

            .讀組織標誌(0)

            Call sbrPutImageToPictureBox(picLogo, .pgLogo)
            Call sbrPutImageToPictureBox(picArtisticName, .pgArtisticName)
            Call sbrPutImageToPictureBox(picAccreditor, .pgAccreditor)
            Call sbrPutImageToPictureBox(picCertificationBody, .pgCertificationBody)
            Call sbrPutImageToPictureBox(picTradeMark, .pgTradeMark)

            .讀組織標誌尺寸(0)

            '1 Inch = 25.4mm
            If bmm = True Then
                ' Width/Height: point -> mm, ÷ 57.6
                nudLogoWidth.Value = .piLogoWidth / 57.6
                nudLogoHeight.Value = .piLogoHeight / 57.6
                nudArtisticNameWidth.Value = .piArtisticNameWidth / 57.6
                nudArtisticNameHeight.Value = .piArtisticNameHeight / 57.6
                nudAccreditorWidth.Value = .piAccreditorWidth / 57.6
                nudAccreditorHeight.Value = .piAccreditorHeight / 57.6
                nudCertificationBodyWidth.Value = .piCertificationBodyWidth / 57.6
                nudCertificationBodyHeight.Value = .piCertificationBodyHeight / 57.6
                nudTradeMarkWidth.Value = .piTradeMarkWidth / 57.6
                nudTradeMarkHeight.Value = .piTradeMarkHeight / 57.6
            Else
                ' Width/Height: point -> mm -> inch, ÷ 57.6 ÷ 25.4
                nudLogoWidth.Value = .piLogoWidth / 57.6 / 25.4
                nudLogoHeight.Value = .piLogoHeight / 57.6 / 25.4
                nudArtisticNameWidth.Value = .piArtisticNameWidth / 57.6 / 25.4
                nudArtisticNameHeight.Value = .piArtisticNameHeight / 57.6 / 25.4
                nudAccreditorWidth.Value = .piAccreditorWidth / 57.6 / 25.4
                nudAccreditorHeight.Value = .piAccreditorHeight / 57.6 / 25.4
                nudCertificationBodyWidth.Value = .piCertificationBodyWidth / 57.6 / 25.4
                nudCertificationBodyHeight.Value = .piCertificationBodyHeight / 57.6 / 25.4
                nudTradeMarkWidth.Value = .piTradeMarkWidth / 57.6 / 25.4
                nudTradeMarkHeight.Value = .piTradeMarkHeight / 57.6 / 25.4
            End If

            Call sbrImageResize()

        End With

#End Region

#End Region

        ' From here on the change handlers count edits. The explicit False clears anything the
        ' handlers may have set while loading.
        bNotInitialize = True
        bDataChanged = False
        sbrDataGuard()
        txtOrganizationName.Focus()
    End Sub

#End Region

#Region " Changed "

    ''' <summary>
    ''' A changed form closes only after confirmation. Answering No cancels the close and leaves the
    ''' form's name in FORM_OPEN_ARRAYLIST; any other path removes the name.
    ''' </summary>
    Private Sub frmOrganizationInformation_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDataChanged Then
            ' The caption is built from "Exit " plus the form text before translation, so the
            ' whole string is passed to 譯句子.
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

#Region " As Account ID & ... "

    ''' <summary>
    ''' Picking a city fills the state from that city. The country is set directly only when the
    ''' city's state ID is 0; for a nonzero state ID the country is not set here.
    ''' </summary>
    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
        If fcbCityName.NotSystemChange = True And bSupportAdd = False Then

            fcbStateName.SelectedValue = clsEagle.取城市之州證(fcbCityName.SelectedValue)

            If clsEagle.取城市之州證(fcbCityName.SelectedValue) = 0 Then fcbCountryName.SelectedValue = clsEagle.取城市之國家證(fcbCityName.SelectedValue)

            sbrCreateLocationContact()

            ' bNotInitialize indicate all controls initialized, or default
            If bNotInitialize = True Then bDataChanged = True

            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Picking a state overwrites the country with that state's country. Selecting a city can
    ''' therefore cascade through the state.
    ''' </summary>
    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange = True And bSupportAdd = False Then
            fcbCountryName.SelectedValue = clsEagle.取州之國家證(fcbStateName.SelectedValue)

            sbrCreateLocationContact()

            ' bNotInitialize indicate all controls initialized, or default
            If bNotInitialize = True Then bDataChanged = True

            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange = True And bSupportAdd = False Then
            sbrCreateLocationContact()

            ' bNotInitialize indicate all controls initialized, or default
            If bNotInitialize = True Then bDataChanged = True

            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " Image Form "

    ''' <summary>
    ''' The update group box and all ten size controls are enabled or disabled together, following
    ''' the checkbox.
    ''' </summary>
    Private Sub chkLetterHeadImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLetterHeadImage.CheckedChanged
        If chkLetterHeadImage.Checked = True Then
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

    ''' <summary>
    ''' Wired to TextChanged rather than ValueChanged, so both typed text and programmatic Value
    ''' changes resize the preview. That includes the assignments made in Load and btnClearImage.
    ''' </summary>
    Private Sub nudForImage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLogoWidth.TextChanged, _
        nudLogoHeight.TextChanged, _
        nudArtisticNameWidth.TextChanged, _
        nudArtisticNameHeight.TextChanged, _
        nudAccreditorWidth.TextChanged, _
        nudAccreditorHeight.TextChanged, _
        nudCertificationBodyWidth.TextChanged, _
        nudCertificationBodyHeight.TextChanged, _
        nudTradeMarkWidth.TextChanged, _
        nudTradeMarkHeight.TextChanged

        Call sbrImageResize()

        If bNotInitialize = True Then bDataChanged = True
    End Sub

    ' ************* Data Changed *************
    Private Sub txtOrganizationName_TextChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtOrganizationName.TextChanged, _
        txtPlace.TextChanged, _
        txtEmail.TextChanged, _
        txtWebSite.TextChanged

        If bNotInitialize Then
            Call sbrCreateLocationContact()

            ' bNotInitialize indicate all controls initialized, or default
            bDataChanged = True
            Call sbrDataGuard()
        End If
    End Sub
    ' ************* Data Changed *************
    Private Sub LocationContact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtPostalCode.TextChanged, _
            txtPhoneNo.TextChanged, _
            txtFaxNo.TextChanged, _
            txtHandphone.TextChanged, _
            fcbCountryName.TextChanged, _
            fcbStateName.TextChanged, _
            fcbCityName.TextChanged

        If bNotInitialize Then
            Call sbrCreateLocationContact()

            ' bNotInitialize indicate all controls initialized, or default
            bDataChanged = True
        End If

    End Sub

    ' ************* Data Changed *************
    Private Sub Particular_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtOrganizationCode.TextChanged, _
        txtRegistrationNo.TextChanged, _
        txtOrganizationBranch.TextChanged, _
        txtLocationContact.TextChanged, _
        txtOrganizationNote.TextChanged, _
        fcbFieldName.SelectedIndexChanged

        If bNotInitialize Then
            ' bNotInitialize indicate all controls initialized, or default
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Remembers the clicked picture box and a display name for it. sTargetPicture stays empty
    ''' until some picture is clicked, and the load and clear buttons do nothing while it is empty.
    ''' </summary>
    Private Sub picPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        picLogo.Click, _
        picArtisticName.Click, _
        picAccreditor.Click, _
        picCertificationBody.Click, _
        picTradeMark.Click

        picTargetPicture = CType(sender, PictureBox)

        ' A name not listed here leaves sTargetPicture with its previous value.
        Select Case picTargetPicture.Name
            Case "picLogo"
                sTargetPicture = "Logo"
            Case "picArtisticName"
                sTargetPicture = "Artistic Name"
            Case "picAccreditor"
                sTargetPicture = "Accreditor"
            Case "picCertificationBody"
                sTargetPicture = "Certification Body"
            Case "picTradeMark"
                sTargetPicture = "Trade Mark"

        End Select
        Call sbrDataGuard()
    End Sub

#End Region

#End Region

#Region " Tool Bar "

    ''' <summary>
    ''' The help page address is built from DOMAIN, PRODUCT_ID, PRODUCT_VERSION and topic 65.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=65")
        Catch exError As System.Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=65' with other browser", MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a query string from up to three optional parts. Whichever part comes first starts
    ''' with "?" and the rest with "&amp;". Example: name "Alpha", branch "East" and website
    ''' "alpha.test" give ?Title=Alpha%20-%20East&amp;URL=http%3A%2F%2Falpha.test.
    ''' </summary>
    Private Sub lnkSubmitDirectory_LinkClicked(ByVal sender As System.Object, _
                                                   ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSubmitDirectory.LinkClicked
        sQueryString = ""
        If txtOrganizationName.Text.Trim <> "" Then sQueryString = "?Title=" & Uri.EscapeDataString(txtOrganizationName.Text.Trim & IIf(txtOrganizationBranch.Text.Trim <> "", " - " & txtOrganizationBranch.Text.Trim, ""))
        If txtWebSite.Text.Trim <> "" And clsNebula.查網址格式(txtWebSite.Text, True) = True Then
            If sQueryString = "" Then
                sQueryString = "?URL=" & Uri.EscapeDataString(CStr(IIf(txtWebSite.Text.Trim.StartsWith("http://") OrElse txtWebSite.Text.Trim.StartsWith("https://"), txtWebSite.Text.Trim, "http://" & txtWebSite.Text.Trim)))
            Else
                sQueryString = sQueryString & "&URL=" & Uri.EscapeDataString(CStr(IIf(txtWebSite.Text.Trim.StartsWith("http://") OrElse txtWebSite.Text.Trim.StartsWith("https://"), txtWebSite.Text.Trim, "http://" & txtWebSite.Text.Trim)))
            End If

        End If
        ' The email part is added only when 查電郵址格式 accepts the address, and it is escaped like the
        ' other parts.
        If txtEmail.Text.Trim <> "" And clsNebula.查電郵址格式(txtEmail.Text) = True Then
            If sQueryString = "" Then
                sQueryString = "?Email=" & Uri.EscapeDataString(txtEmail.Text.Trim)
            Else
                sQueryString = sQueryString & "&Email=" & Uri.EscapeDataString(txtEmail.Text.Trim)
            End If

        End If

        Try
            System.Diagnostics.Process.Start("http://listing.example/submit.aspx" & sQueryString)
        Catch exError As System.Exception
            MsgBox("Error while open Web Browser, please visit 'http://listing.example/submit.aspx' with other browser", MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ShowDialog does not dispose the form, so Dispose is called here. An empty rsNewText means
    ''' nothing was changed and no controls are retranslated.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' The shared translation dataset is assigned to clsEagle again after the labels
                ' change.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If

            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles cmnHelp.Click
        ' The help record is read using the form's name as both arguments, and its title and note
        ' fill the dialog.
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

#Region " Maintenance "

    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        ' Requires a picture chosen earlier through picPicture_Click.
        If sTargetPicture <> "" Then Call sbrOpenImageToPictureBox(picTargetPicture)
    End Sub

    ''' <summary>
    ''' After confirmation, the picture gets the blank image captured in Load and its size controls
    ''' return to defaults in the current unit.
    ''' </summary>
    Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        If sTargetPicture <> "" Then
            mbrOkCancel = MsgBox("'" & sTargetPicture & clsEagle.譯句子("' will be Cleared!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Clear Image"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Call sbrPutImageToPictureBox(picTargetPicture, gBlankImage)

                If bmm Then
                    Select Case picTargetPicture.Name
                        Case "picLogo"
                            ' Setting these values raises nudForImage_ValueChanged, which resizes
                            ' the preview.
                            nudLogoWidth.Value = 43.8D
                            nudLogoHeight.Value = 35.4D
                        Case "picArtisticName"
                            nudArtisticNameWidth.Value = 89.6D
                            nudArtisticNameHeight.Value = 10.4D
                        Case "picAccreditor"
                            nudAccreditorWidth.Value = 20.8D
                            nudAccreditorHeight.Value = 20.8D
                        Case "picCertificationBody"
                            nudCertificationBodyWidth.Value = 20.8D
                            nudCertificationBodyHeight.Value = 20.8D
                        Case "picTradeMark"
                            nudTradeMarkWidth.Value = 43.8D
                            nudTradeMarkHeight.Value = 35.4D
                    End Select

                Else
                    Select Case picTargetPicture.Name
                        Case "picLogo"
                            ' Each inch default is the matching millimetre default divided by
                            ' 25.4, for example 43.8 / 25.4 ≈ 1.7244 and 20.8 / 25.4 ≈ 0.8189.
                            nudLogoWidth.Value = 1.7244094488189D
                            nudLogoHeight.Value = 1.39370078740157D
                        Case "picArtisticName"
                            nudArtisticNameWidth.Value = 3.52755905511811D
                            nudArtisticNameHeight.Value = 0.409448818897638D
                        Case "picAccreditor"
                            nudAccreditorWidth.Value = 0.818897637795276D
                            nudAccreditorHeight.Value = 0.818897637795276D
                        Case "picCertificationBody"
                            nudCertificationBodyWidth.Value = 0.818897637795276D
                            nudCertificationBodyHeight.Value = 0.818897637795276D
                        Case "picTradeMark"
                            nudTradeMarkWidth.Value = 1.7244094488189D
                            nudTradeMarkHeight.Value = 1.39370078740157D
                    End Select
                End If
                ' Set directly because this path can run whatever the state of bNotInitialize.
                bDataChanged = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The server reply is expected as three "|"-separated parts: a success flag, a message and a
    ''' detail.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        StatusForm = New frmStatus

        StatusForm.Show("Connecting to server...", "Status", frmStatus.eStatus.eStatus)
        aRegMsg = clsNebula.下載資料(fxCreateRegisterURL(), True).Split("|")

        ' UBound of 2 means exactly three parts. Any other count shows nothing and only closes the
        ' status window.
        If UBound(aRegMsg) = 2 Then
            ' The first part is converted to Boolean, so it must read as True, False or a number.
            ' For example, "True|Registered|x" reports "Registered", while a False flag shows the
            ' message and detail in an error box.
            If aRegMsg(0) Then
                StatusForm.Show(aRegMsg(1), "Register / Update", frmStatus.eStatus.eReport)
            Else
                MessageBox.Show(aRegMsg(1) & vbNewLine & aRegMsg(2), "Register / Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        StatusForm.Close()
    End Sub

#End Region

End Class
