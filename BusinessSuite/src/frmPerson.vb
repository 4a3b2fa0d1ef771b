''' <summary>
''' Person editor: persons with their own address and numbers (a communication record), as the
''' employee, in-charge and user records take them.
''' </summary>
Public Class frmPerson

#Region " Form 變數宣告 "

    ''' <summary>
    ''' clsEagle holds the connection settings and also exposes the results of its last call
    ''' (pbSuccess, piSaluteID, piCountryID, piCommunicationID and others). Every caller in this
    ''' form reads those results immediately after the call that set them.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' iPersonID is the person in the current grid row. Zero or less means a new, unsaved person,
    ''' and sbrDataGuard uses that to offer Add instead of Correct and Delete. When iCommunicationID
    ''' is 0, batSupportAdd inserts a communication record instead of updating one.
    ''' </summary>
    Dim iPersonID, iCommunicationID As Int32
    ''' <summary>
    ''' Holds the organization's default address-format index, read once at load. It is restored
    ''' whenever the editor starts a new person, either from an empty grid row or through batReset.
    ''' </summary>
    Dim iAddressFormat As Byte
    Dim sRadioButton, sComma, sSupportName As String
    Dim tMailAddress As String
    ''' <summary>
    ''' bNotInitialize stays False until Load has filled everything, so change events during setup
    ''' are ignored. bToTextSub, bReset and bSupportAdd are raised while code itself fills the
    ''' controls, so handlers do not count those fills as user edits. bCellChange stops MouseUp from
    ''' reloading a row that CurrentCellChanged just loaded.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bReset, bToTextSub, bSupportAdd As Boolean
    ''' <summary>
    ''' bDataChanged decides whether closing asks for confirmation. bErrorCaught tells Add and
    ''' Correct whether batSupportAdd failed, so they can skip writing the person.
    ''' </summary>
    Dim bPersonUsed, bDataChanged, bErrorCaught As Boolean
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            ' Only in design mode, the title bar shows the current IDs and used flag after each
            ' grid or button action.
            Me.Text = "PerID: " & iPersonID & "   CmmID: " & iCommunicationID & "   Used: " & bPersonUsed
        End If
    End Sub

#End Region

