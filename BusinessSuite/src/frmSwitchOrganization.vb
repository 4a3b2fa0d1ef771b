' Lets the user pick an organization from a combo box and, when the form closes, writes the choice
' and that organization's currency back to the shared mdiBusinessSuite settings. On load,
' connection and translation settings are copied into the helper objects, and the combo box is
' filtered by the logged-in person, filled, and set to the current organization. If tooltips are
' switched on, every control is then given one by walking the control tree recursively. Changes
' made by the user set rbChanged, and context menu items open label and help dialogs.
#Region "Imports Statement"
Imports EagleControlLibrary
#End Region

Public Class frmSwitchOrganization
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Variable Object"
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    Private ctlForm As Control
    Private ctlContainer As Control
#End Region

#Region "External Variable"
    Friend rbChanged As Boolean
    Friend bFormLoad As Boolean
#End Region

#Region "Class Variable"
    Private MDI As New mdiBusinessSuite

#End Region

#Region "Variable Declaration"
    Private Sub sbrVariable()

    End Sub
#End Region

#Region "ApplyOption Routine"

    ''' <summary>
    ''' Load calls this first, so the help and translation calls made later by sbrScanControl run
    ''' with these settings already in place.
    ''' </summary>
    Private Sub sbrApplyOption()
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
            .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub
#End Region

#Region "ApplyConfig Routine"
    Private Sub sbrApplyConfig()
        Dim rdoOrganization As EagleControlLibrary.FieldComboBox

        rdoOrganization = fcbOrganizationWithPerson

        With rdoOrganization
            'Pass RunTime Level ADO Connection
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = 28
            .FindByDiscon = 2

            ' The person group comes from the first positive ID. For example, EMPLOYEE_ID 0 and
            ' LOGIN_PERSON_ID 5 give MAS, and both at zero give ALL.
            If mdiBusinessSuite.EMPLOYEE_ID > 0 Then
                .FindByPersonGroup = FieldComboBox.ePersonGroup.EMP
            ElseIf mdiBusinessSuite.LOGIN_PERSON_ID > 0 Then
                .FindByPersonGroup = FieldComboBox.ePersonGroup.MAS
            Else
                .FindByPersonGroup = FieldComboBox.ePersonGroup.ALL
            End If

            .FindByMasterPersonID = mdiBusinessSuite.LOGIN_PERSON_ID

            .DisplayField = 28
            .LoadDataSet()

            ' This is assigned after LoadDataSet, so the list is already filled when the
            ' organization held in ORGANIZATION_ID is preselected.
            .SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
        End With
    End Sub
#End Region

#Region "ControlSetting Routine"
    Private Sub sbrControlSetting()
        ' The field ctlForm serves as the loop variable here.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a tooltip on the control it is given, then recurses into the child controls. It
    ''' descends only when the control's exact runtime type appears in clsMDI.ContainerType, because
    ''' GetType is compared directly and derived types do not match.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlThisControl As Control

        'Assign CurControl with ctlSub
        ctlThisControl = ctlAllControl

        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlThisControl.Name)))

        With ctlThisControl

            If Array.IndexOf(clsMDI.ContainerType, ctlThisControl.GetType) >= 0 Then
                For Each ctlContainer In ctlThisControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If

        End With
    End Sub


#End Region

#Region "Form Object"
    Private Sub frmChangeOrganization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bFormLoad is True only while this handler runs and is reset at its end.
        bFormLoad = True

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        bFormLoad = False
    End Sub

    Private Sub frmChangeOrganization_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' ORGANIZATION_ID must be assigned before the currency lookup on the next lines, because
        ' that lookup reads it. The selected value is narrowed to Short here.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        mdiBusinessSuite.ORGANIZATION_ID = CType(fcbOrganizationWithPerson.SelectedValue, Short)
        mdiBusinessSuite.CURRENCY_ID = clsEagle.取組織貨幣證(mdiBusinessSuite.ORGANIZATION_ID)
    End Sub

    Private Sub fcbOrganizationName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOrganizationWithPerson.SelectedIndexChanged
        ' Only changes flagged by NotSystemChange update rbChanged. For example, with
        ' ORGANIZATION_ID 3, choosing 3 again sets it False and choosing 4 sets it True.
        If fcbOrganizationWithPerson.NotSystemChange = True Then

            If CType(fcbOrganizationWithPerson.SelectedValue, Short) = mdiBusinessSuite.ORGANIZATION_ID Then
                rbChanged = False
            Else
                rbChanged = True
            End If
        End If

    End Sub
#End Region

#Region "ContentMenu Object"

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me

            .ShowDialog()

            ' An empty rsNewText means no new label was given, so nothing is applied. Otherwise
            ' the affected control is retranslated and clsEagle takes the shared translation
            ' dataset again.
            If .rsNewText = "" Then
            Else
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmChangeLabel.Dispose()
    End Sub
#End Region

#Region "Help Object"

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            ' The form name is passed as both arguments, and the title and note are read back from
            ' clsEagle after the call. For that reason the call must come first.
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            .ShowDialog()
            .Dispose()
        End With
    End Sub
#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing runs the Closing handler, which saves the selection.
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()

    End Sub
End Class
