''' <summary>
''' Lists fields in grdField and edits the selected field's name and note in two text boxes, with
''' Add, Correct and Delete buttons that call clsEagle and reload the grid when pbSuccess is True.
''' Load first copies connection settings from mdiBusinessSuite into clsEagle, clsMDI and the grid,
''' then loads the grid and copies its current row into the text boxes through sbrToText_FieldGrid.
''' The flags bNotInitialize, bToTextSub and bReset mark text changes made by the code, so only user
''' typing sets bDataChanged, which Closing checks before discarding edits. sbrDataGuard sets which
''' buttons are enabled and is called after each state change.
''' </summary>
Public Class frmField
    Inherits System.Windows.Forms.Form

#Region " Windows 窗體設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' Handles the field add, change, delete and in-use checks and supplies message strings;
    ''' sbrApplyOption configures it at load before any other call.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

#Region " 區域物件 "
    'Field Section
    Private iFieldID As Short

    'Form Section
    Private bNotInitialize, bCellChange, bReset, bToTextSub, bFieldUsed, bDataChanged As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult

    'System Variable
    Private ctlForm As Control
    Private ctlContainer As Control

    'MDI window object
    Private MDI As New mdiBusinessSuite

#End Region

#Region " 區域函式 "
    ''' <summary>
    ''' In DESIGN mode shows the current state in the title bar, e.g. "FieID:5  UsedD:False".
    ''' </summary>
    Private Sub sbrVariable()
        '尋找重複時，使用
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "FieID:" & iFieldID & "  UsedD:" & bFieldUsed
        End If
    End Sub
    ''' <summary>
    ''' Copies the shared connection values into clsEagle and clsMDI; Load calls this first because
    ''' every later step uses them.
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
    ''' Gives the grid the same connection so LoadField can read the fields, and sets its column
    ''' style.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With grdField
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.FieldGrid.eGridStyle.FullList_Auto
        End With
    End Sub

    Private Sub sbrControlSetting() '這段程式取 Control input of Form

        '控制項目執行提示
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets the control's tooltip from clsMDI.載幫助 (form name, control name) passed through
    ''' clsEagle.譯句子, then recurses into children only when the control's exact type is listed in
    ''' clsMDI.ContainerType.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In (.Controls)
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub


#End Region