#Region " 讀取設定, 應用設定 "

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The stored index is converted with CByte and applied to afbAddressFormat below.
            ' LoadAddressFormat runs first so the list has entries for that index to select.
            iAddressFormat = CByte(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
            ' sComma is passed to 組地址 when batSupportAdd builds the mail address.
            sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With afbAddressFormat
            .LoadAddressFormat()
            .SelectedIndex = iAddressFormat
        End With
    End Sub

    Private Sub sbrApplyConfig()
        ' Each lookup combo gets the connection settings and its display field before it loads its
        ' data.
        sbrLoadFieldComboBox(fcbSaluteName, EagleControlLibrary.FieldComboBox.eField.SaluteName)
        sbrLoadFieldComboBox(fcbGenderName, EagleControlLibrary.FieldComboBox.eField.GenderName)
        sbrLoadFieldComboBox(fcbCityName, EagleControlLibrary.FieldComboBox.eField.CityName)
        sbrLoadFieldComboBox(fcbStateName, EagleControlLibrary.FieldComboBox.eField.StateName)
        sbrLoadFieldComboBox(fcbCountryName, EagleControlLibrary.FieldComboBox.eField.CountryName)

        With grdPerson
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The grid lists only persons of the current organization, sorted by person ID.
            ' Particular_Auto matches the radParticular choice that Load makes the default.
            .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .SortBy = EagleControlLibrary.PersonGrid.eSortOrder.PersonID
            .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
        End With
    End Sub

    Private Sub sbrLoadFieldComboBox(ByVal fcb As EagleControlLibrary.FieldComboBox, ByVal eDisplay As EagleControlLibrary.FieldComboBox.eField)
        With fcb
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eDisplay
            .LoadDataSet()
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Walks the form's top-level controls. sbrScanControl handles each one and recurses into
        ' containers.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip is the help text stored for this form and control name, passed through
            ' the translator.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only controls whose exact type appears in clsMDI.ContainerType are descended into.
            ' Children of any other control get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " 表單 "

    Private Sub frmPerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Options and connections come first, then the combos and grid, translation and the grid
        ' load. Only after that does bNotInitialize turn True, so the first row's display and the
        ' button states are set with the handlers active.
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdPerson.LoadPerson()
        ' This is set before sbrToText_PersonGrid so the following sbrDataGuard can act. Change
        ' events raised while the row fills are still muted by bToTextSub.
        bNotInitialize = True
        sbrToText_PersonGrid()
        sRadioButton = "radParticular"
        ' Clearing the flag after the first row is shown means closing straight away does not
        ' prompt.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        txtFullName.Focus()
    End Sub

    Private Sub frmPerson_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing asks only when there are unsaved edits. Answering No cancels the close, and the
        ' form stays registered as open.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
                              MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                ' Both quitting paths call 除沒用通訊 and remove the form's name from
                ' FORM_OPEN_ARRAYLIST.
                clsMDI.除沒用通訊()
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            clsMDI.除沒用通訊()
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

#End Region

#Region " PersonGrid "

    Private Sub grdPerson_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPerson.CurrentCellChanged
        ' NotLoadDataSet and bNotInitialize stop grid loading and form setup from pushing rows
        ' into the editor. Setting bCellChange tells the next MouseUp that the row is already
        ' shown.
        If grdPerson.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_PersonGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdPerson_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPerson.MouseUp
        ' A click that did not change the cell reloads the current row into the editor, replacing
        ' any unsaved edits on it. bCellChange is cleared afterwards so the next click is handled
        ' normally.
        If Not bCellChange Then
            sbrToText_PersonGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdPerson_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPerson.SizeChanged
        ' After load, any resize reapplies the column style chosen by the radio buttons.
        If bNotInitialize Then sbrShowColumn()
    End Sub

    Private Sub grdPerson_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPerson.Leave
        bCellChange = False
    End Sub

#End Region

#Region " 改動 "

    ''' <summary>These fields feed fxDataError, so the buttons follow every keystroke.</summary>
    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFullName.TextChanged, _
    txtPlace.TextChanged, txtEmail.TextChanged, txtWebSite.TextChanged
        ' Keystrokes count as edits only after load and outside code-driven fills by batReset or
        ' sbrToText_PersonGrid.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGivenName.TextChanged, txtSurname.TextChanged, _
    txtIdentityNo.TextChanged, txtPersonNote.TextChanged, chkDisconPerson.CheckedChanged, txtPostalCode.TextChanged, txtPhoneNo.TextChanged, _
    txtHandphone.TextChanged, txtFaxNo.TextChanged, fcbSaluteName.TextChanged, fcbGenderName.SelectedIndexChanged, _
    fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged, afbAddressFormat.SelectedIndexChanged
        ' These fields play no part in fxDataError, so they only mark the data as changed and
        ' leave the button states as they are.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bSupportAdd Then bDataChanged = True
    End Sub

    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
        ' NotSystemChange and the flags limit the cascade to the user's own picks. Fills from the
        ' grid or from batSupportAdd leave the state and country alone.
        If fcbCityName.NotSystemChange And bNotInitialize And Not bToTextSub And Not bSupportAdd Then
            ' A city sets its state, or its country when it has no state.
            fcbStateName.SelectedValue = clsEagle.取城市之州證(CShort(fcbCityName.SelectedValue))
            ' When the city has no state (state ID 0), the country is looked up directly from the
            ' city.
            If clsEagle.取城市之州證(CShort(fcbCityName.SelectedValue)) = 0 Then
                fcbCountryName.SelectedValue = clsEagle.取城市之國家證(CShort(fcbCityName.SelectedValue))
            End If
            ' During a reset the cascade still runs, but it is not counted as a change.
            If Not bReset Then bDataChanged = True
        End If
    End Sub

    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange And bNotInitialize And Not bToTextSub And Not bSupportAdd Then
            ' Choosing a state selects that state's country.
            fcbCountryName.SelectedValue = clsEagle.取州之國家證(CShort(fcbStateName.SelectedValue))
            If Not bReset Then bDataChanged = True
        End If
    End Sub

    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange And bNotInitialize And Not bToTextSub And Not bReset And Not bSupportAdd Then
            ' Choosing a country sets its address format. Unlike the city and state handlers, this
            ' one does nothing at all during a reset.
            afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(CShort(fcbCountryName.SelectedValue))
            bDataChanged = True
        End If
    End Sub

    Private Sub radPersonView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, _
    radLocation.CheckedChanged, radContact.CheckedChanged
        ' CheckedChanged fires for the radio being cleared as well as the one being checked, so
        ' only the checked one is handled. Its Name goes into sRadioButton, which sbrShowColumn
        ' matches as a string.
        If bNotInitialize AndAlso DirectCast(sender, RadioButton).Checked Then
            sRadioButton = DirectCast(sender, RadioButton).Name
            batShowColumn_Translate()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog changed nothing.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then batShowColumn_Translate()
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The name and used status are filled in only when a saved person (ID above 0) is
            ' selected.
            If iPersonID > 0 Then
                .pnlName.Text = grdPerson.psFullName
                If bPersonUsed Then
                    .pnlStatus1.Text = clsEagle.譯句子("Person used")
                Else
                    .pnlStatus1.Text = clsEagle.譯句子("Person never use")
                End If
                .pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Delete if used")
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    Private Sub sbrToText_PersonGrid()
        ' bToTextSub mutes the change handlers and sbrDataGuard while the fields fill, so loading
        ' a row is never counted as an edit. Callers run sbrDataGuard themselves afterwards.
        bToTextSub = True
        With grdPerson
            ' TransferToVariable copies the current row into the grid's ps, pi and pt properties
            ' that are read below.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Person: ") & .psFullName
            iPersonID = .piPersonID
            iCommunicationID = .piCommunicationID
            ' The used status is looked up for every row, including ID 0. It decides whether
            ' Delete is enabled.
            bPersonUsed = clsEagle.查人物已使用(iPersonID)
            ' With no person selected, salute, gender and address format go back to their defaults
            ' instead of taking row values.
            If iPersonID > 0 Then
                fcbSaluteName.SelectedValue = .piSaluteID
                fcbGenderName.SelectedValue = .piGenderID
                afbAddressFormat.SelectedIndex = .piAddressFormat
            Else
                fcbSaluteName.ResetBox()
                fcbGenderName.ResetBox()
                afbAddressFormat.SelectedIndex = iAddressFormat
            End If
            txtFullName.Text = .psFullName
            txtGivenName.Text = .psGivenName
            txtSurname.Text = .psSurname
            txtIdentityNo.Text = .psIdentityNo
            txtPersonNote.Text = .ptPersonNote
            chkDisconPerson.Checked = .pbDisconPerson
            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            ' The mail address is kept only in this variable and no control shows it.
            ' batSupportAdd rebuilds it from the parts before saving.
            tMailAddress = .ptMailAddress
            ' City, state and country are set in that order. Their SelectedIndexChanged handlers
            ' skip their work while bToTextSub is True, so the stored values are not overwritten
            ' by the cascade.
            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID
            txtPhoneNo.Text = .psPhoneNo
            txtHandphone.Text = .psHandPhone
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtWebSite.Text = .psWebSite
        End With
        ' The row as loaded becomes the baseline for the unsaved-changes prompt.
        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region "資料安全"

    ''' <summary>A person needs a name and one of place, web site or e-mail.</summary>
    Private Function fxDataError() As Boolean
        ' Trim makes spaces-only count as blank. Example: a name of "Ann" with place, web site and
        ' e-mail all blank returns True, which disables Add and Correct. Filling any one of the
        ' three returns False.
        If Trim(txtFullName.Text) = "" Then Return True
        If Trim(txtPlace.Text) = "" And Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "" Then Return True
        Return False
    End Function

    Private Sub sbrDataGuard()
        ' Does nothing before load or while fields are being filled or reset. Callers invoke it
        ' again once those finish.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' For a new person only Add can be enabled, and only when fxDataError passes. A stored
            ' person gets Correct under the same check instead.
            If iPersonID <= 0 Then
                btnAdd.Enabled = Not fxDataError()
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = Not fxDataError()
                ' A person who is an employee, a person in charge or a user cannot be deleted.
                btnDelete.Enabled = Not bPersonUsed
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    Private Sub sbrShowColumn()
        With grdPerson
            ' Only these three names match. Any other value leaves the current column style
            ' unchanged.
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Location_Auto
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Contact_Auto
            End Select
        End With
    End Sub

    Private Sub batShowColumn_Translate()
        sbrShowColumn()
        With grdPerson
            .LoadPerson()
            ' When rows are visible, the previous row index and the last valid index (RowCount -
            ' 1) are passed to 修超出為正整數, and its result becomes the current row.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
        End With
        ' Translates the whole form again after the column change.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub

    ''' <summary>
    ''' Adds the salute, city, state and country typed, then writes the communication record (new
    ''' or the person's own) with the mail address built from the parts.
    ''' </summary>
    Private Sub batSupportAdd()
        ' bErrorCaught is cleared on every call. bSupportAdd stays True across the whole Try, so
        ' the reloads and selections made here neither mark the data changed nor trigger the city,
        ' state and country cascade.
        bErrorCaught = False
        bSupportAdd = True
        Try
            With fcbSaluteName
                sSupportName = "Salute"
                ' The list is reloaded only when the name was new; the ID is selected either way.
                clsEagle.增尊稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piSaluteID
            End With

            ' Country, state and city are each added and selected in turn before the address is
            ' built. The SelectedValue read for the communication record is therefore the ID just
            ' chosen.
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

            ' sSupportName always names the step in progress, so the error message says which
            ' record failed.
            sSupportName = "Communication"
            ' The mail address is built from the shown texts of the combos, the selected format
            ' index and sComma.
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, _
                                            CByte(afbAddressFormat.SelectedIndex), sComma)
            ' With no communication record yet, one is inserted and its new ID is taken from
            ' piCommunicationID. Otherwise the person's existing record is updated in place.
            If iCommunicationID = 0 Then
                clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, CShort(fcbCityName.SelectedValue), CShort(fcbStateName.SelectedValue), _
                                CShort(fcbCountryName.SelectedValue), txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, _
                                txtEmail.Text, tMailAddress, CByte(afbAddressFormat.SelectedIndex), EagleClass.ePOP.SYSTEM)
                iCommunicationID = clsEagle.piCommunicationID
            Else
                clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, CShort(fcbCityName.SelectedValue), _
                                CShort(fcbStateName.SelectedValue), CShort(fcbCountryName.SelectedValue), txtWebSite.Text, txtPhoneNo.Text, _
                                txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, CByte(afbAddressFormat.SelectedIndex), _
                                EagleClass.ePOP.SYSTEM)
            End If
        Catch ex As Exception
            ' Any exception shows the translated step name with the message. bErrorCaught then
            ' makes Add or Correct skip writing the person and show its own abort message.
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            bErrorCaught = True
        End Try
        ' Cleared after the Try, so it is restored even when an error was caught.
        bSupportAdd = False
    End Sub

    Private Sub batReset()
        ' bReset mutes the change handlers and sbrDataGuard while the fields are cleared. Callers
        ' run sbrDataGuard afterwards.
        bReset = True
        ' Zeroing both IDs turns the editor into new-person entry: sbrDataGuard offers Add, and
        ' batSupportAdd will insert a new communication record.
        iPersonID = 0
        iCommunicationID = 0
        fcbSaluteName.ResetBox()
        fcbGenderName.ResetBox()
        txtFullName.ResetText()
        txtGivenName.ResetText()
        txtSurname.ResetText()
        txtIdentityNo.ResetText()
        txtPersonNote.ResetText()
        chkDisconPerson.Checked = False
        txtPlace.ResetText()
        txtPostalCode.ResetText()
        tMailAddress = ""
        ' The address format goes back to the organization's default, not to an empty selection.
        afbAddressFormat.SelectedIndex = iAddressFormat
        fcbCityName.ResetBox()
        fcbStateName.ResetBox()
        fcbCountryName.ResetBox()
        txtPhoneNo.ResetText()
        txtHandphone.ResetText()
        txtFaxNo.ResetText()
        txtEmail.ResetText()
        txtWebSite.ResetText()
        bPersonUsed = False
        bDataChanged = False
        bReset = False
    End Sub

