''' <summary>
''' A Windows Forms editor for the current organization's bank records. A grid lists the banks, and
''' selecting a row copies its company, communication and address data into the edit controls. User
''' edits set bDataChanged, which drives the prompt on close, while sbrDataGuard decides which of
''' Add, Correct, Delete and In-charge are enabled. Saving runs in a fixed order: batSupportAdd
''' stores the field, country, state and city names and the communication record, then the company
''' is added or changed, then the bank row. The flags bNotInitialize, bReset, bImport, bToTextSub
''' and bSupportAdd keep the change handlers quiet while code, rather than the user, fills the
''' controls.
''' </summary>
Public Class frmBank

#Region " Windows 窗體設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()

        '此為 Windows 窗體設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

#End Region

#Region " Form 變數宣告 "

  '用戶自定變數
  Dim clsEagle As New EagleClass
  Dim clsNebula As New NebulaClassLibrary.NebulaClass
  Dim clsMDI As New clsMDIClass
  ''' <summary>
  ''' Key of the bank row on screen. Zero means a new bank not yet stored, which sbrDataGuard uses
  ''' to choose between the Add path and the Correct/Delete path.
  ''' </summary>
  Dim iBankID As Int16
  ''' <summary>
  ''' Hold the lookup selection from before an editor dialog opens, so it can be selected again
  ''' after the list is reloaded.
  ''' </summary>
  Dim iLastCountryID, iLastStateID, iLastCityID, iLastFieldID As Int16
  ''' <summary>
  ''' Keys of the company and communication records behind the bank. Zero means the record has not
  ''' been stored yet, so the save code inserts rather than updates.
  ''' </summary>
  Dim iCompanyID, iCommunicationID As Int32
  ''' <summary>
  ''' alContact is the user's contact permission level: 3 or more enables btnIncharge, and it is
  ''' forced to 0 when there is no contact licence. iAddressFormat is the organization's default
  ''' address format index, applied again on reset and to empty rows.
  ''' </summary>
  Dim alContact, iAddressFormat As Byte
  ''' <summary>
  ''' Name of the checked view radio button. It is matched as a string in grdBank_SizeChanged and
  ''' batShowColumn_Translate, so a name not listed there leaves the grid's column style unchanged.
  ''' </summary>
  Dim sRadioButton As String
  ''' <summary>
  ''' sSupportName names the save step in progress, so an error message says which record failed.
  ''' tCompanyNote keeps the company's own note apart from txtBankNote, so a company update writes
  ''' it back unchanged.
  ''' </summary>
  Dim tMailAddress, sSupportName, sComma, tCompanyNote As String
  ''' <summary>
  ''' False until Load has finished. Every change handler tests it, so events raised while the form
  ''' is being built are ignored.
  ''' </summary>
  Dim bNotInitialize As Boolean
  ''' <summary>
  ''' bCellChange stops the MouseUp that follows a CurrentCellChanged from reading the row a second
  ''' time. bImport, bReset and bToTextSub are true while code fills the controls, so those changes
  ''' are not counted as user edits.
  ''' </summary>
  Dim bCellChange, bImport, bReset, bToTextSub As Boolean
  ''' <summary>
  ''' bBankUsed blocks deletion, bBankActive locks the discontinued checkbox, and bDataChanged
  ''' decides whether closing asks for confirmation.
  ''' </summary>
  Dim bBankUsed, bBankActive, bDataChanged As Boolean
  ''' <summary>
  ''' Cleared at the start of batSupportAdd. Once any save step sets it, every later step is
  ''' skipped.
  ''' </summary>
  Dim bErrorCaught As Boolean
  ''' <summary>
  ''' True while batSupportAdd re-selects the lookup combos, so the city and state handlers do not
  ''' overwrite the state and country while a save is running.
  ''' </summary>
  Dim bSupportAdd As Boolean
  ''' <summary>
  ''' True when the underlying company or person is discontinued. It blocks Add and keeps the
  ''' discontinued checkbox checked and locked.
  ''' </summary>
  Dim bDisconCompanyPerson As Boolean
  Dim mbrOkCancel, mbrYesNo As MsgBoxResult
  ''' <summary>
  ''' Loop variables for sbrControlSetting and sbrScanControl.
  ''' </summary>
  Dim ctlForm, ctlContainer As Control

  Dim MDI As mdiBusinessSuite = New mdiBusinessSuite()

#End Region

#Region " 小工具 "

  ''' <summary>
  ''' Only in design mode, writes the current keys and the used flag into the title bar. Each state
  ''' change calls it, so the caption always shows the latest values.
  ''' </summary>
  Private Sub sbrVariable()

    If mdiBusinessSuite.DESIGN Then
      Me.Text = "BnkID: " & iBankID & "   ComID:" & iCompanyID & "   CmmID:" & iCommunicationID & _
                  "  Used:" & bBankUsed
    End If
  End Sub

#End Region

