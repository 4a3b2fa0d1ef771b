''' <summary>
''' A form for editing unit records: the user picks or types a unit sign in fcbUnitSign and a name
''' in txtUnitName, then adds, corrects or deletes the unit through clsEagle's 增單位, 改單位 and 刪單位
''' calls. Load first copies the shared connection settings into clsEagle, clsMDI and the combo,
''' then takes the starting unit from riUnitID when it is above zero, or else from the combo's
''' selection. The selection, text and key handlers all feed into sbrDataGuard, which turns the
''' three action buttons on or off from the current text, selection and usage flags. After any
''' successful add, correct or delete, rbChanged is True. Closing asks before discarding unsaved
''' edits.
''' </summary>
Public Class frmUnit
    Inherits System.Windows.Forms.Form
    Dim clsEagle As New EagleClass
    Dim clsMDI As New clsMDIClass
    Dim iUnitID, iLastUnitID As Short
    ''' <summary>
    ''' bNotInitialize and bInitial only become True at the end of Load, so events raised while Load
    ''' fills the controls leave bDataChanged and the buttons alone. bIndexChanged is True only
    ''' while a selection is being applied.
    ''' </summary>
    Dim bInitial, bNotInitialize, bIndexChanged, bUnitUsed, bDataChanged As Boolean '旗號
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control   '物件變數
    ''' <summary>
    ''' Set to False at Load and to True after each successful add, correct or delete.
    ''' </summary>
    Friend rbChanged As Boolean
    ''' <summary>
    ''' When above zero at Load, this unit is preselected, and sbrDataGuard never enables Delete
    ''' while it is the unit shown.
    ''' </summary>
    Friend riUnitID As Short
    Dim MDI As New mdiBusinessSuite

