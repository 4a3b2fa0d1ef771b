''' <summary>
''' The positions (department, title, from when) an employee held. The caller sets riEmployeeID,
''' ryDateJoin and the three status panels before ShowDialog. Only the current position (not old)
''' may be corrected or deleted; a new position ends the current one.
''' </summary>
Public Class frmPosition

#Region " Form 變數宣告 "

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Friend riEmployeeID As Int32
    ''' <summary>No position can start before the employee joined.</summary>
    Friend ryDateJoin As Date
    ''' <summary>
    ''' The position shown in the editor. Zero or less means a new, unsaved position, and
    ''' sbrDataGuard uses this to choose between Add and Correct/Delete.
    ''' </summary>
    Dim iPositionID As Int32
    ''' <summary>The start of the current position; a new one must start after it.</summary>
    Dim yCurrentWEFrom As Date
    ''' <summary>
    ''' Set only by batReload_grdPosition_LastRow. When False, fxDataError has no current start date
    ''' to check a new position against.
    ''' </summary>
    Dim bHasCurrent As Boolean
    Dim sDateFormat As String
    ''' <summary>
    ''' These flags coordinate the handlers. bNotInitialize stays False until Load has filled the
    ''' grid. bReset and bToTextSub are raised while code fills the controls, so the change handlers
    ''' ignore those edits. bCellChange keeps MouseUp from reloading a row that CurrentCellChanged
    ''' just loaded. bDataChanged drives the prompt in Closing.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bReset, bToTextSub, bDataChanged As Boolean
    ''' <summary>
    ''' Copied from the loaded position. When True, sbrDataGuard disables every button and the start
    ''' date.
    ''' </summary>
    Dim bOldPosition As Boolean
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    ''' <summary>
    ''' Only in design mode, the working IDs are put in the title bar; otherwise the title is left
    ''' as it is.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "EmpID: " & riEmployeeID & "   PosID: " & iPositionID & "   Old: " & bOldPosition
        End If
    End Sub

#End Region

#Region " 讀取設定, 應用設定 "

    ''' <summary>
    ''' Must run before sbrApplyConfig, which uses the date format read here for the date picker and
    ''' the grid.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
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
    ''' Points the lists and the grid at the same database. The grid's rows are loaded later by
    ''' batReload_grdPosition_LastRow, not here.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dtePositionWEFrom.CustomFormat = sDateFormat

        With fcbDepartmentName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DepartmentName
            .LoadDataSet()
        End With

        With fcbTitleName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.TitleName
            .LoadDataSet()
        End With

        With grdPosition
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = sDateFormat
            .ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
            ' With no employee yet, -1 shows none.
            If riEmployeeID = 0 Then .FindByEMPLOYEE_ID = -1 Else .FindByEMPLOYEE_ID = riEmployeeID
            .FindByOldPosition = EagleControlLibrary.PositionGrid.eBoolean.None
            .SortBy = EagleControlLibrary.PositionGrid.eSortOrder.PositionID
            .ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Each control gets its translated help text as a tooltip. Controls whose type is listed in
    ''' clsMDI.ContainerType are descended into, so nested controls are reached at any depth.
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

#End Region

#Region " 表單 "

    ''' <summary>
    ''' The grid is loaded before bNotInitialize is set, so the CurrentCellChanged events raised by
    ''' loading are ignored. The last row chosen by the reload is then shown once by
    ''' sbrToText_PositionGrid.
    ''' </summary>
    Private Sub frmPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        batReload_grdPosition_LastRow()
        bNotInitialize = True
        sbrToText_PositionGrid()
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        grdPosition.Focus()
    End Sub

    ''' <summary>
    ''' Only unsaved edits cause a prompt. Answering No cancels the close and keeps the form's name
    ''' in FORM_OPEN_ARRAYLIST; every other way out removes it.
    ''' </summary>
    Private Sub frmPosition_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
                              MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

#End Region