#Region " 讀取設定, 應用設定 "

  ''' <summary>
  ''' Gives clsEagle and clsMDI the connection settings from mdiBusinessSuite. It then reads the
  ''' organization's address format index, the separator and the user's contact permission, and
  ''' loads the address formats with the default selected. It must run before sbrApplyConfig, which
  ''' reads alContact.
  ''' </summary>
  Private Sub sbrApplyOption()

    Dim clsMDI As clsMDIClass

    With clsEagle
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .Translate = mdiBusinessSuite.TRANSLATE_DATASET
      ' CByte raises an exception when the stored option is not a whole number from 0 to 255, and
      ' that exception would abort Load.
      iAddressFormat = CByte(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
      sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
      alContact = .取用戶權限_聯絡(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)
    End With

    ' The local variable refers to the form's own clsMDI field, so these settings stay in effect
    ' for later calls such as 載幫助 and 翻譯表格所有物件.
    clsMDI = Me.clsMDI
    With clsMDI
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
    End With

    ' The list is loaded before SelectedIndex is set, so the default index points into a filled
    ' list.
    With Me.afbAddressFormat
      .LoadAddressFormat()
      .SelectedIndex = iAddressFormat
    End With

  End Sub

  ''' <summary>
  ''' Sets btnIncharge from the contact licence and the user's permission, then gives each lookup
  ''' combo and the grid their connection settings and loads the lists. The grid's own rows are
  ''' loaded later, in Load, after translation.
  ''' </summary>
  Private Sub sbrApplyConfig()

    ' For example, ContactLic 1 with alContact 2 shows the button but disables it. ContactLic 0
    ' hides it and sets alContact to 0, so sbrDataGuard never enables it later either.
    If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic")) >= 1 Then
      btnIncharge.Visible = True
      If alContact >= 3 Then btnIncharge.Enabled = True Else btnIncharge.Enabled = False
    Else
      btnIncharge.Visible = False
      alContact = 0
    End If

    Me.fcbFieldName.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.fcbFieldName.Database = mdiBusinessSuite.DATABASE
    Me.fcbFieldName.UserID = mdiBusinessSuite.USER_ID
    Me.fcbFieldName.Password = mdiBusinessSuite.PASSWORD
    Me.fcbFieldName.DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
    Me.fcbFieldName.LoadDataSet()

    Me.fcbCityName.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.fcbCityName.Database = mdiBusinessSuite.DATABASE
    Me.fcbCityName.UserID = mdiBusinessSuite.USER_ID
    Me.fcbCityName.Password = mdiBusinessSuite.PASSWORD
    Me.fcbCityName.DisplayField = EagleControlLibrary.FieldComboBox.eField.CityName
    Me.fcbCityName.LoadDataSet()

    Me.fcbStateName.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.fcbStateName.Database = mdiBusinessSuite.DATABASE
    Me.fcbStateName.UserID = mdiBusinessSuite.USER_ID
    Me.fcbStateName.Password = mdiBusinessSuite.PASSWORD
    Me.fcbStateName.DisplayField = EagleControlLibrary.FieldComboBox.eField.StateName
    Me.fcbStateName.LoadDataSet()

    Me.fcbCountryName.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.fcbCountryName.Database = mdiBusinessSuite.DATABASE
    Me.fcbCountryName.UserID = mdiBusinessSuite.USER_ID
    Me.fcbCountryName.Password = mdiBusinessSuite.PASSWORD
    Me.fcbCountryName.DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
    Me.fcbCountryName.LoadDataSet()

    Me.dcbBankName.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.dcbBankName.Database = mdiBusinessSuite.DATABASE
    Me.dcbBankName.UserID = mdiBusinessSuite.USER_ID
    Me.dcbBankName.Password = mdiBusinessSuite.PASSWORD
    Me.dcbBankName.DisplayField = EagleControlLibrary.DistinctComboBox.eField.BankName
    Me.dcbBankName.LoadDistinctData()

    Me.dcbBankBranch.ServerName = mdiBusinessSuite.SERVER_NAME
    Me.dcbBankBranch.Database = mdiBusinessSuite.DATABASE
    Me.dcbBankBranch.UserID = mdiBusinessSuite.USER_ID
    Me.dcbBankBranch.Password = mdiBusinessSuite.PASSWORD
    Me.dcbBankBranch.DisplayField = EagleControlLibrary.DistinctComboBox.eField.BankBranch
    Me.dcbBankBranch.LoadDistinctData()

    ' The grid is limited to banks of the current organization and starts in the Particular column
    ' style, which matches the sRadioButton value set in Load.
    With Me.grdBank
      .ServerName = mdiBusinessSuite.SERVER_NAME
      .Database = mdiBusinessSuite.DATABASE
      .UserID = mdiBusinessSuite.USER_ID
      .Password = mdiBusinessSuite.PASSWORD
      .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
      .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
      .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
    End With

  End Sub

  ''' <summary>
  ''' Starts at every top-level control and lets sbrScanControl work down through the nested
  ''' containers.
  ''' </summary>
  Private Sub sbrControlSetting()

    For Each ctlForm In Me.Controls
      sbrScanControl(ctlForm)
    Next

  End Sub

  ''' <summary>
  ''' Sets each control's tooltip to its translated help text, looked up by form name and control
  ''' name. It only goes into a control's children when that control's type is listed in
  ''' clsMDI.ContainerType.
  ''' </summary>
  Private Sub sbrScanControl(ByVal ctlAllControl As Control)

    With ctlAllControl
      ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
      ' GetType is compared for an exact match, so a control derived from a listed container type
      ' is not searched.
      If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
        For Each ctlContainer In .Controls
          sbrScanControl(ctlContainer)
        Next
      End If
    End With

  End Sub

#End Region

#Region " 表單 "

  ''' <summary>
  ''' The order matters. Options and configuration come first, then tooltips and translation, then
  ''' the grid data. bNotInitialize is set only after LoadBank, so the grid events raised by loading
  ''' are ignored, and then the first row is copied into the controls.
  ''' </summary>
  Private Sub frmBank_Lite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    sbrApplyOption()
    sbrApplyConfig()
    If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    grdBank.LoadBank()
    bNotInitialize = True
    sbrToText_BankGrid()
    ' Matches the Particular column style set in sbrApplyConfig, so a later resize keeps the same
    ' style.
    sRadioButton = "radParticular"
    bDataChanged = False
    ' Runs only after bDataChanged is cleared, so the buttons start from a clean state.
    sbrDataGuard()
    sbrVariable()
    dcbBankName.Focus()

  End Sub

  ''' <summary>
  ''' When there are unsaved edits, answering No cancels the close. Both paths that let the form
  ''' close do the same cleanup: they call 除沒用通訊 and remove this form's name from
  ''' FORM_OPEN_ARRAYLIST.
  ''' </summary>
  Private Sub frmBank_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    If bDataChanged Then
      mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
                        MsgBoxStyle.YesNo, _
                        clsEagle.譯句子("Exit " & Me.Text))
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

