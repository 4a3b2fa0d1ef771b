' Maintains the department list: it shows departments in a grid and lets the user add, rename or
' delete one through two text boxes. Load applies the shared mdiBusinessSuite settings to the
' helper objects and the grid, loads the grid, and then copies the current row into the text
' boxes. Grid selection and the add, correct and delete commands each run
' sbrToText_DepartmentGrid, then sbrDataGuard to set the buttons, then sbrVariable. The flags
' bNotInitialize, bToTextSub and bReset stop change tracking and button updates while the form
' itself writes to the text boxes. bDataChanged decides whether closing asks about unsaved edits.
Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic.MsgBoxStyle
Public Class frmDepartment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region ""


    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' ID of the department shown in the text boxes; 0 puts sbrDataGuard into add mode, and
    ''' btnNext_Click sets it that way.
    ''' </summary>
    Private iDepartmentID As Short
    ''' <summary>
    ''' False until Load has filled the grid, so grid and text events raised during loading and
    ''' translation are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set when the current cell changes, so the MouseUp from the same click does not copy the row
    ''' a second time; MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only while btnNext_Click clears the text boxes, so their TextChanged handlers do not
    ''' mark the data as changed.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' True while sbrToText_DepartmentGrid writes the text boxes, which blocks change tracking and
    ''' sbrDataGuard during the copy.
    ''' </summary>
    Private bToTextSub As Boolean
    Private bDepartmentUsed As Boolean
    ''' <summary>
    ''' Set by user edits to either text box and cleared after each load, reset or successful save;
    ''' Closing checks it.
    ''' </summary>
    Private bDataChanged As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    
    Private MDI As New mdiBusinessSuite


#End Region

#Region " 公用程式 "


    ''' <summary>
    ''' Shows the current ID and used flag in the title bar only when mdiBusinessSuite.DESIGN is
    ''' set.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "DepID:" & iDepartmentID & "  UsedD:" & bDepartmentUsed
        End If
    End Sub

    ''' <summary>
    ''' Load calls this first, so later calls on clsEagle and clsMDI get the server, credentials and
    ''' translation dataset.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserId = mdiBusinessSuite.USER_ID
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
    ''' Gives the grid the same connection settings before Load calls LoadDepartment.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With grdDepartment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserId = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.DepartmentGrid.eGridStyle.FullList_Auto
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets each control's tooltip from 載幫助, keyed by form name and control name, and passes it
    ''' through 譯句子. It recurses only into controls whose type is listed in clsMDI.ContainerType, so
    ''' children of other controls get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If System.Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub


#End Region

