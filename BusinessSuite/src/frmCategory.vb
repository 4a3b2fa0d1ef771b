' Edits the categories listed in grdCategory. Selecting a row copies its ID, name and note into
' the text boxes through sbrToText_CategoryGrid. sbrDataGuard then enables Add, Correct or Delete
' according to whether an ID is loaded, whether the name is blank and whether the category is in
' use. The flags bNotInitialize, bReset and bToTextSub keep the TextChanged handlers and the guard
' idle while the form loads, clears or fills the boxes itself, so only user edits set
' bDataChanged. Add, Correct and Delete call clsEagle and, when pbSuccess is true, reload the grid
' and refill the boxes.
Imports Microsoft.VisualBasic.ControlChars
Imports EagleControlLibrary

Public Class frmCategory
    Inherits System.Windows.Forms.Form

#Region "Public and private declaration"
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' ID of the category shown in the text boxes; 0 after btnNext, and sbrDataGuard treats any
    ''' value of 0 or less as no saved category.
    ''' </summary>
    Private iCategoryID As Short
    ''' <summary>
    ''' Stays False until Load has run LoadCategory; while False, the grid, text and guard handlers
    ''' do nothing, so events raised during loading are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so the MouseUp that follows does not refresh a second time;
    ''' cleared by MouseUp and Leave.
    ''' </summary>
    Private bCellChange As Boolean
    Private bReset As Boolean
    ''' <summary>
    ''' True only while sbrToText_CategoryGrid writes the text boxes, so those writes are not
    ''' counted as user changes.
    ''' </summary>
    Private bToTextSub As Boolean
    Private bCategoryUsed As Boolean
    Private bDataChanged As Boolean

    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control

#End Region

#Region "Form_LOAD and Help function"

    ''' <summary>
    ''' Shows the current ID and used flag in the title bar only when mdiBusinessSuite.DESIGN is
    ''' True.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "CatID:" & iCategoryID & "  UsedD:" & bCategoryUsed
        End If
    End Sub

    ''' <summary>
    ''' Copies the shared connection settings into clsEagle and clsMDI; Load runs this before any
    ''' call that uses them.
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
    ''' The grid needs the same connection settings before LoadCategory is called in Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With grdCategory
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = CategoryGrid.eGridStyle.FullList_Auto
        End With

    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Recursive: sets this control's tooltip from clsMDI help text and, when its type is listed in
    ''' clsMDI.ContainerType, repeats for each child control.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Call Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: settings are applied before LoadCategory, and bNotInitialize is set only
    ''' afterwards so grid events raised while loading are skipped. The first row is then copied to
    ''' the boxes and the buttons are set.
    ''' </summary>
    Private Sub frmCategoryEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        grdCategory.LoadCategory()
        bNotInitialize = True

        Call sbrToText_CategoryGrid()
        bDataChanged = False

        Call sbrDataGuard()
        Call sbrVariable()


    End Sub

    ''' <summary>
    ''' With unsaved edits, answering No cancels the close and keeps the form in
    ''' FORM_OPEN_ARRAYLIST; any other path removes its name from that list.
    ''' </summary>
    Private Sub frmCategoryEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If

    End Sub

#End Region

#Region "grdCategory Event Handle"
    ''' <summary>
    ''' Refreshes only after initialization and when the grid reports NotLoadDataSet, and records
    ''' the change for grdCategory_MouseUp.
    ''' </summary>
    Private Sub grdCategory_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCategory.CurrentCellChanged
        If grdCategory.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True

            Call sbrToText_CategoryGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A click that did not change the cell, such as on the current row, still reloads the boxes;
    ''' the flag is reset for the next click.
    ''' </summary>
    Private Sub grdCategory_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCategory.MouseUp
        If bCellChange = False Then
            Call sbrToText_CategoryGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False

    End Sub

    ''' <summary>
    ''' Reapplies the auto column layout on resize once the form is initialized.
    ''' </summary>
    Private Sub grdCategory_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCategory.SizeChanged
        With grdCategory
            If bNotInitialize = True Then .ShowColumn = CategoryGrid.eGridStyle.FullList_Auto
        End With
    End Sub

    Private Sub grdCategory_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCategory.Leave
        bCellChange = False
    End Sub
#End Region

#Region "txtCategoryName Text Changed and txtCategoryNote Text Changed"

    ''' <summary>
    ''' Name edits mark the data changed and rerun the guard, because Add and Correct depend on
    ''' whether the name is blank.
    ''' </summary>
    Private Sub txtCategoryName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoryName.TextChanged
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True

            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The guard does not read the note, so a note edit only marks the data changed.
    ''' </summary>
    Private Sub txtCategoryNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoryNote.TextChanged
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
        End If

    End Sub