#End Region

#Region " BankGrid "

  ''' <summary>
  ''' Acts only when the grid reports NotLoadDataSet and Load has finished, so a reload does not
  ''' push rows into the controls. It sets bCellChange so the MouseUp from the same click does not
  ''' repeat the transfer.
  ''' </summary>
  Private Sub grdBank_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBank.CurrentCellChanged

    With grdBank
      If .NotLoadDataSet And bNotInitialize Then
        bCellChange = True
        sbrToText_BankGrid()
        sbrDataGuard()
        sbrVariable()
      End If
    End With

  End Sub

  ''' <summary>
  ''' Clicking the row that is already current raises no CurrentCellChanged, so MouseUp does the
  ''' transfer instead. The flag is cleared in every case, so the next click is judged on its own.
  ''' </summary>
  Private Sub grdBank_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdBank.MouseUp

    If Not bCellChange Then
      sbrToText_BankGrid()
      sbrDataGuard()
      sbrVariable()
    End If
    bCellChange = False

  End Sub

  ''' <summary>
  ''' After Load, any resize assigns ShowColumn again for the view chosen by sRadioButton.
  ''' </summary>
  Private Sub grdBank_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBank.SizeChanged

    With grdBank
      If bNotInitialize Then
        Select Case sRadioButton
          Case "radParticular"
            .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
          Case "radLocation"
            .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Location
          Case "radContact"
            .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Contact
        End Select
      End If
    End With

  End Sub

  ''' <summary>
  ''' Clears a flag left over from a cell change that had no MouseUp, such as one made with the
  ''' keyboard, so it cannot swallow the next click.
  ''' </summary>
  Private Sub grdBank_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBank.Leave

    bCellChange = False

  End Sub

#End Region

