''' <summary>
''' Company query: the companies of the organization by group (bank, supplier, customer,
''' organization, none) with the persons in charge at the selected one.
''' </summary>
Public Class frmCompanyQuery

    ''' <summary>
    ''' clsEagle and clsMDI get their connection settings in sbrApplyConfig before any other use.
    ''' clsNebula is used only to bound the restored row index in batShowColumn_Translate.
    ''' </summary>
    Dim clsEagle As New EagleClass, clsNebula As New NebulaClassLibrary.NebulaClass, clsMDI As New clsMDIClass
    ''' <summary>Name of the checked view radio button, matched as a string in the Select Case blocks.</summary>
    Dim sRadioButton As String
    ''' <summary>
    ''' The group that filters the company grid. It is set to All on load and on reset, and
    ''' batLoad_grdCompany copies it into grdCompany.FindByCompanyGroup.
    ''' </summary>
    Dim eCompanyGroup As EagleControlLibrary.CompanyGrid.eCompanyGroup
    ''' <summary>
    ''' bNotInitialize becomes True only at the end of Load, so grid and radio handlers raised while
    ''' the form is being built do nothing. bReset is True only inside btnReset_Click, where it
    ''' silences the group and checkbox handlers.
    ''' </summary>
    Dim bNotInitialize As Boolean, bReset As Boolean
    ''' <summary>
    ''' These are form-level loop variables for sbrControlSetting and sbrScanControl. The recursive
    ''' calls share ctlContainer, and each loop reassigns it on its next pass.
    ''' </summary>
    Dim ctlForm As Control, ctlContainer As Control

    ''' <summary>
    ''' This has an effect only in design mode, where it puts the filter state in the title, for
    ''' example "Group: Bank   ComID: 12".
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Group: " & eCompanyGroup.ToString & "   ComID: " & grdCompany.piCompanyID
        End If
    End Sub

    ''' <summary>
    ''' This copies the connection settings from mdiBusinessSuite into both helper objects and both
    ''' grids. Load runs it before LoadCompany, so the grids already have their settings when they
    ''' first query.
    ''' </summary>
    Private Sub sbrApplyConfig()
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

        With grdCompany
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
            ' The company grid is restricted to the current organization and starts with every
            ' group.
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .FindByCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
            .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
            .CaptionText = clsEagle.譯句子("Company: ")
        End With

        With grdIncharge
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
            ' Which rows grdIncharge shows is decided by FindByCompanyID in
            ' batLoad_grdInchargeByCompany, not by this organization filter.
            .FindByMasterORGANIZATION_IDs = -2
            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
            .CaptionText = clsEagle.譯句子("Person In Charge: ")
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' The control's tooltip is the translated help text that clsMDI returns for this form and
    ''' control name. If the control's type is in clsMDI.ContainerType, its children are scanned as
    ''' well, so nested controls at any depth get tips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim i As System.Windows.Forms.Control = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, i.Name)))
        If Array.IndexOf(clsMDI.ContainerType, i.GetType) >= 0 Then
            For Each ctlContainer In i.Controls
                Call sbrScanControl(ctlContainer)
            Next
        End If
        i = Nothing
    End Sub

    ''' <summary>
    ''' The order matters. Config comes before any load, the company grid loads before its caption
    ''' is built from the current row, and the in-charge grid then loads for that company. The flags
    ''' are set last so handlers raised during these steps are skipped.
    ''' </summary>
    Private Sub frmCompanyQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
        grdCompany.LoadCompany()
        Call sbrToText_CompanyGrid()
        Call batLoad_grdInchargeByCompany()

        sRadioButton = "radParticular"
        bNotInitialize = True
        Call sbrVariable()
    End Sub

    Private Sub frmCompanyQuery_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' A row change refreshes the caption and the in-charge grid only when the grid reports
    ''' NotLoadDataSet and the form is initialised.
    ''' </summary>
    Private Sub grdCompany_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCompany.CurrentCellChanged
        If grdCompany.NotLoadDataSet = True And bNotInitialize = True Then
            Call sbrToText_CompanyGrid()
            Call batLoad_grdInchargeByCompany()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A resize reapplies the column style of the chosen view.
    ''' </summary>
    Private Sub grdCompany_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCompany.SizeChanged
        If bNotInitialize = True Then Call sbrShowColumn()
    End Sub

    Private Sub grdIncharge_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.SizeChanged
        If bNotInitialize = True Then grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
    End Sub

    ''' <summary>The group buttons reload the companies; only the checked one acts.</summary>
    Private Sub radCompanyGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAllGroup.CheckedChanged, _
    radBank.CheckedChanged, radSupplier.CheckedChanged, radCustomer.CheckedChanged, radOrganization.CheckedChanged, radUnspecified.CheckedChanged
        ' CheckedChanged fires for the button being unchecked as well as the one being checked.
        ' The Checked test makes one switch reload once. For example, going from Bank to Supplier
        ' skips radBank and sets the group to Supplier. Case Else covers radAllGroup.
        If bNotInitialize = True And bReset = False AndAlso CType(sender, RadioButton).Checked = True Then
            Select Case CType(sender, RadioButton).Name
                Case "radBank" : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Bank
                Case "radSupplier" : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Supplier
                Case "radCustomer" : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Customer
                Case "radOrganization" : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.Organization
                Case "radUnspecified" : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.UnSpecified
                Case Else : eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
            End Select
            ' The companies reload first because the caption and the in-charge load read the
            ' grid's new current company.
            Call batLoad_grdCompany()
            Call sbrToText_CompanyGrid()
            Call batLoad_grdInchargeByCompany()
            Call sbrVariable()
        End If
    End Sub

    Private Sub radCompanyView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, _
    radLocation.CheckedChanged, radContact.CheckedChanged
        ' Only the newly checked view button records its name. It then reapplies the columns,
        ' reloads and retranslates.
        If bNotInitialize = True Then If CType(sender, RadioButton).Checked = True Then sRadioButton = CType(sender, RadioButton).Name : Call batShowColumn_Translate()
    End Sub

    Private Sub chkShowDisconPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconPerson.CheckedChanged
        ' During a reset this is skipped, and btnReset_Click reloads the in-charge grid once
        ' itself.
        If bReset = False Then Call batLoad_grdInchargeByCompany()
    End Sub

    ''' <summary>
    ''' An empty rsNewText from the dialog leaves the form as it was. A reverse change also
    ''' reapplies the columns and the full translation.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then Call batShowColumn_Translate()
            End If
        End With
    End Sub

    ''' <summary>
    ''' clsEagle reads the help entry keyed by this form's name, and its title and note fill the
    ''' dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' A view name that matches no Case leaves the column style unchanged.
    ''' </summary>
    Private Sub sbrShowColumn()
        With grdCompany
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Contact
            End Select
        End With
    End Sub

    Private Sub batLoad_grdCompany()
        With grdCompany
            .FindByCompanyGroup = eCompanyGroup
            .LoadCompany()
        End With
    End Sub

    ''' <summary>The persons in charge at the current company; with no company, -1 shows none.</summary>
    Private Sub batLoad_grdInchargeByCompany()
        With grdIncharge
            ' A company ID of 0 means there is no current company. The filter then gets -1, which
            ' shows none.
            If grdCompany.piCompanyID = 0 Then
                .FindByCompanyID = -1
            Else
                .FindByCompanyID = grdCompany.piCompanyID
            End If
            If chkShowDisconPerson.Checked = True Then
                .FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.True
            Else
                .FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.False
            End If
            .LoadIncharge()
        End With
    End Sub

    Private Sub batShowColumn_Translate()
        Dim iLastRow As Integer
        With grdCompany
            ' The current row is remembered before the reload moves it. After the reload it is set
            ' back through clsNebula, with RowCount - 1 as the bound, and only when rows are
            ' visible. For example, with 5 rows the bound passed is 4.
            iLastRow = .CurrentRowIndex
            Call sbrShowColumn()
            Call batLoad_grdCompany()
            If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(iLastRow, .RowCount - 1)
        End With
        ' The reload rebuilds the grid, so the whole form is translated again afterwards.
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' The handlers stay silent while the filters go back to their start; the reload runs once here.
        bReset = True
        ' This raises the group handlers, which skip their work while bReset is True. That is why
        ' the group is assigned directly below.
        radAllGroup.Checked = True
        chkShowDisconPerson.Checked = False
        eCompanyGroup = EagleControlLibrary.CompanyGrid.eCompanyGroup.All
        Call batLoad_grdCompany()
        Call sbrToText_CompanyGrid()
        Call batLoad_grdInchargeByCompany()
        bReset = False
    End Sub

    ''' <summary>
    ''' Closing raises frmCompanyQuery_Closing, which removes the form's name from
    ''' FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' TransferToVariable runs first so psCompanyName and psCompanyBranch hold the current row's
    ''' values. Both captions then read like "Company: North (HQ)".
    ''' </summary>
    Private Sub sbrToText_CompanyGrid()
        With grdCompany
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Company: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            grdIncharge.CaptionText = clsEagle.譯句子("Person In Charge in ") & .psCompanyName & " (" & .psCompanyBranch & ")"
        End With
    End Sub

End Class
