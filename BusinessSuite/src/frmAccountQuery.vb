Public Class frmAccountQuery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' clsEagle gets its connection settings from the MDI instance in sbrApplyConfig. It is then
    ''' used to translate strings through 譯句子 and to read help text through 讀幫助.
    ''' </summary>
    Dim clsEagle As New EagleClass()
    Dim clsNebula As New NebulaClassLibrary.NebulaClass()
    ''' <summary>
    ''' clsMDI is set up from the shared mdiBusinessSuite members. It supplies ContainerType, 載幫助
    ''' and the 翻譯 routines used for tool tips and translation.
    ''' </summary>
    Dim clsMDI As New clsMDIClass()
    ''' <summary>
    ''' In this form the instance is only read, for SERVER_NAME, DATABASE, USER_ID, PASSWORD and
    ''' TRANSLATE_DATASET; the other settings are read through the type name.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite()

    ''' <summary>
    ''' bNotInitialize stays False until Load has loaded the grid, so resize events raised while the
    ''' form is built do not reapply the grid style.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Both loop variables live at class level and every recursion level of sbrScanControl reuses
    ''' ctlContainer; each For Each keeps its own enumerator, so the outer loops still finish.
    ''' </summary>
    Dim ctlForm As Windows.Forms.Control
    Dim ctlContainer As Windows.Forms.Control

    ''' <summary>
    ''' Only in design mode, the caption shows the selected type ID, e.g. SelectedValue 3 gives
    ''' "AccType: 3"; the value must convert to Short.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "AccType: " & CType(fcbAccountTypeWithAccount.SelectedValue, Short)
        End If
    End Sub

    ''' <summary>
    ''' In each block the connection values and filters are set before the load call, so each combo
    ''' loads with this organization's settings.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With fcbAccountTypeWithAccount
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
            .LoadDataSet()
        End With

        With dcbAccountName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.AccountName
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.AccountName
            .LoadDistinctData()
        End With


        ' The grid is only configured here; Load sets the discontinued filter and calls
        ' LoadAccount later.
        With grdAccount
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Search
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Search
            .CaptionText = clsEagle.譯句子("Account: ")
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets the tool tip from help text looked up by form name and control name, then translated.
    ''' Children are scanned only when the control's exact type is in ContainerType, since
    ''' Array.IndexOf compares the Type objects for equality.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        With ctlAllControl
            'Call the Common Procedure to find my ToolTip String
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            'If it is a container then find it's children
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: configuration and combo loads come first, then the optional tool tips, then
    ''' translation of every control, then the grid load. Only after that does bNotInitialize let
    ''' SizeChanged reapply the style.
    ''' </summary>
    Private Sub frmAccountQueryLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
        With grdAccount
            .FindByDisconAccount = EagleControlLibrary.AccountGrid.eBoolean.No
            .LoadAccount()
        End With
        bNotInitialize = True
        sbrVariable()
    End Sub

    Private Sub frmAccountQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form's name is taken out of the shared FORM_OPEN_ARRAYLIST when it closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdAccount_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAccount.SizeChanged
        With grdAccount
            ' After Load, every resize reapplies the Search column style.
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Search
            End If
        End With
    End Sub

    Private Sub fcbAccountTypeName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccountTypeWithAccount.SelectedIndexChanged
        ' The grid is filtered only when the selected value is numeric and the combo's
        ' NotLoadDataSet flag is True.
        If IsNumeric(fcbAccountTypeWithAccount.SelectedValue) And Me.fcbAccountTypeWithAccount.NotLoadDataSet Then
            With grdAccount
                .ViewByAccountTypeID = CType(fcbAccountTypeWithAccount.SelectedValue, Short)
                .ViewByAccountName = dcbAccountName.Text
            End With
            sbrVariable()
        End If
    End Sub

    Private Sub dcbAccountName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbAccountName.SelectedIndexChanged
        ' The type ID and the name text are always applied to the grid together.
        With grdAccount
            .ViewByAccountTypeID = CType(fcbAccountTypeWithAccount.SelectedValue, Short)
            .ViewByAccountName = dcbAccountName.Text
        End With
    End Sub

    ''' <summary>
    ''' Reloads the type combo and the grid with discontinued records included or excluded. It then
    ''' applies the current type and name filters to the freshly loaded grid.
    ''' </summary>
    Private Sub chkDisconAccount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconAccount.CheckedChanged
        With fcbAccountTypeWithAccount
            If chkDisconAccount.Checked = True Then
                .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
            .LoadDataSet()
        End With

        With grdAccount
            If chkDisconAccount.Checked = True Then
                .FindByDisconAccount = EagleControlLibrary.AccountGrid.eBoolean.Yes
            Else
                .FindByDisconAccount = EagleControlLibrary.AccountGrid.eBoolean.No
            End If
            .LoadAccount()
            .ViewByAccountTypeID = CType(fcbAccountTypeWithAccount.SelectedValue, Short)
            .ViewByAccountName = dcbAccountName.Text
        End With
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' The dialog is modal, so its results are read after it closes. An empty rsNewText means
        ' there is nothing to apply.
        Dim frmChangeLabelBox As New frmChangeLabel()
        With frmChangeLabelBox
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' clsEagle.Translate is refreshed from the MDI dataset after the label change.
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                ' When rbReverse is set, the grid columns go back to Search style and the whole
                ' form is translated again.
                If .rbReverse Then
                    'Reset GRID to Original state
                    grdAccount.ShowColumn = EagleControlLibrary.AccountGrid.eGridStyle.Search
                    'Loop + Translate Grid
                    clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelpDocument As New frmHelp()
        With frmHelpDocument
            ' The form name is passed for both arguments. clsEagle then holds psHelpTipTitle and
            ' psHelpTipNote, which are copied into the dialog before it is shown.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim HelpUnit As Windows.Forms.ListBox.ObjectCollection
            HelpUnit = .lstStatus.Items
            .ShowDialog()
        End With
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        'Reset everything
        chkDisconAccount.Checked = False
        fcbAccountTypeWithAccount.SelectedValue = 0
        dcbAccountName.ResetText()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'close frm
        Close()
    End Sub
End Class