#Region " PositionGrid "

    ''' <summary>
    ''' Acts only once the form is initialised and the grid is not loading. It sets bCellChange so
    ''' the MouseUp that ends the same click does not load the row a second time.
    ''' </summary>
    Private Sub grdPosition_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPosition.CurrentCellChanged
        If grdPosition.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_PositionGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A click on the row that is already current raises no CurrentCellChanged, so MouseUp loads it
    ''' here. The flag is cleared for the next click either way.
    ''' </summary>
    Private Sub grdPosition_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPosition.MouseUp
        If Not bCellChange Then
            sbrToText_PositionGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdPosition_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPosition.SizeChanged
        If bNotInitialize Then grdPosition.ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
    End Sub

    ''' <summary>
    ''' A keyboard move sets bCellChange with no MouseUp to clear it. Clearing it on leaving keeps
    ''' the next click's refresh from being skipped.
    ''' </summary>
    Private Sub grdPosition_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPosition.Leave
        bCellChange = False
    End Sub

#End Region

#Region " 改動 "

    ''' <summary>
    ''' Title and start date feed fxDataError, so besides marking the data changed, the buttons are
    ''' checked again. Changes made by code during a reset or a transfer, or before Load finishes,
    ''' are ignored.
    ''' </summary>
    Private Sub Mandate_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDepartmentName.SelectedIndexChanged, _
    fcbTitleName.TextChanged, dtePositionWEFrom.ValueChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' The note is never validated, so a change to it only marks the data as changed.
    ''' </summary>
    Private Sub txtPositionNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPositionNote.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' An empty rsNewText means no label was changed. With rbReverse, the grid's column style is
    ''' set again and every control is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdPosition.ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The status panel is filled only when a saved position is shown.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .pnlName.Text = pnlFullName.Text
            If iPositionID > 0 Then
                If bOldPosition Then
                    .pnlStatus1.Text = clsEagle.譯句子("Old position")
                Else
                    .pnlStatus1.Text = clsEagle.譯句子("Current position")
                End If
                .pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Edit old position")
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    ''' <summary>
    ''' bToTextSub is held for the whole transfer, so the controls' change events neither mark data
    ''' changed nor touch the buttons. When the row holds no position, the editor is cleared for a
    ''' new one instead.
    ''' </summary>
    Private Sub sbrToText_PositionGrid()
        bToTextSub = True
        With grdPosition
            .TransferToVariable()
            iPositionID = .piPositionID
        End With

        If iPositionID > 0 Then
            With clsEagle
                .讀職位(iPositionID)
                fcbDepartmentName.SelectedValue = .piDepartmentID
                fcbTitleName.SelectedValue = .piTitleID
                dtePositionWEFrom.Value = .pyPositionWEFrom
                If .pbOldPosition Then
                    ' Only an old position has an end; the current one shows a blank till date.
                    txtPositionWETill.Text = Format(.pyPositionWETill, sDateFormat)
                Else
                    txtPositionWETill.ResetText()
                End If
                txtPositionNote.Text = .ptPositionNote
                bOldPosition = .pbOldPosition
                chkOldPosition.Checked = .pbOldPosition
                grdPosition.CaptionText = .譯句子("Position: ") & fcbTitleName.Text
            End With
        Else
            batReset()
        End If

        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region "資料安全"

    ''' <summary>
    ''' A position needs a title, and it cannot start before the employee joined. A new position must
    ''' also start after the current one, which it ends.
    ''' </summary>
    Private Function fxDataError(ByVal bNew As Boolean) As Boolean
        If fcbTitleName.IsBlank Then Return True
        If dtePositionWEFrom.Value.Date < ryDateJoin.Date Then Return True
        ' Example: if the current position started on day 100, a new position dated day 100 is
        ' refused and one dated day 101 is accepted.
        If bNew And bHasCurrent And dtePositionWEFrom.Value.Date <= yCurrentWEFrom.Date Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Chooses the button state for three cases: a new position, an old one, or the current one. It
    ''' does nothing during a reset, a transfer or before Load finishes, so callers run it again
    ''' afterwards.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iPositionID <= 0 Then
                ' With no employee set (riEmployeeID zero), Add stays off even when every field is
                ' valid.
                btnAdd.Enabled = riEmployeeID > 0 And Not fxDataError(True)
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                dtePositionWEFrom.Enabled = True
            ElseIf bOldPosition Then
                ' Old positions are history and stay as they are.
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                dtePositionWEFrom.Enabled = False
            Else
                btnAdd.Enabled = False
                ' Correcting passes bNew as False, so the current position's start may move to any
                ' day from the join date on.
                btnCorrect.Enabled = Not fxDataError(False)
                ' Delete needs no validation, so it stays on for the current position even while
                ' the edited fields are invalid.
                btnDelete.Enabled = True
                dtePositionWEFrom.Enabled = True
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    ''' <summary>
    ''' Reloads the positions and moves to the last row, the latest position; its start is kept as
    ''' the bound for a new position when it is still current.
    ''' </summary>
    Private Sub batReload_grdPosition_LastRow()
        With grdPosition
            .LoadPosition()
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
            ' Cleared before each check, so that when the last row is old or there is none, a
            ' previous start date is no longer used as a bound.
            bHasCurrent = False
            If .piPositionID > 0 Then
                clsEagle.讀職位(.piPositionID)
                If Not clsEagle.pbOldPosition Then
                    bHasCurrent = True
                    yCurrentWEFrom = clsEagle.pyPositionWEFrom
                End If
            End If
        End With
    End Sub

    ''' <summary>The title typed is added to the list first; its ID is selected either way.</summary>
    Private Sub batSupportAdd()
        With fcbTitleName
            clsEagle.增頭銜名稱(.Text, EagleClass.ePOP.SYSTEM)
            If clsEagle.pbSuccess Then .LoadDataSet()
            .SelectedValue = clsEagle.piTitleID
        End With
    End Sub

    Private Sub batReset()
        ' bReset blocks the change handlers and sbrDataGuard while the controls are cleared, so
        ' callers run sbrDataGuard themselves afterwards, as btnNext_Click does.
        bReset = True
        iPositionID = 0
        bOldPosition = False
        fcbDepartmentName.ResetBox()
        fcbTitleName.ResetBox()
        ' A new position starts today, or on the day the employee joined when that is later.
        If ryDateJoin.Date > Today Then dtePositionWEFrom.Value = ryDateJoin.Date Else dtePositionWEFrom.Value = Today
        txtPositionWETill.ResetText()
        txtPositionNote.ResetText()
        chkOldPosition.Checked = False
        grdPosition.CaptionText = clsEagle.譯句子("Position: ")
        bDataChanged = False
        bReset = False
    End Sub

#End Region

#Region " Button "

    ''' <summary>
    ''' Clears the editor for a new position. The department list gets the focus so entry can begin
    ''' there.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbDepartmentName.Focus()
    End Sub

    ''' <summary>
    ''' batSupportAdd runs first, so a typed title exists and is selected before its SelectedValue
    ''' is passed on. On success the grid moves to its last row and shows it; on failure the edits
    ''' stay on screen.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        batSupportAdd()
        ' The current position, if any, becomes old and ends the day the new one starts.
        clsEagle.增職位(riEmployeeID, CShort(fcbDepartmentName.SelectedValue), CShort(fcbTitleName.SelectedValue), _
                        dtePositionWEFrom.Value.Date, txtPositionNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            batReload_grdPosition_LastRow()
            sbrToText_PositionGrid()
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
            grdPosition.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After saving, the grid returns to its last row, and bHasCurrent and yCurrentWEFrom are read
    ''' again, since the start date may have moved.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()
        clsEagle.改職位(iPositionID, CShort(fcbDepartmentName.SelectedValue), CShort(fcbTitleName.SelectedValue), _
                        dtePositionWEFrom.Value.Date, txtPositionNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            batReload_grdPosition_LastRow()
            sbrToText_PositionGrid()
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
            grdPosition.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancel leaves everything as it is. After a delete, the grid shows its last row, and the
    ''' bound for a new position is taken from that row.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Position: ") & fcbTitleName.Text & Chr(13) & _
                                 .譯句子("will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Position"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' The position before it becomes the current one again.
                .刪職位(iPositionID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    batReload_grdPosition_LastRow()
                    sbrToText_PositionGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdPosition.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closing then asks about any unsaved edits.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

End Class