#Region " 改動 "

  ''' <summary>
  ''' When the bank is new, choosing a name or branch looks for an existing company with that exact
  ''' name and branch. If one is found, its company and communication data are loaded into the form,
  ''' so the bank is built on that company. In every case that passes the guard, the data is marked
  ''' changed.
  ''' </summary>
  Private Sub dcbBank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles dcbBankName.SelectedIndexChanged, dcbBankBranch.SelectedIndexChanged

    Dim clsEagle As EagleClass

    ' NotSystemChange on both combos and the form flags keep code-driven selections, such as
    ' resets and row transfers, from starting the lookup.
    If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbBankName.NotSystemChange And dcbBankBranch.NotSystemChange Then
      clsEagle = Me.clsEagle
      ' For an existing bank the lookup is skipped and only the dirty flag and the buttons are
      ' updated.
      If iBankID = 0 Then
        iCompanyID = clsEagle.取公司證(dcbBankName.Text, dcbBankBranch.Text)
        If iCompanyID > 0 Then
          ' When this returns a nonzero bank key, sbrDataGuard treats the form as an existing bank
          ' and offers Correct instead of Add.
          iBankID = clsEagle.取公司銀行證(iCompanyID, mdiBusinessSuite.ORGANIZATION_ID)
          clsEagle.讀公司(iCompanyID)
          fcbFieldName.SelectedValue = clsEagle.piFieldID
          txtBankCode.Text = clsEagle.psCompanyCode
          txtRegistrationNo.Text = clsEagle.psRegistrationNo
          txtBankNote.Text = clsEagle.ptCompanyNote
          ' Stored apart from txtBankNote, so a later 改公司 keeps the company note even if the bank
          ' note is edited.
          tCompanyNote = clsEagle.ptCompanyNote
          chkDisconBank.Checked = clsEagle.pbDisconCompany
          iCommunicationID = clsEagle.piCommunicationID
          clsEagle.讀通訊(iCommunicationID)
          fcbCityName.SelectedValue = clsEagle.piCityID
          fcbStateName.SelectedValue = clsEagle.piStateID
          fcbCountryName.SelectedValue = clsEagle.piCountryID
          txtPlace.Text = clsEagle.ptPlace
          txtPostalCode.Text = clsEagle.psPostalCode
          txtPhoneNo.Text = clsEagle.psPhoneNo
          txtFaxNo.Text = clsEagle.psFaxNo
          txtEmail.Text = clsEagle.psEmail
          txtHandphone.Text = clsEagle.psHandphone
          txtWebSite.Text = clsEagle.psWebSite
          tMailAddress = clsEagle.ptMailAddress
        End If
      End If
      bDataChanged = True
      sbrDataGuard()
      sbrVariable()
    End If

  End Sub

  ''' <summary>
  ''' When the user picks a city, the state is set from that city. A city whose state lookup returns
  ''' 0 gets its country from 取城市之國家證 instead.
  ''' </summary>
  Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged

    If fcbCityName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
      ' CShort turns a Nothing SelectedValue into 0.
      fcbStateName.SelectedValue = clsEagle.取城市之州證(CShort(fcbCityName.SelectedValue))
      If clsEagle.取城市之州證(CShort(fcbCityName.SelectedValue)) = 0 Then
        fcbCountryName.SelectedValue = clsEagle.取城市之國家證(CShort(fcbCityName.SelectedValue))
      End If
      If Not bReset And Not bToTextSub Then bDataChanged = True
      sbrVariable()
    End If

  End Sub

  ''' <summary>
  ''' When the user picks a state, the country is set from that state.
  ''' </summary>
  Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged

    If fcbStateName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
      fcbCountryName.SelectedValue = clsEagle.取州之國家證(CShort(fcbStateName.SelectedValue))
      If Not bReset And Not bToTextSub Then bDataChanged = True
      sbrVariable()
    End If

  End Sub

  ''' <summary>
  ''' Picking a country sets the address format to that country's format. Unlike the city and state
  ''' handlers, this one also stays quiet during a reset.
  ''' </summary>
  Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged

    If fcbCountryName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bReset And Not bSupportAdd Then
      afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(CShort(fcbCountryName.SelectedValue))
      bDataChanged = True
      sbrVariable()
    End If

  End Sub

  ''' <summary>
  ''' After Load, applies the view's column style again, reloads the grid and re-translates the
  ''' form.
  ''' </summary>
  Private Sub tbcBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If bNotInitialize Then batShowColumn_Translate()
  End Sub

  ''' <summary>
  ''' CheckedChanged fires on the button being unchecked as well as the one being checked. Testing
  ''' Checked makes only the new choice act, once per switch.
  ''' </summary>
  Private Sub radBankView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLocation.CheckedChanged, radContact.CheckedChanged, radParticular.CheckedChanged
    If bNotInitialize AndAlso DirectCast(sender, RadioButton).Checked Then
      sRadioButton = DirectCast(sender, RadioButton).Name
      batShowColumn_Translate()
    End If
  End Sub

  ''' <summary>
  ''' If the default browser cannot be started, the same address is shown in a message so the user
  ''' can open it some other way.
  ''' </summary>
  Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
    Try
      System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=" & "82")
    Catch ex As Exception
      MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=" & "82" & "' with other browser")
    End Try
  End Sub


  ''' <summary>
  ''' These are the fields that fxDataError checks, so every keystroke runs sbrDataGuard again and
  ''' Add or Correct follows the input at once. NotResetBox filters out the text change the name box
  ''' raises while it resets itself.
  ''' </summary>
  Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbBankName.TextChanged, txtEmail.TextChanged, txtWebSite.TextChanged, txtPlace.TextChanged
    If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbBankName.NotResetBox Then
      bDataChanged = True
      sbrDataGuard()
    End If
  End Sub


  ''' <summary>
  ''' These fields do not affect fxDataError, so they only mark the data changed without running the
  ''' button checks.
  ''' </summary>
  Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldName.TextChanged, fcbFieldName.SelectedIndexChanged, dcbBankBranch.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged
    If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And fcbFieldName.NotSystemChange And dcbBankBranch.NotSystemChange Then
      bDataChanged = True
    End If
  End Sub

  ''' <summary>
  ''' Plain fields only mark the data changed.
  ''' </summary>
  Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankCode.TextChanged, txtRegistrationNo.TextChanged, txtBankNote.TextChanged, chkDisconBank.CheckedChanged, txtPostalCode.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtHandphone.TextChanged
    If bNotInitialize And Not bReset And Not bImport And Not bToTextSub Then bDataChanged = True
  End Sub

  ''' <summary>
  ''' After the label dialog closes, the affected controls are re-translated and clsEagle's
  ''' Translate is set again, so later 譯句子 calls use the updated set. With rbReverse, the grid is
  ''' reloaded and the whole form re-translated.
  ''' </summary>
  Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

    Dim frmChangeLabel As New frmChangeLabel
    With frmChangeLabel
      .rfrmScannedForm = Me
      .ShowDialog()
      ' An empty rsNewText is taken to mean no label was changed.
      If .rsNewText <> "" Then
        clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
        clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
        If .rbReverse Then
          Call batShowColumn_Translate()
        End If
      End If
    End With

  End Sub


  ''' <summary>
  ''' Fills the help title and note. The three status panels are filled only when a stored bank is
  ''' selected.
  ''' </summary>
  Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

    Dim frmHelp As New frmHelp
    Dim pnl As StatusBarPanel

    With frmHelp
      clsEagle.讀幫助(Me.Name, Me.Name)
      .txtHelpTitle.Text = clsEagle.psHelpTipTitle
      .txtHelpNote.Text = clsEagle.psHelpTipNote
      If iBankID > 0 Then
        pnl = .pnlName
        ' A bank with no branch shows its name alone; otherwise the combined name and branch is
        ' shown.
        If grdBank.psCompanyBranch = "" Then
          pnl.Text = grdBank.psCompanyName
        Else
          pnl.Text = grdBank.psCompanyNameBranch
        End If
        pnl = Nothing
        pnl = .pnlStatus1
        If bBankUsed Then
          pnl.Text = clsEagle.譯句子("Bank used")
        Else
          pnl.Text = clsEagle.譯句子("Bank never use")
        End If
        pnl.ToolTipText = clsEagle.譯句子("Can't Delete if used")
        pnl = Nothing
        pnl = .pnlStatus2
        If bBankActive Then
          pnl.Text = clsEagle.譯句子("Bank active")
        Else
          pnl.Text = clsEagle.譯句子("Bank inactive")
        End If
        pnl.ToolTipText = clsEagle.譯句子("Can't Discontinued if active")
        pnl = Nothing
        pnl = .pnlStatus3
        If bDisconCompanyPerson Then
          pnl.Text = clsEagle.譯句子("Company Discontinued")
        Else
          pnl.Text = clsEagle.譯句子("Still continue")
        End If
        pnl.ToolTipText = clsEagle.譯句子("Can't Add if selected / Imported Company was Discontinued")
        pnl = Nothing
      End If
      .ShowDialog()
    End With

  End Sub