#End Region

#Region " Button "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The editor is cleared for a new entry without asking, even when there are unsaved edits.
        batReset()
        sbrDataGuard()
        sbrVariable()
        txtFullName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Support records and the communication record are written first, because 增人物 takes the
        ' iCommunicationID they produce.
        batSupportAdd()

        If Not bErrorCaught Then
            clsEagle.增人物(iCommunicationID, CShort(fcbSaluteName.SelectedValue), CByte(fcbGenderName.SelectedValue), _
                            txtFullName.Text, txtGivenName.Text, txtSurname.Text, txtIdentityNo.Text, txtPersonNote.Text, _
                            chkDisconPerson.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                With grdPerson
                    .LoadPerson()
                    ' After the reload the last row of the person-ID-sorted grid is selected.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                ' After a successful add, the form is cleared for the next entry rather than
                ' showing the added person.
                batReset()
                sbrDataGuard()
                sbrVariable()
                txtFullName.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, new Person adding aborted!"))
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' Runs the same support step as Add. For a person who already has a communication record,
        ' it updates that record.
        batSupportAdd()

        If Not bErrorCaught Then
            ' The person editor owns the discontinued flag, so it is written here.
            clsEagle.改人物(iPersonID, iCommunicationID, CShort(fcbSaluteName.SelectedValue), CByte(fcbGenderName.SelectedValue), _
                            txtFullName.Text, txtGivenName.Text, txtSurname.Text, txtIdentityNo.Text, txtPersonNote.Text, _
                            chkDisconPerson.Checked, True, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                With grdPerson
                    .LoadPerson()
                    ' After the reload the row is kept in range and the editor refills from it, so
                    ' it shows what was stored.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                sbrToText_PersonGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdPerson.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Person correction aborted!"))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' The message names the grid's current person. sbrDataGuard enables Delete only for
            ' persons not in use.
            mbrOkCancel = MsgBox(.譯句子("Person: ") & grdPerson.psFullName & Chr(13) & .譯句子("will be Deleted permanently!"), _
                                 MsgBoxStyle.OkCancel, .譯句子("Delete Person"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪人物(iPersonID, EagleClass.ePOP.ALL)
                ' On success the grid reloads and the editor refills from whichever row is then
                ' current.
                If .pbSuccess Then
                    grdPerson.LoadPerson()
                    sbrToText_PersonGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdPerson.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing goes through frmPerson_Closing and its unsaved-changes prompt.
        Me.Close()
    End Sub

#End Region

End Class
