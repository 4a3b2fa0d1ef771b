' Drives an organization editing form: it fills the form's controls from the current row of
' grdOrganization or from a record chosen in frmMasterImporter, and builds a location-contact text
' block from the address and contact fields. It also moves five pictures between picture boxes and
' byte arrays and sizes each box from its pair of numeric width/height controls. The flags
' bToTextSub, bReset and bNotInitialize gate sbrDataGuard, and bNotInitialize also gates
' sbrCreateLocationContact. While controls are being filled from code, the button states are
' therefore left alone. sbrDataGuard treats an iOrganizationID of zero or less as a new record
' (Add) and a positive one as an existing record (Correct).
Option Strict Off
Option Explicit On 

Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents txtOrganizationCode As System.Windows.Forms.TextBox
#Region " Windows Form Designer generated code "
#End Region


    ''' <summary>
    ''' Address format index used by sbrToText_OrganizationGrid in place of the row's own format
    ''' when iOrganizationID is negative.
    ''' </summary>
    Private iAddressFormat As Byte
    ''' <summary>
    ''' Taken from the grid row; a positive value makes sbrDataGuard offer Correct, and zero or less
    ''' makes it offer Add.
    ''' </summary>
    Private iOrganizationID As Short
    ''' <summary>
    ''' Hold each combo's selection across its editor dialog so the same ID can be reselected after
    ''' the list is reloaded.
    ''' </summary>
    Private iLastCountryID, iLastStateID, iLastFieldID As Short
    ''' <summary>
    ''' Zero after importing an individual, the master ID after importing a company, otherwise the
    ''' grid row's company ID.
    ''' </summary>
    Private iCompanyID As Integer
    Private iCommunicationID As Integer
    Private gBlankImage As Byte()
    ''' <summary>
    ''' Caption of the picture being worked on; while it is empty, sbrDataGuard disables the load
    ''' and clear image buttons.
    ''' </summary>
    Private sTargetPicture As String
    Private tMailAddress As String
    ''' <summary>
    ''' sMeasurement is the unit passed to every clsNebula size conversion; sComma is passed to
    ''' clsNebula.組地址 when the address is built.
    ''' </summary>
    Private sMeasurement, sComma As String
    ''' <summary>
    ''' Only when True do sbrCreateLocationContact and the button logic of sbrDataGuard run.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bImport As Boolean
    Private bReset As Boolean
    ''' <summary>
    ''' True only while sbrToText_OrganizationGrid copies a row into the controls, so sbrDataGuard
    ''' skips its button logic meanwhile.
    ''' </summary>
    Private bToTextSub As Boolean
    Private bOrganizationActive As Boolean
    ''' <summary>
    ''' Set when a new picture is loaded and cleared once the controls match the grid row again.
    ''' </summary>
    Private bDataChanged As Boolean
    ''' <summary>
    ''' Discontinued flag of the underlying company or person; when True, Add is blocked and the
    ''' discontinue checkbox is forced on and locked.
    ''' </summary>
    Private bDisconCompanyPerson As Boolean

    ''' <summary>
    ''' The current ID is saved before the dialog because the combo's data set is reloaded
    ''' afterwards, and the saved ID is then reassigned. The reload happens only when the editor
    ''' reports a change through rbChanged.
    ''' </summary>
    Private Sub btnEditStateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click
        iLastStateID = fcbStateName.SelectedValue
        Dim _State As New frmCommonEditor
        With _State
            .Icon = Me.Icon
            .riIdentity = fcbStateName.SelectedValue
            .rsFormText = clsEagle.譯句子("State Editor ")
            .rsColumnName = clsEagle.譯句子("State")
            .EditColumn = frmCommonEditor.eColumnName.StateName
            .ShowDialog()
        End With
        If _State.rbChanged Then
            fcbStateName.LoadDataSet()
            fcbStateName.SelectedValue = iLastStateID
        End If
        _State.Dispose()
    End Sub

    ''' <summary>
    ''' Same save, edit, reload and reselect sequence as the state editor, applied to the country
    ''' combo.
    ''' </summary>
    Private Sub btnEditCountryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        iLastCountryID = fcbCountryName.SelectedValue
        Dim _Country As New frmCommonEditor
        With _Country
            .Icon = Me.Icon
            .riIdentity = fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")
            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName
            .ShowDialog()
        End With
        If _Country.rbChanged Then
            fcbCountryName.LoadDataSet()
            fcbCountryName.SelectedValue = iLastCountryID
        End If
        _Country.Dispose()
    End Sub

    ''' <summary>
    ''' Same sequence again for the field combo, using iLastFieldID.
    ''' </summary>
    Private Sub btnEditFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click
        iLastFieldID = fcbFieldName.SelectedValue
        Dim _Field As New frmCommonEditor
        With _Field
            .Icon = Me.Icon
            .riIdentity = fcbFieldName.SelectedValue
            .rsFormText = clsEagle.譯句子("Field Editor ")
            .rsColumnName = clsEagle.譯句子("Field")
            .EditColumn = frmCommonEditor.eColumnName.FieldName
            .ShowDialog()
        End With
        If _Field.rbChanged Then
            fcbFieldName.LoadDataSet()
            fcbFieldName.SelectedValue = iLastFieldID
        End If
        _Field.Dispose()
    End Sub

    ''' <summary>
    ''' bImport stays True for the whole dialog. A riMasterID of -1 means nothing was picked, so the
    ''' controls are left as they were.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        bImport = True
        Dim _Import As New frmMasterImporter
        With _Import
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Import To Organization")
            .ShowDialog()
            If .riMasterID <> -1 Then
                ' The Next button is clicked before the imported values are written, so whatever
                ' that click puts into the controls is then overwritten by sbrImportToText.
                btnNext.PerformClick()
                sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
                sbrCreateLocationContact()
            End If
        End With
        _Import.Dispose()
        bImport = False
        ' Buttons and variables are refreshed whether or not a record was imported.
        sbrDataGuard()
        sbrVariable()
        btnAdd.Focus()
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into every control after TransferToVariable loads the row's
    ''' values onto the grid's properties.
    ''' </summary>
    Public Sub sbrToText_OrganizationGrid()
        bToTextSub = True
        With grdOrganization
            .TransferToVariable()
            grdOrganization.CaptionText = clsEagle.譯句子("Organization: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            iOrganizationID = .piOrganizationID
            iCompanyID = .piCompanyID
            iCommunicationID = .piCommunicationID
            fcbFieldName.SelectedValue = .piFieldID
            txtOrganizationCode.Text = .psCompanyCode
            ' A positive ID shows the row's name and branch; zero or a negative ID resets both
            ' boxes.
            If iOrganizationID > 0 Then
                dcbOrganizationName.Text = .psCompanyName
                dcbOrganizationBranch.Text = .psCompanyBranch
            Else
                dcbOrganizationName.ResetBox()
                dcbOrganizationBranch.ResetBox()
            End If

            txtRegistrationNo.Text = .psRegistrationNo
            bDisconCompanyPerson = .pbDisconCompany
            bOrganizationActive = clsEagle.查組織仍活躍(iOrganizationID)
            chkLetterHeadImage.Checked = CBool(clsEagle.取選擇值("chkLetterHeadImage", iOrganizationID))
            ' Three cases: if the company or person is discontinued, the box is checked and
            ' locked. Otherwise, if clsEagle.查組織仍活躍 reports the organization active, it is
            ' unchecked and locked. Otherwise the box shows the row's own flag and can be edited.
            With chkDisconOrganization
                If bDisconCompanyPerson Then
                    .Checked = True
                    .Enabled = False
                Else
                    If bOrganizationActive Then
                        .Checked = False
                        .Enabled = False
                    Else
                        .Checked = grdOrganization.pbDisconOrganization
                        .Enabled = True
                    End If
                End If
            End With

            fcbCurrencyName.SelectedValue = .piCurrencyID
            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID
            tMailAddress = .ptMailAddress
            ' Zero still takes the row's format; only a negative ID falls back to iAddressFormat.
            If iOrganizationID >= 0 Then
                afbAddressFormat.SelectedIndex = .piAddressFormat
            Else
                afbAddressFormat.SelectedIndex = iAddressFormat
            End If
            txtPhoneNo.Text = .psPhoneNo
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtHandphone.Text = .psHandPhone
            txtWebSite.Text = .psWebSite
            txtOrganizationNote.Text = .ptOrganizationNote
            txtLocationContact.Text = .ptLocationContact
            ' Pictures and sizes are loaded only when the grid shows at least one row. Each stored
            ' size is passed through clsNebula.變點為長度 with sMeasurement before reaching its
            ' control, and sbrImageResize then applies the new sizes to the boxes.
            If .VisibleRowCount > 0 Then
                sbrPutImageToPictureBox(picLogo, .pgLogo)
                sbrPutImageToPictureBox(picArtisticName, .pgArtisticName)
                sbrPutImageToPictureBox(picAccreditor, .pgAccreditor)
                sbrPutImageToPictureBox(picCertificationBody, .pgCertificationBody)
                sbrPutImageToPictureBox(picTradeMark, .pgTradeMark)
                nudLogoWidth.ResetText()
                nudLogoWidth.Value = clsNebula.變點為長度(.piLogoWidth, sMeasurement)
                nudLogoHeight.ResetText()
                nudLogoHeight.Value = clsNebula.變點為長度(.piLogoHeight, sMeasurement)
                nudArtisticNameWidth.ResetText()
                nudArtisticNameWidth.Value = clsNebula.變點為長度(.piArtisticNameWidth, sMeasurement)
                nudArtisticNameHeight.ResetText()
                nudArtisticNameHeight.Value = clsNebula.變點為長度(.piArtisticNameHeight, sMeasurement)
                nudAccreditorWidth.ResetText()
                nudAccreditorWidth.Value = clsNebula.變點為長度(.piAccreditorWidth, sMeasurement)
                nudAccreditorHeight.ResetText()
                nudAccreditorHeight.Value = clsNebula.變點為長度(.piAccreditorHeight, sMeasurement)
                nudCertificationBodyWidth.ResetText()
                nudCertificationBodyWidth.Value = clsNebula.變點為長度(.piCertificationBodyWidth, sMeasurement)
                nudCertificationBodyHeight.ResetText()
                nudCertificationBodyHeight.Value = clsNebula.變點為長度(.piCertificationBodyHeight, sMeasurement)
                nudTradeMarkWidth.ResetText()
                nudTradeMarkWidth.Value = clsNebula.變點為長度(.piTradeMarkWidth, sMeasurement)
                nudTradeMarkHeight.ResetText()
                nudTradeMarkHeight.Value = clsNebula.變點為長度(.piTradeMarkHeight, sMeasurement)
                sbrImageResize()
            End If
        End With
        ' With no picture targeted, sbrDataGuard will disable the load and clear buttons, and the
        ' just-loaded controls count as unchanged.
        sTargetPicture = ""
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Builds the text as address line, then an optional web/email line, then phone, handphone and
    ''' fax. Example: web "w", email empty, phone "1", handphone "2", fax "3" gives the lines "Web
    ''' Site: w" and "Tel No.: 1, 2 Fax No.: 3", with each label first passed through clsEagle.譯句子.
    ''' </summary>
    Private Sub sbrCreateLocationContact()
        If bNotInitialize Then
            ' The address line is rebuilt from the current controls using the selected format
            ' index and sComma.
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, CByte(afbAddressFormat.SelectedIndex), sComma)
            Dim sWebEmail, sTelNoHandphone As String
            If Trim(txtWebSite.Text) <> "" And Trim(txtEmail.Text) <> "" Then
                sWebEmail = clsEagle.譯句子("Web Site: ") & Trim(txtWebSite.Text) & clsEagle.譯句子(" Email: ") & Trim(txtEmail.Text) & vbCrLf
            Else
                If Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "" Then
                    sWebEmail = ""
                Else
                    If Trim(txtWebSite.Text) <> "" Then
                        sWebEmail = clsEagle.譯句子("Web Site: ") & Trim(txtWebSite.Text) & vbCrLf
                    Else
                        sWebEmail = clsEagle.譯句子("Email: ") & Trim(txtEmail.Text) & vbCrLf
                    End If
                End If
            End If
            If Trim(txtPhoneNo.Text) <> "" And Trim(txtHandphone.Text) <> "" Then
                sTelNoHandphone = clsEagle.譯句子("Tel No.: ") & Trim(txtPhoneNo.Text) & ", " & Trim(txtHandphone.Text)
            Else
                If Trim(txtPhoneNo.Text) = "" And Trim(txtHandphone.Text) = "" Then
                    sTelNoHandphone = ""
                Else
                    If Trim(txtPhoneNo.Text) <> "" Then
                        sTelNoHandphone = clsEagle.譯句子("Tel No.: ") & Trim(txtPhoneNo.Text)
                    Else
                        sTelNoHandphone = clsEagle.譯句子("Handphone: ") & Trim(txtHandphone.Text)
                    End If
                End If
            End If
            ' With no phone or handphone, the text starts with the fax label's leading space,
            ' which the final Trim removes. The fax number itself is appended untrimmed.
            If Trim(txtFaxNo.Text) <> "" Then
                sTelNoHandphone = sTelNoHandphone & clsEagle.譯句子(" Fax No.: ") & txtFaxNo.Text
            End If
            txtLocationContact.Text = tMailAddress & vbCrLf & sWebEmail & Trim(sTelNoHandphone)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is reset each time, so the title, folder and filter are rebuilt and the first
    ''' filter entry is selected.
    ''' </summary>
    Private Sub sbrOpenImageToPictureBox(ByVal _PictureBox As PictureBox)
        With OpenFileDialog1
            .Reset()
            .Title = clsEagle.譯句子("Load ") & sTargetPicture & " for '" & dcbOrganizationName.Text & "(" & dcbOrganizationBranch.Text & ")'"
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            .Filter = "Image file|*.bmp; *.tif; *.png; *.jpg|Bitmaps|*.bmp|TIFFs|*.tif|PNGs|*.png|JPEGs|*.jpg"
            .FilterIndex = 1
        End With

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim _OldImage As Image = _PictureBox.Image
            ' The file's bytes are read into memory and decoded from a MemoryStream rather than
            ' from the path, so the picture does not depend on the file after loading. The old
            ' image is disposed only after the box already shows the new one.
            _PictureBox.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(OpenFileDialog1.FileName)))
            If _OldImage IsNot Nothing Then _OldImage.Dispose()
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' An empty picture box yields gBlankImage. Otherwise the image is re-encoded in its own
    ''' RawFormat, so a loaded PNG is stored as PNG bytes.
    ''' </summary>
    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As PictureBox) As Byte()
        If _PictureBox.Image Is Nothing Then
            Return gBlankImage
        Else
            Dim _Memory As New System.IO.MemoryStream
            _PictureBox.Image.Save(_Memory, _PictureBox.Image.RawFormat)
            Return _Memory.ToArray()
        End If
    End Function

    ''' <summary>
    ''' Null and zero-length arrays are both replaced by gBlankImage before decoding. The stream is
    ''' left open because a GDI+ image decoded from a stream needs that stream for its lifetime.
    ''' </summary>
    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As PictureBox, ByVal _Image As Byte())
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If
        Dim _Memory As New System.IO.MemoryStream(_Image)
        Dim _OldImage As Image = _PictureBox.Image
        _PictureBox.Image = Image.FromStream(_Memory)
        If _OldImage IsNot Nothing Then _OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' A zero size leaves that dimension of the box unchanged. Fix truncates the converted pixel
    ''' value before CInt, so 37.8 becomes 37 rather than CInt's rounded 38.
    ''' </summary>
    Private Sub sbrImageResize()
        With clsNebula
            If nudLogoWidth.Value <> 0 Then picLogo.Width = CInt(Fix(.變長度為像素(nudLogoWidth.Value, sMeasurement)))
            If nudLogoHeight.Value <> 0 Then picLogo.Height = CInt(Fix(.變長度為像素(nudLogoHeight.Value, sMeasurement)))
            If nudArtisticNameWidth.Value <> 0 Then picArtisticName.Width = CInt(Fix(.變長度為像素(nudArtisticNameWidth.Value, sMeasurement)))
            If nudArtisticNameHeight.Value <> 0 Then picArtisticName.Height = CInt(Fix(.變長度為像素(nudArtisticNameHeight.Value, sMeasurement)))
            If nudAccreditorWidth.Value <> 0 Then picAccreditor.Width = CInt(Fix(.變長度為像素(nudAccreditorWidth.Value, sMeasurement)))
            If nudAccreditorHeight.Value <> 0 Then picAccreditor.Height = CInt(Fix(.變長度為像素(nudAccreditorHeight.Value, sMeasurement)))
            If nudCertificationBodyWidth.Value <> 0 Then picCertificationBody.Width = CInt(Fix(.變長度為像素(nudCertificationBodyWidth.Value, sMeasurement)))
            If nudCertificationBodyHeight.Value <> 0 Then picCertificationBody.Height = CInt(Fix(.變長度為像素(nudCertificationBodyHeight.Value, sMeasurement)))
            If nudTradeMarkWidth.Value <> 0 Then picTradeMark.Width = CInt(Fix(.變長度為像素(nudTradeMarkWidth.Value, sMeasurement)))
            If nudTradeMarkHeight.Value <> 0 Then picTradeMark.Height = CInt(Fix(.變長度為像素(nudTradeMarkHeight.Value, sMeasurement)))
        End With
    End Sub

    ''' <summary>
    ''' An individual fills the code from the given name, the name from the full name and the note
    ''' from the person note. It also clears the company ID, the field and the branch. A company
    ''' fills these from its own record and keeps its ID in iCompanyID.
    ''' </summary>
    Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Integer, ByVal _MasterID As Integer, ByVal _IsIndividual As Boolean)
        With clsEagle
            If _IsIndividual Then
                .讀人物(_MasterID)
                iCompanyID = 0
                fcbFieldName.SelectedValue = 0
                txtOrganizationCode.Text = .psGivenName
                dcbOrganizationName.Text = .psFullName
                dcbOrganizationBranch.ResetText()
                txtRegistrationNo.Text = .psIdentityNo
                txtOrganizationNote.Text = .ptPersonNote

                bDisconCompanyPerson = .pbDisconPerson
            Else
                .讀公司(_MasterID)
                iCompanyID = _MasterID
                fcbFieldName.SelectedValue = .piFieldID
                txtOrganizationCode.Text = .psCompanyCode
                dcbOrganizationName.Text = .psCompanyName
                dcbOrganizationBranch.Text = .psCompanyBranch
                txtRegistrationNo.Text = .psRegistrationNo
                txtOrganizationNote.Text = .ptCompanyNote

                bDisconCompanyPerson = .pbDisconCompany
            End If
            ' The communication ID comes from the person or company record just read and is then
            ' passed to clsEagle.讀通訊. The address and contact values below are read from clsEagle
            ' after that call.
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
    ''' True when the name is blank, when place, web site and email are all blank (any one of them
    ''' suffices), or when any of the ten size controls reports an error. Example: a name and only
    ''' an email make the address test false, so only size errors can still fail.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbOrganizationName.IsBlank Or (Trim(txtPlace.Text) = "" And Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "") Or
            nudLogoWidth.IsError Or nudLogoHeight.IsError Or
            nudArtisticNameWidth.IsError Or nudArtisticNameHeight.IsError Or
            nudAccreditorWidth.IsError Or nudAccreditorHeight.IsError Or
            nudCertificationBodyWidth.IsError Or nudCertificationBodyHeight.IsError Or
            nudTradeMarkWidth.IsError Or nudTradeMarkHeight.IsError Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub sbrDataGuard()
        ' Skipped while a row is being copied, during a reset, or before initialization; the demo
        ' lock below still applies in those cases.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' For a new record, Add requires valid data and a non-discontinued company or person,
            ' and Correct stays off. For an existing record, Add stays off and Correct follows
            ' fxDataError alone.
            If iOrganizationID <= 0 Then
                chkDisconOrganization.Enabled = True
                If fxDataError() Or bDisconCompanyPerson Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
            Else
                btnAdd.Enabled = False
                If fxDataError() Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If
            End If
            If sTargetPicture = "" Then
                btnLoadImage.Enabled = False
                btnClearImage.Enabled = False
            Else
                btnLoadImage.Enabled = True
                btnClearImage.Enabled = True
            End If
        End If
        ' When the configuration's Demo entry is true and the form is not in design mode, both
        ' save buttons are disabled, overriding the results above.
        If CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Demo")) And Not mdiBusinessSuite.DESIGN Then
            btnAdd.Enabled = False
            btnCorrect.Enabled = False
        End If
    End Sub

End Class
