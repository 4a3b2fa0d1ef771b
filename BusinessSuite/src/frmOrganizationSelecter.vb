''' <summary>
''' Dialog for choosing an organization to import from, with the choice handed back through two
''' Friend fields. On load it copies connection settings from mdiBusinessSuite into the helper
''' objects and the combo box. If tooltips are enabled, it walks the controls recursively to attach
''' translated help text. It then translates the form's captions and focuses the combo. Import
''' records the selected ID (or -1) and the shown text, Cancel records -1, and both close the form.
''' Closing always removes the form's name from the shared open-forms list.
''' </summary>
Public Class frmOrganizationSelecter
    Inherits System.Windows.Forms.Form
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim bNotInitialize As Boolean
    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Set to -1 when no organization is chosen, whether by Cancel or by Import with an empty
    ''' selection. It keeps the Short default of 0 until a button assigns it.
    ''' </summary>
    Friend riImportFromOrgID As Short
    ''' <summary>
    ''' Assigned only by Import, from the combo's visible text, so it may be empty or hold text that
    ''' matches no item.
    ''' </summary>
    Friend rsOrganizationNameBranch As String

    Dim MDI As New mdiBusinessSuite

    Private Sub sbrVariable()

    End Sub

    ''' <summary>
    ''' Both helper objects must be configured here before sbrControlSetting and the caption
    ''' translation on load use them for help lookup and translation.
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
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Display field and discontinued filter are set before LoadDataSet, while HideByOrganizationID
    ''' is assigned only after the data is loaded.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbOrganizationWithPerson
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Both
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .HideByOrganizationID = mdiBusinessSuite.ORGANIZATION_ID
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Tooltip text is looked up by form name and control name, then translated. Recursion happens
    ''' only when the control's exact runtime type appears in clsMDI.ContainerType, because IndexOf
    ''' compares Type objects and so ignores subclasses.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub


    '**************************************************************
    '*** Procedure : frmOrganizationSelecter_Load
    '***   Purpose : initial variable
    '*** Called by: Automatic
    '**************************************************************
    Private Sub frmOrganizationSelecter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()

        fcbOrganizationWithPerson.Focus()

    End Sub
    '**************************************************************
    '*** Procedure : frmOrganizationSelecter_Closing
    '***   Purpose : release array list
    '*** Called by: Automatic
    '**************************************************************
    Private Sub frmOrganizationSelecter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close path, including both buttons, because each of them ends in Me.Close.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    '**************************************************************
    '*** Procedure : lnkTutorial_LinkClicked
    '*** Called by: Automatic
    '***    Errors : 1. If error occured, display error message
    '**************************************************************
    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Topic 91 is appended to the tutorial URL. If the browser fails to start, the message
            ' shows the same URL so the user can open it manually.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/tutorial/tutorial.aspx?TopicID=" & 91)
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & _
                "/tutorial/tutorial.aspx?TopicID=" & 91 & "' with other browser")
        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Nothing and DBNull are both treated as no selection. Any other value is converted to
        ' Short through late binding.
        If fcbOrganizationWithPerson.SelectedValue Is Nothing OrElse IsDBNull(fcbOrganizationWithPerson.SelectedValue) Then
            riImportFromOrgID = -1
        Else
            riImportFromOrgID = fcbOrganizationWithPerson.SelectedValue
        End If
        ' Text is recorded even when the ID is -1, for example when the typed text matches no list
        ' entry.
        rsOrganizationNameBranch = fcbOrganizationWithPerson.Text

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves rsOrganizationNameBranch unchanged from its previous value.
        riImportFromOrgID = -1
        Me.Close()
    End Sub

    Private Function fxInstructionDataError() As Boolean
    End Function

    Private Function fxItemDataError() As Boolean
    End Function

    Private Sub sbrDataGuard()
    End Sub
End Class
