' Handles the button clicks of the organization form: clearing it for a new entry, adding or
' correcting an organization with its communication and company records, deleting it, handling the
' five branding images, and editing the city list. Add and Correct follow the same order of steps.
' batSupportAdd runs first, then the communication record is written before the company record so
' its ID can be passed on, and the organization itself is written through clsEagle with its images
' and sizes only if no step set bErrorCaught. The IDs iOrganizationID, iCompanyID and
' iCommunicationID carry the current record between these handlers, and btnNext zeroes them so
' that the next Add creates records instead of updating them. sTargetPicture names the picture box
' that the Load and Clear image buttons act on.
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32

Imports System.Data.OleDb
Imports System.Math

Imports EagleClassLibrary
Imports EagleClassLibrary.EagleClass
Imports EagleControlLibrary
Imports EagleControlLibrary.eControlLibrary
Imports RalleTro
Imports RalleTro.NebulaControl
Imports NebulaClassLibrary
Imports NebulaClassLibrary.NebulaClass
Imports NebulaFormLibrary


Partial Public Class frmOrganization
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every field for a new organization, then refreshes the guard and variables and puts
    ''' focus on the name box.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' bReset stays True for the whole clearing and is set back to False only just before
        ' sbrDataGuard and sbrVariable run.
        bReset = True
        ' btnAdd tests for zero company and communication IDs with "= Nothing", so after this
        ' reset an Add creates a new communication and company record rather than updating the
        ' previous ones.
        iOrganizationID = -1
        iCommunicationID = 0
        iCompanyID = 0

        txtOrganizationCode.ResetText()
        fcbFieldName.SelectedValue = 0
        dcbOrganizationName.ResetBox()
        dcbOrganizationBranch.ResetBox()
        txtRegistrationNo.ResetText()
        ' The discontinued box is re-enabled as well as unchecked, so it can be changed on the
        ' blank record.
        With chkDisconOrganization
            .Enabled = True
            .Checked = False
        End With
        fcbFieldName.ResetBox()
        fcbCurrencyName.SelectedValue = 0
        txtOrganizationNote.ResetText()

        tMailAddress = ""
        ' The address format goes back to the value held in iAddressFormat rather than being left
        ' empty.
        afbAddressFormat.SelectedIndex = iAddressFormat
        txtLocationContact.Text = ""
        txtPlace.ResetText()
        txtPostalCode.ResetText()
        fcbCityName.ResetBox()
        fcbStateName.ResetBox()
        fcbCountryName.ResetBox()
        txtPhoneNo.ResetText()
        txtHandphone.ResetText()
        txtFaxNo.ResetText()
        txtEmail.ResetText()
        txtWebSite.ResetText()
        txtLocationContact.ResetText()

        ' All five picture boxes get gBlankImage, and the size boxes below get the same defaults
        ' that btnClearImage uses when it clears a single picture.
        sbrPutImageToPictureBox(picLogo, gBlankImage)
        sbrPutImageToPictureBox(picArtisticName, gBlankImage)
        sbrPutImageToPictureBox(picAccreditor, gBlankImage)
        sbrPutImageToPictureBox(picCertificationBody, gBlankImage)
        sbrPutImageToPictureBox(picTradeMark, gBlankImage)
        ' Both branches hold one set of default sizes, and each Else value is the bmm value
        ' divided by 25.4; for example, 43.8 / 25.4 = 1.7244094488189 for the logo width and 20.8
        ' / 25.4 = 0.818897637795276 for the accreditor.
        If bmm = True Then
            nudLogoWidth.Value = System.Convert.ToDecimal(43.8)
            nudLogoHeight.Value = System.Convert.ToDecimal(35.4)

            nudArtisticNameWidth.Value = System.Convert.ToDecimal(89.6)
            nudArtisticNameHeight.Value = System.Convert.ToDecimal(10.4)

            nudAccreditorWidth.Value = System.Convert.ToDecimal(20.8)
            nudAccreditorHeight.Value = System.Convert.ToDecimal(20.8)

            nudCertificationBodyWidth.Value = System.Convert.ToDecimal(20.8)
            nudCertificationBodyHeight.Value = System.Convert.ToDecimal(20.8)

            nudTradeMarkWidth.Value = System.Convert.ToDecimal(43.8)
            nudTradeMarkHeight.Value = System.Convert.ToDecimal(35.4)
        Else
            nudLogoWidth.Value = System.Convert.ToDecimal(1.7244094488189)
            nudLogoHeight.Value = System.Convert.ToDecimal(1.39370078740157)

            nudArtisticNameWidth.Value = System.Convert.ToDecimal(3.52755905511811)
            nudArtisticNameHeight.Value = System.Convert.ToDecimal(0.409448818897638)

            nudAccreditorWidth.Value = System.Convert.ToDecimal(0.818897637795276)
            nudAccreditorHeight.Value = System.Convert.ToDecimal(0.818897637795276)

            nudCertificationBodyWidth.Value = System.Convert.ToDecimal(0.818897637795276)
            nudCertificationBodyHeight.Value = System.Convert.ToDecimal(0.818897637795276)

            nudTradeMarkWidth.Value = System.Convert.ToDecimal(1.7244094488189)
            nudTradeMarkHeight.Value = System.Convert.ToDecimal(1.39370078740157)
        End If
        ' With an empty sTargetPicture, btnLoadImage and btnClearImage do nothing until a picture
        ' is chosen again; sbrImageResize runs only after all ten sizes are set.
        sTargetPicture = ""
        sbrImageResize()

        chkLetterHeadImage.Checked = False

        ' All change and state flags are cleared here, so the blank form does not count as an
        ' unsaved change.
        bDisconCompanyPerson = False
        bOrganizationActive = False
        bDataChanged = False
        bReset = False

        sbrDataGuard()
        sbrVariable()

        dcbOrganizationName.Focus()
    End Sub

    ''' <summary>
    ''' After the user confirms, replaces all five images and their sizes with those that clsEagle
    ''' reads for organization 0.
    ''' </summary>
    Private Sub btnImportImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportImage.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Import Image & its setting from HQ!" & vbCrLf & "Existing images & setting will be lost!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Import Image From HQ"))
        If mbrOkCancel <> MsgBoxResult.Ok Then
            Exit Sub
        Else
            ' bImport is True only while the import runs and is reset at the end.
            bImport = True
            With clsEagle
                .讀組織標誌(0)
                sbrPutImageToPictureBox(picLogo, .pgLogo)
                sbrPutImageToPictureBox(picArtisticName, .pgArtisticName)
                sbrPutImageToPictureBox(picAccreditor, .pgAccreditor)
                sbrPutImageToPictureBox(picCertificationBody, .pgCertificationBody)
                sbrPutImageToPictureBox(picTradeMark, .pgTradeMark)

                ' Sizes arrive as the pi...Width and pi...Height values and pass through
                ' clsNebula.變點為長度 with sMeasurement before being shown; Add and Correct convert
                ' them back with 變長度為點 using the same sMeasurement.
                .讀組織標誌尺寸(0)
                nudLogoWidth.Value = clsNebula.變點為長度(.piLogoWidth, sMeasurement)
                nudLogoHeight.Value = clsNebula.變點為長度(.piLogoHeight, sMeasurement)
                nudArtisticNameWidth.Value = clsNebula.變點為長度(.piArtisticNameWidth, sMeasurement)
                nudArtisticNameHeight.Value = clsNebula.變點為長度(.piArtisticNameHeight, sMeasurement)
                nudAccreditorWidth.Value = clsNebula.變點為長度(.piAccreditorWidth, sMeasurement)
                nudAccreditorHeight.Value = clsNebula.變點為長度(.piAccreditorHeight, sMeasurement)
                nudCertificationBodyWidth.Value = clsNebula.變點為長度(.piCertificationBodyWidth, sMeasurement)
                nudCertificationBodyHeight.Value = clsNebula.變點為長度(.piCertificationBodyHeight, sMeasurement)
                nudTradeMarkWidth.Value = clsNebula.變點為長度(.piTradeMarkWidth, sMeasurement)
                nudTradeMarkHeight.Value = clsNebula.變點為長度(.piTradeMarkHeight, sMeasurement)
                sbrImageResize()
            End With
            ' Nothing is saved here: setting the changed flag leaves the imported images as
            ' pending edits until Add or Correct writes them.
            bDataChanged = True
            bImport = False
        End If
    End Sub

    ''' <summary>
    ''' Loads into the box held in picTargetPicture, but only after a target picture has been
    ''' chosen, since btnNext empties sTargetPicture.
    ''' </summary>
    Private Sub btnLoadImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        If sTargetPicture <> "" Then
            sbrOpenImageToPictureBox(picTargetPicture)
        End If
    End Sub

    Private Sub btnClearImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        If sTargetPicture <> "" Then
            ' Only the box held in picTargetPicture is cleared, after a confirmation that names
            ' the organization and its branch.
            mbrOkCancel = MsgBox(sTargetPicture & " for '" & dcbOrganizationName.Text & "(" & dcbOrganizationBranch.Text & ")' will be clear!", MsgBoxStyle.OkCancel, "Clear Image")
            If mbrOkCancel <> MsgBoxResult.Ok Then
                Exit Sub
            Else
                sbrPutImageToPictureBox(picTargetPicture, gBlankImage)

                ' The box's Name decides which pair of size boxes returns to its default, using
                ' the same values and 25.4 ratio as btnNext; a box with an unlisted name is
                ' blanked but keeps its sizes.
                If bmm = True Then
                    Select Case picTargetPicture.Name
                        Case "picLogo"
                            nudLogoWidth.Value = Convert.ToDecimal(43.8)
                            nudLogoHeight.Value = Convert.ToDecimal(35.4)
                        Case "picArtisticName"
                            nudArtisticNameWidth.Value = Convert.ToDecimal(89.6)
                            nudArtisticNameHeight.Value = Convert.ToDecimal(10.4)
                        Case "picAccreditor"
                            nudAccreditorWidth.Value = Convert.ToDecimal(20.8)
                            nudAccreditorHeight.Value = Convert.ToDecimal(20.8)
                        Case "picCertificationBody"
                            nudCertificationBodyWidth.Value = Convert.ToDecimal(20.8)
                            nudCertificationBodyHeight.Value = Convert.ToDecimal(20.8)
                        Case "picTradeMark"
                            nudTradeMarkWidth.Value = Convert.ToDecimal(43.8)
                            nudTradeMarkHeight.Value = Convert.ToDecimal(35.4)
                    End Select
                Else
                    Select Case picTargetPicture.Name
                        Case "picLogo"
                            nudLogoWidth.Value = System.Convert.ToDecimal(1.7244094488189)
                            nudLogoHeight.Value = System.Convert.ToDecimal(1.39370078740157)
                        Case "picArtisticName"
                            nudArtisticNameWidth.Value = System.Convert.ToDecimal(3.52755905511811)
                            nudArtisticNameHeight.Value = System.Convert.ToDecimal(0.409448818897638)
                        Case "picAccreditor"
                            nudAccreditorWidth.Value = System.Convert.ToDecimal(0.818897637795276)
                            nudAccreditorHeight.Value = System.Convert.ToDecimal(0.818897637795276)
                        Case "picCertificationBody"
                            nudCertificationBodyWidth.Value = System.Convert.ToDecimal(0.818897637795276)
                            nudCertificationBodyHeight.Value = System.Convert.ToDecimal(0.818897637795276)
                        Case "picTradeMark"
                            nudTradeMarkWidth.Value = System.Convert.ToDecimal(1.7244094488189)
                            nudTradeMarkHeight.Value = System.Convert.ToDecimal(1.39370078740157)
                    End Select
                End If
                ' As with the import, the cleared image stays a pending edit until Add or Correct
                ' saves it.
                bDataChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a new organization after a warning that it cannot be deleted once added.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("In order to maintain it’s consecutive, an Organization cannot be deleting after Add."), MsgBoxStyle.OkCancel, clsEagle.譯句子("Add Organization"))
        If mbrOkCancel <> MsgBoxResult.Ok Then
            Exit Sub
        Else
            ' batSupportAdd runs before any write, and the writes below are skipped when
            ' bErrorCaught is True after it.
            batSupportAdd()
            If bErrorCaught = False Then
                ' The mail address is built from the displayed text of place, postal code, city,
                ' state and country in the chosen format. The records below store the selected IDs
                ' of city, state and country instead.
                tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, afbAddressFormat.SelectedIndex, sComma)

                ' An Integer compared with Nothing is compared with 0, so a zero company ID, as
                ' left by btnNext, means a new company must be created; any other value means the
                ' existing communication and company are updated.
                If iCompanyID = Nothing Then
                    Try
                        ' sSupportName is set before each call so the catch block can say which
                        ' record failed; if the communication write throws, the message starts
                        ' with "Communication" and the company step never runs.
                        sSupportName = "Communication"
                        ' A communication record is created only if none exists yet. Its new ID,
                        ' read from clsEagle.piCommunicationID, is then passed to 增公司, which is
                        ' why communication must be written first.
                        If iCommunicationID = Nothing Then
                            clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
                            iCommunicationID = clsEagle.piCommunicationID
                        Else
                            clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
                        End If
                        sSupportName = "Company"
                        clsEagle.增公司(iCommunicationID, fcbFieldName.SelectedValue, txtOrganizationCode.Text, dcbOrganizationName.Text, dcbOrganizationBranch.Text, txtRegistrationNo.Text, txtOrganizationNote.Text, chkDisconOrganization.Checked, EagleClass.ePOP.SYSTEM)
                        iCompanyID = clsEagle.piCompanyID
                    Catch ex As Exception
                        MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                        bErrorCaught = True
                    End Try
                Else
                    Try
                        sSupportName = "Communication"
                        clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
                        sSupportName = "Company"
                        clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtOrganizationCode.Text, dcbOrganizationName.Text, dcbOrganizationBranch.Text, txtRegistrationNo.Text, txtOrganizationNote.Text, chkDisconOrganization.Checked, False, EagleClass.ePOP.SYSTEM)
                    Catch ex As Exception
                        MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                        bErrorCaught = True
                    End Try
                End If
            End If

            ' The organization row is written only if every earlier step succeeded. It takes the
            ' five images read from the picture boxes and the ten sizes converted by 變長度為點 with
            ' sMeasurement.
            If bErrorCaught = False Then
                With clsNebula
                    clsEagle.增組織(iCompanyID, fcbCurrencyName.SelectedValue, txtOrganizationNote.Text, txtLocationContact.Text, _
                                    fxReadPictureBoxToImage(picLogo), fxReadPictureBoxToImage(picArtisticName), fxReadPictureBoxToImage(picAccreditor), fxReadPictureBoxToImage(picCertificationBody), fxReadPictureBoxToImage(picTradeMark), _
                                    .變長度為點(nudLogoWidth.Value, sMeasurement), .變長度為點(nudLogoHeight.Value, sMeasurement), _
                                    .變長度為點(nudArtisticNameWidth.Value, sMeasurement), .變長度為點(nudArtisticNameHeight.Value, sMeasurement), _
                                    .變長度為點(nudAccreditorWidth.Value, sMeasurement), .變長度為點(nudAccreditorHeight.Value, sMeasurement), _
                                    .變長度為點(nudCertificationBodyWidth.Value, sMeasurement), .變長度為點(nudCertificationBodyHeight.Value, sMeasurement), _
                                    .變長度為點(nudTradeMarkWidth.Value, sMeasurement), .變長度為點(nudTradeMarkHeight.Value, sMeasurement), _
                                    EagleClass.ePOP.ALL)
                End With
                ' The letter-head check state is stored under the new ID from
                ' clsEagle.piOrganizationID and keyed by the check box's Name.
                If clsEagle.pbSuccess = True Then
                    clsEagle.維選擇(clsEagle.piOrganizationID, chkLetterHeadImage.Name, chkLetterHeadImage.Checked, EagleClass.ePOP.SYSTEM)

                    ' The distinct lists are reloaded only when the typed name or branch is not
                    ' already among the items, that is, when a new value was entered.
                    If Not dcbOrganizationName.Items.Contains(dcbOrganizationName.Text) Then
                        dcbOrganizationName.LoadDistinctData()
                    End If
                    If Not dcbOrganizationBranch.Items.Contains(dcbOrganizationBranch.Text) Then
                        dcbOrganizationBranch.LoadDistinctData()
                    End If

                    ' After the reload the last row becomes current, and
                    ' sbrToText_OrganizationGrid then runs for that row.
                    With grdOrganization
                        .LoadOrganization()
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With

                    sbrToText_OrganizationGrid()

                    bDataChanged = False
                    sbrDataGuard()
                    dcbOrganizationName.Focus()
                End If
            Else
                ' Shown when bErrorCaught was set, either by batSupportAdd or by a failed
                ' communication or company write; a False pbSuccess from 增組織 shows nothing.
                MsgBox(clsEagle.譯句子("Error during writing to database, new Organization adding aborted!"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves changes to the current organization. Unlike Add, it always updates the existing
    ''' communication and company records by iCommunicationID and iCompanyID.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()
        ' The address is built even when batSupportAdd has set bErrorCaught, but it is used only
        ' if no error occurred.
        tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, afbAddressFormat.SelectedIndex, sComma)
        If bErrorCaught = False Then
            Try
                sSupportName = "Communication"
                clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, EagleClass.ePOP.SYSTEM)
                sSupportName = "Company"
                clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtOrganizationCode.Text, dcbOrganizationName.Text, dcbOrganizationBranch.Text, txtRegistrationNo.Text, txtOrganizationNote.Text, chkDisconOrganization.Checked, False, EagleClass.ePOP.SYSTEM)
            Catch ex As Exception
                MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                bErrorCaught = True
            End Try
        End If

        If bErrorCaught = False Then
            With clsNebula
                ' Unlike 增組織, 改組織 also takes the existing iOrganizationID and the discontinued
                ' flag.
                clsEagle.改組織(iOrganizationID, iCompanyID, fcbCurrencyName.SelectedValue, txtOrganizationNote.Text, txtLocationContact.Text, chkDisconOrganization.Checked, _
                                fxReadPictureBoxToImage(picLogo), fxReadPictureBoxToImage(picArtisticName), fxReadPictureBoxToImage(picAccreditor), fxReadPictureBoxToImage(picCertificationBody), fxReadPictureBoxToImage(picTradeMark), _
                                .變長度為點(nudLogoWidth.Value, sMeasurement), .變長度為點(nudLogoHeight.Value, sMeasurement), _
                                .變長度為點(nudArtisticNameWidth.Value, sMeasurement), .變長度為點(nudArtisticNameHeight.Value, sMeasurement), _
                                .變長度為點(nudAccreditorWidth.Value, sMeasurement), .變長度為點(nudAccreditorHeight.Value, sMeasurement), _
                                .變長度為點(nudCertificationBodyWidth.Value, sMeasurement), .變長度為點(nudCertificationBodyHeight.Value, sMeasurement), _
                                .變長度為點(nudTradeMarkWidth.Value, sMeasurement), .變長度為點(nudTradeMarkHeight.Value, sMeasurement), _
                                EagleClass.ePOP.ALL)
            End With

            If clsEagle.pbSuccess = True Then
                clsEagle.維選擇(iOrganizationID, chkLetterHeadImage.Name, chkLetterHeadImage.Checked, EagleClass.ePOP.SYSTEM)

                If Not dcbOrganizationName.Items.Contains(dcbOrganizationName.Text) Then
                    dcbOrganizationName.LoadDistinctData()
                End If
                If Not dcbOrganizationBranch.Items.Contains(dcbOrganizationBranch.Text) Then
                    dcbOrganizationBranch.LoadDistinctData()
                End If

                With grdOrganization
                    .LoadOrganization()
                    If .VisibleRowCount > 0 Then
                        ' The row index from before the reload is passed to clsNebula.修超出為正整數
                        ' together with the last valid index, .RowCount - 1, so the new current
                        ' row is chosen against the reloaded row count.
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With

                sbrToText_OrganizationGrid()

                bDataChanged = False
                ' Focus returns to the grid, not to the name box as it does after Add.
                grdOrganization.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Organization correction aborted!"))
        End If
    End Sub

    ''' <summary>
    ''' Deletes the organization and its company through 刪組織, after a confirmation that names the
    ''' grid's current company and branch; if pbSuccess is False, nothing is reloaded or reset.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        mbrOkCancel = MsgBox("'" & grdOrganization.psCompanyName & " - " & grdOrganization.psCompanyBranch & clsEagle.譯句子("' will be Deleted permanently!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Delete Organization"))
        If mbrOkCancel <> MsgBoxResult.Ok Then
            Exit Sub
        Else
            clsEagle.刪組織(iOrganizationID, iCompanyID, EagleClass.ePOP.ALL)

            If clsEagle.pbSuccess = True Then
                With grdOrganization
                    .LoadOrganization()
                End With
                sbrToText_OrganizationGrid()

                bDataChanged = False
                ' sbrDataGuard and sbrVariable run after the grid reload, in the same order as in
                ' btnNext.
                sbrDataGuard()
                sbrVariable()
                grdOrganization.Focus()
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the shared editor on the selected city and reloads the city list only if the editor
    ''' reports a change.
    ''' </summary>
    Private Sub btnEditCityName_Click(ByVal sender As [Object], ByVal e As System.EventArgs) Handles btnEditCityName.Click
        ' The selection is saved before the dialog because LoadDataSet refills the list, and it is
        ' restored afterwards by ID.
        iLastCityID = fcbCityName.SelectedValue
        Dim CityEditor As New frmCommonEditor
        With CityEditor
            .Icon = Me.Icon
            .riIdentity = fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")
            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName
            .ShowDialog()
        End With
        If CityEditor.rbChanged = True Then
            fcbCityName.LoadDataSet()
            fcbCityName.SelectedValue = iLastCityID
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' rbChanged has been read.
        CityEditor.Dispose()
    End Sub

End Class