#End Region

#Region " 涉及 "

  ''' <summary>
  ''' Applies the column style for the chosen view, then reloads the grid. When rows are visible,
  ''' the current row is reset from the previous RowIndex and the last row index through
  ''' clsNebula.修超出為正整數. The form is re-translated at the end.
  ''' </summary>
  Private Sub batShowColumn_Translate()

    With grdBank

      Select Case sRadioButton
        Case "radParticular"
          .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
        Case "radLocation"
          .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Location
        Case "radContact"
          .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Contact
      End Select

      .LoadBank()
      If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
    End With

    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

  End Sub

  ''' <summary>
  ''' Stores the lookup names in the order field, country, state, city, then inserts or updates the
  ''' communication record. Each step sets sSupportName first, so the first exception stops the
  ''' remaining steps, shows that step's translated name with the error text, and sets bErrorCaught
  ''' for the caller.
  ''' </summary>
  Private Sub batSupportAdd()

    bErrorCaught = False
    bSupportAdd = True

    Try

      With fcbFieldName
        sSupportName = "Field"
        clsEagle.增領域名稱(.Text, EagleClass.ePOP.SYSTEM)
        ' The list is reloaded only when the insert succeeded, so the new key exists in the list
        ' before it is selected.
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

      sSupportName = "Communication"
      ' The mail address is built from the displayed city, state and country text, together with
      ' the format index and separator, before the communication record is written, so the stored
      ' address matches the screen.
      tMailAddress = clsNebula.組地址(txtPlace.Text, _
                                      txtPostalCode.Text, _
                                      fcbCityName.Text, _
                                      fcbStateName.Text, _
                                      fcbCountryName.Text, _
                                      CByte(afbAddressFormat.SelectedIndex), _
                                      sComma)
      ' With no communication key a record is inserted and its new key kept. Otherwise the
      ' existing record is updated; after an import this is the imported master's record.
      If iCommunicationID = 0 Then
        clsEagle.增通訊(txtPlace.Text, _
                        txtPostalCode.Text, _
                        CShort(fcbCityName.SelectedValue), _
                        CShort(fcbStateName.SelectedValue), _
                        CShort(fcbCountryName.SelectedValue), _
                        txtWebSite.Text, _
                        txtPhoneNo.Text, _
                        txtHandphone.Text, _
                        txtFaxNo.Text, _
                        txtEmail.Text, _
                        tMailAddress, _
                        CByte(afbAddressFormat.SelectedIndex), _
                        EagleClass.ePOP.SYSTEM)
        iCommunicationID = clsEagle.piCommunicationID
      Else
        clsEagle.改通訊(iCommunicationID, _
                         txtPlace.Text, _
                         txtPostalCode.Text, _
                         CShort(fcbCityName.SelectedValue), _
                         CShort(fcbStateName.SelectedValue), _
                         CShort(fcbCountryName.SelectedValue), _
                         txtWebSite.Text, _
                         txtPhoneNo.Text, _
                         txtHandphone.Text, _
                         txtFaxNo.Text, _
                         txtEmail.Text, _
                         tMailAddress, _
                         CByte(afbAddressFormat.SelectedIndex), _
                         EagleClass.ePOP.SYSTEM)
      End If

    Catch ex As Exception
      MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
      bErrorCaught = True
    End Try

    ' Reset outside the Try, so the city and state handlers work again even after a failed step.
    bSupportAdd = False

  End Sub

  ''' <summary>
  ''' Clears every key, control and status flag for a fresh entry. bReset stays true throughout so
  ''' the resets are not counted as edits, and sbrDataGuard returns early meanwhile, so callers run
  ''' it afterwards.
  ''' </summary>
  Private Sub batReset()

    bReset = True
    iBankID = 0
    iCommunicationID = 0
    iCompanyID = 0
    txtBankCode.ResetText()
    fcbFieldName.ResetBox()
    dcbBankName.ResetBox()
    dcbBankBranch.ResetBox()
    txtRegistrationNo.ResetText()
    txtBankNote.ResetText()
    With chkDisconBank
      .Enabled = True
      .Checked = False
    End With
    tCompanyNote = ""
    txtPlace.ResetText()
    txtPostalCode.ResetText()
    tMailAddress = ""
    ' Reapplies the organization's default format rather than the last row's format.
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
    bBankUsed = False
    bBankActive = False
    bDataChanged = False
    bReset = False

  End Sub

#End Region

