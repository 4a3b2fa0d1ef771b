' Lets the user pick a company, or with chkIndividual checked a person under the selected company,
' for the caller to read after the form closes. Load configures the connection settings of
' clsEagle, the two FieldComboBox lists and clsMDI, optionally attaches tooltips, then sets
' bNotInitialize so later radio changes reload the lists. The group radio buttons set rsGroup,
' which batReload_fcbCompany and batReload_fcbPersonName turn into list filters and caption text;
' the person list is filtered by the company's current SelectedValue, so the company list must
' reload first. sbrDataGuard runs after each change and keeps Import enabled only for a nonzero
' selection. Import or Cancel writes the Friend fields and closes.
Imports EagleControlLibrary.FieldComboBox

Public Class frmMasterImporter
    Inherits System.Windows.Forms.Form

#Region "declare object variable"
    Dim clsEagle As New EagleClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until the end of Load, so CheckedChanged events raised earlier skip the list
    ''' reloads in radchk_CheckedChanged.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Set only by radio button events; when a checkbox raises radchk_CheckedChanged, the value
    ''' left by the last radio event decides whether lists reload.
    ''' </summary>
    Dim bRadioBoxCheckStatus As Boolean
    Dim mbrOkCancel As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

    ''' <summary>
    ''' Results for the caller: riCompanyID, riMasterID and rbIsIndividual are written by Import;
    ''' riMasterID is -1 after Cancel or when the chosen entry had value 0.
    ''' </summary>
    Friend riCompanyID As Integer
    Friend riMasterID As Integer
    ''' <summary>
    ''' Holds the Name of the last checked group radio button; the Select Case blocks match on these
    ''' exact strings, and any other name, including "radUnspecified", falls to Case Else.
    ''' </summary>
    Friend rsGroup As String
    Friend rbChanged As Boolean
    Friend rbIsIndividual As Boolean
#End Region

#Region "Form"

#Region "me.new"
    Private MDI As New mdiBusinessSuite

#End Region

#Region "Windows"

    ''' <summary>
    ''' Only in DESIGN mode, shows riMasterID and the company SelectedValue in the title bar for
    ''' checking.
    ''' </summary>
    Private Sub sbrVariable()

        If mdiBusinessSuite.DESIGN Then
            Text = "Caller ID " & riMasterID & "  ComID" & CInt(fcbCompany.SelectedValue)
        End If

    End Sub

    ''' <summary>
    ''' Must run before any reload, because the combo boxes need server and login settings before
    ''' LoadDataSet.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' chkAllOrganization can appear only if any of the six license values is above 1 or
            ' Demo or Design Mode is set, and then only when the permission call for the current
            ' employee returns True.
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("PurchasingLic")) > 1 _
            Or CByte(mdiBusinessSuite.CONFIG_HASHTABLE("InvoicingLic")) > 1 _
            Or CByte(mdiBusinessSuite.CONFIG_HASHTABLE("WarehousingLic")) > 1 _
            Or CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ProductSaleLic")) > 1 _
            Or CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) > 1 _
            Or CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic")) > 1 _
            Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Demo")) _
            Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE("Design Mode")) Then
                If .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID)) Then
                    chkAllOrganization.Visible = True
                Else
                    chkAllOrganization.Visible = False
                End If
            Else
                chkAllOrganization.Visible = False
            End If
        End With


        ' Initial company list: filtered by the current ORGANIZATION_ID with all company groups,
        ' matching the radAll default set in Load.
        With fcbCompany
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.CompanyNameBranch
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDisconMasters = eBoolean.eFalse
            .FindByDiscon = eBoolean.eUnSpecified
            .FindByCompanyGroup = eCompanyGroup.All
            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCompanyIDZero = True
        End With

        ' The person list is loaded with -2 filters at startup and stays disabled until
        ' chkIndividual is checked.
        With fcbPerson
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.PersonName
            .FindByORGANIZATION_ID = -2
            .FindByMasterORGANIZATION_IDs = -2
            .FindByDiscon = eBoolean.eUnSpecified
            .DisplayField = eField.PersonName
            .LoadDataSet()
            .ViewByPersonID = -2
        End With


        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub

    ''' <summary>
    ''' Starts the tooltip pass at the form's top-level controls; sbrScanControl descends into
    ''' containers.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives each control a tooltip from clsMDI.載幫助 keyed by form name and control name, passed
    ''' through clsEagle.譯句子.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        Dim conAllControl As Control = ctlAllControl

        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, conAllControl.Name)))

        'if is Type of Container Class that can have Control inside.
        If Array.IndexOf(clsMDI.ContainerType, conAllControl.GetType) >= 0 Then
            ' Reached only when the control's exact runtime type is listed in
            ' clsMDI.ContainerType, since Array.IndexOf compares Type objects by equality and
            ' derived types do not match.
            For Each ctlContainer In conAllControl.Controls
                'recursively call itself to loop every controls inside
                sbrScanControl(ctlContainer)
            Next
        End If

        conAllControl = Nothing

    End Sub
