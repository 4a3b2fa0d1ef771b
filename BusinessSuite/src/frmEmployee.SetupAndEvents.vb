' Drives the employee maintenance form. At load it copies the connection settings from
' mdiBusinessSuite into clsEagle, clsMDI, the lookup combo boxes and the employee grid, reads
' organization options and the employee numbering, then loads the grid and copies its current row
' into the edit controls. Shared flags coordinate the handlers. bNotInitialize keeps them idle
' until load finishes. bReset, bImport, bToTextSub and bSupportAdd stop code-driven control
' changes from counting as edits or cascading. User edits set bDataChanged, which the Closing
' handler checks, and many paths then call sbrDataGuard and sbrVariable to bring the form back in
' step.
Option Strict Off
Option Explicit On

Partial Public Class frmEmployee
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Only when mdiBusinessSuite.DESIGN is True, replaces the caption with the current record keys
  ''' and flags so they can be watched while testing; otherwise the caption is left alone.
  ''' </summary>
  Private Sub sbrVariable()
    If mdiBusinessSuite.DESIGN = True Then
      Me.Text = "EmpID:" & iEmployeeID & _
                "   CtyID:" & fcbCityName.SelectedValue & _
                "   StaID:" & fcbStateName.SelectedValue & _
                "   CouID:" & fcbCountryName.SelectedValue & _
                "  PosID:" & iPositionID & _
                "   CmmID:" & iCommunicationID & _
                "   PerID:" & iPersonID & _
                "  Used:" & bEmployeeUsed & _
                "  Old:" & bOldPosition
    End If
  End Sub

  ''' <summary>
  ''' Must run before sbrApplyConfig, because it fills sDateFormat, which sbrApplyConfig copies into
  ''' the date pickers and grid, and iAddressFormat, which batReset later restores.
  ''' </summary>
  Private Sub sbrApplyOption()
    '  Apply Setting from File
    With clsEagle
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .Translate = mdiBusinessSuite.TRANSLATE_DATASET

      ' CByte throws if the stored option is not a number from 0 to 255, and Load would then stop
      ' here.
      iAddressFormat = CByte(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
      sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
      sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
    End With

    With clsMDI
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
    End With

    With afbAddressFormat
      ' The format list is loaded first so that SelectedIndex has items to index into.
      .LoadAddressFormat()
      .SelectedIndex = iAddressFormat
    End With
  End Sub

  ''' <summary>
  ''' Each FieldComboBox gets the same connection, then DisplayField picks which lookup it lists and
  ''' LoadDataSet fills it. fcbSearchCountryName loads the same list as fcbCountryName but is only
  ''' used to filter the grid.
  ''' </summary>
  Private Sub sbrApplyConfig()
    dteDateBirth.CustomFormat = sDateFormat
    dteDateJoin.CustomFormat = sDateFormat
    dteDateLeft.CustomFormat = sDateFormat

    With fcbSaluteName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.Title
      .LoadDataSet()
    End With

    With fcbGenderName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.Gender
      .LoadDataSet()
    End With

    With fcbCityName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.City
      .LoadDataSet()
    End With
    With fcbStateName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.State
      .LoadDataSet()
    End With
    With fcbCountryName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.Country
      .LoadDataSet()
    End With

    With fcbSearchCountryName
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .DisplayField = EagleControlLibrary.FieldComboBox.eField.Country
      .LoadDataSet()
    End With

    ' Initial grid filter is the current organization with discontinued employees hidden;
    ' batReloadView_grdEmployeeByResigned_ViewCountryFullName later flips FindByDisconEmployee
    ' from chkShowDisconEmployee.
    With grdEmployee
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD

      .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Particular

      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .FindByDisconEmployee = EagleControlLibrary.EmployeeGrid.eBoolean.False

      .DateFormat = sDateFormat

      .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Particular
    End With
  End Sub

  ''' <summary>
  ''' Reads the "Employee No" numbering for this organization: the first number, the prefix length
  ''' and the digit length, all kept in form fields.
  ''' </summary>
  Private Sub sbrApplyInitialize()
    '  Read Automatic Number from File
    With clsEagle
      .讀自動號碼("Employee No", mdiBusinessSuite.ORGANIZATION_ID)
      sFirstEmployeeNo = .psFirstNo
      iPrefixLen = .piPrefixLength
      iDigitLen = .piDigitLength
    End With
  End Sub

  Private Sub sbrApplyAccess()


  End Sub

  Private Sub sbrControlSetting()
    For Each ctlForm In Me.Controls
      sbrScanControl(ctlForm)
    Next
  End Sub

  ''' <summary>
  ''' Gives each control a tooltip from clsMDI.載幫助 passed through clsEagle.譯句子, keyed by form name
  ''' and control name. It recurses only into controls whose exact type is listed in
  ''' clsMDI.ContainerType, so children of other container types get no tooltip.
  ''' </summary>
  Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
    With ctlAllControl
      '  Tool tip
      ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

      '  If Panel or GroupBox
      If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
        For Each ctlContainer In .Controls
          sbrScanControl(ctlContainer)
        Next
      End If
    End With
  End Sub

  ''' <summary>
  ''' The order matters: options, then config, then numbering, then the grid load, and
  ''' bNotInitialize is set only after that, so events raised during setup are ignored by the
  ''' guarded handlers.
  ''' </summary>
  Private Sub frmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '  Apply Option
    '  > All Queue object
    sbrApplyOption()
    sbrApplyConfig()
    sbrApplyInitialize()

    If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
      sbrControlSetting()
    End If

    '  Translate
    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

    '  Set Blank Image
    gBlankImage = fxReadPictureBoxToImage(picEmployeePhoto)

    '  Default Value
    txtEmployeeNo.Enabled = False
    ' The leaving date starts 50 years ahead and disabled; chkDisconEmployee is what makes it
    ' editable.
    dteDateLeft.Value = DateAdd(DateInterval.Year, 50, Today)
    dteDateLeft.Enabled = False

    '  Load grd
    batReloadView_grdEmployeeByResigned_ViewCountryFullName()

    ' From here on the guarded handlers act. sbrToText_EmployeeGrid then copies the grid's current
    ' row into the edit controls.
    bNotInitialize = True
    sbrToText_EmployeeGrid()

    ' Must equal the Name of a view radio button exactly, because SizeChanged and
    ' batShowColumn_Translate switch on this string.
    sRadioButton = "radParticular"

    ' Cleared after the first fill so that loading the record does not count as an unsaved change.
    bDataChanged = False
    '  Must after EmployeeGrid Loaded
    sbrDataGuard()

    sbrVariable()

    txtIdentityNo.Focus()
  End Sub

  ''' <summary>
  ''' With unsaved changes the user is asked; No cancels the close and leaves everything as is. Both
  ''' the confirmed path and the unchanged path call clsMDI.除沒用通訊 and remove the form's name from
  ''' FORM_OPEN_ARRAYLIST.
  ''' </summary>
  Private Sub frmEmployee_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    If bDataChanged = True Then
      mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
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

  Private Sub grdEmployee_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployee.CurrentCellChanged
    ' NotLoadDataSet filters out cell changes raised while the grid reloads. bCellChange tells the
    ' MouseUp that follows not to refresh a second time.
    If grdEmployee.NotLoadDataSet = True And bNotInitialize = True Then
      bCellChange = True

      sbrToText_EmployeeGrid()
      sbrDataGuard()
      sbrVariable()
    End If
  End Sub

  Private Sub grdEmployee_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEmployee.MouseUp
    ' A click that moves to another row is handled by CurrentCellChanged, which sets bCellChange.
    ' A click on the current row raises no CurrentCellChanged, so MouseUp does the refresh itself.
    If bCellChange = False Then
      '  bCellChange = True  --- MouseUp come first before CurrentCellChange when user change using keyboard
      '  bCellChange = False ---
      sbrToText_EmployeeGrid()
      sbrDataGuard()
      sbrVariable()
    End If
    ' Reset after every MouseUp so the next click starts clean.
    bCellChange = False
  End Sub

  ''' <summary>
  ''' Resizing can drop the column style, so it is reapplied with the same mapping as
  ''' batShowColumn_Translate but without reloading rows.
  ''' </summary>
  Private Sub grdEmployee_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployee.SizeChanged
    With grdEmployee
      If bNotInitialize = True Then
        Select Case sRadioButton
          Case "radParticular"
            .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Particular
          Case "radLocation"
            .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Location
          Case "radContact"
            .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Contact
        End Select
      End If
    End With
  End Sub

  Private Sub grdEmployee_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdEmployee.Leave
    ' Clears a flag that no MouseUp consumed, so it cannot suppress the next click's refresh.
    bCellChange = False
  End Sub

  Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
    ' Picking a city fills the state from the city. When the city has no state (the lookup returns
    ' 0), the country is filled straight from the city instead, because no state handler would
    ' supply it.
    If fcbCityName.NotSystemChange = True And bNotInitialize = True And bImport = False And bToTextSub = False And bSupportAdd = False Then
      fcbStateName.SelectedValue = clsEagle.取城市之州證(fcbCityName.SelectedValue)
      If clsEagle.取城市之州證(fcbCityName.SelectedValue) = 0 Then
        fcbCountryName.SelectedValue = clsEagle.取城市之國家證(fcbCityName.SelectedValue)
      End If
      If bReset = False And bToTextSub = False Then
        bDataChanged = True
      End If
      sbrVariable()
    End If
  End Sub

  Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
    ' Picking a state fills in that state's country.
    If fcbStateName.NotSystemChange = True And bNotInitialize = True And bImport = False And bToTextSub = False And bSupportAdd = False Then
      fcbCountryName.SelectedValue = clsEagle.取州之國家證(fcbStateName.SelectedValue)
      If bReset = False And bToTextSub = False Then
        bDataChanged = True
      End If
      sbrVariable()
    End If
  End Sub

  Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
    ' Unlike the city and state handlers, bReset is in this guard, so a reset never changes the
    ' address format; batReset sets afbAddressFormat itself.
    If fcbCountryName.NotSystemChange = True And bNotInitialize = True And bImport = False And bToTextSub = False And bReset = False And bSupportAdd = False Then
      afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(fcbCountryName.SelectedValue)
      bDataChanged = True
      sbrVariable()
    End If
  End Sub

  Private Sub fcbSearchCountryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSearchCountryName.SelectedIndexChanged
    ' Both grid filters are always set together, so changing the country keeps the current name
    ' filter.
    If fcbSearchCountryName.NotSystemChange = True And bNotInitialize = True Then
      With grdEmployee
        .ViewByCountryID = fcbSearchCountryName.SelectedValue
        .ViewByFullName = Trim(txtSearchFullName.Text)
      End With
      sbrToText_EmployeeGrid()
      sbrVariable()
    End If
  End Sub

  Private Sub tbcEmployee_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcEmployee.SelectedIndexChanged
    ' Switching tabs reapplies the column style, reloads the grid and retranslates the form.
    If bNotInitialize = True Then
      batShowColumn_Translate()
    End If
  End Sub

  Private Sub txtSearchFullName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchFullName.TextChanged
    ' This handler has no bNotInitialize guard, so the filter is applied even during setup. During
    ' batReset the refill is skipped because batReset reloads the grid and calls
    ' TransferToVariable itself.
    With grdEmployee
      .ViewByCountryID = fcbSearchCountryName.SelectedValue
      .ViewByFullName = Trim(txtSearchFullName.Text)
    End With
    If bReset = False Then
      sbrToText_EmployeeGrid()
    End If
  End Sub

  Private Sub radView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLocation.CheckedChanged, radContact.CheckedChanged, radParticular.CheckedChanged
    If bNotInitialize = True Then
      ' Both the button being unchecked and the one being checked raise CheckedChanged; acting
      ' only on the checked one reloads the grid once per switch.
      If CType(sender, System.Windows.Forms.RadioButton).Checked = True Then
        sRadioButton = CType(sender, System.Windows.Forms.Control).Name
        batShowColumn_Translate()
      End If
    End If
  End Sub

  Private Sub chkResigned_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisconEmployee.CheckedChanged
    ' Checking enables the leaving date and clears its text. Unchecking disables it and stores the
    ' same fixed value batReset uses.
    If chkDisconEmployee.Checked = True Then
      dteDateLeft.Enabled = True
      dteDateLeft.ResetText()
    Else
      dteDateLeft.Enabled = False
      dteDateLeft.Value = #12/31/2078#
    End If

    If bNotInitialize = True And bReset = False And bToTextSub = False Then
      bDataChanged = True
    End If
  End Sub

  Private Sub chkSearchResignedEmployee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDisconEmployee.CheckedChanged
    ' Reloads with or without discontinued employees; the refill is skipped during batReset, which
    ' refreshes the grid itself.
    batReloadView_grdEmployeeByResigned_ViewCountryFullName()
    If bReset = False Then
      sbrToText_EmployeeGrid()
    End If
  End Sub

  '  Auto Fill dteDateLeft
  Private Sub dteDateBirth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateBirth.ValueChanged
    ' Always overwrites the leaving date with birth plus 55 years, even during reset or record
    ' fill. For example, a birth date of 10 May 1980 gives 10 May 2035. Any code that sets the
    ' birth date after the leaving date therefore loses the leaving date.
    dteDateLeft.Value = DateAdd(DateInterval.Year, 55, dteDateBirth.Value)
    If bNotInitialize = True And bReset = False And bToTextSub = False Then
      bDataChanged = True
      sbrDataGuard()
    End If
  End Sub

  Private Sub Mandate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateLeft.ValueChanged, dteDateJoin.ValueChanged, txtIdentityNo.TextChanged, txtEmployeeNo.TextChanged, txtFullName.TextChanged, txtPlace.TextChanged, txtWebSite.TextChanged, txtEmail.TextChanged
    ' These fields also rerun sbrDataGuard on every change, unlike the general text and combo
    ' handlers, which only set bDataChanged.
    If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then
      bDataChanged = True
      sbrDataGuard()
    End If
  End Sub

  Private Sub Name_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGivenName.TextChanged, txtSurname.TextChanged
    ' Rebuilds the full name from the trimmed given name and surname joined by one space: " Ann "
    ' and "Lee" give "Ann Lee", and two empty names give a single space. Setting txtFullName
    ' raises Mandate_TextChanged in turn.
    If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then
      '  Always Full Name if any Name change
      txtFullName.Text = txtGivenName.Text.Trim & " " & txtSurname.Text.Trim

      bDataChanged = True
    End If
  End Sub

  ''' <summary>
  ''' Salutation also tracks TextChanged, so typing a title that is not in the list counts as an
  ''' edit.
  ''' </summary>
  Private Sub GeneralComboBox_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSaluteName.TextChanged, fcbSaluteName.SelectedIndexChanged, fcbGenderName.SelectedIndexChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged
    If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then
      bDataChanged = True
    End If
  End Sub

  Private Sub GeneralText_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeNote.TextChanged, txtPostalCode.TextChanged, txtHandphone.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtContactPerson.TextChanged, txtEmergencyContact.TextChanged
    If bNotInitialize = True And bReset = False And bImport = False And bToTextSub = False Then
      bDataChanged = True
    End If
  End Sub

  Private Sub picEmployeePhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSignature.Click, picEmployeePhoto.Click
    ' Remembers which picture box was clicked. btnLoadImage and btnClearImage act on it and do
    ' nothing while sTargetPicture is still empty.
    picTargetPicture = CType(sender, Windows.Forms.PictureBox)
    Select Case picTargetPicture.Name
      Case "picEmployeePhoto" : sTargetPicture = "Employee Photo"
      Case "picSignature" : sTargetPicture = "Signature"
    End Select
    sbrDataGuard()
  End Sub

  Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
    Try
      ' Opens the help page in the default browser; if that throws, the same address is shown so
      ' it can be opened by hand.
      Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=66")
    Catch exp As Exception
      MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=66' with other browser")
    End Try
  End Sub

  ''' <summary>
  ''' An empty rsNewText after the dialog closes means no label change was made. After relabeling,
  ''' clsEagle is pointed back at TRANSLATE_DATASET, and rbReverse also retranslates the grid
  ''' columns.
  ''' </summary>
  Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
    Dim frmChangeLabel As New frmChangeLabel
    With frmChangeLabel
      .rfrmScannedForm = Me
      .ShowDialog()

      If .rsNewText <> "" Then
        clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
        clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

        If .rbReverse = True Then
          batShowColumn_Translate()
        End If
      End If
    End With
  End Sub

  Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
    Dim frmHelp As New Business_Suite.frmHelp
    With frmHelp
      clsEagle.讀幫助(Me.Name, Me.Name)
      .txtHelpTitle.Text = clsEagle.psHelpTipTitle
      .txtHelpNote.Text = clsEagle.psHelpTipNote

      ' The name and status panels are filled only for a saved record (iEmployeeID > 0); a blank
      ' record shows just the help title and note.
      If iEmployeeID > 0 Then
        With .pnlName
          .Text = grdEmployee.psFullName & " (" & grdEmployee.psEmployeeNo & ")"
        End With

        With .pnlStatus1
          If bEmployeeUsed = True Then
            .Text = clsEagle.譯句子("Employee in record")
          Else
            .Text = clsEagle.譯句子("Employee not in record")
          End If
          .ToolTipText = clsEagle.譯句子("Can't Delete if Employee in record.")
        End With

        With .pnlStatus2
          If bEmployeeActive = True Then
            .Text = clsEagle.譯句子("Employee active")
          Else
            .Text = clsEagle.譯句子("Employee inactive")
          End If
          .ToolTipText = clsEagle.譯句子("Mark active Employee Left will cause some data may not display properly.")
        End With
      End If

      .ShowDialog()
    End With
  End Sub

  Private Sub batReset()
    ' Held True for the whole body so that the control changes below neither set bDataChanged nor
    ' cascade between combo boxes. It is cleared last.
    bReset = True

    iEmployeeID = 0
    iPositionID = 0
    iCommunicationID = 0
    iPersonID = 0
    sTargetPicture = ""

    txtEmployeeNo.ResetText()
    txtFullName.Text = ""
    txtIdentityNo.Text = ""
    txtGivenName.Text = ""
    txtSurname.Text = ""
    fcbSaluteName.ResetBox()
    fcbGenderName.ResetBox()
    ' The birth date must be set before the leaving date, because the birth handler overwrites the
    ' leaving date with today plus 55 years.
    dteDateBirth.Value = Today
    dteDateJoin.Value = Today
    dteDateLeft.Value = #12/31/2078#
    chkDisconEmployee.Checked = False

    txtEmployeeNote.Text = ""

    tPersonNote = ""
    txtPlace.Text = ""
    txtPostalCode.Text = ""
    tMailAddress = ""
    afbAddressFormat.SelectedIndex = iAddressFormat
    fcbCityName.ResetBox()
    fcbStateName.ResetBox()
    fcbCountryName.ResetBox()
    txtPhoneNo.Text = ""
    txtHandphone.Text = ""
    txtFaxNo.Text = ""
    txtEmail.Text = ""
    txtWebSite.Text = ""
    txtEmergencyContact.Text = ""
    txtContactPerson.Text = ""

    fcbSearchCountryName.ResetBox()
    txtSearchFullName.ResetText()

    chkShowDisconEmployee.Checked = False

    sbrPutImageToPictureBox(picEmployeePhoto, gBlankImage)
    sbrPutImageToPictureBox(picSignature, gBlankImage)

    '  Load grd
    batReloadView_grdEmployeeByResigned_ViewCountryFullName()
    ' Called after the reload so the grid's current-row values match the freshly loaded data.
    grdEmployee.TransferToVariable()

    bDisconPerson = False
    bOldPosition = False
    bEmployeeUsed = True
    bEmployeeActive = True
    ' Cleared after all the control changes, so the reset itself leaves nothing unsaved.
    bDataChanged = False
    bReset = False
  End Sub

  ''' <summary>
  ''' The discontinued filter must be set before LoadEmployee. When bNewClick is set and rows are
  ''' visible, the last row is selected. The view filters are applied after the load.
  ''' </summary>
  Private Sub batReloadView_grdEmployeeByResigned_ViewCountryFullName()
    With grdEmployee
      If chkShowDisconEmployee.Checked = True Then
        .FindByDisconEmployee = EagleControlLibrary.EmployeeGrid.eBoolean.True
      Else
        .FindByDisconEmployee = EagleControlLibrary.EmployeeGrid.eBoolean.False
      End If

      .LoadEmployee()
      If bNewClick = True And .VisibleRowCount > 0 Then
        .CurrentRowIndex = .RowCount - 1
      End If

      .ViewByCountryID = fcbSearchCountryName.SelectedValue
      .ViewByFullName = Trim(txtSearchFullName.Text)
    End With
  End Sub

  ''' <summary>
  ''' Applies the column style for the selected radio button, reloads, then passes the previous
  ''' RowIndex and the last index (RowCount - 1) through clsNebula.修超出為正整數 to pick the row to select
  ''' again. The whole form is then retranslated.
  ''' </summary>
  Private Sub batShowColumn_Translate()
    With grdEmployee
      Select Case sRadioButton
        Case "radParticular"
          .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Particular
        Case "radLocation"
          .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Location
        Case "radContact"
          .ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Contact
      End Select
      .LoadEmployee()
      If .VisibleRowCount > 0 Then
        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
      End If
    End With

    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
  End Sub

  ''' <summary>
  ''' Adds the lookup values in order, then the communication record. Each lookup's SelectedValue is
  ''' set before the communication step reads it. sSupportName records the current step for the
  ''' error message, and an exception skips every later step and sets bErrorCaught for the caller.
  ''' </summary>
  Private Sub batSupportAdd()
    bErrorCaught = False
    bSupportAdd = True

    Try
      sSupportName = "Title"
      With fcbSaluteName
        clsEagle.增尊稱(.Text, EagleClass.ePOP.SYSTEM)
        ' The list is reloaded only when the add reports success, but SelectedValue is always
        ' taken from the returned id.
        If clsEagle.pbSuccess = True Then
          .LoadDataSet()
        End If
        .SelectedValue = clsEagle.piSaluteID
      End With

      sSupportName = "Country"
      With fcbCountryName
        clsEagle.增國家名稱(.Text, EagleClass.ePOP.SYSTEM)
        If clsEagle.pbSuccess = True Then
          .LoadDataSet()
        End If
        .SelectedValue = clsEagle.piCountryID
      End With

      sSupportName = "State"
      With fcbStateName
        clsEagle.增州名稱(.Text, EagleClass.ePOP.SYSTEM)
        If clsEagle.pbSuccess = True Then
          .LoadDataSet()
        End If
        .SelectedValue = clsEagle.piStateID
      End With

      sSupportName = "City"
      With fcbCityName
        clsEagle.增城市名稱(.Text, EagleClass.ePOP.SYSTEM)
        If clsEagle.pbSuccess = True Then
          .LoadDataSet()
        End If
        .SelectedValue = clsEagle.piCityID
      End With

      sSupportName = "Communication"
      ' The mail address is built from the displayed text of the boxes, while the communication
      ' record stores their SelectedValue ids.
      tMailAddress = clsNebula.組地址( _
          txtPlace.Text, _
          txtPostalCode.Text, _
          fcbCityName.Text, _
          fcbStateName.Text, _
          fcbCountryName.Text, _
          CByte(afbAddressFormat.SelectedIndex), _
          sComma)
      ' Zero means no communication record yet, so one is inserted and its new id kept; later
      ' calls update that record instead.
      If iCommunicationID = 0 Then
        clsEagle.增通訊( _
            txtPlace.Text, _
            txtPostalCode.Text, _
            fcbCityName.SelectedValue, _
            fcbStateName.SelectedValue, _
            fcbCountryName.SelectedValue, _
            txtWebSite.Text, _
            txtPhoneNo.Text, _
            txtHandphone.Text, _
            txtFaxNo.Text, _
            txtEmail.Text, _
            tMailAddress, _
            CType(afbAddressFormat.SelectedIndex, Byte), _
            EagleClass.ePOP.SYSTEM)
        iCommunicationID = clsEagle.piCommunicationID
      Else
        clsEagle.改通訊( _
            iCommunicationID, _
            txtPlace.Text, _
            txtPostalCode.Text, _
            fcbCityName.SelectedValue, _
            fcbStateName.SelectedValue, _
            fcbCountryName.SelectedValue, _
            txtWebSite.Text, _
            txtPhoneNo.Text, _
            txtHandphone.Text, _
            txtFaxNo.Text, _
            txtEmail.Text, _
            tMailAddress, _
            CType(afbAddressFormat.SelectedIndex, Byte), _
            EagleClass.ePOP.SYSTEM)
      End If
    Catch exp As Exception
      MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & exp.Message)
      bErrorCaught = True
    End Try

    ' Cleared even after an error, because the Catch above swallows the exception.
    bSupportAdd = False
  End Sub

  Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
    ' Starts a blank record: reset, then bring the form and caption in step.
    batReset()
    sbrDataGuard()
    sbrVariable()
    txtIdentityNo.Focus()
  End Sub

  Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
    ' Does nothing until a picture box has been clicked to pick the target.
    If sTargetPicture <> "" Then
      sbrOpenImageToPictureBox(picTargetPicture)
      sbrDataGuard()
    End If
  End Sub

  Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
    If sTargetPicture <> "" Then
      ' Asks first; only OK restores the blank image and marks the record changed.
      mbrOkCancel = MsgBox(sTargetPicture & " for '" & txtFullName.Text & clsEagle.譯句子("' will be Cleared!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Clear Image"))
      If mbrOkCancel = MsgBoxResult.Ok Then
        sbrPutImageToPictureBox(picTargetPicture, gBlankImage)
        bDataChanged = True
      End If
    End If
  End Sub

End Class
