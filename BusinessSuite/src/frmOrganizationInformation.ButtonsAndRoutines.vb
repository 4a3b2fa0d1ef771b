' Handles the organization form's buttons and helper routines. On OK it first runs the clsEagle
' lookup calls for field, country, state and city, then inserts or updates the communication and
' company rows depending on whether iCompanyID is zero. Only if nothing threw does it store the
' headquarters record, with the five images serialized by fxReadPictureBoxToImage and their sizes
' converted through clsNebula. The edit buttons open frmCommonEditor and restore the combo
' selection after a reload. Picture helpers move images between PictureBox controls and byte
' arrays, and sbrDataGuard uses fxDataError to enable or disable the buttons.
Imports System.Text
Imports System.IO
Imports NebulaClassLibrary.NebulaClass

Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves in stages, reporting through the Catch which stage failed, and closes the form only
    ''' when every stage succeeded; on failure the form stays open with the user's input intact.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btnOK.Click

        ' bSupportAdd is True only for the span of the Try block and is reset right after it,
        ' whether or not an exception occurred.
        bSupportAdd = True
        bErrorCaught = False
        Try
            ' sSupportName is reassigned before each stage so the Catch message names the stage
            ' that threw.
            sSupportName = "Letterhead Image."
            clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, chkLetterHeadImage.Name, chkLetterHeadImage.Checked, EagleClass.ePOP.SYSTEM)
            With fcbFieldName
                sSupportName = "Field"
                ' The typed text is passed to clsEagle, which reports through pbSuccess and
                ' piFieldID; the country, state and city blocks below follow the same pattern.
                clsEagle.增領域名稱(.Text, EagleClass.ePOP.SYSTEM)
                ' The list is reloaded only on success, so a newly added row becomes selectable
                ' before SelectedValue is set.
                If clsEagle.pbSuccess Then .LoadDataSet()
                ' The selection is taken from piFieldID whether or not the reload happened.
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
            ' The mail address is built from the combos' display text rather than their IDs, using
            ' the form's iAddressFormat and sComma.
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, iAddressFormat, sComma)
            ' An iCompanyID of zero marks a new organization; otherwise the existing company and
            ' communication rows are updated in place.
            If iCompanyID = 0 Then
                sSupportName = "Communication"
                ' The communication row must be written first because 增公司 takes its new ID as
                ' iCommunicationID.
                clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, _
                    fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, _
                    txtEmail.Text, tMailAddress, iAddressFormat, EagleClass.ePOP.SYSTEM)
                iCommunicationID = clsEagle.piCommunicationID
                sSupportName = "Company"
                clsEagle.增公司(iCommunicationID, fcbFieldName.SelectedValue, txtOrganizationCode.Text, _
                    txtOrganizationName.Text, txtOrganizationBranch.Text, txtRegistrationNo.Text, _
                    txtOrganizationNote.Text, False, EagleClass.ePOP.SYSTEM)
                ' Keeping the new ID means a second OK after a later failure takes the update
                ' branch instead of inserting again.
                iCompanyID = clsEagle.piCompanyID
            Else
                sSupportName = "Communication"
                clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, _
                    fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, _
                    txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, iAddressFormat, EagleClass.ePOP.SYSTEM)
                sSupportName = "Company"
                clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtOrganizationCode.Text, _
                    txtOrganizationName.Text, txtOrganizationBranch.Text, txtRegistrationNo.Text, txtOrganizationNote.Text, _
                    False, False, EagleClass.ePOP.SYSTEM)
            End If
        Catch ex As Exception
            ' Shows the translated stage name followed by the exception text.
            MsgBox(clsEagle.譯句子(sSupportName) & vbNewLine & ex.Message)
            bErrorCaught = True
        End Try
        bSupportAdd = False
        ' Runs even after an error, and only when the box is empty, so text the user typed there
        ' is never overwritten.
        If txtLocationContact.Text = "" Then sbrCreateLocationContact()
        If Not bErrorCaught Then
            With clsNebula
                ' Each image is serialized to bytes, and each size is converted from the nud value
                ' in sMeasurement units by 變長度為點 before storage.
                clsEagle.替組織總部(iCompanyID, txtOrganizationNote.Text, txtLocationContact.Text, _
                fxReadPictureBoxToImage(picLogo), fxReadPictureBoxToImage(picArtisticName), _
                fxReadPictureBoxToImage(picAccreditor), fxReadPictureBoxToImage(picCertificationBody), _
                fxReadPictureBoxToImage(picTradeMark), .變長度為點(nudLogoWidth.Value, sMeasurement), _
                .變長度為點(nudLogoHeight.Value, sMeasurement), .變長度為點(nudArtisticNameWidth.Value, sMeasurement), _
                .變長度為點(nudArtisticNameHeight.Value, sMeasurement), .變長度為點(nudAccreditorWidth.Value, sMeasurement), _
                .變長度為點(nudAccreditorHeight.Value, sMeasurement), .變長度為點(nudCertificationBodyWidth.Value, sMeasurement), _
                .變長度為點(nudCertificationBodyHeight.Value, sMeasurement), .變長度為點(nudTradeMarkWidth.Value, sMeasurement), _
                .變長度為點(nudTradeMarkHeight.Value, sMeasurement), EagleClass.ePOP.ALL)
            End With
            ' bDataChanged is cleared before Close, so code that checks it on closing sees the
            ' data as saved.
            bDataChanged = False
            Me.Close()
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Organization adding / correction aborted!"))
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnEditCityName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCityName.Click
        Dim _frmCommonEditor As New frmCommonEditor

        ' The selection is saved before the dialog because LoadDataSet rebinds the list and may
        ' change the selected item; it is restored afterward.
        iLastCityID = fcbCityName.SelectedValue
        With _frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")
            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName
            .ShowDialog()
        End With
        ' The list is reloaded only when the editor reports a change, so cancelling leaves the
        ' combo untouched.
        If _frmCommonEditor.rbChanged Then
            fcbCityName.LoadDataSet()
            fcbCityName.SelectedValue = iLastCityID
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        _frmCommonEditor.Dispose()
    End Sub

    Private Sub btnEditStateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click
        Dim _frmCommonEditor As New frmCommonEditor

        ' Same save, edit, reload and restore sequence as the city editor, applied to the state
        ' list.
        iLastStateID = fcbStateName.SelectedValue
        With _frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbStateName.SelectedValue
            .rsFormText = clsEagle.譯句子("State Editor ")
            .rsColumnName = clsEagle.譯句子("State")
            .EditColumn = frmCommonEditor.eColumnName.StateName
            .ShowDialog()
        End With
        If _frmCommonEditor.rbChanged Then
            fcbStateName.LoadDataSet()
            fcbStateName.SelectedValue = iLastStateID
        End If
        _frmCommonEditor.Dispose()
    End Sub

    Private Sub btnEditCountryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        Dim _frmCommonEditor As New frmCommonEditor

        ' Same sequence for the country list.
        iLastCountryID = fcbCountryName.SelectedValue
        With _frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")
            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName
            .ShowDialog()
        End With
        If _frmCommonEditor.rbChanged Then
            fcbCountryName.LoadDataSet()
            fcbCountryName.SelectedValue = iLastCountryID
        End If
        _frmCommonEditor.Dispose()
    End Sub

    Private Sub btnEditFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click
        Dim _frmCommonEditor As New frmCommonEditor

        ' Same sequence for the field list.
        iLastFieldID = fcbFieldName.SelectedValue
        With _frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbFieldName.SelectedValue
            .rsFormText = clsEagle.譯句子("Field Editor ")
            .rsColumnName = clsEagle.譯句子("Field")
            .EditColumn = frmCommonEditor.eColumnName.FieldName
            .ShowDialog()
        End With
        If _frmCommonEditor.rbChanged Then
            fcbFieldName.LoadDataSet()
            fcbFieldName.SelectedValue = iLastFieldID
        End If
        _frmCommonEditor.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a three-part contact text: the mail address, a web/email line, and a phone/fax line.
    ''' Nothing happens while bNotInitialize is False.
    ''' </summary>
    Private Sub sbrCreateLocationContact()
        Dim sPhone, sNet As String

        If bNotInitialize Then
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, _
                fcbCountryName.Text, iAddressFormat, sComma)
            ' With both web site and email, both go on one line; with only one, just that one is
            ' shown; with neither, sNet is empty.
            If Not Trim(txtWebSite.Text) = "" And Not Trim(txtEmail.Text) = "" Then
                sNet = clsEagle.譯句子("Web Site: ") & Trim(txtWebSite.Text) & clsEagle.譯句子(" Email: ") & _
                    Trim(txtEmail.Text) & vbCrLf
            Else
                If Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "" Then
                    sNet = ""
                Else
                    If Not Trim(txtWebSite.Text) = "" Then sNet = clsEagle.譯句子("Web Site: ") & Trim(txtWebSite.Text) & vbCrLf Else _
                    sNet = clsEagle.譯句子("Email: ") & Trim(txtEmail.Text) & vbCrLf
                End If
            End If
            ' Phone and handphone follow the same rule: both are joined with a comma, one alone
            ' gets its own label, and none gives an empty string.
            If Not Trim(txtPhoneNo.Text) = "" And Not Trim(txtHandphone.Text) = "" Then
                sPhone = clsEagle.譯句子("Tel No.: ") & Trim(txtPhoneNo.Text) & ", " & Trim(txtHandphone.Text)
            Else
                If Trim(txtPhoneNo.Text) = "" And Trim(txtHandphone.Text) = "" Then
                    sPhone = ""
                Else
                    If Not Trim(txtPhoneNo.Text) = "" Then sPhone = clsEagle.譯句子("Tel No.: ") & Trim(txtPhoneNo.Text) Else _
                        sPhone = clsEagle.譯句子("Handphone: ") & Trim(txtHandphone.Text)
                End If
            End If
            ' The fax is appended untrimmed after any phone text. With no phone numbers, sPhone
            ' starts with the fax label, and the Trim below removes any leading blank that label
            ' leaves.
            If Not Trim(txtFaxNo.Text) = "" Then sPhone = sPhone & clsEagle.譯句子(" Fax No.: ") & txtFaxNo.Text
            txtLocationContact.Text = tMailAddress & vbCrLf & sNet & Trim(sPhone)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose an image file and puts it in the given box, marking the data as changed
    ''' only when a file is accepted.
    ''' </summary>
    Private Sub sbrOpenImageToPictureBox(ByVal _PictureBox As System.Windows.Forms.PictureBox)

        With OpenFileDialog1
            ' Reset clears the title, filter and last file name left from the previous use of the
            ' shared dialog.
            .Reset()
            .Title = clsEagle.譯句子("Load ") & sTargetPicture
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            .Filter = "Image file|*.bmp; *.tif; *.png; *.jpg|Bitmaps|*.bmp|TIFFs|*.tif|PNGs|*.png|JPEGs|*.jpg"
            ' FilterIndex is one-based, so 1 selects the combined image filter.
            .FilterIndex = 1
        End With
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim _OldImage As System.Drawing.Image = _PictureBox.Image
            ' The file is read fully into memory and decoded from a MemoryStream, so the file
            ' itself is not kept open by the Image.
            _PictureBox.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(File.ReadAllBytes(OpenFileDialog1.FileName)))
            ' The old image is disposed only after the box has the new one, so the control never
            ' holds a disposed image.
            If _OldImage IsNot Nothing Then _OldImage.Dispose()
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Returns gBlankImage for an empty box; otherwise re-encodes the image in RawFormat, the
    ''' format it was decoded from.
    ''' </summary>
    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As System.Windows.Forms.PictureBox) As Byte()
        Dim _MemoryStream As System.IO.MemoryStream

        If _PictureBox.Image Is Nothing Then
            Return gBlankImage
        Else
            _MemoryStream = New System.IO.MemoryStream
            _PictureBox.Image.Save(_MemoryStream, _PictureBox.Image.RawFormat)
            Return _MemoryStream.ToArray
        End If
    End Function

    ''' <summary>
    ''' Null and zero-length arrays are both replaced with gBlankImage, so FromStream is always
    ''' given bytes; this pairs with fxReadPictureBoxToImage for a load and save round trip.
    ''' </summary>
    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As System.Windows.Forms.PictureBox, ByVal _Image As Byte())
        Dim MemStream As System.IO.MemoryStream

        If _Image Is Nothing Then
            _Image = gBlankImage
        Else
            If _Image.Length = 0 Then
                _Image = gBlankImage
            End If
        End If
        MemStream = New System.IO.MemoryStream(_Image)
        Dim _OldImage As System.Drawing.Image = _PictureBox.Image
        ' The MemoryStream is left open because the Image decoded from it may read from it for as
        ' long as it exists.
        _PictureBox.Image = System.Drawing.Image.FromStream(MemStream)
        If _OldImage IsNot Nothing Then _OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Resizes each picture box from its nud pair, converted to pixels in sMeasurement units; a
    ''' value of zero leaves that dimension at its current size.
    ''' </summary>
    Private Sub sbrImageResize()

        If nudLogoWidth.Value <> 0 Then
            picLogo.Width = clsNebula.變長度為像素(nudLogoWidth.Value, sMeasurement)
        End If
        If nudLogoHeight.Value <> 0 Then
            picLogo.Height = clsNebula.變長度為像素(nudLogoHeight.Value, sMeasurement)
        End If
        If nudArtisticNameWidth.Value <> 0 Then
            picArtisticName.Width = clsNebula.變長度為像素(nudArtisticNameWidth.Value, sMeasurement)
        End If
        If nudArtisticNameHeight.Value <> 0 Then
            picArtisticName.Height = clsNebula.變長度為像素(nudArtisticNameHeight.Value, sMeasurement)
        End If
        If nudAccreditorWidth.Value <> 0 Then
            picAccreditor.Width = clsNebula.變長度為像素(nudAccreditorWidth.Value, sMeasurement)
        End If
        If nudAccreditorHeight.Value <> 0 Then
            picAccreditor.Height = clsNebula.變長度為像素(nudAccreditorHeight.Value, sMeasurement)
        End If
        If nudCertificationBodyWidth.Value <> 0 Then
            picCertificationBody.Width = clsNebula.變長度為像素(nudCertificationBodyWidth.Value, sMeasurement)
        End If
        If nudCertificationBodyHeight.Value <> 0 Then
            picCertificationBody.Height = clsNebula.變長度為像素(nudCertificationBodyHeight.Value, sMeasurement)
        End If
        If nudTradeMarkWidth.Value <> 0 Then
            picTradeMark.Width = clsNebula.變長度為像素(nudTradeMarkWidth.Value, sMeasurement)
        End If
        If nudTradeMarkHeight.Value <> 0 Then
            picTradeMark.Height = clsNebula.變長度為像素(nudTradeMarkHeight.Value, sMeasurement)
        End If
    End Sub

    ''' <summary>
    ''' Builds the registration query string. Hardware and organization fields are appended only
    ''' when the OS check passes and the system read reports success; otherwise the URL carries just
    ''' ProductID and Version.
    ''' </summary>
    Private Function fxCreateRegisterURL() As String
        Dim _StringBuilder As New StringBuilder

        With clsNebula
            If clsNebula.查作業系統大或等於(eOS.WIN2K) Then
                ' htSI is a form field, so the system data read here stays available after the
                ' call.
                htSI = clsNebula.讀系統資料(True)
                StatusForm.Show("Reading System Information...", "Status", 0)
                If htSI("SystemRead") Then
                    _StringBuilder.Append("&CPUName=" & clsNebula.解字串為URL(htSI("CPUName")))
                    _StringBuilder.Append("&ProcessorID=" & clsNebula.解字串為URL(htSI("ProcessorID")))
                    ' The query names do not always match the htSI keys, as here where
                    ' MoBoSeriesNo takes the MoBoSerialNumber entry.
                    _StringBuilder.Append("&MoBoSeriesNo=" & clsNebula.解字串為URL(htSI("MoBoSerialNumber")))
                    _StringBuilder.Append("&SystemVendor=" & clsNebula.解字串為URL(htSI("SysVendor")))
                    _StringBuilder.Append("&SystemName=" & clsNebula.解字串為URL(htSI("SysName")))
                    _StringBuilder.Append("&SystemID=" & clsNebula.解字串為URL(htSI("SysIdentifyingNumber")))
                    _StringBuilder.Append("&DeviceName=" & clsNebula.解字串為URL(System.Windows.Forms.SystemInformation.ComputerName))
                    _StringBuilder.Append("&DeviceOrg=" & clsNebula.解字串為URL(htSI("Organization")))
                    _StringBuilder.Append("&UUID=" & clsNebula.解字串為URL(htSI("UUID")))
                    _StringBuilder.Append("&Organization=" & clsNebula.解字串為URL(txtOrganizationName.Text.Trim))
                    _StringBuilder.Append("&ClientURL=" & clsNebula.解字串為URL(txtWebSite.Text.Trim))
                    _StringBuilder.Append("&Email=" & clsNebula.解字串為URL(txtEmail.Text.Trim))
                    _StringBuilder.Append("&Action=Register")
                End If
            End If
        End With

        ' The result has the form DOMAIN/Register.aspx?ProductID=…&Version=…, followed by the
        ' appended pairs, each already beginning with &.
        Return mdiBusinessSuite.DOMAIN & "/Register.aspx?ProductID=" & _
            mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & _
            _StringBuilder.ToString
    End Function

    ''' <summary>
    ''' In Visual Basic, And binds tighter than Or, so this is an error when the name is blank, or
    ''' when place, web site and email are all blank, or when any size field reports IsError. For
    ''' example, a name with only an email is valid. Or and And do not short-circuit, so every
    ''' operand is evaluated.
    ''' </summary>
    Private Function fxDataError() As Boolean

        If Trim(txtOrganizationName.Text) = "" Or _
                Trim(txtPlace.Text) = "" And _
                Trim(txtWebSite.Text) = "" And _
                Trim(txtEmail.Text) = "" Or _
            nudLogoWidth.IsError Or nudLogoHeight.IsError Or _
            nudArtisticNameWidth.IsError Or nudArtisticNameHeight.IsError Or _
            nudAccreditorWidth.IsError Or nudAccreditorHeight.IsError Or _
            nudCertificationBodyWidth.IsError Or nudCertificationBodyHeight.IsError Or _
            nudTradeMarkWidth.IsError Or nudTradeMarkHeight.IsError Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keeps OK enabled only while fxDataError is False, and the image buttons only while a target
    ''' picture is chosen; nothing changes while bNotInitialize is False.
    ''' </summary>
    Private Sub sbrDataGuard()

        If bNotInitialize Then
            If fxDataError() Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
            If sTargetPicture = "" Then
                btnLoadImage.Enabled = False
                btnClearImage.Enabled = False
            Else
                btnLoadImage.Enabled = True
                btnClearImage.Enabled = True
            End If
        End If
    End Sub
End Class
