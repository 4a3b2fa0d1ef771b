''' <summary>
''' Lets the user browse suppliers, filtered by field, country, name/branch text and a discontinued
''' flag, and see the persons in charge of the selected supplier. On load, sbrApplyConfig passes
''' connection settings to the helper objects, combo boxes and both grids, then the supplier grid is
''' loaded, its view filters are applied, the captions are set from the current row and the person
''' grid is reloaded for that supplier. Most user actions repeat the chain of view filter, captions,
''' person reload and link guard. Two flags gate the handlers: bNotInitialize stays False until Load
''' finishes, so events raised while the form is being built are ignored, and bReset mutes the
''' filter handlers while btnReset clears the filters.
''' </summary>
Public Class frmSupplierQuery
    Inherits System.Windows.Forms.Form

    Dim clsEagle As New EagleClass, clsNebula As New NebulaClassLibrary.NebulaClass, clsMDI As New clsMDIClass
	''' <summary>
	''' Name of the checked view radio button ("radParticular", "radLocation" or "radContact"), used
	''' to pick the supplier grid's column style.
	''' </summary>
	Dim sRadioButton As String
    Dim bNotInitialize As Boolean, bReset As Boolean
    Dim ctlForm As Control, ctlContainer As Control
    Dim MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Only when MDI.DESIGN is True, puts the selected field value in the title; a selected value
    ''' of 7 gives "FieID: 7".
    ''' </summary>
    Private Sub sbrVariable()
        If MDI.DESIGN = True Then
            Me.Text = "FieID: " & CType(fcbFieldWithSupplier.SelectedValue, Short)
        End If
    End Sub

    Private Sub sbrApplyConfig()
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
            ' The group email link shows only when the "ContactLic" config value is at least 1 and
            ' the permission level for the login person and organization is at least 3; with
            ' ContactLic 1 and level 2 it stays hidden.
            If CType(MDI.CONFIG_HASHTABLE("ContactLic"), Byte) >= 1 And .取用戶權限_聯絡(MDI.LOGIN_PERSON_ID, MDI.ORGANIZATION_ID) >= 3 Then
                lnkGroupEmail.Visible = True
            Else
                lnkGroupEmail.Visible = False
            End If
        End With

        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With

        With fcbFieldWithSupplier
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterGroup
            ' Combos and grids get their connection and organization settings here, so this method
            ' must run before any LoadDataSet, LoadSupplier or LoadIncharge call.
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCountryWithSupplier
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterGroup
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        With grdSupplier
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
            .CaptionText = clsEagle.譯句子("Supplier: ")
        End With

        With grdIncharge
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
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
    ''' Sets each control's tooltip from help text looked up by form name and control name, and
    ''' recurses into children only when the control's type is listed in clsMDI.ContainerType.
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

    Private Sub frmMaterialEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configuration comes first because the grid loads below rely on the server, database and
        ' organization settings.
        Call sbrApplyConfig()
        If MDI.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        With grdSupplier
            .FindByDisconSupplier = EagleControlLibrary.SupplierGrid.eBoolean.False
            .LoadSupplier()
            ' The view filter and captions must follow LoadSupplier so they act on the loaded
            ' rows, and the person grid is loaded last because it reads the supplier ID of the
            ' current row.
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
        End With

        Call batLoad_grdInchargeBySupplier()

        ' bNotInitialize is set only after loading, so the SizeChanged, CurrentCellChanged and
        ' radio handlers fired during setup do nothing.
        sRadioButton = "radParticular"
        bNotInitialize = True
        Call sbrVariable()
    End Sub

    Private Sub frmMaterialEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes this form's name out of the MDI open-form list when it closes.
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdSupplier_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplier.CurrentCellChanged
        ' Moving to another supplier row refreshes the captions and the person list, but only
        ' after Load and only while the grid's NotLoadDataSet is True.
        If grdSupplier.NotLoadDataSet = True And bNotInitialize = True Then
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
            Call batLoad_grdInchargeBySupplier()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Re-applies the column style chosen by the radio buttons whenever the grid is resized.
    ''' </summary>
    Private Sub grdSupplier_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplier.SizeChanged
        With grdSupplier
            If bNotInitialize = True Then
                Select Case sRadioButton
                    Case "radParticular"
                        .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
                    Case "radLocation"
                        .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Location
                    Case "radContact"
                        .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Contact
                End Select
            End If
        End With
    End Sub

	Private Sub grdIncharge_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.SizeChanged
		With grdIncharge
			If bNotInitialize = True Then
				.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
			End If
		End With
	End Sub

    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        ' Runs only for a numeric selection, only while the combo's NotLoadDataSet is True and
        ' never during a reset, so btnReset's own reload is not repeated.
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) = True And fcbFieldWithSupplier.NotLoadDataSet = True And bReset = False Then
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
            Call batLoad_grdInchargeBySupplier()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbCountryWithSupplier.SelectedValue) = True And fcbCountryWithSupplier.NotLoadDataSet = True And bReset = False Then
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
            Call batLoad_grdInchargeBySupplier()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' The discontinued flag changes which suppliers are loaded, so LoadSupplier runs first and the
    ''' view filters are applied again afterwards.
    ''' </summary>
    Private Sub chkDisconSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconSupplier.CheckedChanged
        If bReset = False Then
            Call batLoad_grdSupplierByDiscon()
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
            Call batLoad_grdInchargeBySupplier()
            Call sbrDataGuard()
        End If
    End Sub

    Private Sub chkShowDisconPerson_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconPerson.CheckedChanged
        If bReset = False Then Call batLoad_grdInchargeBySupplier()
    End Sub

    Private Sub radSupplierView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        ' CheckedChanged fires for the button being cleared as well as the one being checked; the
        ' Checked test makes only the newly checked button store its name and rebuild the columns.
        If bNotInitialize = True Then If CType(sender, RadioButton).Checked = True Then sRadioButton = CType(sender, RadioButton).Name : Call batShowColumn_Translate()
    End Sub

    ''' <summary>
    ''' Each text change re-filters the view without calling LoadSupplier, then refreshes captions,
    ''' persons and the link state.
    ''' </summary>
    Private Sub txtSearchSupplierName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchSupplierNameBranch.TextChanged
        If bReset = False Then
            Call batView_grdSupplierByFieldCountryName()
            Call sbrToText_SupplierGrid()
            Call batLoad_grdInchargeBySupplier()
            Call sbrDataGuard()
        End If
    End Sub
    Private Sub lnkGroupEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGroupEmail.LinkClicked
        ' The group email dialog receives the current field, country, name/branch text and both
        ' discontinued flags, with an empty full name and the all-organization option off.
        With New frmGroupEmail
            .Icon = Me.Icon
            .reMaster = frmGroupEmail.eMaster.Supplier
            .riFieldID = fcbFieldWithSupplier.SelectedValue
            .riCountryID = fcbCountryWithSupplier.SelectedValue
            .rsCompanyNameBranch = txtSearchSupplierNameBranch.Text.Trim
            .rsFullName = ""
            .rbDisconBnkSupCusOrg = chkShowDisconSupplier.Checked
            .rbDisconPerIchEmp = chkShowDisconPerson.Checked
            .rbAllOrganization = False
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means no label was changed, so nothing is re-translated.
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Refreshes clsEagle's translation dataset so later 譯句子 calls, such as the
                ' captions, use the changed labels.
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                ' When rbReverse is True, the grid columns and every form control are translated
                ' again.
                If .rbReverse = True Then
                    Call batShowColumn_Translate()
                    Call clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote, which are read on the next lines, so it
            ' must run first.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub batLoad_grdSupplierByDiscon()
        With grdSupplier
            ' The check box maps directly to the grid's discontinued filter: checked gives True,
            ' cleared gives False.
            If chkShowDisconSupplier.Checked = True Then
                .FindByDisconSupplier = EagleControlLibrary.SupplierGrid.eBoolean.True
            Else
                .FindByDisconSupplier = EagleControlLibrary.SupplierGrid.eBoolean.False
            End If
            .LoadSupplier()
        End With
    End Sub
    ''' <summary>
    ''' Passes the current field ID, country ID and name/branch text to the grid's view filter.
    ''' </summary>
    Private Sub batView_grdSupplierByFieldCountryName()
        With grdSupplier
            .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
            .ViewByCountryID = fcbCountryWithSupplier.SelectedValue
            .ViewByCompanyNameBranch = txtSearchSupplierNameBranch.Text
        End With
    End Sub
    Private Sub batLoad_grdInchargeBySupplier()
        With grdIncharge
			' A supplier ID of 0, as when no supplier row is current, is passed to the person grid
			' as -1 rather than 0.
			If grdSupplier.piSupplierID = 0 Then
                .FindBySupplierID = -1
            Else
                .FindBySupplierID = grdSupplier.piSupplierID
            End If

			If chkShowDisconPerson.Checked = True Then
				.FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.True
			Else
				.FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.False
			End If
			.LoadIncharge()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the supplier grid after a view or label change: it applies the discontinued filter
    ''' and column style, reloads, filters the view again, restores the current row and translates
    ''' the form.
    ''' </summary>
    Private Sub batShowColumn_Translate()
        With grdSupplier
            If chkShowDisconSupplier.Checked = True Then
                .FindByDisconSupplier = EagleControlLibrary.SupplierGrid.eBoolean.True
            Else
                .FindByDisconSupplier = EagleControlLibrary.SupplierGrid.eBoolean.False
            End If

            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Contact
            End Select

            .LoadSupplier()
            Call batView_grdSupplierByFieldCountryName()
            ' The row is set only when rows are visible; the upper value passed is the last index,
            ' so 5 rows give 4.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            Call clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
        End With
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' bReset stops the handlers on the check boxes, combos and text box from each reloading
        ' while they are cleared, and the single reload below then runs once.
        bReset = True
        chkShowDisconSupplier.Checked = False
        chkShowDisconPerson.Checked = False
        ' A value of 0 is set on both combos; with bReset True, their handlers skip it.
        fcbFieldWithSupplier.SelectedValue = 0
        fcbCountryWithSupplier.SelectedValue = 0
        txtSearchSupplierNameBranch.ResetText()
        Call batLoad_grdSupplierByDiscon()
        Call batView_grdSupplierByFieldCountryName()
        Call sbrToText_SupplierGrid()
        Call batLoad_grdInchargeBySupplier()
        Call sbrDataGuard()
        ' bReset is set back to False only after the reload, so later user changes trigger the
        ' handlers again.
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrToText_SupplierGrid()
        With grdSupplier
            ' TransferToVariable must run first, because it sets psCompanyName and psCompanyBranch
            ' for the captions below, for example "Supplier: Name (Branch)".
            .TransferToVariable()
            grdSupplier.CaptionText = clsEagle.譯句子("Supplier: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            grdIncharge.CaptionText = clsEagle.譯句子("Person In Charge in ") & .psCompanyName & " (" & .psCompanyBranch & ")"
        End With
    End Sub

    Private Sub sbrDataGuard()
        ' Group email is disabled when the filtered supplier view shows no rows and enabled
        ' otherwise; visibility is set separately in sbrApplyConfig.
        If grdSupplier.VisibleRowCount = 0 Then
            lnkGroupEmail.Enabled = False
        Else
            lnkGroupEmail.Enabled = True
        End If
    End Sub
End Class