#End Region

#Region "Popup menu click command"

    ''' <summary>
    ''' An empty rsNewText means the dialog made no change; when rbReverse is set, the columns and
    ''' all form controls are translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel

        With frm
            .rfrmScannedForm = Me
            Call .ShowDialog()

            If .rsNewText = "" Then Exit Sub

            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)

            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            If .rbReverse = True Then
                grdCategory.ShowColumn = CategoryGrid.eGridStyle.FullList_Auto
                clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp
        Dim lzyEmpty As Windows.Forms.ListBox.ObjectCollection

        With frm
            Call clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            lzyEmpty = .lstStatus.Items
            lzyEmpty = Nothing

            Call .ShowDialog()
        End With

    End Sub

#End Region

#Region "Button Click Event"

    ''' <summary>
    ''' bReset stops the ResetText calls from marking data changed. Example: after this, ID 0 and an
    ''' empty name leave Add, Correct and Delete all disabled until a name is typed.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        bReset = True

        iCategoryID = 0
        Call txtCategoryName.ResetText()
        Call txtCategoryNote.ResetText()
        bCategoryUsed = False
        bDataChanged = False

        bReset = False

        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    ''' <summary>
    ''' On success the grid is reloaded and its last row is selected, unless no rows are visible.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Call clsEagle.增種類(txtCategoryName.Text, txtCategoryNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            With grdCategory
                .LoadCategory()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            Call sbrToText_CategoryGrid()
            bDataChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' On success the grid is reloaded and the row is chosen by passing the old RowIndex and
    ''' RowCount - 1 to clsNebula.修超出為正整數.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click

        Call clsEagle.改種類(iCategoryID, Me.txtCategoryName.Text, txtCategoryNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            With grdCategory
                .LoadCategory()
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            Call sbrToText_CategoryGrid()
            bDataChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The confirmation quotes the grid's psCategoryName; only OK deletes iCategoryID, and after
    ''' the reload the boxes show the grid's current row.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        With clsEagle
            mbrOkCancel = MsgBox("'" & Me.grdCategory.psCategoryName & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Category"))
            If mbrOkCancel = MsgBoxResult.OK Then
                Call .刪種類(iCategoryID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    With grdCategory
                        Call .LoadCategory()
                    End With
                    Call sbrToText_CategoryGrid()
                    bDataChanged = False
                    Call sbrDataGuard()
                    Call sbrVariable()
                End If
            End If
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub

#End Region

#Region "Sub routine that Guard DataGrid Update"
    ''' <summary>
    ''' TransferToVariable loads the current row into the grid's pi/ps/pt properties, which are then
    ''' read here. clsEagle.查種類已使用 sets bCategoryUsed, which later decides whether Delete is
    ''' enabled.
    ''' </summary>
    Private Sub sbrToText_CategoryGrid()
        bToTextSub = True

        With grdCategory
            Call .TransferToVariable()
            Me.grdCategory.CaptionText = clsEagle.譯句子("Category: ") & .psCategoryName
            iCategoryID = .piCategoryID
            bCategoryUsed = clsEagle.查種類已使用(iCategoryID)
            txtCategoryName.Text = .psCategoryName
            txtCategoryNote.Text = .ptCategoryNote
        End With
        bDataChanged = False

        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Example: ID 5 with name "Tools" and bCategoryUsed True gives Add off, Correct on, Delete
    ''' off. ID 0 with name "  " trims to empty, so all three buttons are off.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If iCategoryID <= 0 Then
                If Trim(txtCategoryName.Text) = "" Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                If Trim(txtCategoryName.Text) = "" Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If
                If bCategoryUsed = True Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If
            End If
        End If

    End Sub

#End Region

End Class
