' A customer query form that filters a customer grid by field, country, name/branch text and
' discontinued status, and lists the persons in charge of the selected customer in a second grid.
' Load sets connection settings on the class layers and controls, loads both combos and grids, and
' only then sets bNotInitialize so that grid-cell, resize and radio events start acting. A change
' to the field, country, search text or discontinued-customer filter runs one chain: set the view
' filters on grdCustomer, rebuild the captions, reload grdIncharge for the current customer, then
' enable or disable the group email link. Reset raises bReset so the handlers fired by its own
' control changes skip the chain, which it then runs once itself. The three radio buttons pick the
' customer grid's column style, kept by name in sRadioButton.
Option Strict On
Option Explicit On 

Public Class frmCustomerQuery
    Inherits System.Windows.Forms.Form

    'Class Layer
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    'Global Variable
    Private sRadioButton As String
    ''' <summary>
    ''' False until Load finishes, so CurrentCellChanged, SizeChanged and radio events raised while
    ''' the grids first load do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only while btnReset_Click runs, so the filter handlers fired by its own control changes
    ''' skip their reload chain.
    ''' </summary>
    Private bReset As Boolean
    Private ctlForm As Control
    Private ctlContainer As Control
    Private MDI As New mdiBusinessSuite

    '***************************************************************************
    '★
    '   Sub 設計模式()
    '***************************************************************************
    Private Sub sbrVariable()
        ' Only in design mode, the form title shows the field combo's selected value as a Short;
        ' CShort throws if that value is not numeric.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Cat: " & CShort(fcbFieldWithCustomer.SelectedValue)
        End If
    End Sub
    '***************************************************************************
    '★
    '   Sub 套用Config()
    '***************************************************************************
    Private Sub sbrApplyConfig()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            'ContactLic
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic")) >= 1 And _
            .取用戶權限_聯絡(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID) >= 3 Then
                ' The group email link shows only if the ContactLic config value is at least 1 and
                ' the contact permission from clsEagle is at least 3; VB's And does not
                ' short-circuit, so the permission lookup runs even when the licence value is 0.
                lnkGroupEmail.Visible = True
            Else
                lnkGroupEmail.Visible = False
            End If
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' Both combos load their data here, before Load and the view filter read their
        ' SelectedValue.
        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.fmGrp_1NAndFmGrp_2N
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCountryWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.fmGrp_1NAndFmGrp_2N
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        ' The customer grid is only configured here; Load sets its discontinued filter and calls
        ' LoadCustomer.
        With grdCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID

            .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
            .CaptionText = clsEagle.譯句子("Customer: ")
        End With

        With grdIncharge
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Left
            .FindByMasterORGANIZATION_IDs = CShort(-2)

            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Left
            .CaptionText = clsEagle.譯句子("Person In Charge: ")
        End With
    End Sub
    '***************************************************************************
    '★
    '   Sub Control設定()
    '***************************************************************************
    Private Sub sbrControlSetting()
        ' Starts the recursive tooltip pass from each top-level control of the form.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The help text is looked up by form name and control name, passed through
            ' clsEagle.譯句子, and set as the tooltip.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Array.IndexOf matches the exact runtime type, so only controls whose type is listed
            ' in clsMDI.ContainerType have their children scanned.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    '***************************************************************************
    '★
    '   Sub Load()
    '   Sub Closing()
    '***************************************************************************
    '======================================================================================================
    Private Sub frmMaterialEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first: it gives the combos and grids their connection settings and loads the
        ' combos that the later steps read.
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then : sbrControlSetting() : End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        With grdCustomer
            ' The first load always excludes discontinued customers, matching the unchecked box
            ' that Reset also restores.
            .FindByDisconCustomer = EagleControlLibrary.CustomerGrid.eBoolean.FALSE
            .LoadCustomer()

            ' Filters are set after LoadCustomer so they apply to the loaded rows, and the person
            ' grid is loaded after the captions so it follows the current customer.
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
        End With
        Call batLoad_grdInchargeByCustomer()

        sRadioButton = "radParticular"
        ' Set last so that events raised by the loading above are ignored by the guarded handlers.
        bNotInitialize = True

        sbrVariable()
    End Sub
    '======================================================================================================
    Private Sub frmMaterialEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The open-form list is keyed by form name, so closing this form frees that entry.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    '======================================================================================================
    Private Sub grdCustomer_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomer.CurrentCellChanged
        ' Runs the refresh chain only after Load, and only while the grid's NotLoadDataSet is
        ' true.
        If grdCustomer.NotLoadDataSet And bNotInitialize Then
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
            Call batLoad_grdInchargeByCustomer()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Reapplies the column style of the selected radio button whenever the grid is resized.
    ''' </summary>
    Private Sub grdCustomer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomer.SizeChanged
        With grdCustomer
            If bNotInitialize Then
                Select Case sRadioButton
                    Case "radParticular" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
                    Case "radLocation" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Location
                    Case "radContact" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Contact
                End Select
            End If
        End With
    End Sub
    Private Sub grdIncharge_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.SizeChanged
        With grdIncharge
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Left
            End If
        End With
    End Sub
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        ' Acts only when the selected value is numeric, the combo's NotLoadDataSet is true and no
        ' reset is running; the country handler below uses the same rule.
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet And Not bReset Then
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
            Call batLoad_grdInchargeByCustomer()
            sbrDataGuard()

            'Only under Design Mode
            sbrVariable()
        End If
    End Sub
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryWithCustomer.SelectedIndexChanged
        If IsNumeric(fcbCountryWithCustomer.SelectedValue) And fcbCountryWithCustomer.NotLoadDataSet And Not bReset Then
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
            Call batLoad_grdInchargeByCustomer()
            sbrDataGuard()

            'Only under Design Mode
            sbrVariable()
        End If
    End Sub
    Private Sub chkDisconCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconCustomer.CheckedChanged
        If Not bReset Then
            ' Unlike the combo and text handlers, this one first reloads the customers with the
            ' new discontinued filter, then runs the same chain.
            Call batLoad_grdCustomerByDiscon()
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
            Call batLoad_grdInchargeByCustomer()
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' The person filter only affects grdIncharge, so only that grid reloads.
    ''' </summary>
    Private Sub chkShowDisconPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconPerson.CheckedChanged
        If Not bReset Then
            Call batLoad_grdInchargeByCustomer()
        End If
    End Sub
    Private Sub radCustomerView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        If bNotInitialize Then
            ' CheckedChanged fires for the button being cleared and the one being set; this test
            ' keeps only the newly checked one, so a switch reloads once.
            If CType(sender, RadioButton).Checked Then
                sRadioButton = CType(sender, RadioButton).Name
                Call batShowColumn_Translate()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every text change, keystroke by keystroke, reapplies the name/branch filter and reloads the
    ''' person grid.
    ''' </summary>
    Private Sub txtSearchCustomerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCustomerNameBranch.TextChanged
        If Not bReset Then
            Call batView_grdCustomerByFieldCountryName()
            sbrToText_CustomerGrid()
            Call batLoad_grdInchargeByCustomer()
            sbrDataGuard()
        End If
    End Sub
    Private Sub lnkGroupEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGroupEmail.LinkClicked
        ' The current filters go to the group email dialog; the combo values must convert to
        ' Int16, and the dialog is disposed after it closes.
        Dim frmGroupEmail As New frmGroupEmail
        With frmGroupEmail
            .Icon = Me.Icon
            .reMaster = frmGroupEmail.eMaster.Customer
            .riFieldID = CType(fcbFieldWithCustomer.SelectedValue, Int16)
            .riCountryID = CType(fcbCountryWithCustomer.SelectedValue, Int16)
            .rsCompanyNameBranch = txtSearchCustomerNameBranch.Text.Trim
            .rsFullName = ""
            .rbDisconBnkSupCusOrg = chkShowDisconCustomer.Checked
            .rbDisconPerIchEmp = chkShowDisconPerson.Checked
            .rbAllOrganization = False
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    '***************************************************************************
    ' ★
    '   Menu Click ()
    '***************************************************************************
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText is taken as no change, and nothing is applied.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Translate is assigned again so clsEagle reads from
                ' mdiBusinessSuite.TRANSLATE_DATASET after the label change.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' Only when rbReverse is set are the grid columns rebuilt and the whole form
                ' processed again.
                If .rbReverse Then
                    Call batShowColumn_Translate() : clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            Dim itmStatus As ListBox.ObjectCollection

            ' Must precede the two reads below, since they take psHelpTipTitle and psHelpTipNote
            ' from clsEagle after 讀幫助 fills them.
            Call clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            itmStatus = .lstStatus.Items
            With itmStatus

            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    '***************************************************************************
    '★
    '   Sub
    '***************************************************************************
    Private Sub batLoad_grdCustomerByDiscon()
        With grdCustomer
            ' Maps the checkbox to the grid's own boolean enum before reloading; view filters are
            ' not set here, so callers apply them next.
            If chkShowDisconCustomer.Checked Then
                .FindByDisconCustomer = EagleControlLibrary.CustomerGrid.eBoolean.TRUE
            Else
                .FindByDisconCustomer = EagleControlLibrary.CustomerGrid.eBoolean.FALSE
            End If
            .LoadCustomer()
        End With
    End Sub
    '***************************************************************************
    '★
    '   Sub
    '***************************************************************************
    Private Sub batView_grdCustomerByFieldCountryName()
        With grdCustomer
            ' Values convert to Int16; after Reset both combos are set to 0, so both filters are
            ' 0.
            .ViewByFieldID = CType(fcbFieldWithCustomer.SelectedValue, Int16)
            .ViewByCountryID = CType(fcbCountryWithCustomer.SelectedValue, Int16)
            .ViewByCompanyNameBranch = txtSearchCustomerNameBranch.Text
        End With
    End Sub
    '***************************************************************************
    '★
    '   Sub
    '***************************************************************************
    Private Sub batLoad_grdInchargeByCustomer()
        With grdIncharge
            ' A customer id of 0 is passed on as -1 rather than 0.
            If grdCustomer.piCustomerID = 0 Then
                .FindByCustomerID = -1
            Else
                .FindByCustomerID = grdCustomer.piCustomerID
            End If

            If chkShowDisconPerson.Checked Then
                .FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.TRUE
            Else
                .FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.FALSE
            End If
            .LoadIncharge()
        End With
    End Sub
    '***************************************************************************
    ' ★
    '   Sub
    '***************************************************************************
    Private Sub batShowColumn_Translate()
        ' Reloads customers with the current discontinued filter and column style, then reapplies
        ' the view filters.
        With grdCustomer
            If chkShowDisconCustomer.Checked Then
                .FindByDisconCustomer = EagleControlLibrary.CustomerGrid.eBoolean.TRUE
            Else
                .FindByDisconCustomer = EagleControlLibrary.CustomerGrid.eBoolean.FALSE
            End If

            Select Case sRadioButton
                Case "radParticular" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
                Case "radLocation" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Location
                Case "radContact" : .ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Contact
            End Select
            .LoadCustomer()
            Call batView_grdCustomerByFieldCountryName()

            ' Only with visible rows is the current row set: RowIndex and the last index (RowCount
            ' - 1, e.g. 4 for 5 rows) go to clsNebula.修超出為正整數 and its result becomes the current
            ' row.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End If
        End With
        ' Runs after the reload so the whole-form pass also covers the grid as rebuilt.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub
    '***************************************************************************
    ' ★
    '   Sub Reset()
    '***************************************************************************
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Each control change below raises its own event; with bReset set, those handlers skip
        ' their chains, and the full chain runs once below.
        bReset = True
        chkShowDisconCustomer.Checked = False
        chkShowDisconPerson.Checked = False
        ' Setting SelectedValue to 0 selects whatever entry has value 0 in each combo.
        fcbFieldWithCustomer.SelectedValue = 0
        fcbCountryWithCustomer.SelectedValue = 0
        txtSearchCustomerNameBranch.ResetText()
        Call batLoad_grdCustomerByDiscon()
        Call batView_grdCustomerByFieldCountryName()
        Call sbrToText_CustomerGrid()
        Call batLoad_grdInchargeByCustomer()
        Call sbrDataGuard()
        ' Cleared only at the end, so the filter handlers act again afterwards.
        bReset = False
    End Sub
    '***************************************************************************
    ' ★
    '   Sub Exit()
    '***************************************************************************
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    '***************************************************************************
    '★
    '    Sub
    '***************************************************************************
    Private Sub sbrToText_CustomerGrid()
        With grdCustomer
            ' TransferToVariable is called first so psCompanyName and psCompanyBranch describe the
            ' current row, giving captions like "Customer: Name (Branch)".
            .TransferToVariable()
            grdCustomer.CaptionText = clsEagle.譯句子("Customer: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            grdIncharge.CaptionText = clsEagle.譯句子("Person In Charge in ") & .psCompanyName & " (" & .psCompanyBranch & ")"
        End With
    End Sub
    '***************************************************************************
    '★
    '   Sub
    '***************************************************************************
    Private Sub sbrDataGuard()
        ' The group email link is disabled while the customer grid shows no rows and enabled once
        ' it shows any.
        If grdCustomer.VisibleRowCount = 0 Then
            lnkGroupEmail.Enabled = False
        Else
            lnkGroupEmail.Enabled = True
        End If
    End Sub
End Class
