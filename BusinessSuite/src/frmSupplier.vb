' Maintains supplier records for the current organization, pairing a supplier grid with an entry
' panel for company, address and contact details. Load points every lookup control at the shared
' server settings, fills the grid, then copies the current row into the controls through
' sbrToText_SupplierGrid; grid clicks and every save or delete repeat that copy. User edits set
' bDataChanged, and sbrDataGuard recomputes which of Add, Correct, Delete, In Charge and the
' currency box are enabled from the loaded IDs and status flags. Add and Correct each run
' batSupportAdd first, so lookup names and the communication row are written before the company
' and supplier rows. The Boolean guards bNotInitialize, bToTextSub, bReset, bImport and
' bSupportAdd tell the event handlers when a control change comes from code rather than the user.
Option Explicit On

Imports System.ComponentModel
Imports EagleControlLibrary

Public Class frmSupplier

    ''' <summary>
    ''' Results of each lookup, read or insert are taken back from this object's p-prefixed
    ''' properties after the call, as with piCompanyID after a company insert.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    Dim MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Organization default address format index, read once at load; batReset and
    ''' sbrToText_SupplierGrid fall back to it when no supplier is loaded.
    ''' </summary>
    Dim iAddressFormat As Byte
    ''' <summary>
    ''' Supplier, company and communication IDs for what the panel shows, with 0 meaning none. A
    ''' positive iSupplierID is what moves sbrDataGuard from new-entry mode to edit mode.
    ''' </summary>
    Dim iSupplierID As Integer
    Dim iCompanyID As Integer
    Dim iCommunicationID As Integer
    ''' <summary>
    ''' Each holds a selection saved before an editor dialog opens, so the same item can be
    ''' reselected after its list reloads.
    ''' </summary>
    Dim iLastCountryID, iLastStateID, iLastCityID, iLastFieldID As Short
    ''' <summary>
    ''' Contact permission level: 3 or more allows In Charge. sbrApplyConfig forces it to 0 when the
    ''' contact licence is below 1.
    ''' </summary>
    Dim alContact As Byte

    ''' <summary>
    ''' Name of the checked view radio button; batShowColumn_Translate and grdSupplier_SizeChanged
    ''' map it to a grid column style.
    ''' </summary>
    Dim sRadioButton As String
    ''' <summary>
    ''' Composed mail address, loaded with a record or rebuilt by batSupportAdd, and passed with
    ''' every communication insert or update.
    ''' </summary>
    Dim tMailAddress As String
    ''' <summary>
    ''' sSupportName names the save step in progress so an error box can say which step failed;
    ''' sComma is the separator handed to the address composer.
    ''' </summary>
    Dim sSupportName, sComma As String
    ''' <summary>
    ''' Company note kept apart from txtSupplierNote; company updates write this value, while the
    ''' note box goes to the supplier row.
    ''' </summary>
    Dim tCompanyNote As String

    Dim TEMP As String

    ''' <summary>
    ''' bNotInitialize turns True once Load has filled the grid; bToTextSub, bReset, bImport and
    ''' bSupportAdd are set only while code fills or clears controls; bCellChange stops the MouseUp
    ''' after a cell change from reloading twice.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bImport, bReset, bToTextSub As Boolean
    ''' <summary>
    ''' Status of the loaded supplier: bSupplierUsed blocks Delete, bSupplierQuoteDone locks the
    ''' currency, bSupplierActive locks the discontinued box, and bDataChanged drives the prompt on
    ''' closing.
    ''' </summary>
    Dim bPaySameHQ, bSupplierUsed, bSupplierActive, bSupplierQuoteDone, bDataChanged As Boolean
    ''' <summary>
    ''' bErrorCaught is cleared by batSupportAdd and set by any failed save step, so later steps are
    ''' skipped. bDisconCompanyPerson blocks Add for a discontinued company or person.
    ''' </summary>
    Dim bErrorCaught, bSupportAdd, bDisconCompanyPerson As Boolean
    Dim mbrOkCancel As MsgBoxResult
    Dim mbrYesNo As MsgBoxResult

    ''' <summary>
    ''' Loop variables for the tooltip scan. ctlContainer is shared by the recursive calls, which
    ''' still works because each For Each keeps its own enumerator and reassigns the field on every
    ''' pass.
    ''' </summary>
    Dim ctlForm As Control
    Dim ctlContainer As Control

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Only when the application's DESIGN flag is on, shows the current lookup selections and the
    ''' three IDs in the title bar as a diagnostic; otherwise nothing happens.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "FID:" & fcbFieldName.SelectedValue & "  SID:" & iSupplierID & "   CityID:" & fcbCityName.SelectedValue & "   StaID:" & fcbStateName.SelectedValue & "   CouID:" & fcbCountryName.SelectedValue & "   ComID:" & iCompanyID & "   CmmID:" & iCommunicationID
        End If
    End Sub

    ''' <summary>
    ''' Copies the connection settings into clsEagle and clsMDI and reads the organization options.
    ''' It must run before sbrApplyConfig, which needs bPaySameHQ and may overwrite alContact.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' The stored address format option is converted to a Byte index and used again by
            ' batReset and sbrToText_SupplierGrid when no supplier is loaded.
            iAddressFormat = CType(.取選擇值("afbAddressFormat|Index", mdiBusinessSuite.ORGANIZATION_ID), Byte)
            sComma = .取選擇值("txtComma", mdiBusinessSuite.ORGANIZATION_ID)
            bPaySameHQ = CType(.取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID), Boolean)
            alContact = .取用戶權限_聯絡(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' The format list is loaded before the saved index is applied, because the index refers to
        ' its entries.
        With afbAddressFormat
            .LoadAddressFormat()
            .SelectedIndex = iAddressFormat
        End With
    End Sub

    ''' <summary>
    ''' Applies the licence settings and connects each lookup combo and the grid to the database,
    ''' loading their lists.
    ''' </summary>
    Private Sub sbrApplyConfig()
        'ApplyConfig First, Vital to Data Guard
        If CType(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic"), Byte) >= 1 Then
            btnIncharge.Visible = True
            If alContact >= 3 Then
                btnIncharge.Enabled = True
            Else
                btnIncharge.Enabled = False
            End If
        Else
            btnIncharge.Visible = False
            ' Zeroing the level keeps sbrDataGuard, which tests alContact >= 3, from ever enabling
            ' the hidden button.
            alContact = 0
        End If

        With fcbFieldName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCurrencyName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CurrencyName
            .LoadDataSet()
            ' New entries start in the application's default currency; batReset and an empty grid
            ' row restore the same value.
            .SelectedValue = mdiBusinessSuite.CURRENCY_ID
        End With

        With fcbCityName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CityName
            .LoadDataSet()
        End With

        With fcbStateName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.StateName
            .LoadDataSet()
        End With

        With fcbCountryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        With dcbSupplierName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = DistinctComboBox.eField.SupplierName
            .LoadDistinctData()
        End With

        With dcbSupplierBranch
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = DistinctComboBox.eField.SupplierBranch
            .LoadDistinctData()
        End With

        With fcbPaymentMode
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PaymentMode
            ' With bPaySameHQ the payment modes are looked up with organization 0 instead of the
            ' current one.
            If bPaySameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PaymentMode
            .LoadDataSet()
        End With

        ' Only the grid's connection, organization filter and column style are set here; Load
        ' fills it with LoadSupplier afterwards.
        With grdSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = SupplierGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = SupplierGrid.eGridStyle.Particular
        End With
    End Sub

    ''' <summary>
    ''' Attaches help tooltips to every control on the form, descending into nested containers.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text comes from the help entry for this form and control name, passed
            ' through the translation helper.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            ' Only controls whose type appears in clsMDI.ContainerType are searched for children;
            ' others are treated as leaves.
            If System.Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Load order matters: options, then configuration, tooltips and translation, then the grid.
    ''' bNotInitialize is raised only after LoadSupplier, so grid and combo events fired while
    ''' loading are ignored; sbrDataGuard does nothing until it is True.
    ''' </summary>
    Private Sub frmSupplierEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdSupplier.LoadSupplier()
        bNotInitialize = True
        sbrToText_SupplierGrid()
        ' The first view is Particular, matching the grid style set in sbrApplyConfig.
        sRadioButton = "radParticular"
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        dcbSupplierName.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved changes the user is asked to confirm; No cancels the close. On any close that
    ''' goes ahead, 除沒用通訊 is called and the form's name is removed from the open-forms list.
    ''' </summary>
    Private Sub frmSupplierEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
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

    ''' <summary>
    ''' Reloads the panel when the current cell moves, but only once bNotInitialize is set and the
    ''' grid reports NotLoadDataSet.
    ''' </summary>
    Private Sub grdSupplier_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplier.CurrentCellChanged
        If grdSupplier.NotLoadDataSet And bNotInitialize Then
            ' Flags that this click has been handled, so the MouseUp that follows does not repeat
            ' the reload.
            bCellChange = True
            sbrToText_SupplierGrid()
            sbrDataGuard()
            sbrVariable()
        Else
            '這些不是GUI 選擇的改變
        End If
    End Sub

    ''' <summary>
    ''' Covers clicks that do not move the current cell, for example re-clicking the same row after
    ''' editing the panel, which discards the unsaved edits.
    ''' </summary>
    Private Sub grdSupplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSupplier.MouseUp
        If Not bCellChange Then
            sbrToText_SupplierGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        ' Cleared on every MouseUp, so the next click starts fresh.
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column style of the selected view after a resize; before initialization the
    ''' style from sbrApplyConfig stands.
    ''' </summary>
    Private Sub grdSupplier_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplier.SizeChanged
        With grdSupplier
            If bNotInitialize Then
                Select Case sRadioButton
                    Case "radParticular"
                        .ShowColumn = SupplierGrid.eGridStyle.Particular
                    Case "radLocation"
                        .ShowColumn = SupplierGrid.eGridStyle.Location
                    Case "radContact"
                        .ShowColumn = SupplierGrid.eGridStyle.Contact
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the flag when focus leaves the grid, so a later MouseUp is not wrongly skipped.
    ''' </summary>
    Private Sub grdSupplier_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplier.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Shared by the name and branch combos. It is ignored during reset, import or panel filling,
    ''' and when either combo reports a system change.
    ''' </summary>
    Private Sub dcbSupplierName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbSupplierName.SelectedIndexChanged, dcbSupplierBranch.SelectedIndexChanged
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbSupplierName.NotSystemChange And dcbSupplierBranch.NotSystemChange Then
            With clsEagle
                ' Lookup by name and branch happens only while entering a new record. If the
                ' company exists, its details and address are pulled in. When it already has a
                ' supplier in this organization, a positive iSupplierID makes sbrDataGuard offer
                ' Correct instead of Add, and its used and quoted flags, currency and payment mode
                ' are loaded as a pick from the grid loads them.
                If iSupplierID = 0 Then
                    ' A company found by an earlier lookup is forgotten first, so a name that no
                    ' longer matches does not keep that company's communication row or
                    ' discontinued flag.
                    If iCompanyID > 0 Then
                        iCommunicationID = 0
                        bDisconCompanyPerson = False
                    End If
                    ' The lookup uses the typed name and branch; a result of 0 leaves the fields
                    ' as typed and the record stays new.
                    iCompanyID = .取公司證(dcbSupplierName.Text, dcbSupplierBranch.Text)
                    If iCompanyID > 0 Then
                        ' These flags and IDs are read even when 0 comes back. Once a positive
                        ' supplier ID is found, later name changes skip the lookup until Next
                        ' resets it.
                        iSupplierID = .取公司供應商證(iCompanyID, mdiBusinessSuite.ORGANIZATION_ID)
                        bSupplierUsed = .查供應商已使用(iSupplierID)
                        bSupplierQuoteDone = .查供應商已報價(iSupplierID)
                        If iSupplierID > 0 Then
                            .讀供應商(iSupplierID)
                            fcbCurrencyName.SelectedValue = .piCurrencyID
                            fcbPaymentMode.SelectedValue = .piPaymentID
                        End If

                        .讀公司(iCompanyID)

                        fcbFieldName.SelectedValue = .piFieldID
                        txtSupplierCode.Text = .psCompanyCode
                        txtRegistrationNo.Text = .psRegistrationNo
                        txtSupplierNote.Text = .ptCompanyNote
                        tCompanyNote = .ptCompanyNote
                        chkDisconSupplier.Checked = .pbDisconCompany
                        bDisconCompanyPerson = .pbDisconCompany

                        ' The communication ID is taken before the next read, which refills the
                        ' shared properties with address values.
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

                    End If
                End If
            End With
            ' Marked as changed even when no company matched, because the user changed the name or
            ' branch.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Picking a city fills in its state. When the city has no state (the lookup returns 0), the
    ''' country is taken straight from the city instead.
    ''' </summary>
    Private Sub fcbCityName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCityName.SelectedIndexChanged
        If fcbCityName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            ' Skipped while batSupportAdd reloads the lists, so its own reselection does not
            ' trigger the cascade.
            fcbStateName.SelectedValue = clsEagle.取城市之州證(CType(fcbCityName.SelectedValue, Short))
            If clsEagle.取城市之州證(CType(fcbCityName.SelectedValue, Short)) = 0 Then
                fcbCountryName.SelectedValue = clsEagle.取城市之國家證(CType(fcbCityName.SelectedValue, Short))
            End If
            If Not bReset And Not bToTextSub Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Picking a state fills in its country.
    ''' </summary>
    Private Sub fcbStateName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbStateName.SelectedIndexChanged
        If fcbStateName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bSupportAdd Then
            fcbCountryName.SelectedValue = clsEagle.取州之國家證(CType(fcbStateName.SelectedValue, Short))
            If Not bReset And Not bToTextSub Then bDataChanged = True
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Picking a country applies that country's address format index to afbAddressFormat.
    ''' </summary>
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryName.SelectedIndexChanged
        If fcbCountryName.NotSystemChange And bNotInitialize And Not bImport And Not bToTextSub And Not bReset And Not bSupportAdd Then
            afbAddressFormat.SelectedIndex = clsEagle.取國家之地址格式(CType(fcbCountryName.SelectedValue, Short))
            bDataChanged = True
            sbrVariable()
        End If
    End Sub

    Private Sub tbcSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize Then
            batShowColumn_Translate()
        End If
    End Sub

    Private Sub nudPaymentTerm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button losing the check as well as the one gaining it; only the
    ''' checked one records its name and rebuilds the grid.
    ''' </summary>
    Private Sub radCustomerView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        If bNotInitialize Then
            If CType(sender, RadioButton).Checked Then
                sRadioButton = CType(sender, Control).Name
                batShowColumn_Translate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the tutorial address in the default handler; if starting it throws, the same address
    ''' is shown so it can be opened by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=82")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=82' with other browser")
        End Try
    End Sub

    ''' <summary>
    ''' These are the fields fxDataError inspects, so besides marking the form changed, the button
    ''' state is recalculated at once.
    ''' </summary>
    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbSupplierName.TextChanged, txtWebSite.TextChanged, txtEmail.TextChanged, txtPlace.TextChanged
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub And dcbSupplierName.NotResetBox Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Other combo changes only mark the form as changed, since they do not affect the Add or
    ''' Correct checks.
    ''' </summary>
    Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldName.SelectedIndexChanged, fcbFieldName.TextChanged, fcbCityName.TextChanged, fcbStateName.TextChanged, fcbCountryName.TextChanged, dcbSupplierBranch.TextChanged, fcbCurrencyName.SelectedIndexChanged
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Text and checkbox edits here only mark the form as changed; they do not feed fxDataError.
    ''' </summary>
    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconSupplier.CheckedChanged, txtSupplierCode.TextChanged, txtSupplierNote.TextChanged, txtPostalCode.TextChanged, txtPhoneNo.TextChanged, txtFaxNo.TextChanged, txtHandphone.TextChanged, txtRegistrationNo.TextChanged
        If bNotInitialize And Not bReset And Not bImport And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' An empty rsNewText means the label dialog made no change. Otherwise the new label is
    ''' applied, clsEagle picks up the shared translation set again, and a reverse change also
    ''' rebuilds and retranslates the grid.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    batShowColumn_Translate()
                End If
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    ''' <summary>
    ''' The four status panels are filled only when a supplier is loaded; each reports one flag
    ''' together with a tooltip naming the rule it controls.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If iSupplierID > 0 Then
                With .pnlName
                    ' The plain company name is shown when the branch is empty, and the name with
                    ' branch otherwise.
                    If grdSupplier.psCompanyBranch = "" Then
                        .Text = grdSupplier.psCompanyName
                    Else
                        .Text = grdSupplier.psCompanyNameBranch
                    End If
                End With

                With .pnlStatus1
                    If bSupplierUsed Then
                        .Text = clsEagle.譯句子("Supplier used")
                    Else
                        .Text = clsEagle.譯句子("Supplier never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With

                With .pnlStatus2
                    If bDisconCompanyPerson Then
                        .Text = clsEagle.譯句子("Company Discontinued")
                    Else
                        .Text = clsEagle.譯句子("Still continue")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add if selected / Imported Company was Discontinued")
                End With

                With .pnlStatus3
                    If bSupplierActive Then
                        .Text = clsEagle.譯句子("Supplier active")
                    Else
                        .Text = clsEagle.譯句子("Supplier inactive")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Discontinued if active")
                End With

                With .pnlStatus4
                    If bSupplierQuoteDone Then
                        .Text = clsEagle.譯句子("Quotation issued")
                    Else
                        .Text = clsEagle.譯句子("Quotation never issue")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't change Currency if Quotation issued")
                End With
            End If

            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the column style of the selected view, reloads the grid, restores the row position
    ''' and retranslates the form.
    ''' </summary>
    Private Sub batShowColumn_Translate()
        With grdSupplier
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = SupplierGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = SupplierGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = SupplierGrid.eGridStyle.Contact
            End Select
            .LoadSupplier()
            ' Skipped on an empty grid. Otherwise the Nebula helper gets the previous RowIndex
            ' with RowCount - 1 as the upper value, for example 4 when five rows remain.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = clsNebula.修超出為正整數(CType(.RowIndex, Object), .RowCount - 1)
            End If
        End With
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub

    ''' <summary>
    ''' Makes sure the typed field, country, state and city names exist, then inserts or updates the
    ''' communication row. Any exception stops the remaining steps, shows which step failed and sets
    ''' bErrorCaught, which both save buttons check before writing the company.
    ''' </summary>
    Private Sub batSupportAdd()
        bErrorCaught = False
        ' Raised so that reselecting city, state and country below does not run the cascading
        ' handlers and overwrite the values just set.
        bSupportAdd = True
        Try
            With fcbFieldName
                sSupportName = "Field"
                ' Each name is sent to the add call, the list is reloaded only when the call
                ' reports success, and the returned ID is reselected. Country comes before state
                ' and city, in that order.
                clsEagle.增領域名稱(fcbFieldName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piFieldID
            End With

            With fcbCountryName
                sSupportName = "Country"
                clsEagle.增國家名稱(fcbCountryName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCountryID
            End With

            With fcbStateName
                sSupportName = "State"
                clsEagle.增州名稱(fcbStateName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piStateID
            End With

            With fcbCityName
                sSupportName = "City"
                clsEagle.增城市名稱(fcbCityName.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piCityID
            End With

            'Error 的話 mail address 不會換
            sSupportName = "Communication"
            ' The mail address is rebuilt from the current place, postal code, lookup texts,
            ' format index and separator before it is stored.
            tMailAddress = clsNebula.組地址(txtPlace.Text, txtPostalCode.Text, fcbCityName.Text, fcbStateName.Text, fcbCountryName.Text, CType(afbAddressFormat.SelectedIndex, Byte), sComma)

            ' With no communication row yet (0) a new one is inserted and its ID kept for the
            ' company write; otherwise the existing row is updated.
            If iCommunicationID = 0 Then
                clsEagle.增通訊(txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, CType(afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
                iCommunicationID = clsEagle.piCommunicationID
            Else
                clsEagle.改通訊(iCommunicationID, txtPlace.Text, txtPostalCode.Text, fcbCityName.SelectedValue, fcbStateName.SelectedValue, fcbCountryName.SelectedValue, txtWebSite.Text, txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, tMailAddress, CType(afbAddressFormat.SelectedIndex, Byte), EagleClass.ePOP.SYSTEM)
            End If

        Catch exp As Exception
            MsgBox(clsEagle.譯句子(sSupportName) + vbNewLine + exp.Message)
            bErrorCaught = True
        End Try
        ' Cleared after the Try block, so the cascade guard is lifted on failure too.
        bSupportAdd = False
    End Sub

    ''' <summary>
    ''' Clears the panel and every ID back to new-entry state. bReset keeps the change handlers and
    ''' sbrDataGuard quiet until all controls are cleared.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iSupplierID = 0
        iCommunicationID = 0
        iCompanyID = 0

        txtSupplierCode.ResetText()
        dcbSupplierName.ResetBox()
        dcbSupplierBranch.ResetBox()
        txtRegistrationNo.ResetText()
        txtSupplierNote.ResetText()
        With chkDisconSupplier
            .Enabled = True
            .Checked = False
        End With

        fcbFieldName.ResetBox()
        fcbCurrencyName.Enabled = True
        fcbCurrencyName.SelectedValue = mdiBusinessSuite.CURRENCY_ID
        fcbPaymentMode.SelectedValue = 0
        tCompanyNote = ""

        txtPlace.ResetText()
        txtPostalCode.ResetText()
        tMailAddress = ""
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
        bSupplierUsed = False
        bSupplierActive = False
        bSupplierQuoteDone = False
        ' Clearing the panel is not itself a change, so closing right after a reset asks nothing.
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' Starts a blank entry; sbrDataGuard then sees iSupplierID = 0 and offers Add only once the
    ''' required fields are filled.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call batReset()

        sbrDataGuard()
        sbrVariable()
        dcbSupplierName.Focus()
    End Sub


    ''' <summary>
    ''' Saves a new supplier: lookups and communication first, then the company, then the supplier
    ''' row for this organization.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Call batSupportAdd()

        If Not bErrorCaught Then
            ' A company ID of 0 means no existing company was found or imported, so a new company
            ' is inserted; otherwise the matched company is updated with its kept note and not the
            ' supplier note.
            If iCompanyID = 0 Then
                Try
                    sSupportName = "Company"
                    clsEagle.增公司(iCommunicationID, fcbFieldName.SelectedValue, txtSupplierCode.Text, dcbSupplierName.Text, dcbSupplierBranch.Text, txtRegistrationNo.Text, txtSupplierNote.Text, chkDisconSupplier.Checked, EagleClass.ePOP.SYSTEM)
                    iCompanyID = clsEagle.piCompanyID
                Catch exp As Exception
                    MsgBox(clsEagle.譯句子(sSupportName) + vbNewLine + exp.Message)
                    bErrorCaught = True
                End Try
            Else
                Try
                    sSupportName = "Company"
                    clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtSupplierCode.Text, dcbSupplierName.Text, dcbSupplierBranch.Text, txtRegistrationNo.Text, tCompanyNote, chkDisconSupplier.Checked, False, EagleClass.ePOP.SYSTEM)
                Catch exp As Exception
                    MsgBox(clsEagle.譯句子(sSupportName) + vbNewLine + exp.Message)
                    bErrorCaught = True
                End Try
            End If
        End If

        If Not bErrorCaught Then
            ' Reached only when every earlier step succeeded; the supplier row uses the company ID
            ' from the step before.
            clsEagle.增供應商(iCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, fcbPaymentMode.SelectedValue, txtSupplierNote.Text, chkDisconSupplier.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The distinct name and branch lists are reloaded only when the saved text is not
                ' in them yet.
                If Not dcbSupplierName.Items.Contains(dcbSupplierName.Text) Then
                    dcbSupplierName.LoadDistinctData()
                End If

                If Not dcbSupplierBranch.Items.Contains(dcbSupplierBranch.Text) Then
                    dcbSupplierBranch.LoadDistinctData()
                End If

                With grdSupplier
                    .LoadSupplier()
                    If .VisibleRowCount > 0 Then
                        ' After reloading, the grid moves to its last row.
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With

                ' The panel is cleared for the next entry rather than showing the saved record.
                Call batReset()

                sbrDataGuard()
                sbrVariable()
                dcbSupplierName.Focus()
            End If
        Else
            ' Shown when any earlier step set bErrorCaught; no supplier row is written in that
            ' case.
            MsgBox(clsEagle.譯句子("Error during writing to database, new Supplier adding aborted!"))
        End If


    End Sub

    ''' <summary>
    ''' Updates the loaded supplier: lookups and communication first, then the company, then the
    ''' supplier row, using the IDs from the grid row or the name lookup.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()

        If Not bErrorCaught Then
            Try
                sSupportName = "Company"
                clsEagle.改公司(iCompanyID, iCommunicationID, fcbFieldName.SelectedValue, txtSupplierCode.Text, dcbSupplierName.Text, dcbSupplierBranch.Text, txtRegistrationNo.Text, tCompanyNote, chkDisconSupplier.Checked, False, EagleClass.ePOP.SYSTEM)
            Catch exp As Exception
                MsgBox(clsEagle.譯句子(sSupportName) + vbNewLine + exp.Message)
                bErrorCaught = True
            End Try
        End If

        If Not bErrorCaught Then
            clsEagle.改供應商(iSupplierID, iCompanyID, fcbCurrencyName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, fcbPaymentMode.SelectedValue, txtSupplierNote.Text, chkDisconSupplier.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                If Not dcbSupplierName.Items.Contains(dcbSupplierName.Text) Then
                    dcbSupplierName.LoadDistinctData()
                End If

                If Not dcbSupplierBranch.Items.Contains(dcbSupplierBranch.Text) Then
                    dcbSupplierBranch.LoadDistinctData()
                End If

                With grdSupplier
                    .LoadSupplier()
                    ' The row position is restored from the previous RowIndex, with RowCount - 1
                    ' passed as the upper value.
                    .CurrentRowIndex = clsNebula.修超出為正整數(CType(.RowIndex, Object), .RowCount - 1)
                End With

                ' The panel is refilled from the grid after saving, then marked unchanged.
                sbrToText_SupplierGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdSupplier.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Supplier correction aborted!"))
        End If
    End Sub


    ''' <summary>
    ''' Asks for confirmation with the grid's company name and branch. On OK, the supplier ID and
    ''' company ID are passed to the delete call, and on success the grid is reloaded and the panel
    ''' refilled.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Supplier: ") + grdSupplier.psCompanyName + vbCr + clsEagle.譯句子("Branch: ") + grdSupplier.psCompanyBranch + vbCr + clsEagle.譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Supplier"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪供應商(iSupplierID, iCompanyID, EagleClass.ePOP.ALL)
                If clsEagle.pbSuccess Then
                    grdSupplier.LoadSupplier()
                    sbrToText_SupplierGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdSupplier.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the shared editor for the selected city. The selection is saved first, because
    ''' reloading the list after a change would otherwise lose it.
    ''' </summary>
    Private Sub btnEditCityName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCityName.Click
        iLastCityID = CType(fcbCityName.SelectedValue, Short)
        Dim frmCommonEditor As New frmCommonEditor
        With frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCityName.SelectedValue
            .rsFormText = clsEagle.譯句子("City Editor ")
            .rsColumnName = clsEagle.譯句子("City")
            .EditColumn = frmCommonEditor.eColumnName.CityName
            .ShowDialog()
        End With
        ' The list is reloaded and reselected only when the editor reports a change.
        If frmCommonEditor.rbChanged Then
            fcbCityName.LoadDataSet()
            fcbCityName.SelectedValue = iLastCityID
        End If
    End Sub

    Private Sub btnEditStateName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditStateName.Click
        iLastStateID = CType(fcbStateName.SelectedValue, Short)
        Dim frmCommonEditor As New frmCommonEditor
        With frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbStateName.SelectedValue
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

    Private Sub btnEditCountryName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCountryName.Click
        iLastCountryID = CType(fcbCountryName.SelectedValue, Short)
        Dim frmCommonEditor As New frmCommonEditor
        With frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbCountryName.SelectedValue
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

    Private Sub btnEditFieldName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditFieldName.Click
        iLastFieldID = CType(fcbFieldName.SelectedValue, Short)
        Dim frmCommonEditor As New frmCommonEditor
        With frmCommonEditor
            .Icon = Icon
            .riIdentity = fcbFieldName.SelectedValue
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
    ''' Imports a company or person as the basis of a new supplier. bImport stays raised for the
    ''' whole operation, so filling the fields neither marks the form changed nor runs the name
    ''' lookup.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        bImport = True

        Dim frmMasterImporter As New frmMasterImporter
        With frmMasterImporter
            .Icon = Icon
            .Text = clsEagle.譯句子("Import To Supplier")
            .ShowDialog()
            ' A riMasterID of -1 leaves the panel untouched.
            If .riMasterID <> -1 Then
                ' Clicking Next clears the panel and IDs before the imported values are written.
                btnNext.PerformClick()
                sbrImportToText(.rsGroup, .riCompanyID, .riMasterID, .rbIsIndividual)
            End If
        End With

        ' The guard is lifted before sbrDataGuard runs, so the buttons reflect the imported
        ' values.
        bImport = False
        sbrDataGuard()
        sbrVariable()
        btnAdd.Focus()
    End Sub

    ''' <summary>
    ''' Opens the in-charge editor for the current company and its communication row, then refills
    ''' the panel from the grid, since that dialog may have changed the data.
    ''' </summary>
    Private Sub btnIncharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncharge.Click
        Dim frmIncharge As New frmIncharge
        With frmIncharge
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Supplier In Charge")
            .riCompanyID = Me.iCompanyID
            .riCompanyCmmID = Me.iCommunicationID
            .pnlName.Text = clsEagle.譯句子("Supplier : ") & grdSupplier.psCompanyName
            .pnlBranch.Text = clsEagle.譯句子("Branch / Division : ") & grdSupplier.psCompanyBranch
            .ShowDialog()
        End With
        sbrToText_SupplierGrid()
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the panel and the ID fields. bToTextSub suppresses every
    ''' change handler and sbrDataGuard while it runs, and bDataChanged is cleared at the end.
    ''' </summary>
    Private Sub sbrToText_SupplierGrid()
        bToTextSub = True

        With grdSupplier
            ' TransferToVariable fills the grid's p-prefixed properties, which every line below
            ' reads.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Supplier: ") & .psCompanyName & " (" & .psCompanyBranch & ")"

            iSupplierID = .piSupplierID
            iCompanyID = .piCompanyID
            iCommunicationID = .piCommunicationID

            ' Both status checks run even when no row is selected and the ID is 0.
            bSupplierUsed = clsEagle.查供應商已使用(iSupplierID)
            bSupplierQuoteDone = clsEagle.查供應商已報價(iSupplierID)
            txtSupplierCode.Text = .psCompanyCode

            ' With no supplier in the row, the name, branch and field boxes are cleared and
            ' currency and payment go back to their defaults.
            If iSupplierID > 0 Then
                fcbFieldName.SelectedValue = .piFieldID
                dcbSupplierName.Text = .psCompanyName
                dcbSupplierBranch.Text = .psCompanyBranch
                fcbCurrencyName.SelectedValue = .piCurrencyID
                fcbPaymentMode.SelectedValue = .piPaymentID
            Else
                fcbFieldName.ResetBox()
                dcbSupplierName.ResetBox()
                dcbSupplierBranch.ResetBox()
                fcbCurrencyName.SelectedValue = mdiBusinessSuite.CURRENCY_ID
                fcbPaymentMode.SelectedValue = 0
            End If

            txtRegistrationNo.Text = .psRegistrationNo
            tCompanyNote = .ptCompanyNote
            bDisconCompanyPerson = .pbDisconCompany
            chkDisconSupplier.Checked = .pbDisconSupplier

            bSupplierActive = clsEagle.查供應商仍活躍(iSupplierID)
            With chkDisconSupplier
                ' A discontinued company forces the box checked and locked; an active supplier
                ' forces it unchecked and locked; only otherwise may the user change the row's
                ' stored value.
                If bDisconCompanyPerson Then
                    .Checked = True
                    .Enabled = False
                ElseIf bSupplierActive Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Checked = grdSupplier.pbDisconSupplier
                    .Enabled = True
                End If
            End With
            txtSupplierNote.Text = .ptSupplierNote

            txtPlace.Text = .ptPlace
            txtPostalCode.Text = .psPostalCode
            tMailAddress = .ptMailAddress

            ' The row's own address format applies only to a loaded supplier; otherwise the
            ' organization default is used.
            If iSupplierID > 0 Then
                afbAddressFormat.SelectedIndex = .piAddressFormat
            Else
                afbAddressFormat.SelectedIndex = iAddressFormat
            End If

            fcbCityName.SelectedValue = .piCityID
            fcbStateName.SelectedValue = .piStateID
            fcbCountryName.SelectedValue = .piCountryID

            txtPhoneNo.Text = .psPhoneNo
            txtFaxNo.Text = .psFaxNo
            txtEmail.Text = .psEmail
            txtHandphone.Text = .psHandPhone
            txtWebSite.Text = .psWebSite
        End With

        ' Filling the panel is not a user change.
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Fills the panel from the record picked in the importer, leaving iSupplierID at 0 so the
    ''' result is saved with Add.
    ''' </summary>
    Private Sub sbrImportToText(ByVal _MasterGroup As String, ByVal _CompanyID As Integer, ByVal _MasterID As Integer, ByVal _IsIndividual As Boolean)
        With clsEagle
            ' For an individual, iCompanyID is 0 so Add creates a new company from the person's
            ' names, identity number and note; the branch and field are cleared.
            If _IsIndividual Then
                .讀人物(_MasterID)

                iCompanyID = 0
                fcbFieldName.SelectedValue = 0
                txtSupplierCode.Text = .psGivenName
                dcbSupplierName.Text = .psFullName
                dcbSupplierBranch.ResetText()
                txtRegistrationNo.Text = .psIdentityNo
                txtSupplierNote.Text = .ptPersonNote

                bDisconCompanyPerson = .pbDisconPerson
            Else 'Company
                .讀公司(_MasterID)
                ' For a company, its ID is kept so Add updates that company instead of inserting a
                ' new one.
                iCompanyID = _MasterID
                fcbFieldName.SelectedValue = .piFieldID
                txtSupplierCode.Text = .psCompanyCode
                dcbSupplierName.Text = .psCompanyName
                dcbSupplierBranch.Text = .psCompanyBranch
                txtRegistrationNo.Text = .psRegistrationNo
                txtSupplierNote.Text = .ptCompanyNote
                tCompanyNote = .ptCompanyNote

                bDisconCompanyPerson = .pbDisconCompany
            End If

            ' Both kinds then take their address and contact fields from the record's
            ' communication row, and its ID is reused by batSupportAdd.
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
    ''' And binds tighter than Or, so this is true when the name is blank, or when place, website
    ''' and email are all blank. For example, a name with only an email passes, while a name with
    ''' none of the three fails.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbSupplierName.IsBlank Or Trim(txtPlace.Text) = "" And Trim(txtWebSite.Text) = "" And Trim(txtEmail.Text) = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sets the action buttons from the loaded record. Does nothing before initialization, during a
    ''' reset or while the panel is filled, since the state is incomplete then.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' New-entry mode: only Add can be enabled, and only when the required fields pass and
            ' the source is not discontinued.
            If iSupplierID <= 0 Then
                chkDisconSupplier.Enabled = True
                btnIncharge.Enabled = False

                If fxDataError() Or bDisconCompanyPerson Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                fcbCurrencyName.Enabled = True
            Else
                ' Edit mode: In Charge follows the contact level, Add is off, Correct follows the
                ' data check, Delete is blocked once the supplier is used, and the currency is
                ' locked once a quotation exists.
                If alContact >= 3 Then btnIncharge.Enabled = True

                btnAdd.Enabled = False
                If fxDataError() Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If

                If bSupplierUsed Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If

                If bSupplierQuoteDone Then
                    fcbCurrencyName.Enabled = False
                Else
                    fcbCurrencyName.Enabled = True
                End If
            End If

            ' A FinanceToolLic value of 1 or less, or a missing key read as 0, locks the currency
            ' box in both modes, overriding the choices above.
            If CType(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic"), Byte) <= 1 Then
                fcbCurrencyName.Enabled = False
            End If
        End If
    End Sub
End Class