#Region " 表單事件 "


    ''' <summary>
    ''' The order matters here. bNotInitialize becomes True only after LoadDepartment, so cell
    ''' changes raised by the load are ignored. bDataChanged is cleared after the first copy, and
    ''' sbrDataGuard then sets the buttons for that row.
    ''' </summary>
    Private Sub frmDepartmentEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdDepartment.LoadDepartment()
        bNotInitialize = True
        Call sbrToText_DepartmentGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    ''' <summary>
    ''' Answering No cancels the close and keeps the form's name in FORM_OPEN_ARRAYLIST. Any other
    ''' path removes the name.
    ''' </summary>
    Private Sub frmDepartmentEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else : mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else : mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub


#End Region

#Region " 表格 "


    Private Sub grdDepartment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDepartment.CurrentCellChanged
        ' Acts only once the form is initialized and the grid reports NotLoadDataSet. It sets
        ' bCellChange so that the MouseUp for this click is skipped.
        If grdDepartment.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_DepartmentGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdDepartment_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDepartment.MouseUp
        ' Covers clicks that do not move the current cell. For example, clicking the selected row
        ' again copies it back into the text boxes, which drops unsaved edits and clears
        ' bDataChanged.
        If Not bCellChange Then
            Call sbrToText_DepartmentGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdDepartment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDepartment.SizeChanged
        With grdDepartment
            ' Reapplies the auto column style after initialization, so the column layout follows
            ' the grid's new size.
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.DepartmentGrid.eGridStyle.FullList_Auto
        End With
    End Sub

    Private Sub grdDepartment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDepartment.Leave
        ' Clears a flag left set by keyboard navigation, which raises no MouseUp, so the next
        ' click is not swallowed.
        bCellChange = False
    End Sub


#End Region

#Region " 文字匣 "

    Private Sub txtDepartmentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepartmentName.TextChanged
        ' Reruns sbrDataGuard because whether Add and Correct are enabled depends on whether the
        ' name is blank.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub txtDepartmentNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDepartmentNote.TextChanged
        ' The note does not affect any button, so only the changed flag is set.
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

#End Region

#Region " 命令鈕 "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Switches to add mode. The boxes are cleared under bReset, and sbrDataGuard runs after
        ' bReset is cleared, so with an empty name all three edit buttons end up disabled.
        bReset = True
        iDepartmentID = 0
        txtDepartmentName.ResetText()
        txtDepartmentNote.ResetText()
        bDepartmentUsed = False
        bDataChanged = False
        bReset = False
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        clsEagle.增部門(txtDepartmentName.Text, txtDepartmentNote.Text, EagleClass.ePOP.ALL)
        ' The grid reloads only if pbSuccess is set; otherwise the typed text and bDataChanged
        ' stay as they are.
        If clsEagle.pbSuccess Then
            With grdDepartment
                .LoadDepartment()
                ' Selects the last row, but only when the reloaded grid shows at least one row.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            Call sbrToText_DepartmentGrid()
            bDataChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        clsEagle.改部門(iDepartmentID, txtDepartmentName.Text, txtDepartmentNote.Text, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            With grdDepartment
                .LoadDepartment()
                ' Passes the old RowIndex and the last row index to 修超出為正整數 and selects the row it
                ' returns.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            Call sbrToText_DepartmentGrid()
            bDataChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdDepartment.psDepartmentName & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Department"))
            ' Deletes only after OK and reloads only on success. No row is selected afterward, so
            ' the grid's own current row is copied.
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪部門(iDepartmentID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    With grdDepartment
                        .LoadDepartment()
                    End With
                    Call sbrToText_DepartmentGrid()
                    bDataChanged = False
                    Call sbrDataGuard()
                    Call sbrVariable()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


#End Region

#Region " 資料移交 "


    ''' <summary>
    ''' TransferToVariable fills the grid's ps and pi properties from its current row, and they are
    ''' then copied here. 查部門已使用 is queried for every row shown, and bDataChanged ends False.
    ''' </summary>
    Private Sub sbrToText_DepartmentGrid()
        bToTextSub = True
        With grdDepartment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Department: ") & .psDepartmentName
            iDepartmentID = .piDepartmentID
            bDepartmentUsed = clsEagle.查部門已使用(iDepartmentID)
            txtDepartmentName.Text = .psDepartmentName
            txtDepartmentNote.Text = .ptDepartmentNote
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub


#End Region

#Region " 數據保安 "


    Private Sub sbrDataGuard()
        ' Example: ID 5 with name "Sales" that is in use gives Add off, Correct on and Delete off.
        ' ID 0 with a name of spaces trims to "", so Add, Correct and Delete are all off.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iDepartmentID > 0 Then 'SET Change Department Mode
                btnAdd.Enabled = False
                If Trim$(txtDepartmentName.Text) = "" Then
                    btnCorrect.Enabled = False
                Else : btnCorrect.Enabled = True
                End If
                If bDepartmentUsed Then
                    btnDelete.Enabled = False
                Else : btnDelete.Enabled = True
                End If
            Else 'SET Add New Department Mode
                If Trim$(txtDepartmentName.Text) = "" Then
                    btnAdd.Enabled = False
                Else : btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            End If
        End If
    End Sub


#End Region

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel

        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Changes are applied only when the dialog returns new text. Translate is then
            ' reassigned so clsEagle uses the updated dataset. When rbReverse is set, the grid's
            ' columns are also rebuilt and the whole form is translated again.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdDepartment.ShowColumn = EagleControlLibrary.DepartmentGrid.eGridStyle.FullList_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChange.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' Looks up help with the form name as both keys, then shows the title and note in a
            ' modal dialog that is disposed afterward.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub

End Class
