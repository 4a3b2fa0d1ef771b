' Handles the employee editing form's buttons and moves data between the employee grid, the
' on-screen fields and the clsEagle data calls. A record reaches the fields from grdEmployee
' through sbrToText_EmployeeGrid, or from the import dialog through sbrImportToText. It goes back
' out through the Add, Correct and Delete handlers, which write through clsEagle and then reload
' the grid. Form-level flags tie these steps together: bErrorCaught stops later writes once a step
' fails, bToTextSub keeps sbrDataGuard from touching buttons while fields are being filled, and
' bDataChanged is cleared after a load or save. Pictures travel as byte arrays, with gBlankImage
' used wherever a picture box is empty. The add, correct, delete, import and position handlers
' call sbrDataGuard and then sbrVariable when their work is done, so button states follow the new
' data.
Imports EagleControlLibrary.EmployeeGrid
Imports System.IO

Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    'global variable shared in module

    'global variable belongs to its module

    'Global variable used in sbrDataGuard

    Private Sub btnAdd_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles btnAdd.Click
        ' bNewClick stays True for this whole handler and is cleared only at its end.
        ' batSupportAdd runs first, and bErrorCaught, which is tested next, gates every write that
        ' follows.
        bNewClick = True
        batSupportAdd()

        If Not bErrorCaught Then
            ' iPersonID is 0 for a blank row or after a company import, since sbrImportToText sets
            ' it to 0 there. In that case a new person is created and linked to iCommunicationID.
            ' A non-zero id means an existing person, whose communication and person records are
            ' updated instead.
            If iPersonID = 0 Then
                'new person
                Try
                    ' sSupportName is set before each call so the Catch can name the step that
                    ' threw. For example, a failure in 改通訊 shows the translated "Communication"
                    ' above the exception text.
                    sSupportName = "Person"
                    clsEagle.增人物(iCommunicationID, _
                                    fcbSaluteName.SelectedValue, _
                                    fcbGenderName.SelectedValue, _
                                    txtFullName.Text, _
                                    txtGivenName.Text, _
                                    txtSurname.Text, _
                                    txtIdentityNo.Text, _
                                    txtEmployeeNote.Text, _
                                    chkDisconEmployee.Checked, _
                                    EagleClass.ePOP.SYSTEM)
                    ' The new person's id is read back from clsEagle so the employee record
                    ' created below links to it.
                    iPersonID = clsEagle.piPersonID
                Catch ex As Exception
                    ' A failure here sets bErrorCaught, which skips employee creation and leads to
                    ' the abort message further down.
                    MsgBox(clsEagle.譯句子(sSupportName) & ControlChars.NewLine & ex.Message)
                    bErrorCaught = True
                End Try
            Else
                'existing person
                Try
                    'update communication
                    sSupportName = "Communication"
                    ' The communication record is written before the person, from the address
                    ' fields, tMailAddress and the selected address format index.
                    clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, _
                                    fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, _
                                    txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, _
                                    txtFaxNo.Text, txtEmail.Text, tMailAddress, afbAddressFormat.SelectedIndex, _
                                    EagleClass.ePOP.SYSTEM)
                    'update person
                    sSupportName = "Person"
                    ' The note passed here is tPersonNote, which sbrToText_EmployeeGrid set from
                    ' the grid, not the text in txtEmployeeNote.
                    clsEagle.改人物(iPersonID, iCommunicationID, _
                                    fcbSaluteName.SelectedValue, fcbGenderName.SelectedValue, _
                                    txtFullName.Text, txtGivenName.Text, _
                                    txtSurname.Text, txtIdentityNo.Text, _
                                    tPersonNote, _
                                    chkDisconEmployee.Checked, _
                                    False, _
                                    EagleClass.ePOP.SYSTEM)
                Catch ex As Exception
                    MsgBox(clsEagle.譯句子(sSupportName) & ControlChars.NewLine & ex.Message)
                    bErrorCaught = True
                End Try
            End If
        End If

        If Not bErrorCaught Then
            ' iCountAdd limits the number-allocation attempts to 300.
            iCountAdd = 0
            With clsEagle
                Do
                    iCountAdd += 1

                    ' Each pass asks for an employee number from the organization's prefix length,
                    ' digit length and first number, and writes it into txtEmployeeNo. The 增員工
                    ' call below then reads the number from that box.
                    txtEmployeeNo.Text = .取下員工號碼(mdiBusinessSuite.ORGANIZATION_ID, _
                                                        iPrefixLen, _
                                                        iDigitLen, _
                                                        sFirstEmployeeNo)

                    ' The loop repeats while pbExist is True after this call, so a clashing number
                    ' triggers another pass. fxReadPictureBoxToImage turns each picture into bytes
                    ' and gives gBlankImage for an empty box.
                    .增員工(iPersonID, _
                            mdiBusinessSuite.ORGANIZATION_ID, _
                            txtEmployeeNo.Text, _
                            dteDateBirth.Value, _
                            dteDateJoin.Value, _
                            dteDateLeft.Value, _
                            txtEmergencyContact.Text, txtContactPerson.Text, _
                            txtEmployeeNote.Text, chkDisconEmployee.Checked, _
                            fxReadPictureBoxToImage(picEmployeePhoto), _
                            fxReadPictureBoxToImage(picSignature), _
                            EagleClass.ePOP.NONE)
                Loop Until (Not .pbExist) Or (iCountAdd = 300)

                ' The error is reported only when the loop reached 300 passes and pbExist is still
                ' True. A success on the 300th pass leaves pbExist False, so no message appears.
                If iCountAdd = 300 AndAlso .pbExist Then
                    MsgBox(.譯句子("Error when attempt to create Employee No"))
                End If

                ' pbSuccess alone decides whether the form refreshes, independently of the retry
                ' message above.
                If .pbSuccess Then
                    ' The new id is captured before the grid reload, batReset and sbrVariable run.
                    iEmployeeID = clsEagle.piEmployeeID

                    batReloadView_grdEmployeeByResigned_ViewCountryFullName()
                    batReset()
                    sbrDataGuard()
                    sbrVariable()
                    txtIdentityNo.Focus()
                End If
            End With
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, new Employee adding aborted!"))
        End If
        bNewClick = False
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btnCorrect.Click
        With clsEagle
            ' A correction writes the person first and the employee second. A person failure sets
            ' bErrorCaught, so the employee write is skipped and the abort message is shown
            ' instead.
            batSupportAdd()

            If Not bErrorCaught Then
                Try
                    'update person
                    sSupportName = "Person"
                    .改人物(iPersonID, iCommunicationID, fcbSaluteName.SelectedValue, fcbGenderName.SelectedValue, _
                            txtFullName.Text, txtGivenName.Text, txtSurname.Text, txtIdentityNo.Text, _
                            tPersonNote, _
                            chkDisconEmployee.Checked, _
                            False, _
                            EagleClass.ePOP.SYSTEM)
                Catch ex As Exception
                    MsgBox(.譯句子(sSupportName) & ControlChars.NewLine & ex.Message)
                    bErrorCaught = True
                End Try
            End If

            If Not bErrorCaught Then
                ' This update is not inside a Try, so an exception raised here leaves the handler
                ' without the abort message.
                .改員工(iEmployeeID, iPersonID, mdiBusinessSuite.ORGANIZATION_ID, _
                        dteDateBirth.Value, dteDateJoin.Value, dteDateLeft.Value, _
                        txtEmergencyContact.Text, txtContactPerson.Text, _
                        txtEmployeeNote.Text, _
                        chkDisconEmployee.Checked, _
                        fxReadPictureBoxToImage(picEmployeePhoto), _
                        fxReadPictureBoxToImage(picSignature), _
                        EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    ' When the employee is marked discontinued, 改變員工職位_失效日 is also called with the
                    ' leaving date.
                    If chkDisconEmployee.Checked Then
                        .改變員工職位_失效日(iEmployeeID, dteDateLeft.Value, EagleClass.ePOP.ALL)
                    End If
                    batReloadView_grdEmployeeByResigned_ViewCountryFullName()

                    With grdEmployee
                        ' After the reload, the row index is set only if rows are visible. 修超出為正整數
                        ' receives the old RowIndex and RowCount - 1, the last valid index, which
                        ' is 9 for ten rows.
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                        End If
                    End With

                    ' The fields are refilled from the row that is now current, so the form
                    ' matches the reloaded data before bDataChanged is cleared.
                    sbrToText_EmployeeGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdEmployee.Focus()
                End If
            Else
                MsgBox(.譯句子("Error during writing to database, Employee correction aborted!"))
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnDelete.Click
        With clsEagle
            ' The first prompt shows the grid row's number and name. Any answer other than OK
            ' leaves the record untouched.
            mbrOkCancel = MsgBox(.譯句子("Employee No.: ") & grdEmployee.psEmployeeNo & ControlChars.Cr & _
                                 .譯句子("Full Name: ") & grdEmployee.psFullName & ControlChars.Cr & _
                                 .譯句子("will be Deleted permanently!"), _
                                 MsgBoxStyle.OkCancel, _
                                 .譯句子("Delete Employee"))
            If mbrOkCancel = MsgBoxResult.Ok Then

                ' An id lower than the value 取最後員工證 returns for the organization triggers a second
                ' Yes/No warning about a numbering gap; otherwise the answer counts as Yes. For
                ' example, id 5 against 9 asks again, while id 9 against 9 goes straight to
                ' deletion.
                If iEmployeeID < .取最後員工證(mdiBusinessSuite.ORGANIZATION_ID) Then
                    mbrYesNo = MsgBox(clsEagle.譯句子("Delete '") & grdEmployee.psEmployeeNo & .譯句子("' will cause inconsecutive. It is recommended to reserve this number for future use.") & ControlChars.CrLf & _
                                      .譯句子("Delete anyway?"), MsgBoxStyle.YesNo, .譯句子("Delete Employee"))
                Else
                    mbrYesNo = MsgBoxResult.Yes
                End If
                If mbrYesNo = MsgBoxResult.Yes Then

                    ' Deletion is reached only when both prompts agreed, and the form refreshes
                    ' only if pbSuccess is set afterwards.
                    .刪員工(iEmployeeID, EagleClass.ePOP.ALL)
                    If .pbSuccess Then
                        batReloadView_grdEmployeeByResigned_ViewCountryFullName()

                        ' After the reload, the row now current is loaded into the fields.
                        sbrToText_EmployeeGrid()
                        bDataChanged = False
                        sbrDataGuard()
                        sbrVariable()
                        grdEmployee.Focus()
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles btnExit.Click
        Close()
    End Sub

    Private Overloads Sub btnEditCityName_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles btnEditCityName.Click
        ' The selected id is saved before the editor opens. If the editor reports a change through
        ' rbChanged, the id is reselected after LoadDataSet runs; with no change the box is left
        ' as it was.
        iLastCityID = fcbCityName.SelectedValue
        ' riIdentity passes the current selection, and EditColumn picks which list the shared
        ' editor works on.
        Dim lfrmCommonEditor As New frmCommonEditor
        With lfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")
            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName

            .ShowDialog()
        End With

        If lfrmCommonEditor.rbChanged Then
            fcbCityName.LoadDataSet()
            fcbCityName.SelectedValue = iLastCityID
        End If
    End Sub

    Private Overloads Sub btnEditStateName_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                 Handles btnEditStateName.Click
        ' Same save, edit, reload and reselect sequence as the city editor, for states.
        iLastStateID = fcbStateName.SelectedValue
        Dim lfrmCommonEditor As New frmCommonEditor
        With lfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbStateName.SelectedValue
            .rsFormText = clsEagle.譯句子("State Editor ")
            .rsColumnName = clsEagle.譯句子("State")
            .EditColumn = frmCommonEditor.eColumnName.StateName

            .ShowDialog()
        End With

        If lfrmCommonEditor.rbChanged Then
            fcbStateName.LoadDataSet()
            fcbStateName.SelectedValue = iLastStateID
        End If
    End Sub

    Private Overloads Sub btnEditCountryName_Click(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles btnEditCountryName.Click
        ' Same sequence for countries.
        iLastCountryID = fcbCountryName.SelectedValue
        Dim lfrmCommonEditor As New frmCommonEditor
        With lfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCountryName.SelectedValue
            .rsFormText = clsEagle.譯句子("Country Editor ")
            .rsColumnName = clsEagle.譯句子("Country")
            .EditColumn = frmCommonEditor.eColumnName.CountryName

            .ShowDialog()
        End With

        If lfrmCommonEditor.rbChanged Then
            fcbCountryName.LoadDataSet()
            fcbCountryName.SelectedValue = iLastCountryID
        End If
    End Sub

    Private Overloads Sub btnEditSaluteName_Click(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
                                                  Handles btnEditSaluteName.Click
        ' Same sequence for titles, using the salute column.
        iLastSaluteID = fcbSaluteName.SelectedValue
        Dim lfrmCommonEditor As New frmCommonEditor
        With lfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbSaluteName.SelectedValue
            .rsFormText = clsEagle.譯句子("Title Editor ")
            .rsColumnName = clsEagle.譯句子("Title")
            .EditColumn = frmCommonEditor.eColumnName.SaluteName

            .ShowDialog()
        End With

        If lfrmCommonEditor.rbChanged Then
            fcbSaluteName.LoadDataSet()
            fcbSaluteName.SelectedValue = iLastSaluteID
        End If
    End Sub

    Private Overloads Sub btnEditGenderName_Click(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
                                                  Handles btnEditGenderName.Click
        ' CByte narrows the gender id to a byte. A value above 255 raises an OverflowException,
        ' and Nothing converts to 0.
        iLastGenderID = CByte(fcbGenderName.SelectedValue)
        Dim lfrmCommonEditor As New frmCommonEditor
        With lfrmCommonEditor
            .Icon = Icon
            .riIdentity = fcbGenderName.SelectedValue
            .rsFormText = clsEagle.譯句子("Gender Editor ")
            .rsColumnName = clsEagle.譯句子("Gender")
            .EditColumn = frmCommonEditor.eColumnName.GenderName

            .ShowDialog()
        End With

        If lfrmCommonEditor.rbChanged Then
            fcbGenderName.LoadDataSet()
            fcbGenderName.SelectedValue = iLastGenderID
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        'implies importing is currently active
        bImport = True

        ' bImport is True only while the importer dialog is open and its result is applied, and it
        ' is set back to False whatever the outcome.
        Dim lfrmMasterImporter As New frmMasterImporter
        With lfrmMasterImporter
            .Icon = Icon
            .Text = clsEagle.譯句子("Import To Employee")

            .ShowDialog()
            ' A riMasterID of -1 means nothing was chosen. Otherwise btnNext is clicked first, so
            ' its handler runs before sbrImportToText fills the fields, and the imported values
            ' are the ones left in place.
            If .riMasterID <> -1 Then
                btnNext.PerformClick()

                sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
            End If
        End With

        'implies importing is currently inactive
        bImport = False
        ' Button states are refreshed only after bImport has been cleared.
        sbrDataGuard()
        sbrVariable()

        btnAdd.Focus()
    End Sub

    Private Sub btnPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosition.Click
        Dim lfrmPosition As New frmPosition
        With lfrmPosition
            .Icon = Icon
            .Text = clsEagle.譯句子("Position")
            ' The position dialog receives the employee id and the join date with the time part
            ' removed.
            .riEmployeeID = iEmployeeID
            .ryDateJoin = dteDateJoin.Value.Date

            .pnlFullName.Text = clsEagle.譯句子("Full Name : ") & grdEmployee.psFullName
            .pnlEmployeeNo.Text = clsEagle.譯句子("Employee No : ") & grdEmployee.psEmployeeNo
            .pnlIdentityNo.Text = clsEagle.譯句子("Identity No : ") & grdEmployee.psIdentityNo

            .ShowDialog()
            ' bEmployeeUsed is recomputed once the dialog closes. sbrDataGuard uses it to allow
            ' Delete only for an employee that is not in use.
            bEmployeeUsed = clsEagle.查員工已使用(iEmployeeID)
        End With

        sbrToText_EmployeeGrid()
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub sbrToText_EmployeeGrid()
        ' While bToTextSub is True, sbrDataGuard changes no buttons, so filling fields one at a
        ' time cannot judge the buttons against a half-filled form.
        bToTextSub = True

        'allow grdEmployee to transfer data to memory variable

        With grdEmployee

            'load data from grdEmployee to memory
            .TransferToVariable()

            '   grdEmployee's title
            .CaptionText = clsEagle.譯句子("Employee: ") & .psFullName & _
                               " (" & .psEmployeeNo & ")"

            ' These ids become the form variables that the add, correct, delete and position
            ' handlers act on.
            iEmployeeID = .piEmployeeID

            '   grdEmployee's id variable
            iCommunicationID = .piCommunicationID
            iPersonID = .piPersonID

            '   check whether the employee is used or still active
            bEmployeeUsed = clsEagle.查員工已使用(iEmployeeID)
            bEmployeeActive = clsEagle.查員工仍活躍(iEmployeeID)

            'naming information
            txtEmployeeNo.Text = .psEmployeeNo
            txtFullName.Text = .psFullName
            txtGivenName.Text = .psGivenName
            txtSurname.Text = .psSurname

            txtIdentityNo.Text = .psIdentityNo

            dteDateBirth.Value = .pyDateBirth
            dteDateJoin.Value = .pyDateJoin

            ' A positive iEmployeeID means a real row, so title, gender and leaving date come from
            ' the grid. Otherwise both boxes are reset and the leaving date gets a fixed date
            ' literal.
            If iEmployeeID > 0 Then
                fcbSaluteName.SelectedValue = .piSaluteID
                fcbGenderName.SelectedValue = .piGenderID

                dteDateLeft.Value = .pyDateLeft
            Else
                fcbSaluteName.ResetBox()
                fcbGenderName.ResetBox()
                dteDateLeft.Value = #12/31/2078#
            End If

            'person note
            tPersonNote = .ptPersonNote
            bDisconPerson = .pbDisconPerson

            With chkDisconEmployee
                ' A discontinued person forces the employee checkbox on and locks it. Otherwise
                ' the employee's own flag is shown and can be changed.
                If bDisconPerson Then
                    .Checked = True
                    .Enabled = False
                Else
                    .Checked = grdEmployee.pbDisconEmployee
                    .Enabled = True
                End If
            End With

            'physical address
            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            tMailAddress = .ptMailAddress
            'assume grid is always correct
            If iEmployeeID > 0 Then
                ' Existing rows take the grid's address format, while new rows fall back to
                ' iAddressFormat.
                afbAddressFormat.SelectedIndex = .piAddressFormat
            Else
                afbAddressFormat.SelectedIndex = iAddressFormat
            End If

            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID

            'supplementary address
            txtPhoneNo.Text = .psPhoneNo
            txtHandphone.Text = .psHandPhone
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtWebSite.Text = .psWebSite

            txtEmergencyContact.Text = .psEmergencyContact
            txtContactPerson.Text = .psContactPerson

            txtEmployeeNote.Text = .ptEmployeeNote

            '   grdEmployee's picture
            sbrPutImageToPictureBox(picEmployeePhoto, .pgEmployeePhoto)
            sbrPutImageToPictureBox(picSignature, .pgSignature)
        End With

        ' Clearing sTargetPicture makes the next sbrDataGuard disable both image buttons.
        sTargetPicture = ""

        ' The fields now mirror the stored row, so the form starts out unchanged.
        bDataChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrOpenImageToPictureBox(ByVal _PictureBox As PictureBox)
        With OpenFileDialog1
            ' Reset clears any earlier dialog settings before the title, folder and filters are
            ' set.
            .Reset()

            .Title = clsEagle.譯句子("Load ") & sTargetPicture & _
                     " for " & txtFullName.Text
            .InitialDirectory = Environment.GetFolderPath( _
                                Environment.SpecialFolder.MyDocuments)
            .Filter = "Image file|*.bmp; *.tif; *.png; *.jpg|" & _
                      "Bitmaps|*.bmp|TIFFs|*.tif|" & _
                      "PNGs|*.png|JPEGs|*.jpg"
            ' FilterIndex counts from 1, so 1 selects the combined "Image file" entry that covers
            ' all four extensions.
            .FilterIndex = 1
        End With

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The file is read into memory so it is not held open while the Image is in use.
            Dim lOldImage As Image = _PictureBox.Image
            _PictureBox.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(OpenFileDialog1.FileName)))
            If lOldImage IsNot Nothing Then
                lOldImage.Dispose()
            End If
            ' Loading a picture marks the form as changed.
            bDataChanged = True
        End If
    End Sub

    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As PictureBox) As Byte()
        ' An empty picture box yields gBlankImage rather than Nothing, so the write calls always
        ' receive bytes.
        If _PictureBox.Image Is Nothing Then
            Return gBlankImage
        End If

        Dim lMemoryStream As New System.IO.MemoryStream()
        ' Saving in RawFormat keeps the image's own encoding, so a JPEG loaded from disk is
        ' written back as JPEG bytes.
        _PictureBox.Image.Save(lMemoryStream, _PictureBox.Image.RawFormat)
        fxReadPictureBoxToImage = lMemoryStream.ToArray
    End Function

    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As PictureBox, _
                                        ByVal _Image() As Byte)
        ' Both Nothing and a zero-length array are replaced by gBlankImage, so Image.FromStream
        ' always gets data.
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If

        ' The stream is left open because an Image created from a stream needs that stream for as
        ' long as the image is used.
        Dim lMemoryStream As New MemoryStream(_Image)
        _PictureBox.Image = Image.FromStream(lMemoryStream)
    End Sub

    Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Integer, ByVal _MasterID As Integer, ByVal _IsIndividual As Boolean)
        With clsEagle
            If _IsIndividual Then
                'retrieving the data for person
                .讀人物(_MasterID)

                ' Keeping a non-zero person id makes btnAdd update this person and its
                ' communication instead of creating a new person.
                iPersonID = _MasterID

                txtIdentityNo.Text = .psIdentityNo
                txtFullName.Text = .psFullName
                txtGivenName.Text = .psGivenName
                txtSurname.Text = .psSurname
                fcbSaluteName.SelectedValue = .piSaluteID
                fcbGenderName.SelectedValue = .piGenderID
                txtEmployeeNote.Text = .ptPersonNote

                ' Employee details are loaded only when the group is radAll or
                ' radOrganizationNameBranch and 取公司之組織證 returns 0 or more for the company. The
                ' record read is the one whose id 取人物員工證 returns for that value and iPersonID.
                If (_MasterGroup = "radAll" Or _MasterGroup = "radOrganizationNameBranch") AndAlso .取公司之組織證(_CompanyID) >= 0 Then
                    '   read from EAGLE database
                    .讀員工(.取人物員工證(.取公司之組織證(_CompanyID), _
                                   iPersonID))

                    dteDateBirth.Value = .pyDateBirth
                    dteDateJoin.Value = .pyDateJoin
                    txtEmergencyContact.Text = .psEmergencyContact
                    txtContactPerson.Text = .psContactPerson

                    sbrPutImageToPictureBox(picEmployeePhoto, .pgEmployeePhoto)
                    sbrPutImageToPictureBox(picSignature, .pgSignature)
                End If

                'person is only active (not discontinued) in both employee
                'and person module
                bDisconPerson = .pbDisconPerson

                'Information relating to employee may be added thereafter
            Else
                'retrieving the data for company
                .讀公司(_MasterID)

                ' A zero id makes btnAdd create a new person from the company values below.
                iPersonID = 0

                ' Company values fill the person fields: the registration number goes into
                ' identity, the name into full name and the code into given name. The surname is
                ' cleared and title and gender are set to 0.
                txtIdentityNo.Text = .psRegistrationNo
                txtFullName.Text = .psCompanyName
                txtGivenName.Text = .psCompanyCode
                txtSurname.ResetText()
                fcbSaluteName.SelectedValue = 0
                fcbGenderName.SelectedValue = 0
                txtEmployeeNote.Text = .ptCompanyNote
                bDisconPerson = .pbDisconCompany
            End If

            ' iCommunicationID is taken from clsEagle after the reads above, and btnAdd later uses
            ' it to link the new person or update the existing one.
            iCommunicationID = .piCommunicationID
            'retrieving the data for communication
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
            'all communication retrieving must without problem to
            'ensure no duplicate address record in database
            afbAddressFormat.SelectedIndex = .piAddressFormat

        End With
    End Sub

    Private Function fxDataError() As Boolean

        ' Returns True when identity or full name is blank after trimming, when joining precedes
        ' birth, when leaving precedes joining, or when place, website and email are all blank.
        ' For example, a join date one day before the birth date fails, while equal dates pass
        ' because only a strictly earlier date counts.
        If Trim(txtIdentityNo.Text) = "" Or Trim(txtFullName.Text) = "" Or dteDateJoin.Value < dteDateBirth.Value Or dteDateLeft.Value < dteDateJoin.Value Or (Trim(txtPlace.Text) = "" And Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "") Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub sbrDataGuard()
        ' Buttons change only when fields are not being loaded, bReset is False and bNotInitialize
        ' is True; in any other case they keep their current states.
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            ' On a new row (id 0 or less), Add is the only edit button that can be on. It needs
            ' valid fields unless bDisconPerson is True, and Correct, Delete and Position are off.
            If iEmployeeID <= 0 Then

                chkDisconEmployee.Enabled = True
                btnPosition.Enabled = False

                If Not (fxDataError()) Or bDisconPerson = True Then
                    btnAdd.Enabled = True
                Else
                    btnAdd.Enabled = False
                End If

                btnCorrect.Enabled = False

                btnDelete.Enabled = False
                btnLoadImage.Enabled = False
                btnClearImage.Enabled = False
            Else
                ' On an existing row, Add is off and Position is on. Correct needs valid fields,
                ' and Delete needs an employee that is not in use.
                btnPosition.Enabled = True
                btnAdd.Enabled = False

                If Not (fxDataError()) Then
                    btnCorrect.Enabled = True
                Else
                    btnCorrect.Enabled = False
                End If

                If Not (bEmployeeUsed) Then
                    btnDelete.Enabled = True
                Else
                    btnDelete.Enabled = False
                End If
            End If

            ' This check runs for both branches and overrides the image button states set above. A
            ' non-empty sTargetPicture enables Load and Clear even on a new row.
            If sTargetPicture <> "" Then
                btnLoadImage.Enabled = True
                btnClearImage.Enabled = True
            Else
                btnLoadImage.Enabled = False
                btnClearImage.Enabled = False
            End If
        End If
    End Sub

End Class
