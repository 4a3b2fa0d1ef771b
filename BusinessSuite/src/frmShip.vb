' Edits the shipping methods of the current organization. A ShipGrid lists the methods, and
' selecting a row copies its values into the edit boxes. Add, Correct and Delete send those boxes
' to clsEagle and then reload the grid. Load must call sbrApplyOption before sbrApplyConfig,
' because the config step reads the formats and the same-as-HQ box that the option step sets. All
' handlers share a set of flags (bNotInitialize, bReset, bToTextSub, bCellChange, bDataChanged)
' that keep code-driven text changes from counting as user edits and decide when sbrDataGuard
' recomputes which buttons are enabled.
Imports EagleClass.EagleClass
Imports EagleControlLibrary.ShipGrid

Public Class frmShip
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Id of the ship method shown in the edit boxes. batReset sets it to -1, and sbrDataGuard
    ''' treats any value of zero or less as a new entry.
    ''' </summary>
    Private iShipID As Short
    ''' <summary>
    ''' bNotInitialize becomes True only near the end of Load, so grid and text events fired while
    ''' the form is being built do nothing. bCellChange is set by a cell change and cleared by the
    ''' next mouse-up or by leaving the grid.
    ''' </summary>
    Private bNotInitialize, bCellChange As Boolean
    ''' <summary>
    ''' These are True only while batReset or sbrToText_ShipGrid are writing the boxes, so the
    ''' TextChanged handlers and sbrDataGuard ignore those writes.
    ''' </summary>
    Private bReset, bToTextSub As Boolean
    ''' <summary>
    ''' bShipUsed is queried again for each row copied into the boxes. bNonStdShipUsed is set only
    ''' at load and then keeps the same-as-HQ box disabled.
    ''' </summary>
    Private bGlobalUser, bShipUsed, bNonStdShipUsed As Boolean
    ''' <summary>
    ''' Set by user typing and by toggling the same-as-HQ box. Cleared after each fill, reset,
    ''' correct or delete, and checked on closing before changes are discarded.
    ''' </summary>
    Private bDataChanged As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Windows.Forms.Control
    ''' <summary>
    ''' Built at load from stored decimal counts: a count of 2 gives "n2" and "p2". They format the
    ''' fee box and are passed to the grid.
    ''' </summary>
    Private sCurrencyFormat, sPercentFormat As String
    Private MDI As New mdiBusinessSuite

#Region "System Routine"
    Private Sub sbrVariable()
        ' Only in DESIGN mode, shows the current state in the title bar, for example "ShpID:5
        ' Used:False".
        If mdiBusinessSuite.DESIGN Then Me.Text = "ShpID:" & iShipID & "  Used:" & bShipUsed
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Option values come back from 取選擇值 keyed by option name and ORGANIZATION_ID, and are
            ' converted here with CBool, CDec and CInt.
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)

            chkShipSameHQ.Checked = CBool(.取選擇值("chkShipSameHQ", mdiBusinessSuite.ORGANIZATION_ID))
            With nudShipCharge
                .Enabled = Not CBool(clsEagle.取選擇值("chkLockCharge", mdiBusinessSuite.ORGANIZATION_ID))
                .Value = CDec(clsEagle.取選擇值("nudCharge", mdiBusinessSuite.ORGANIZATION_ID))
                .Increment = CDec(clsEagle.取選擇值("nudChargeStep", mdiBusinessSuite.ORGANIZATION_ID))
                ' The charge box uses the percent decimal count because it holds the charge as a
                ' percentage; the save code divides it by 100 and the fill code multiplies by 100.
                .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            End With
            bGlobalUser = .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID))

            ' Organization 0 is where same-as-HQ mode loads and saves its methods, so the box is
            ' hidden there.
            If mdiBusinessSuite.ORGANIZATION_ID = 0 Then
                chkShipSameHQ.Visible = False
            Else
                ' Once 查非標準運送已使用 reports true, the box is disabled and stays at the value just
                ' loaded from the options.
                If .查非標準運送已使用(mdiBusinessSuite.ORGANIZATION_ID) Then
                    bNonStdShipUsed = True
                    chkShipSameHQ.Enabled = False
                End If
            End If
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrApplyConfig()
        With grdShip
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = SHIP_METHOD
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            ' Checked loads the shared list stored under organization 0; unchecked loads this
            ' organization's own list. chkShipSameHQ_CheckedChanged repeats this choice when the
            ' box is toggled.
            If chkShipSameHQ.Checked Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .ShowColumn = SHIP_METHOD
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Each control's tip is its help text, looked up by form name and control name and
            ' passed through 譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recurses only into controls whose type is listed in clsMDI.ContainerType, so
            ' controls inside those containers also get tips.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub frmShip_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' This load runs before bNotInitialize is set, so the cell-change events it raises copy
        ' nothing. The explicit sbrToText_ShipGrid call below fills the boxes once.
        grdShip.LoadShip()

        bNotInitialize = True

        sbrToText_ShipGrid()

        ' Cleared after the first fill so that opening the form never counts as an unsaved change.
        ' sbrDataGuard then runs now that every guard flag allows it.
        bDataChanged = False
        sbrDataGuard()

        sbrVariable()

        txtShipMethod.Focus()
    End Sub

    Private Sub frmPaymentMethodEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles MyBase.Closing
        ' On Yes, or when nothing changed, the same-as-HQ choice is stored as an option and the
        ' form leaves the open-forms list. On No the close is cancelled and nothing is stored.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
            MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, chkShipSameHQ.Name, chkShipSameHQ.Checked.ToString, EagleClass.ePOP.NONE)
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, chkShipSameHQ.Name, chkShipSameHQ.Checked.ToString, EagleClass.ePOP.NONE)
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub
#End Region

#Region "Control Event"
    Private Sub grdShip_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles grdShip.CurrentCellChanged
        ' Acts only when both the grid's NotLoadDataSet and bNotInitialize are True.
        If grdShip.NotLoadDataSet And bNotInitialize Then
            bCellChange = True 'prevent function sbrToText_ShipGrid occured twice
            sbrToText_ShipGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdShip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles grdShip.MouseUp
        ' A click that changed the cell was already handled above, so mouse-up copies the row only
        ' when the click stayed on the same cell. The flag is cleared either way.
        If Not bCellChange Then
            sbrToText_ShipGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdShip_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles grdShip.SizeChanged
        With grdShip
            If bNotInitialize Then .ShowColumn = SHIP_METHOD
        End With
    End Sub

    Private Sub grdShip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles grdShip.Leave
        bCellChange = False
    End Sub

    Private Sub txtShipMethodFee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtShipMethod.TextChanged, numShipFee.TextChanged, _
    nudShipCharge.TextChanged, txtShipNote.TextChanged
        ' Only typing after load marks data as changed. Writes made by batReset or
        ' sbrToText_ShipGrid are skipped through their flags.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub numShipFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles numShipFee.LostFocus
        ' Reformats a valid fee when focus leaves, so 12.5 becomes 12.50 under "n2". Invalid text
        ' is left as typed, and fxDataError then blocks saving.
        If numShipFee.IsNumber Then _
        numShipFee.Text = Format(CDec(numShipFee.Text), sCurrencyFormat)
    End Sub

    Private Sub chkShipSameHQ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkShipSameHQ.CheckedChanged
        If bNotInitialize Then
            With grdShip
                If chkShipSameHQ.Checked Then
                    .FindByORGANIZATION_ID = 0
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                ' Switching lists reloads the grid and refills the boxes from its current row,
                ' which discards any unsaved typing.
                .LoadShip()
            End With
            sbrToText_ShipGrid()
            If Not bReset And Not bToTextSub Then bDataChanged = True 'reset change not considering data change
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel

        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog changed nothing. Otherwise the affected controls
            ' are retranslated, and rbReverse also resets the grid column and retranslates the
            ' whole form.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdShip.ShowColumn = SHIP_METHOD
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            ' The status panels are filled only while a row is loaded. After batReset, iShipID is
            ' -1 and the help shows only its title and note.
            If iShipID >= 0 Then
                With .pnlName
                    .Text = grdShip.psShipMethod
                End With

                With .pnlStatus1
                    If bShipUsed Then .Text = clsEagle.譯句子("Ship Method used") Else .Text = clsEagle.譯句子("Ship Method never use")
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With

                With .pnlStatus2
                    If bNonStdShipUsed Then .Text = clsEagle.譯句子("Start use HQ Ship Method") Else .Text = clsEagle.譯句子("HQ Ship Method never use")
                    .ToolTipText = clsEagle.譯句子("Can't uncheck 'Same as HQ' after start use HQ Shipping Mode")
                End With

                With .pnlStatus3
                    If bGlobalUser Then .Text = clsEagle.譯句子("Global User") Else .Text = clsEagle.譯句子("Not Global User")
                    .ToolTipText = clsEagle.譯句子("Only Global User can edit HQ Ship Method")
                End With
            End If

            .ShowDialog()
            .Dispose()
        End With
    End Sub
#End Region

#Region "Control Command"
    Private Sub batReset()
        bReset = True

        ' -1 means no row is selected, which makes sbrDataGuard offer Add only.
        iShipID = -1

        numShipFee.Text = CStr(Format(0, sCurrencyFormat))
        nudShipCharge.Text = CStr(0)
        txtShipMethod.ResetText()
        txtShipNote.ResetText()

        bShipUsed = False

        bDataChanged = False
        ' The flag drops only after every box is written, so the TextChanged events raised above
        ' never set bDataChanged.
        bReset = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnNext.Click
        ' sbrDataGuard is called after batReset because it does nothing while bReset is True.
        batReset()
        sbrDataGuard()
        sbrVariable()
        txtShipMethod.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnAdd.Click
        ' The organization-0 list is written only by a global user with the box checked; every
        ' other case writes under the current organization. sbrDataGuard already disables Add for
        ' a non-global user in checked mode at a nonzero organization.
        If chkShipSameHQ.Checked And bGlobalUser Then
            ' The charge box holds a percentage, so it is saved as a fraction: 15 becomes 0.15.
            clsEagle.增運送(0, txtShipMethod.Text, CDec(numShipFee.Text), CDec(nudShipCharge.Value / 100), txtShipNote.Text, EagleClass.ePOP.ALL)
        Else
            clsEagle.增運送(mdiBusinessSuite.ORGANIZATION_ID, txtShipMethod.Text, CDec(numShipFee.Text), CDec(nudShipCharge.Value / 100), txtShipNote.Text, EagleClass.ePOP.ALL)
        End If

        If clsEagle.pbSuccess Then
            With grdShip
                .LoadShip()
                ' After the reload the current row moves to the last row. A grid with no visible
                ' rows is left alone.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With

            ' The boxes are cleared only on success; after a failed add the typed values stay so
            ' they can be corrected.
            batReset()
            sbrDataGuard()
            sbrVariable()
            txtShipMethod.Focus()
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnCorrect.Click
        If chkShipSameHQ.Checked And bGlobalUser Then
            clsEagle.改運送(iShipID, 0, txtShipMethod.Text, CDec(numShipFee.Text), CDec(nudShipCharge.Value / 100), txtShipNote.Text, EagleClass.ePOP.ALL)
        Else
            clsEagle.改運送(iShipID, mdiBusinessSuite.ORGANIZATION_ID, txtShipMethod.Text, CDec(numShipFee.Text), CDec(nudShipCharge.Value / 100), txtShipNote.Text, EagleClass.ePOP.ALL)
        End If

        If clsEagle.pbSuccess Then
            With grdShip
                .LoadShip()
                If .VisibleRowCount > 0 Then _
                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With

            sbrToText_ShipGrid()

            bDataChanged = False
            sbrDataGuard()
            sbrVariable()

            grdShip.Focus()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdShip.psShipMethod & .譯句子("’ will be Deleted permanently!"), _
            MsgBoxStyle.OkCancel, .譯句子("Delete Ship Method"))

            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Deletes the row last copied by sbrToText_ShipGrid. Delete is enabled only when
                ' that method is unused and the HQ restriction does not apply.
                .刪運送(iShipID, EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    With grdShip
                        .LoadShip()
                    End With

                    ' Refills the boxes from whatever row the grid makes current after the reload.
                    sbrToText_ShipGrid()

                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()

                    grdShip.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Data Move Command"
    Private Sub sbrToText_ShipGrid()
        bToTextSub = True

        With grdShip
            ' Copies the grid's current row into its ps, pm, pc and pt properties, which the lines
            ' below read.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Ship Method: ") & .psShipMethod

            iShipID = .piShipID
            bShipUsed = clsEagle.查運送已使用(iShipID)

            txtShipMethod.Text = .psShipMethod
            numShipFee.Text = CStr(Format(.pmShipFee, sCurrencyFormat))
            With nudShipCharge
                .Text = CStr(0)
                ' The stored fraction is shown as a percentage: 0.15 shows as 15.
                .Value = grdShip.pcShipCharge * 100
            End With

            txtShipNote.Text = .ptShipNote
        End With

        ' Leaves the form unchanged after a fill. sbrDataGuard is skipped while bToTextSub is
        ' True, so callers run it afterward.
        bDataChanged = False
        bToTextSub = False
    End Sub

    Private Function fxDataError() As Boolean
        ' A blank or all-space method name, or an error state in either number box, makes the
        ' entry invalid. Otherwise the function returns its default False.
        If Trim(txtShipMethod.Text) = "" Or _
        numShipFee.IsError _
  Or nudShipCharge.IsError _
  Then
            fxDataError = True
        End If
    End Function

    Private Sub sbrDataGuard()
        ' Button states are computed only after load, and never during a fill or reset. A
        ' non-global user in same-as-HQ mode at a nonzero organization gets all three buttons
        ' disabled.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iShipID <= 0 Then
                If fxDataError() Or (chkShipSameHQ.Checked And mdiBusinessSuite.ORGANIZATION_ID <> 0 And Not bGlobalUser) Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                If fxDataError() Or (chkShipSameHQ.Checked And mdiBusinessSuite.ORGANIZATION_ID <> 0 And Not bGlobalUser) Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If

                ' A method already in use can still be corrected but cannot be deleted.
                If bShipUsed Or (chkShipSameHQ.Checked And mdiBusinessSuite.ORGANIZATION_ID <> 0 And Not bGlobalUser) Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub

#End Region
End Class