#Region " 區域事件 "

    'CLASS Formation
    Private Sub frmFieldEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting() '載入解說
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The grid is loaded before bNotInitialize is set, so cell changes and text changes raised
        ' while loading neither refresh the boxes nor mark the data as changed.
        grdField.LoadField()

        bNotInitialize = True

        ' sbrDataGuard below needs bNotInitialize True, or it would leave the buttons untouched.
        sbrToText_FieldGrid()

        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub frmFieldEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With unsaved edits, answering No cancels the close and keeps the form in
        ' FORM_OPEN_ARRAYLIST; in every other case its name is removed from that list.
        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    'FieldGrid
    Private Sub grdField_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdField.CurrentCellChanged
        ' Refreshes only after load and when the grid reports NotLoadDataSet; bCellChange makes
        ' the MouseUp that follows the same click skip a second refresh.
        If grdField.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_FieldGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub grdField_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdField.MouseUp
        ' A click that did not change the cell, such as on the row already current, reloads that
        ' row into the boxes and drops any unsaved typing; bCellChange is cleared either way.
        If bCellChange = False Then
            sbrToText_FieldGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdField_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdField.SizeChanged
        With grdField
            If bNotInitialize = True Then
                .ShowColumn = EagleControlLibrary.FieldGrid.eGridStyle.FullList_Auto
            End If
        End With
    End Sub
    Private Sub grdField_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdField.Leave
        ' Clears the flag so it cannot suppress the next MouseUp refresh.
        bCellChange = False
    End Sub

    'txtField
    Private Sub txtFieldName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldName.TextChanged
        ' Only user edits after load count; name edits also re-run sbrDataGuard because the Add
        ' and Correct states depend on the name text.
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub txtFieldNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldNote.TextChanged
        ' The note does not affect button state, so only the changed flag is set.
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
        End If
    End Sub

    'MenuItem
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objChangeLabel As New frmChangeLabel
        With objChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' A non-empty rsNewText means the dialog made a change; the results go to
            ' clsMDI.翻譯影響的物件, clsEagle.Translate is reassigned, and when rbReverse is set the grid
            ' style and the whole form are redone with 翻譯表格所有物件.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    grdField.ShowColumn = EagleControlLibrary.FieldGrid.eGridStyle.FullList_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objHelp As New frmHelp
        Dim lstStatus As ListBox.ObjectCollection
        With objHelp
            'Datalayer
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            'Drawlayer
            lstStatus = .lstStatus.Items 'Creat an Ojbetc
            '資加物
            lstStatus = Nothing
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' bReset hides the clears from TextChanged and must be False again before sbrDataGuard
        ' runs, or the buttons keep their old state; iFieldID 0 with an empty name leaves Add
        ' disabled until a name is typed.
        bReset = True

        iFieldID = 0
        txtFieldName.ResetText()
        txtFieldNote.ResetText()
        bFieldUsed = False

        bDataChanged = False
        bReset = False
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' On success the grid is reloaded and its last row selected and copied into the boxes; the
        ' VisibleRowCount check avoids setting a row on an empty grid.
        clsEagle.增領域(txtFieldName.Text, txtFieldNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            With grdField
                .LoadField()
                If .VisibleRowCount > 0 Then
                    .CurrentRowIndex = .RowCount - 1
                End If
            End With
            sbrToText_FieldGrid()

            bDataChanged = False

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        clsEagle.改領域(iFieldID, txtFieldName.Text, txtFieldNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            With grdField
                .LoadField()
                If .VisibleRowCount > 0 Then
                    ' The new current row is what clsNebula.修超出為正整數 returns for .RowIndex and the
                    ' last index, .RowCount - 1.
                    .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End If
            End With
            sbrToText_FieldGrid()

            bDataChanged = False

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Only OK deletes iFieldID; after the reload no row is chosen, so sbrToText_FieldGrid
            ' reads whichever row the grid has current.
            mbrOkCancel = MsgBox("'" & grdField.psFieldName & .譯句子("’ will be Deleted permanently!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Delete Field"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪領域(iFieldID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    With grdField
                        .LoadField()
                    End With
                    sbrToText_FieldGrid()

                    bDataChanged = False

                    sbrDataGuard()
                    sbrVariable()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " 副程式 "
    ''' <summary>
    ''' TransferToVariable fills the grid's ps/pi properties from its current row; bToTextSub is
    ''' True during the writes so TextChanged ignores them, and bFieldUsed from 查領域已使用 decides
    ''' whether Delete can be enabled.
    ''' </summary>
    Private Sub sbrToText_FieldGrid()
        'Transfer Variable from
        bToTextSub = True
        With grdField
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Field: ") & .psFieldName
            iFieldID = .piFieldID
            bFieldUsed = clsEagle.查領域已使用(iFieldID)
            txtFieldName.Text = .psFieldName
            txtFieldNote.Text = .ptFieldNote
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub


    ''' <summary>
    ''' Example: iFieldID 0 with name " abc" enables Add only; iFieldID 7 with a blank name disables
    ''' Correct and Add; Delete stays off whenever bFieldUsed. Nothing changes while bToTextSub or
    ''' bReset is True or before load.
    ''' </summary>
    Private Sub sbrDataGuard() '主要此一程式片段，以值IDNO之值，將各按鈕顯像化。

        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If iFieldID <= 0 Then
                'When no Field or case defined is selected
                If Trim(txtFieldName.Text) = "" Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                If Trim(txtFieldName.Text) = "" Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If

                If bFieldUsed = True Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub
#End Region
End Class