#Region " Button "

  ''' <summary>
  ''' Starts a blank new bank and puts the cursor in the name box.
  ''' </summary>
  Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
    Call batReset()
    Call sbrDataGuard()
    Call sbrVariable()
    Me.dcbBankName.Focus()
  End Sub

  ''' <summary>
  ''' Saves a new bank in three stages: the supporting records, then the company, then the bank row.
  ''' With no company key a company is inserted, using txtBankNote as its note. With an existing
  ''' company, for example one found by name or imported, that company is updated instead, keeping
  ''' its stored note.
  ''' </summary>
  Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

    batSupportAdd()

    If Not bErrorCaught Then
      If iCompanyID = 0 Then
        Try
          sSupportName = "Company"
          clsEagle.增公司(iCommunicationID, _
                          CShort(fcbFieldName.SelectedValue), _
                          txtBankCode.Text, _
                          dcbBankName.Text, _
                          dcbBankBranch.Text, _
                          txtRegistrationNo.Text, _
                          txtBankNote.Text, _
                          chkDisconBank.Checked, _
                          EagleClass.ePOP.SYSTEM)
          iCompanyID = clsEagle.piCompanyID
        Catch ex As Exception
          MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
          bErrorCaught = True
        End Try
      Else
        Try
          sSupportName = "Company"
          clsEagle.改公司(iCompanyID, _
                          iCommunicationID, _
                          CShort(fcbFieldName.SelectedValue), _
                          txtBankCode.Text, _
                          dcbBankName.Text, _
                          dcbBankBranch.Text, _
                          txtRegistrationNo.Text, _
                          tCompanyNote, _
                          chkDisconBank.Checked, _
                          False, _
                          EagleClass.ePOP.SYSTEM)
        Catch ex As Exception
          MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
          bErrorCaught = True
        End Try
      End If
    End If

    If Not bErrorCaught Then
      ' Unlike the steps before it, this call is not inside a Try, so an exception from it is not
      ' turned into a message here.
      clsEagle.增銀行(iCompanyID, _
                       mdiBusinessSuite.ORGANIZATION_ID, _
                       txtBankNote.Text, _
                       chkDisconBank.Checked, _
                       EagleClass.ePOP.ALL)
      If clsEagle.pbSuccess Then

        ' The distinct lists are reloaded only when the typed name or branch is not already
        ' listed.
        If Not dcbBankName.Items.Contains(dcbBankName.Text) Then dcbBankName.LoadDistinctData()
        If Not dcbBankBranch.Items.Contains(dcbBankBranch.Text) Then dcbBankBranch.LoadDistinctData()

        With grdBank
          .LoadBank()
          ' The last row is made current, and then the form is cleared for the next entry.
          If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
        End With

        Call batReset()
        Call sbrDataGuard()
        Call sbrVariable()
        Me.dcbBankName.Focus()

      End If
    Else
      ' Reached when any earlier step failed; that step's own message has already been shown.
      MsgBox(clsEagle.譯句子("Error during writing to database, new Bank adding aborted!"))
    End If

  End Sub

  ''' <summary>
  ''' Updates both the company and the bank using the keys on screen. sbrDataGuard enables this
  ''' button only when iBankID is above zero. After success the grid is reloaded, the current row is
  ''' re-selected and read back into the controls, and the data is marked unchanged.
  ''' </summary>
  Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click

    batSupportAdd()

    If Not bErrorCaught Then
      Try
        sSupportName = "Company"
        clsEagle.改公司(iCompanyID, _
                        iCommunicationID, _
                        CShort(fcbFieldName.SelectedValue), _
                        txtBankCode.Text, _
                        dcbBankName.Text, _
                        dcbBankBranch.Text, _
                        txtRegistrationNo.Text, _
                        tCompanyNote, _
                        chkDisconBank.Checked, _
                        False, _
                        EagleClass.ePOP.SYSTEM)
      Catch ex As Exception
        MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
        bErrorCaught = True
      End Try
    End If

    If Not bErrorCaught Then
      clsEagle.改銀行(iBankID, _
                      iCompanyID, _
                      mdiBusinessSuite.ORGANIZATION_ID, _
                      txtBankNote.Text, _
                      chkDisconBank.Checked, _
                      EagleClass.ePOP.ALL)
      If clsEagle.pbSuccess Then
        If Not dcbBankName.Items.Contains(dcbBankName.Text) Then dcbBankName.LoadDistinctData()
        If Not dcbBankBranch.Items.Contains(dcbBankBranch.Text) Then dcbBankBranch.LoadDistinctData()
        With grdBank
          .LoadBank()
          If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
        End With
        Call sbrToText_BankGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()
        Me.grdBank.Focus()
      End If
    Else
      MsgBox(clsEagle.譯句子("Error during writing to database, Bank correction aborted!"))
    End If

  End Sub

  ''' <summary>
  ''' Asks for confirmation showing the bank and branch from the grid, then deletes by bank and
  ''' company key. After success, whichever row the reloaded grid makes current is shown.
  ''' sbrDataGuard disables this button for banks that are in use.
  ''' </summary>
  Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

    With clsEagle
      mbrOkCancel = MsgBox(.譯句子("Bank: ") & grdBank.psCompanyName & Chr(13) & _
                                 .譯句子("Branch: ") & grdBank.psCompanyBranch & Chr(13) & _
                                 .譯句子("will be Deleted permanently!"),
                                 MsgBoxStyle.OkCancel,
                                 .譯句子("Delete Bank"))
      If mbrOkCancel = MsgBoxResult.Ok Then
        .刪銀行(iBankID, iCompanyID, EagleClass.ePOP.ALL)
        If .pbSuccess Then
          grdBank.LoadBank()
          Call sbrToText_BankGrid()
          bDataChanged = False
          Call sbrDataGuard()
          Call sbrVariable()
          Me.grdBank.Focus()
        End If
      End If
    End With  'clsEagle

  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub


  ''' <summary>
  ''' Opens the shared editor on the selected city. The list is reloaded only when the editor
  ''' reports a change, and the remembered key is selected again. The state, country and field
  ''' editors below follow the same pattern.
  ''' </summary>
  Private Sub btnEditCityName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCityName.Click

    iLastCityID = CShort(fcbCityName.SelectedValue)
    Dim frmCommonEditor As New frmCommonEditor
    With frmCommonEditor
      .Icon = MyBase.Icon
      .riIdentity = CShort(fcbCityName.SelectedValue)
      .rsFormText = clsEagle.譯句子("City Editor ")
      .rsColumnName = clsEagle.譯句子("City")
      .EditColumn = frmCommonEditor.eColumnName.CityName
      .ShowDialog()
    End With
    If frmCommonEditor.rbChanged Then
      fcbCityName.LoadDataSet()
      fcbCityName.SelectedValue = iLastCityID
    End If

  End Sub


  Private Sub btnEditStateName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click

    iLastStateID = CShort(fcbStateName.SelectedValue)
    Dim frmCommonEditor As New frmCommonEditor
    With frmCommonEditor
      .Icon = MyBase.Icon
      .riIdentity = CShort(fcbStateName.SelectedValue)
      .rsFormText = clsEagle.譯句子("State Editor ")
      .rsColumnName = clsEagle.譯句子("State")
      .EditColumn = frmCommonEditor.eColumnName.StateName
      .ShowDialog()
    End With
    If frmCommonEditor.rbChanged Then
      fcbStateName.LoadDataSet()
      fcbStateName.SelectedValue = iLastStateID
    End If

  End Sub

  Private Sub btnEditCountryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click

    iLastCountryID = CShort(fcbCountryName.SelectedValue)
    Dim frmCommonEditor As New frmCommonEditor
    With frmCommonEditor
      .Icon = MyBase.Icon
      .riIdentity = CShort(fcbCountryName.SelectedValue)
      .rsFormText = clsEagle.譯句子("Country Editor ")
      .rsColumnName = clsEagle.譯句子("Country")
      .EditColumn = frmCommonEditor.eColumnName.CountryName
      .ShowDialog()
    End With
    If frmCommonEditor.rbChanged Then
      fcbCountryName.LoadDataSet()
      fcbCountryName.SelectedValue = iLastCountryID
    End If

  End Sub

  Private Sub btnEditFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click

    iLastFieldID = CShort(fcbFieldName.SelectedValue)
    Dim frmCommonEditor As New frmCommonEditor
    With frmCommonEditor
      .Icon = MyBase.Icon
      .riIdentity = CShort(fcbFieldName.SelectedValue)
      .rsFormText = clsEagle.譯句子("Field Editor ")
      .rsColumnName = clsEagle.譯句子("Field")
      .EditColumn = frmCommonEditor.eColumnName.FieldName
      .ShowDialog()
    End With
    If frmCommonEditor.rbChanged Then
      fcbFieldName.LoadDataSet()
      fcbFieldName.SelectedValue = iLastFieldID
    End If

  End Sub

  ''' <summary>
  ''' bImport stays true while the dialog is open and while the form is filled. A riMasterID of -1
  ''' means nothing was chosen. Otherwise btnNext clears the form first, then the chosen master
  ''' record is copied in, and the buttons are checked once at the end for the final state.
  ''' </summary>
  Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

    bImport = True
    With New frmMasterImporter
      .Icon = MyBase.Icon
      .Text = clsEagle.譯句子("Import To Bank")
      .ShowDialog()
      If .riMasterID <> -1 Then
        btnNext.PerformClick()
        sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
      End If
    End With
    bImport = False

    Call sbrDataGuard()
    Call sbrVariable()
    Me.btnAdd.Focus()

  End Sub

  ''' <summary>
  ''' Opens the in-charge dialog for the current company and communication keys. Afterwards the
  ''' current grid row is read back into the controls and the buttons are checked again.
  ''' </summary>
  Private Sub btnIncharge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncharge.Click

    With New frmIncharge
      .Icon = MyBase.Icon
      .Text = clsEagle.譯句子("Bank In Charge")
      .riCompanyID = iCompanyID
      .riCompanyCmmID = iCommunicationID
      .pnlName.Text = clsEagle.譯句子("Bank : ") & grdBank.psCompanyName
      .pnlBranch.Text = clsEagle.譯句子("Branch / Division : ") & grdBank.psCompanyBranch
      .ShowDialog()
    End With

    sbrToText_BankGrid()
    sbrDataGuard()
    sbrVariable()

  End Sub

#End Region

#Region " TextTransfer "

  ''' <summary>
  ''' TransferToVariable loads the grid's current row into its properties, and those values are
  ''' copied into the keys and controls. bToTextSub keeps the change handlers quiet throughout, and
  ''' the data is marked unchanged at the end.
  ''' </summary>
  Private Sub sbrToText_BankGrid()

    bToTextSub = True

    With grdBank
      .TransferToVariable()
      .CaptionText = clsEagle.譯句子("Bank: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
      iBankID = .piBankID
      iCompanyID = .piCompanyID
      iCommunicationID = .piCommunicationID
      ' The used and active flags are queried for each row, and they later decide Delete and the
      ' discontinued checkbox.
      bBankUsed = clsEagle.查銀行已使用(iBankID)
      txtBankCode.Text = .psCompanyCode
      ' When no bank is selected, the field, name and branch combos are reset instead of being
      ' filled.
      If iBankID > 0 Then
        fcbFieldName.SelectedValue = .piFieldID
        dcbBankName.Text = .psCompanyName
        dcbBankBranch.Text = .psCompanyBranch
      Else
        fcbFieldName.ResetBox()
        dcbBankName.ResetBox()
        dcbBankBranch.ResetBox()
      End If
      txtRegistrationNo.Text = .psRegistrationNo
      txtBankNote.Text = grdBank.ptBankNote
      tCompanyNote = .ptCompanyNote
      bDisconCompanyPerson = .pbDisconCompany
      bBankActive = clsEagle.查銀行仍活躍(iBankID)
      ' A discontinued company forces the box checked and locked. Otherwise an active bank forces
      ' it unchecked and locked. Only then can the bank's own flag be edited. For example, an
      ' active bank whose company is discontinued takes the first branch and ends up checked and
      ' disabled.
      With chkDisconBank
        If bDisconCompanyPerson Then
          .Checked = True
          .Enabled = False
        ElseIf bBankActive Then
          .Checked = False
          .Enabled = False
        Else
          .Checked = grdBank.pbDisconBank
          .Enabled = True
        End If
      End With
      txtPlace.Text = .ptPlace
      txtPostalCode.Text = .psPostalCode
      tMailAddress = .ptMailAddress
      ' An empty row uses the organization's default format instead of the row's own value.
      If iBankID > 0 Then afbAddressFormat.SelectedIndex = .piAddressFormat Else afbAddressFormat.SelectedIndex = iAddressFormat
      fcbCityName.SelectedValue = .piCityID
      fcbStateName.SelectedValue = .piStateID
      fcbCountryName.SelectedValue = .piCountryID
      txtWebSite.Text = .psWebSite
      txtPhoneNo.Text = .psPhoneNo
      txtHandphone.Text = .psHandPhone
      txtFaxNo.Text = .psFaxNo
      txtEmail.Text = .psEmail
    End With

    bDataChanged = False
    bToTextSub = False

  End Sub

  ''' <summary>
  ''' Fills the form from a master record chosen in the importer. A person's fields are placed in
  ''' the company-shaped controls, and iCompanyID is set to 0 so Add inserts a new company. For a
  ''' company, iCompanyID takes the master key so Add updates that company.
  ''' </summary>
  Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Int32, ByVal _MasterID As Int32, ByVal _IsIndividual As Boolean)

    With clsEagle
      If _IsIndividual Then
        .讀人物(_MasterID)
        iCompanyID = 0
        fcbFieldName.SelectedValue = 0
        txtBankCode.Text = .psGivenName
        dcbBankName.Text = .psFullName
        dcbBankBranch.ResetText()
        txtRegistrationNo.Text = .psIdentityNo
        txtBankNote.Text = .ptPersonNote
        bDisconCompanyPerson = .pbDisconPerson
      Else
        .讀公司(_MasterID)
        iCompanyID = _MasterID
        fcbFieldName.SelectedValue = .piFieldID
        txtBankCode.Text = .psCompanyCode
        dcbBankName.Text = .psCompanyName
        dcbBankBranch.Text = .psCompanyBranch
        txtRegistrationNo.Text = .psRegistrationNo
        txtBankNote.Text = .ptCompanyNote
        tCompanyNote = .ptCompanyNote
        bDisconCompanyPerson = .pbDisconCompany
      End If

      ' The master's communication key is kept, so batSupportAdd updates that record instead of
      ' inserting a new one.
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
    End With  'clsEagle

  End Sub

#End Region

#Region "資料安全"

  ''' <summary>
  ''' VB's And binds tighter than Or, so this is true when the bank name is blank, or when place,
  ''' website and email are all blank. For example, a name with only the email filled returns False.
  ''' </summary>
  Private Function fxDataError() As Boolean

    With Me
      If dcbBankName.IsBlank Or _
      Trim(.txtPlace.Text) = "" And _
      Trim(.txtWebSite.Text) = "" And Trim(.txtEmail.Text) = "" Then
        Return True
      Else
        Return False
      End If
    End With

  End Function

  ''' <summary>
  ''' Does nothing during a row transfer, during a reset or before Load finishes. For a new bank,
  ''' Add is enabled unless there is a data error or the company is discontinued, and Correct and
  ''' Delete are off. For a stored bank, Add is off, Correct follows fxDataError, and Delete is off
  ''' when the bank is used.
  ''' </summary>
  Private Sub sbrDataGuard()

    If Not bToTextSub And Not bReset And bNotInitialize Then
      If iBankID <= 0 Then
        chkDisconBank.Enabled = True
        btnIncharge.Enabled = False
        If fxDataError() Or bDisconCompanyPerson Then
          btnAdd.Enabled = False
        Else
          btnAdd.Enabled = True
        End If
        btnCorrect.Enabled = False
        btnDelete.Enabled = False
      Else
        ' On this branch btnIncharge is only ever enabled, never disabled; only the new-bank
        ' branch turns it off.
        If alContact >= 3 Then btnIncharge.Enabled = True
        btnAdd.Enabled = False
        If fxDataError() Then
          btnCorrect.Enabled = False
        Else
          btnCorrect.Enabled = True
        End If
        If bBankUsed Then
          btnDelete.Enabled = False
        Else
          btnDelete.Enabled = True
        End If
      End If
    End If

  End Sub

#End Region

End Class
