''' <summary>
''' Bank query: the organization's banks with the persons in charge at the selected one.
''' </summary>
Public Class frmBankQuery

    ''' <summary>
    ''' Helpers set up in sbrApplyConfig; clsNebula is used only when batShowColumn_Translate puts
    ''' the bank row back.
    ''' </summary>
    Dim clsEagle As New EagleClass, clsNebula As New NebulaClassLibrary.NebulaClass, clsMDI As New clsMDIClass
    ''' <summary>Name of the checked view radio button, matched as a string in the Select Case blocks.</summary>
    Dim sRadioButton As String
    ''' <summary>
    ''' bNotInitialize turns True only near the end of Load, after the grids are loaded, so the grid
    ''' and radio handlers ignore events raised during setup; bReset is True only inside
    ''' btnReset_Click.
    ''' </summary>
    Dim bNotInitialize As Boolean, bReset As Boolean
    Dim ctlForm As Control, ctlContainer As Control

    ''' <summary>
    ''' Only in design mode: the title shows the current bank and company IDs, and it is refreshed
    ''' after each bank change.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "BnkID: " & grdBank.piBankID & "   ComID: " & grdBank.piCompanyID
        End If
    End Sub

    ''' <summary>
    ''' Copies the connection settings into both helpers and both grids; Load calls it before any
    ''' grid loads. grdBank is limited to the current organization and starts in the Particular
    ''' style, which matches the radParticular default set in Load.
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

        With grdBank
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
            .CaptionText = clsEagle.譯句子("Bank: ")
        End With

        With grdIncharge
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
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

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim i As System.Windows.Forms.Control = ctlAllControl
        ' The tooltip is the help text that clsMDI.載幫助 finds for this form's name and the
        ' control's name, passed through clsEagle.譯句子.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, i.Name)))
        ' Recurses only when the control's exact type is in clsMDI.ContainerType; Array.IndexOf
        ' compares Type objects, so a class derived from a listed container is not searched.
        If Array.IndexOf(clsMDI.ContainerType, i.GetType) >= 0 Then
            For Each ctlContainer In i.Controls
                Call sbrScanControl(ctlContainer)
            Next
        End If
        i = Nothing
    End Sub

    ''' <summary>
    ''' The order is settings, optional tooltips, translation, then the banks, their captions and
    ''' the first bank's persons. bNotInitialize is set only after this loading, so grid events it
    ''' raises do not repeat the work.
    ''' </summary>
    Private Sub frmBankQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        grdBank.LoadBank()
        Call sbrToText_BankGrid()
        Call batLoad_grdInchargeByBank()

        sRadioButton = "radParticular"
        bNotInitialize = True
        Call sbrVariable()
    End Sub

    Private Sub frmBankQuery_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdBank_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBank.CurrentCellChanged
        ' Acts only after setup and while grdBank.NotLoadDataSet is True; the captions, person
        ' list and design title then follow the new bank row.
        If grdBank.NotLoadDataSet = True And bNotInitialize = True Then
            Call sbrToText_BankGrid()
            Call batLoad_grdInchargeByBank()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdBank_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBank.SizeChanged
        ' Puts back the style of the chosen view, so a resize keeps it.
        If bNotInitialize = True Then Call sbrShowColumn()
    End Sub

    Private Sub grdIncharge_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.SizeChanged
        If bNotInitialize = True Then grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
    End Sub

    Private Sub radBankView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radParticular.CheckedChanged, _
    radLocation.CheckedChanged, radContact.CheckedChanged
        ' Shared by the three view buttons. CheckedChanged also fires for the button being
        ' unchecked; the Checked test lets only the newly checked one act, so the banks reload
        ' once per switch. The stored Name must match a Case in sbrShowColumn.
        If bNotInitialize = True Then If CType(sender, RadioButton).Checked = True Then sRadioButton = CType(sender, RadioButton).Name : Call batShowColumn_Translate()
    End Sub

    Private Sub chkShowDisconPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconPerson.CheckedChanged
        ' Skipped during btnReset_Click, which reloads once by itself.
        If bReset = False Then Call batLoad_grdInchargeByBank()
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' With rbReverse, batShowColumn_Translate rebuilds the bank view and translates
                ' the form again.
                If .rbReverse = True Then Call batShowColumn_Translate()
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            ' 讀幫助 takes the form's name for both arguments and leaves the text in psHelpTipTitle
            ' and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    Private Sub sbrShowColumn()
        With grdBank
            ' A name that matches no Case leaves the style unchanged.
            Select Case sRadioButton
                Case "radParticular"
                    .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
                Case "radLocation"
                    .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Location
                Case "radContact"
                    .ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Contact
            End Select
        End With
    End Sub

    Private Sub batLoad_grdBank()
        grdBank.LoadBank()
    End Sub

    ''' <summary>The persons in charge at the current bank's company; with no bank, -1 shows none.</summary>
    Private Sub batLoad_grdInchargeByBank()
        With grdIncharge
            If grdBank.piCompanyID = 0 Then
                .FindByCompanyID = -1
            Else
                .FindByCompanyID = grdBank.piCompanyID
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
    ''' The row index is saved before the reload and put back after it. The upper bound given to
    ''' clsNebula is RowCount - 1, the last index: with 3 rows and row 5 saved, the call gets (5,
    ''' 2).
    ''' </summary>
    Private Sub batShowColumn_Translate()
        Dim iLastRow As Integer
        With grdBank
            iLastRow = .CurrentRowIndex
            Call sbrShowColumn()
            Call batLoad_grdBank()
            If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(iLastRow, .RowCount - 1)
        End With
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' The handlers stay silent while the filters go back to their start; the reload runs once here.
        bReset = True
        ' This raises CheckedChanged, which bReset silences; the chosen view is left as it is.
        chkShowDisconPerson.Checked = False
        Call batLoad_grdBank()
        Call sbrToText_BankGrid()
        Call batLoad_grdInchargeByBank()
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' TransferToVariable fills psCompanyName and psCompanyBranch from the current row; both
    ''' captions end with that name and the branch in brackets.
    ''' </summary>
    Private Sub sbrToText_BankGrid()
        With grdBank
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Bank: ") & .psCompanyName & " (" & .psCompanyBranch & ")"
            grdIncharge.CaptionText = clsEagle.譯句子("Person In Charge in ") & .psCompanyName & " (" & .psCompanyBranch & ")"
        End With
    End Sub

End Class