#Region "全局Sub"
    Private Sub sbrVariable()
        ' Only in DESIGN mode does the title bar show the internal state, as in "UnitID 5 Caller
        ' ID 5 Used:True".
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "UnitID " & iUnitID & " Caller ID " & riUnitID & " Used:" & bUnitUsed
        End If
    End Sub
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
            .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With Me.fcbUnitSign
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Field_UnitCode
            .FindByUnitID = -3
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Field_UnitCode
            ' The list is loaded last, so the connection and display settings above are already in
            ' place when it is filled.
            .LoadDataSet()
        End With
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Each control's tooltip is looked up from the form name plus the control name. Only controls
    ''' whose exact type is in clsMDI.ContainerType are searched for child controls, because
    ''' Array.IndexOf compares Type objects by equality and so does not match derived types.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

    Private Sub frmUnitEditorLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()
        rbChanged = False
        ' For example, riUnitID = 5 gives iUnitID = 5 and selects unit 5. With 0 or a negative
        ' value, the unit comes from whatever the combo holds after LoadDataSet.
        If riUnitID > 0 Then
            iUnitID = riUnitID
            fcbUnitSign.SelectedValue = riUnitID
        Else
            iUnitID = fcbUnitSign.SelectedValue
        End If
        txtUnitName.Text = clsEagle.取單位名稱(iUnitID)
        ' Marked as used without querying, so Delete stays disabled until the user selects another
        ' unit.
        bUnitUsed = True
        ' These flags are raised only after txtUnitName has been filled, so the TextChanged from
        ' that assignment does not count as an edit.
        bInitial = True
        bNotInitialize = True
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        fcbUnitSign.Focus()   ' Set focus on UnitSign input box

    End Sub
    Private Sub frmUnitLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then e.Cancel = True
        End If
        ' The form's name leaves FORM_OPEN_ARRAYLIST only when the close actually goes ahead.
        If e.Cancel = False Then mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub
    Private Sub fcbUnitSign_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbUnitSign.SelectedIndexChanged
        ' Nothing happens unless fcbUnitSign.NotSystemChange is True.
        If fcbUnitSign.NotSystemChange = True Then
            ' While this is True, the txtUnitName assignment below does not set bDataChanged in
            ' the TextChanged handler.
            bIndexChanged = True
            If bInitial = True Then
                iUnitID = fcbUnitSign.SelectedValue
                txtUnitName.Text = clsEagle.取單位名稱(iUnitID)
                bUnitUsed = clsEagle.查單位已使用(iUnitID)
                sbrDataGuard()
                sbrVariable()
            End If
            bIndexChanged = False
        End If

    End Sub  '控正當單位名稱被改動時
    Private Sub txtUnitSignName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbUnitSign.TextChanged, txtUnitName.TextChanged
        ' An edit counts only after Load has finished, outside a selection change, and while
        ' NotLoadDataSet is True.
        If bNotInitialize = True And bIndexChanged = False And fcbUnitSign.NotLoadDataSet = True Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub  '控正當單位及單位名稱被改動時
    Private Sub fcbUnitSign_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbUnitSign.KeyUp
        ' The button states are rechecked after each key, even when the TextChanged conditions
        ' suppressed the check.
        sbrDataGuard()
    End Sub  '控正當鍵按後
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means there is nothing to apply. Translate is assigned again
            ' after the labels change.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The name and usage panels are filled only when a unit with a positive id is shown.
            If iUnitID > 0 Then
                With .pnlName
                    .Text = fcbUnitSign.Text
                End With
                With .pnlStatus1
                    If bUnitUsed = True Then
                        .Text = clsEagle.譯句子("Unit used")
                    Else
                        .Text = clsEagle.譯句子("Unit never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With
            End If
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub   '按下幫助表時
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        clsEagle.增單位(fcbUnitSign.Text, txtUnitName.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            rbChanged = True
            With fcbUnitSign
                .LoadDataSet()
                ' After a successful add, the list is reloaded and the new record is selected by
                ' the id that clsEagle returned in piUnitID.
                .SelectedValue = clsEagle.piUnitID
            End With
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
            fcbUnitSign.Focus()   ' Set focus on UnitSign input box
        End If
    End Sub   '按下增加時
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' The id is kept so the same unit can be reselected after the list is reloaded.
        iLastUnitID = iUnitID
        clsEagle.改單位(iUnitID, fcbUnitSign.Text, txtUnitName.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            rbChanged = True
            With fcbUnitSign
                .LoadDataSet()
                .SelectedValue = iLastUnitID
            End With
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
            fcbUnitSign.Focus()   ' Set focus on UnitSign input box
        End If
    End Sub  '按下修正時
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & fcbUnitSign.Text & " (" & txtUnitName.Text & .譯句子(")’ will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Unit"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪單位(iUnitID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    rbChanged = True
                    fcbUnitSign.LoadDataSet()
                    ' After a delete, the name and usage are read for whichever unit the reloaded
                    ' combo now selects.
                    txtUnitName.Text = .取單位名稱(fcbUnitSign.SelectedValue)
                    bUnitUsed = .查單位已使用(fcbUnitSign.SelectedValue)
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    fcbUnitSign.Focus()   ' Set focus on UnitSign input box
                End If
            End If
        End With
    End Sub  '按下刪除時
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        With fcbUnitSign
            .ResetBox()
        End With
        txtUnitName.ResetText()
        ' The combo and name box are cleared without touching iUnitID, so the guard then disables
        ' all three buttons because the text is empty.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        fcbUnitSign.Focus()   ' Set focus on UnitSign input box
    End Sub   '按下清空時
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()
        ' This does nothing until Load finishes. For example, sign "KG" and name "Kilogram" with
        ' SelectedValue 0 enable only Add. SelectedValue 7 with riUnitID 7 enables Add and
        ' Correct. An unused unit 7 with riUnitID 0 enables all three. Since CShort of Nothing is
        ' 0, an empty selection counts as no unit.
        If bNotInitialize = True Then
            If Trim(fcbUnitSign.Text) = "" Or Trim(txtUnitName.Text) = "" Then
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = True
                If CShort(fcbUnitSign.SelectedValue) = 0 Then
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                Else
                    btnCorrect.Enabled = True
                    If iUnitID = riUnitID Or bUnitUsed = True Then
                        btnDelete.Enabled = False
                    Else
                        btnDelete.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub '防出錯功能

End Class
