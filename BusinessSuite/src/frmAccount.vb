' Runs an account maintenance form. Accounts are listed in grdAccount, and the selected row is
' copied into the edit controls by sbrToText_AccountGrid. Edits, adds, corrections and deletes go
' through clsEagle, and the grid and name list are then reloaded. A set of Boolean flags
' (bNotInitialize, bToTextSub, bReset, bCellChange) keeps the change handlers from marking the
' form dirty while code, not the user, is filling controls. sbrDataGuard then decides which
' buttons and fields are enabled, based on whether iAccountID marks a new record or an existing
' one.
Imports System.ComponentModel
Imports EagleControlLibrary

Public Class frmAccount

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Zero or less means a new, unsaved account; sbrDataGuard switches between add mode and
    ''' correct/delete mode on this value.
    ''' </summary>
    Private iAccountID As Int16
    Private iLastAccountTypeID As Int16
    ''' <summary>
    ''' Set to 1 or 0 by chkChequeBook and passed to the add and correct calls.
    ''' </summary>
    Private iReportID As Int16
    ''' <summary>
    ''' Holds the Name of the checked company-group radio button; batReload_fcbCompany and
    ''' btnAddCompany_Click branch on these exact strings.
    ''' </summary>
    Private sGroup As String
    Private sSupportName As String
    ''' <summary>
    ''' When True, sbrDataGuard disables Delete and the currency box for the current account.
    ''' </summary>
    Private bAccountUsed As Boolean
    ''' <summary>
    ''' Checked state of the radio button that raised the last CheckedChanged; the unchecking event
    ''' of the old button carries False and is ignored.
    ''' </summary>
    Private bRadioBoxCheckStatus As Boolean
    ''' <summary>
    ''' Stays False until Load has filled the grid, so events raised during setup do not mark data
    ''' changed or run sbrDataGuard.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so the MouseUp that follows the same click does not copy the row a
    ''' second time.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only while batReset clears controls, so their change events do not mark the form dirty.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' True only while sbrToText_AccountGrid fills controls from the grid, for the same reason as
    ''' bReset.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' Dirty flag checked on closing; any user edit sets it, and a load, save or reset clears it.
    ''' </summary>
    Private bDataChanged As Boolean
    ''' <summary>
    ''' Set by batSupportAdd on an exception so the caller skips the account write.
    ''' </summary>
    Private bErrorCaught As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control

    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            ' Debug aid shown only when DESIGN is on: the title bar shows the current ID and the
            ' used state after each state change.
            Me.Text = "AccID: " & iAccountID & "  Used:" & bAccountUsed
        End If
    End Sub


    Private Sub sbrApplyOption()
        ' Connection details must be set on clsEagle and clsMDI before any lookup, tooltip or
        ' translation call uses them, so Load calls this first.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With


    End Sub

    Private Sub sbrApplyConfig()
        ' Each list box gets the shared connection settings before LoadDataSet, because loading
        ' queries the database with them.
        With fcbCompany
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.All
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()

            .ViewOrCompanyIDZero = True

        End With


        With fcbCurrencyName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CurrencyName
            .LoadDataSet()
            ' Starts the currency box on the default currency, the same value batReset and new
            ' rows use.
            .SelectedValue = mdiBusinessSuite.CURRENCY_ID
        End With

        With fcbDocumentName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DocumentName
            .LoadDataSet()
            .ViewByReportID = 1
        End With

        With fcbAccountTypeName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
            .LoadDataSet()
        End With

        ' This box lists distinct account names, loaded by LoadDistinctData rather than
        ' LoadDataSet; add, correct and delete reload it when the names change.
        With dcbAccountName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.AccountName
            .LoadDistinctData()
        End With

        ' Only filters and sort are set here; rows are loaded later by LoadAccount in Load.
        With grdAccount
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Colour

            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .SortBy = EagleControlLibrary.AccountGrid.eSortOrder.AccountName

            .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Colour
        End With

    End Sub

    Private Sub sbrControlSetting()
        ' Starts the recursive tooltip walk at each top-level control.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlControl As Control = ctlAllControl

        ' The tooltip text comes from clsMDI.載幫助, keyed by form name and control name, and is
        ' passed through clsEagle.譯句子.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))
        ' Recursion goes only into controls whose type is listed in clsMDI.ContainerType, so child
        ' controls of other composite controls get no tooltip.
        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
            For Each ctlContainer In ctlControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
        ctlControl = Nothing
    End Sub

    Private Sub frmAccountLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        ' Tooltips need the help-tip data set on clsMDI by sbrApplyOption, which is why this runs
        ' after it.
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sGroup = "radAll"

        ' The grid is loaded before bNotInitialize is set, so CurrentCellChanged events raised
        ' while loading are ignored.
        grdAccount.LoadAccount()
        bNotInitialize = True
        ' Copies the first current row into the controls. bDataChanged is then cleared and the
        ' first sbrDataGuard runs with bNotInitialize True.
        sbrToText_AccountGrid()
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        dcbAccountName.Focus()
    End Sub

    Private Sub frmAccountLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Asks only when unsaved edits exist; removing the name from FORM_OPEN_ARRAYLIST is done
        ' only when the form really closes.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.Yes Then
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            Else
                ' Cancelling keeps the form open and its entry in FORM_OPEN_ARRAYLIST.
                e.Cancel = True
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    Private Sub grdAccount_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAccount.CurrentCellChanged
        ' Acts only after initialization and only when the grid reports it is not loading data, so
        ' reloads do not copy half-loaded rows.
        If grdAccount.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_AccountGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdAccount_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAccount.MouseUp
        ' A click that changed the cell was already handled by CurrentCellChanged. A click on the
        ' same cell still refreshes the controls from the grid, which discards unsaved edits.
        If Not bCellChange Then
            sbrToText_AccountGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdAccount_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAccount.SizeChanged
        With grdAccount
            ' Column styles are applied again after a resize, but only once the form is
            ' initialized.
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Colour
        End With
    End Sub

    Private Sub grdAccount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAccount.Leave
        ' Clears the flag so a pending MouseUp from another control path cannot be skipped by
        ' mistake.
        bCellChange = False
    End Sub

    Private Sub Mandate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged, fcbAccountTypeName.SelectedIndexChanged, dcbAccountName.SelectedIndexChanged
        ' Reacts only to user changes. Each of the three boxes must report NotSystemChange, and
        ' fill-ins from the grid are excluded by bToTextSub.
        If Not bToTextSub And fcbCompany.NotSystemChange And fcbAccountTypeName.NotSystemChange And dcbAccountName.NotSystemChange Then
            bDataChanged = True
            ' These boxes feed fxDataError, so the guard reruns to enable or disable Add or
            ' Correct at once.
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub radGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCustomerNameBranch.CheckedChanged, radOrganizationNameBranch.CheckedChanged, radSupplierNameBranch.CheckedChanged, radBankNameBranch.CheckedChanged, radAll.CheckedChanged, radUnspecified.CheckedChanged
        If Not bToTextSub Then
            If sender.GetType Is GetType(System.Windows.Forms.RadioButton) Then
                ' Stores the checked state only when the sender really is a RadioButton; other
                ' senders keep the previous value.
                bRadioBoxCheckStatus = CType(sender, RadioButton).Checked
            End If
            ' Both the unchecked and the checked button raise this event; only the newly checked
            ' one reloads the company list, so it is not done twice.
            If bNotInitialize And bRadioBoxCheckStatus Then
                If sender.GetType Is GetType(System.Windows.Forms.RadioButton) Then
                    sGroup = CType(sender, RadioButton).Name
                End If
                ' Changing the group refilters the company box and clears its selection, which can
                ' turn Add or Correct off in sbrDataGuard.
                batReload_fcbCompany()
                sbrDataGuard()
                sbrVariable()
            End If
        End If
    End Sub


    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=85")
        Catch ex As Exception
            ' On failure the same address is shown in a message so the user can open it by hand.
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=85" & "' with other browser")
        End Try
    End Sub

    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNo.TextChanged, dcbAccountName.TextChanged, fcbAccountTypeName.TextChanged
        ' Account number and name are required fields, so along with the dirty flag the button
        ' guard is rerun.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub GeneralComboBox_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCurrencyName.SelectedIndexChanged, fcbDocumentName.SelectedIndexChanged
        ' Currency and document are not checked by fxDataError, so only the dirty flag is set
        ' here.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNote.TextChanged, txtRepay.TextChanged, txtRepayNote.TextChanged, chkDisconAccount.CheckedChanged, txtAccountCode.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

    Private Sub chkChequeBook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChequeBook.CheckedChanged
        ' iReportID follows the checkbox; clearing it also clears the chosen document because a
        ' document applies only to cheque-book accounts.
        If chkChequeBook.Checked Then
            iReportID = 1
        Else
            iReportID = 0
            fcbDocumentName.SelectedValue = 0
        End If

        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
        End If

        ' Runs on every change; the guard itself does nothing during a reset, a grid fill-in or
        ' before initialization.
        sbrDataGuard()
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel
        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Applies results only when the label dialog returned new text.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' The translation set may have changed, so clsEagle picks up the shared
                ' TRANSLATE_DATASET again.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' In reverse mode the grid columns and the whole form are relabelled from the
                ' translation set.
                If .rbReverse Then
                    grdAccount.ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Colour
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If

            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The status panels are filled only when an existing account is selected; for a new
            ' record they keep their defaults.
            If iAccountID > 0 Then
                With .pnlName
                    .Text = grdAccount.psAccountName & " (" & grdAccount.psAccountNo & ")"
                End With

                With .pnlStatus1
                    If bAccountUsed Then
                        .Text = clsEagle.譯句子("Account used")
                    Else
                        .Text = clsEagle.譯句子("Account never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete Account or change Currency if used")
                End With

                With .pnlStatus2
                    ' The active state is queried live from clsEagle.查戶口仍活躍 rather than taken from
                    ' a field.
                    If clsEagle.查戶口仍活躍(iAccountID) Then
                        .Text = clsEagle.譯句子("Still active")
                    Else
                        .Text = clsEagle.譯句子("Inactive")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't mark Discontinued if still active")
                End With
            End If
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub batReload_fcbCompany()
        With fcbCompany
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "CompanyID"
            ' radUnspecified uses the fixed filter value -2 instead of the organisation ID; every
            ' other group filters by ORGANIZATION_ID.
            If sGroup = "radUnspecified" Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If


            ' Any group name not listed, including radUnspecified, falls to the Unspecified
            ' company group.
            Select Case sGroup
                Case "radAll"
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
                Case "radBankNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
                Case "radCustomerNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
                Case "radOrganizationNameBranch"
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Organization
                Case Else
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Unspecified
            End Select

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            ' Clears the selection after reloading, so the caller must set SelectedValue again if
            ' a company should stay chosen.
            .SelectedValue = 0
        End With
    End Sub

    Private Sub batSupportAdd()
        bErrorCaught = False
        Try
            With fcbAccountTypeName
                sSupportName = "Account Type"
                ' Passes the typed account type text to clsEagle.增戶口類別名稱 before the account is
                ' written. The list reloads only when pbSuccess is set, and the ID left in
                ' piAccountTypeID is then selected.
                clsEagle.增戶口類別名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then
                    .LoadDataSet()
                End If
                .SelectedValue = clsEagle.piAccountTypeID
            End With
        Catch ex As Exception
            ' Any exception shows a message and sets bErrorCaught; Add and Correct then skip the
            ' account write.
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            bErrorCaught = True
        End Try
    End Sub

    Private Sub batReset()
        ' bReset must be set first: each control cleared below raises change events, and the
        ' guarded handlers skip them while it is True.
        bReset = True
        iAccountID = 0
        txtAccountCode.ResetText()
        txtAccountNo.ResetText()
        txtRepay.ResetText()
        txtRepayNote.ResetText()
        txtAccountNote.ResetText()
        ' Checking radAll raises radGroup_CheckedChanged, which sets sGroup to radAll and reloads
        ' the company list; its own sbrDataGuard call does nothing while bReset is True.
        radAll.Checked = True
        With chkDisconAccount
            .Enabled = True
            .Checked = False
        End With
        chkChequeBook.Checked = False
        fcbCompany.ResetBox()
        fcbCurrencyName.SelectedValue = mdiBusinessSuite.CURRENCY_ID
        fcbAccountTypeName.ResetBox()
        dcbAccountName.ResetBox()
        fcbDocumentName.ResetBox()

        bAccountUsed = False
        bDataChanged = False
        ' Because the guard was off during the reset, callers must run sbrDataGuard afterwards, as
        ' btnNext_Click and btnAdd_Click do.
        bReset = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' With iAccountID back at 0, the next sbrDataGuard puts the form into add mode.
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbAccountName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The account type is resolved first so fcbAccountTypeName.SelectedValue holds a valid ID
        ' for the add call.
        batSupportAdd()
        If Not bErrorCaught Then
            clsEagle.增戶口(fcbAccountTypeName.SelectedValue, fcbCompany.SelectedValue, fcbCurrencyName.SelectedValue, iReportID, fcbDocumentName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, txtAccountCode.Text, dcbAccountName.Text, txtAccountNo.Text, txtRepay.Text, txtRepayNote.Text, txtAccountNote.Text, chkChequeBook.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The name list is reloaded only when the new name is not already in it.
                If Not dcbAccountName.Items.Contains(dcbAccountName.Text) Then
                    dcbAccountName.LoadDistinctData()
                End If
                With grdAccount
                    .LoadAccount()
                    ' Moves to the last row after reloading, for example row 9 when RowCount is
                    ' 10; batReset then clears the controls for the next entry.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                batReset()
                sbrDataGuard()
                sbrVariable()
                dcbAccountName.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, new Account adding aborted!"))
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()
        If Not bErrorCaught Then
            clsEagle.改戶口(iAccountID, fcbAccountTypeName.SelectedValue, fcbCompany.SelectedValue, fcbCurrencyName.SelectedValue, iReportID, fcbDocumentName.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, txtAccountCode.Text, dcbAccountName.Text, txtAccountNo.Text, txtRepay.Text, txtRepayNote.Text, txtAccountNote.Text, chkChequeBook.Checked, chkDisconAccount.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                If Not dcbAccountName.Items.Contains(dcbAccountName.Text) Then
                    dcbAccountName.LoadDistinctData()
                End If
                With grdAccount
                    .LoadAccount()
                    ' Restores the cursor using clsNebula.修超出為正整數 on the previous RowIndex and the
                    ' last index, RowCount - 1, then recopies that row.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                sbrToText_AccountGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdAccount.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Account correction aborted!"))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Confirms by showing the selected account's name and number; Cancel does nothing.
            mbrOkCancel = MsgBox(.譯句子("Account Name: ") & grdAccount.psAccountName & Chr(13) & .譯句子("Account No.: ") & grdAccount.psAccountNo & Chr(13) & .譯句子("will be deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Account"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪戶口(iAccountID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' Names are reloaded every time, because the deleted name may have been the
                    ' last account using it.
                    dcbAccountName.LoadDistinctData()
                    grdAccount.LoadAccount()
                    sbrToText_AccountGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdAccount.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnAddCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click
        Dim frmCompany As New frmBasicCompany
        With frmCompany
            .Icon = Me.Icon
            ' Chooses the company type for the editor from the current group. The Organization
            ' group sets none, but sbrDataGuard disables this button in that group.
            Select Case sGroup
                Case "radAll"
                    .reCompanyType = frmBasicCompany.eCompanyType.Company
                Case "radBankNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Bank
                Case "radSupplierNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Supplier
                Case "radCustomerNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Customer
                Case "radOrganizationNameBranch"
                Case Else
                    .reCompanyType = frmBasicCompany.eCompanyType.Company
            End Select
            .ShowDialog()
        End With
        With frmCompany
            ' Reloads with the current group filter and selects the company the editor returned
            ' only when it reported a change.
            If .rbChanged Then
                batReload_fcbCompany()

                With fcbCompany
                    .LoadDataSet()
                    .SelectedValue = frmCompany.riCompanyID
                End With
                sbrDataGuard()
                sbrVariable()
            End If
        End With
        frmCompany.Dispose()
    End Sub

    Private Sub btnEditAccountTypeName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccountTypeName.Click
        ' Saved before the editor opens, because reloading the list after editing drops the
        ' selection.
        iLastAccountTypeID = fcbAccountTypeName.SelectedValue
        Dim frmEditor As New frmCommonEditor
        With frmEditor
            .Icon = Me.Icon
            .riIdentity = fcbAccountTypeName.SelectedValue
            .rsFormText = clsEagle.譯句子("Account Type Editor ")
            .rsColumnName = clsEagle.譯句子("Account Type")
            .EditColumn = frmCommonEditor.eColumnName.AccountTypeName
            .ShowDialog()
        End With
        With frmEditor
            If .rbChanged Then
                fcbAccountTypeName.LoadDataSet()
                fcbAccountTypeName.SelectedValue = iLastAccountTypeID
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrToText_AccountGrid()
        ' While this flag is True the change handlers ignore every control filled below, so
        ' loading a row does not count as an edit.
        bToTextSub = True
        With grdAccount
            ' TransferToVariable fills the grid's ps/pi/pb/pt properties for the current row,
            ' which are read below.
            .TransferToVariable()
            With grdAccount
                .CaptionText = clsEagle.譯句子("Account: ") & .psAccountName & " (" & .psAccountNo & ")"
            End With

            sGroup = .psGroup
            ' Setting a radio button here raises radGroup_CheckedChanged, which is ignored because
            ' bToTextSub is True, so the company list is reloaded explicitly next.
            Select Case sGroup
                Case "radAll"
                    radAll.Checked = True
                Case "radBankNameBranch"
                    radBankNameBranch.Checked = True
                Case "radSupplierNameBranch"
                    radSupplierNameBranch.Checked = True
                Case "radCustomerNameBranch"
                    radCustomerNameBranch.Checked = True
                Case "radOrganizationNameBranch"
                    radOrganizationNameBranch.Checked = True
                Case Else
                    radUnspecified.Checked = True
            End Select

            ' Must run before fcbCompany.SelectedValue is set, because the reload clears the
            ' selection.
            batReload_fcbCompany()

            iAccountID = .piAccountID
            ' The used state is looked up for every row, including ID 0.
            bAccountUsed = clsEagle.查戶口已使用(iAccountID)
            txtAccountCode.Text = .psAccountCode
            ' With ID 0 the currency is set to the default that batReset uses.
            If iAccountID > 0 Then

                fcbCompany.SelectedValue = .piCompanyID
                dcbAccountName.Text = .psAccountName
                fcbAccountTypeName.SelectedValue = .piAccountTypeID
                fcbCurrencyName.SelectedValue = .piCurrencyID
                fcbDocumentName.SelectedValue = .piDocumentID
            Else
                fcbCompany.SelectedValue = 0
                dcbAccountName.ResetBox()
                fcbAccountTypeName.ResetBox()
                fcbCurrencyName.SelectedValue = mdiBusinessSuite.CURRENCY_ID
                fcbDocumentName.SelectedValue = 0
            End If
            txtAccountNo.Text = .psAccountNo
            txtRepay.Text = .psRepay
            txtRepayNote.Text = .ptRepayNote
            chkChequeBook.Checked = .pbChequeBook
            chkDisconAccount.Checked = .pbDisconAccount
            txtAccountNote.Text = .ptAccountNote
            With chkDisconAccount
                ' An account that clsEagle.查戶口仍活躍 reports active is forced to not discontinued and
                ' locked; otherwise the grid value is kept and the box can be edited.
                If clsEagle.查戶口仍活躍(iAccountID) Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Checked = grdAccount.pbDisconAccount
                    .Enabled = True
                End If
            End With

        End With
        bDataChanged = False
        bToTextSub = False
    End Sub


    Private Function fxDataError() As Boolean
        ' Required fields are a company ID above 0, a non-blank account name and an account number
        ' that is not only spaces; for example an account number of "  " trims to nothing and
        ' counts as an error.
        If CInt(fcbCompany.SelectedValue) <= 0 Or dcbAccountName.IsBlank Or Trim(txtAccountNo.Text) = "" Then
            Return True
        End If
        Return False
    End Function

    Private Sub sbrDataGuard()
        ' Does nothing while controls are filled from the grid, during a reset, or before Load
        ' finishes; callers rerun it once those phases end.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' New record: the group box and Add are available, and Correct and Delete are not.
            If iAccountID <= 0 Then
                gbxFor.Enabled = True
                If fxDataError() Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                fcbCurrencyName.Enabled = True

            Else
                ' Existing record: the group box is locked, and Correct follows the required-field
                ' check. For example, an account with ID 5 that bAccountUsed marks as used keeps
                ' Delete off and its currency locked.
                gbxFor.Enabled = False
                btnAdd.Enabled = False
                If fxDataError() Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If
                If bAccountUsed Then
                    btnDelete.Enabled = False
                    fcbCurrencyName.Enabled = False
                Else
                    btnDelete.Enabled = True
                    fcbCurrencyName.Enabled = True
                End If
            End If

            If chkChequeBook.Checked Then
                fcbDocumentName.Enabled = True
            Else
                ' Without a cheque book the document is cleared and locked, matching
                ' chkChequeBook_CheckedChanged.
                fcbDocumentName.SelectedValue = 0
                fcbDocumentName.Enabled = False
            End If

            ' A FinanceToolLic setting of 1 or less locks currency whatever the checks above
            ' decided, so this must stay after them.
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) <= 1 Then fcbCurrencyName.Enabled = False

            ' Company editing is off for the Organization group; btnAddCompany_Click has no
            ' company type for it.
            If sGroup = "radOrganizationNameBranch" Then
                btnEditCompany.Enabled = False
            Else
                btnEditCompany.Enabled = True
            End If

        End If

    End Sub

End Class