#End Region

#Region "form"
    Private Sub frmMasterImporter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()

        ' Tooltips are attached only when SHOW_TOOL_TIP is set.
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Set after configuration so radio events fired while loading do not trigger reloads.
        bNotInitialize = True

        ' Matches the default radio choice; fcbPerson starts disabled because chkIndividual starts
        ' unchecked.
        rsGroup = "radAll"
        fcbPerson.Enabled = False

        infGroup.Text = clsEagle.譯句子("All Company")
        infIndividual.Text = clsEagle.譯句子("All Person")

        rbChanged = False

        ' With nothing selected yet, Import starts disabled.
        sbrDataGuard()
        sbrVariable()

        fcbCompany.Focus()
    End Sub

#End Region

    Private Sub fcbCompany_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged


        ' Reacts only when the control reports NotSystemChange; when chkIndividual is checked, the
        ' person list is refiltered by the newly selected company.
        If fcbCompany.NotSystemChange Then
            If chkIndividual.Checked Then batReload_fcbPersonName()

            sbrDataGuard()
            sbrVariable()

        End If
    End Sub

    Private Sub fcbPerson_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPerson.SelectedIndexChanged
        If fcbPerson.NotSystemChange Then

            sbrDataGuard()
            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' Shared by the group radio buttons and the filter checkboxes; a radio button raises this
    ''' twice per change, once unchecking and once checking, and only the checking call passes the
    ''' test below.
    ''' </summary>
    Private Sub radchk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAll.CheckedChanged, radUnspecified.CheckedChanged, chkAllOrganization.CheckedChanged, chkDiscontinued.CheckedChanged, radOrganizationNameBranch.CheckedChanged, radBankNameBranch.CheckedChanged, radSupplierNameBranch.CheckedChanged, radCustomerNameBranch.CheckedChanged

        If sender.GetType Is GetType(RadioButton) Then
            bRadioBoxCheckStatus = DirectCast(sender, RadioButton).Checked
        End If

        If bNotInitialize And bRadioBoxCheckStatus Then
            If sender.GetType Is GetType(RadioButton) Then
                rsGroup = DirectCast(sender, RadioButton).Name
            End If

            ' Unspecified people are not tied to a company, so company choice is locked while
            ' chkIndividual is checked.
            If rsGroup = "radUnspecified" And chkIndividual.Checked Then
                fcbCompany.Enabled = False
            Else
                fcbCompany.Enabled = True
            End If

            ' Order matters: the company reload sets its SelectedValue to 0, and the person reload
            ' then filters by that 0.
            batReload_fcbCompany()
            batReload_fcbPersonName()
        End If

        sbrDataGuard()
        sbrVariable()

    End Sub

    ''' <summary>
    ''' Example: rsGroup "radUnspecified" and chkIndividual checked resets the company to index 0
    ''' and disables it; any other combination re-enables it.
    ''' </summary>
    Private Sub chkIndividualLeft_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIndividual.CheckedChanged, chkLeft.CheckedChanged

        If rsGroup = "radUnspecified" And chkIndividual.Checked Then

            fcbCompany.SelectedIndex = 0
            fcbCompany.Enabled = False

        Else
            fcbCompany.Enabled = True
        End If

        ' Reloads or clears the person list to follow chkIndividual and chkLeft.
        batReload_fcbPersonName()

        sbrDataGuard()
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Dim targetURL As String = mdiBusinessSuite.DOMAIN & "/tutorial/tutorial.aspx?TopicID=90"
            ' Opens the tutorial address in the default handler; if that throws, the message box
            ' shows the address so it can be opened by hand.
            System.Diagnostics.Process.Start(targetURL)

        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/tutorial/tutorial.aspx?TopicID=90' with other browser")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the company list from the current checkboxes and rsGroup, sets the infGroup caption
    ''' to match, and resets the selection to 0.
    ''' </summary>
    Private Sub batReload_fcbCompany()
        With fcbCompany
            .DisplayField = eField.CompanyNameBranch
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "CompanyID"

            ' chkAllOrganization and the unspecified group both drop the organization filter by
            ' using -2; otherwise the list is limited to the current ORGANIZATION_ID.
            If chkAllOrganization.Checked Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                If rsGroup = "radUnspecified" Then
                    .FindByMasterORGANIZATION_IDs = -2
                Else
                    .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
                End If
            End If

            ' chkDiscontinued sets the discontinued-master filter to eTrue; unchecked leaves it
            ' unspecified instead of excluding those entries.
            If chkDiscontinued.Checked Then
                .FindByDisconMasters = eBoolean.eTrue
            Else
                .FindByDisconMasters = eBoolean.eUnSpecified
            End If

            Select Case rsGroup
                Case "radAll"
                    .FindByCompanyGroup = eCompanyGroup.All
                    infGroup.Text = clsEagle.譯句子("All Company")
                Case "radBankNameBranch"
                    .FindByCompanyGroup = eCompanyGroup.Bank
                    infGroup.Text = clsEagle.譯句子("Bank")
                Case "radSupplierNameBranch"
                    .FindByCompanyGroup = eCompanyGroup.Supplier
                    infGroup.Text = clsEagle.譯句子("Supplier")
                Case "radCustomerNameBranch"
                    .FindByCompanyGroup = eCompanyGroup.Customer
                    infGroup.Text = clsEagle.譯句子("Customer")
                Case "radOrganizationNameBranch"
                    .FindByCompanyGroup = eCompanyGroup.Organization
                    infGroup.Text = clsEagle.譯句子("Organization")
                Case Else
                    .FindByCompanyGroup = eCompanyGroup.Unspecific
                    infGroup.Text = clsEagle.譯句子("Unspecified Company")
            End Select

            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
            ' 0 is the entry sbrDataGuard treats as no selection, so Import is disabled after
            ' every company reload.
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' With chkIndividual checked, rebuilds the person list from the same filters as the company
    ''' list plus chkLeft and the selected company; unchecked, it clears the caption and disables
    ''' the list and chkLeft.
    ''' </summary>
    Private Sub batReload_fcbPersonName()

        With fcbPerson

            If chkIndividual.Checked Then
                .DisplayField = eField.PersonName
                .DisplayMember = "FullName"
                .ValueMember = "PersonID"

                If chkAllOrganization.Checked Then
                    .FindByMasterORGANIZATION_IDs = -2
                Else
                    .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
                End If

                If chkLeft.Checked Then
                    .FindByDisconMasters = eBoolean.eTrue
                Else
                    .FindByDisconMasters = eBoolean.eUnSpecified
                End If

                Select Case rsGroup
                    Case "radAll"
                        infIndividual.Text = clsEagle.譯句子("All Person")
                        .濾PersonGroup = eCompanyGroup.All
                    Case "radBankNameBranch"
                        infIndividual.Text = clsEagle.譯句子("Bank Staff")
                        .濾PersonGroup = eCompanyGroup.Bank
                    Case "radSupplierNameBranch"
                        infIndividual.Text = clsEagle.譯句子("Supplier Staff")
                        .濾PersonGroup = eCompanyGroup.Supplier
                    Case "radCustomerNameBranch"
                        infIndividual.Text = clsEagle.譯句子("Customer Staff")
                        .濾PersonGroup = eCompanyGroup.Customer
                    Case "radOrganizationNameBranch"
                        infIndividual.Text = clsEagle.譯句子("Employee")
                        .濾PersonGroup = eCompanyGroup.Organization
                    Case Else
                        infIndividual.Text = clsEagle.譯句子("Unspecified Person")
                        .濾PersonGroup = eCompanyGroup.Unspecific
                End Select

                ' Example: a selected company value of 57 limits the people to that company; a
                ' value of 0 is passed through unchanged.
                .FindByMasterCompanyID = fcbCompany.SelectedValue
                .DisplayField = eField.PersonName
                .LoadDataSet()
                .ViewByPersonID = 0
                .ViewOrPersonIDZero = True
                .Enabled = True
                chkLeft.Enabled = True
            Else
                infIndividual.Text = ""
                .ViewByPersonID = -2
                .Enabled = False
                chkLeft.Enabled = False
            End If

            ' Resets the selection in both branches, so a person must be chosen again after any
            ' reload.
            .SelectedValue = -1

        End With
    End Sub

    ''' <summary>
    ''' Example: individual unchecked and company value 57 gives riCompanyID 57, riMasterID 57 and
    ''' rbIsIndividual False; a person value of 0 with individual checked gives riMasterID -1.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        riCompanyID = fcbCompany.SelectedValue
        rbIsIndividual = chkIndividual.Checked

        If chkIndividual.Checked Then
            If CInt(fcbPerson.SelectedValue) = 0 Then
                riMasterID = -1
            Else
                riMasterID = fcbPerson.SelectedValue
            End If
        Else
            If CInt(fcbCompany.SelectedValue) = 0 Then
                riMasterID = -1
            Else
                riMasterID = fcbCompany.SelectedValue
            End If
        End If


        Me.Close()
    End Sub

    ''' <summary>
    ''' Only riMasterID is reset, so the caller must test it for -1 rather than rely on the other
    ''' result fields.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        riMasterID = -1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Import is enabled only when the active list, the person list if chkIndividual is checked and
    ''' the company list otherwise, has a nonzero SelectedValue.
    ''' </summary>
    Private Sub sbrDataGuard()

        If chkIndividual.Checked Then
            If CInt(fcbPerson.SelectedValue) = 0 Then
                btnImport.Enabled = False
            Else
                btnImport.Enabled = True
            End If
        Else
            If CInt(fcbCompany.SelectedValue) = 0 Then
                btnImport.Enabled = False
            Else
                btnImport.Enabled = True
            End If
        End If

    End Sub
End Class
