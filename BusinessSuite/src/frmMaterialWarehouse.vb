' Lets the user pick a physical material, view its warehouse in/out records for the current data
' period, and add, correct or delete a stock movement. Every selection event runs the same chain.
' sbrToText_MaterialGrid reads the selected material into iMaterialID.
' batReload_grdWarehouseByMaterial_LastRow then reloads that material's records and moves to the
' last row. sbrToText_WarehouseGrid copies that row into the edit controls, and sbrDataGuard
' enables or locks the inputs and buttons. bNotInitialize keeps handlers idle until Load finishes
' its first fill. bToTextSub stops the change handlers from reacting while code fills controls.
' bDataChanged records user edits, so closing asks before discarding them.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmMaterialWarehouse
    'Warehouse Item Window
    '1. Waerhouse增領料 or Adjust庫存
    '   1.1 選 子/父類別, 只顯示材料, 不要顯示服務/離職員工
    '   1.2 讀 選項
    '   1.3 輸 材料 及 倉庫 資料
    '   1.4 Click 材料, 作 Binding 的 DS, 同時, 下面的 HeadingTitle 會讀到顯
    '   1.5 讀 材料時間內 之 倉庫資料
    '   1.6 捉 系統時間(日期)   dy
    'c = 有改數, 按增加...加單行
    '按修正...改詳細
    '按刪除, 刪單行

    Private clsEagle As New EagleClass
    ''' <summary>
    ''' Used only in sbrApplyConfig, to get the start and end dates of the current data period for
    ''' the warehouse grid search.
    ''' </summary>
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    ''' <summary>
    ''' Supplies help text for tooltips, the list of container types to scan, and whole-form
    ''' translation.
    ''' </summary>
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Set only by sbrToText_MaterialGrid. Zero or less means no material, so sbrDataGuard locks
    ''' editing and the warehouse reload searches with -1.
    ''' </summary>
    Private iMaterialID As Integer      '被選擇中的材料
    ''' <summary>
    ''' Taken from the current warehouse row. A value above zero means the material has at least one
    ''' record, and Correct and Delete act on that row.
    ''' </summary>
    Private iWarehouseID As Integer     '非新增時是 WarehouseID 用作 Update
    ''' <summary>
    ''' Balance before the current row's movement. For example, balance 50, in 20 and out 5 gives 50
    ''' + 5 - 20 = 35. fxOutOfLastBalance compares against it.
    ''' </summary>
    Private dLastBalance As Decimal
    ''' <summary>
    ''' Date of the current warehouse row. When dates must be in sequence, Add is disabled if the
    ''' picker date is earlier than this.
    ''' </summary>
    Private yWarehouseDate As Date
    Private bDataChanged As Boolean       'Adjust quantity = True, rewrite stock = False
    ''' <summary>
    ''' Read from the organization option. It raises the date picker's MinDate and blocks Add for
    ''' earlier dates.
    ''' </summary>
    Private bDateMustSequent As Boolean
    ''' <summary>
    ''' Built as "n" plus the configured decimal count, so an option of 2 gives "n2" and 1234.5 is
    ''' shown with two decimals and group separators.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sDateFormat As String
    Private sTEMP As String
    ''' <summary>
    ''' False until Load has filled both grids. Grid, combo and quantity handlers test it, and
    ''' sbrDataGuard does nothing while it is False.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' bCellChange is set by the CurrentCellChanged handlers so the MouseUp that follows the same
    ''' click does not refresh a second time. MouseUp and Leave clear it.
    ''' </summary>
    Private bDisconCheck, bCellChange As Boolean
    ''' <summary>
    ''' sbrDataGuard does nothing while this is True.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' True only while a sbrToText_ routine copies grid values into controls. The resulting
    ''' TextChanged and ValueChanged events then neither mark data as changed nor run the guard.
    ''' </summary>
    Private bToTextSub As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Field-level loop variables for sbrControlSetting and the recursive sbrScanControl.
    ''' </summary>
    Private ctlForm As Control, ctlContainer As Control
    Private MDI As New mdiBusinessSuite()

#Region "Savior of data"

    ''' <summary>
    ''' Acts only in design mode, where it writes the category, material id, warehouse id, employee
    ''' and organization into the window title.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Cat:" & fcbCategoryWithMaterial.SelectedValue & _
            "  Mat:" & iMaterialID & _
            "  WID:" & iWarehouseID & _
            "   Emp:" & mdiBusinessSuite.EMPLOYEE_ID & _
            "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, which hands the quantity and date formats read here to the
    ''' date picker and warehouse grid.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            ' CBool converts the stored option text, so a value that is not boolean-like raises an
            ' InvalidCastException here.
            bDateMustSequent = CBool(.取選擇值("chkInventoryDateMustSequent", mdiBusinessSuite.ORGANIZATION_ID))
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
    ''' Configures connection and filters for the category combo and both grids. Only the combo
    ''' loads its data here; the material and warehouse grids are loaded later, from Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteWarehouseDate.CustomFormat = sDateFormat

        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameWithMaterial
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameWithMaterial
            .LoadDataSet()
        End With

        With Me.grdMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.NoColumn

            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' Intangible items are excluded, so the grid lists only materials that can hold stock.
            .FindByIntangibleItem = EagleControlLibrary.MaterialGrid.eBoolean.No
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.NoColumn
        End With

        With Me.grdWarehouse
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto

            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            ' Warehouse records are searched only between the start and end dates of the current
            ' data period.
            .FindFromWarehouseDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillWarehouseDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastRecord = True
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
        End With
    End Sub

    ''' <summary>
    ''' Each top-level control goes through sbrScanControl, which recurses into children, so nested
    ''' controls also get tooltips.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Tooltip text is the help entry for this form name and control name, passed through
            ' translation.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Matching uses the exact runtime type, so a control whose type only derives from a
            ' listed container type is not recursed into.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region "Event Handle"

    ''' <summary>
    ''' Order matters: options, config, tooltips, translation, material load and filter, read the
    ''' material, then load its warehouse records. Only after that is bNotInitialize set, so events
    ''' raised during setup are ignored.
    ''' </summary>
    Private Sub frmMaterialWarehouse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        Me.grdMaterial.LoadMaterial()
        batView_grdMaterial_ByCategoryMaterialDiscon()
        sbrToText_MaterialGrid()

        batReload_grdWarehouseByMaterial_LastRow()
        ' Must be True before sbrDataGuard below, or the guard would leave every control in its
        ' designer state.
        bNotInitialize = True
        sbrToText_WarehouseGrid()
        bDataChanged = False

        sbrDataGuard()
        sbrVariable()
        Me.grdMaterial.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved edits the user gets a Yes/No prompt (style 4), and No cancels the close. The
    ''' form name leaves FORM_OPEN_ARRAYLIST only when the close goes ahead.
    ''' </summary>
    Private Sub frmMaterialWarehouse_Closing(ByVal sender As Object, _
                    ByVal e As System.ComponentModel.CancelEventArgs) _
                    Handles MyBase.Closing

        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), 4, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    '  部分 Change Event

    Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged
        ' Runs the full refresh chain only after initialization and while the grid reports
        ' NotLoadDataSet. Material, then warehouse reload, then controls, then guard.
        If grdMaterial.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True

            sbrToText_MaterialGrid()
            batReload_grdWarehouseByMaterial_LastRow()
            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdMaterial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp
        ' Refreshes only when the click did not already raise CurrentCellChanged, for example a
        ' click on the row that is already current.
        If bCellChange = False Then
            sbrToText_MaterialGrid()
            batReload_grdWarehouseByMaterial_LastRow()
            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub


    ''' <summary>
    ''' A change of warehouse row re-reads only that row. The material and the loaded records stay
    ''' as they are.
    ''' </summary>
    Private Sub grdWarehouse_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.CurrentCellChanged
        If Me.grdWarehouse.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True

            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdWarehouse_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdWarehouse.MouseUp
        If bCellChange = False Then
            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Re-applies the automatic column layout after a resize, but only once the form is
    ''' initialized.
    ''' </summary>
    Private Sub grdWarehouse_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.SizeChanged
        With grdWarehouse
            If bNotInitialize = True Then
                .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
            End If
        End With
    End Sub

    Private Sub grdMaterial_Warehouse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles grdMaterial.Leave, grdWarehouse.Leave     '離開時
        ' Clearing the flag on leave stops a leftover True from swallowing the next MouseUp
        ' refresh.
        bCellChange = False
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        ' Only changes the combo reports as NotSystemChange, made after initialization, re-filter
        ' the material grid and run the refresh chain.
        If fcbCategoryWithMaterial.NotSystemChange = True And bNotInitialize = True Then
            batView_grdMaterial_ByCategoryMaterialDiscon()
            sbrToText_MaterialGrid()
            batReload_grdWarehouseByMaterial_LastRow()
            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the grid handlers this has no initialization check. sbrDataGuard still does nothing
    ''' before Load finishes.
    ''' </summary>
    Private Sub chkDiscon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconMaterial.CheckedChanged
        bDisconCheck = True
        batView_grdMaterial_ByCategoryMaterialDiscon()
        sbrToText_MaterialGrid()
        batReload_grdWarehouseByMaterial_LastRow()
        sbrToText_WarehouseGrid()
        bDisconCheck = False

        sbrDataGuard()
        sbrVariable()
    End Sub


    ''' <summary>
    ''' While locked, sbrToText_WarehouseGrid does not overwrite the reference, so one reference
    ''' number carries over to each new entry.
    ''' </summary>
    Private Sub chkLockReferenceNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockReferenceNo.CheckedChanged
        If chkLockReferenceNo.Checked = True Then
            txtWarehouseReference.ReadOnly = True
        Else
            txtWarehouseReference.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke re-filters the material grid and reloads the selected material's warehouse
    ''' records.
    ''' </summary>
    Private Sub txtSearchMaterial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
        batView_grdMaterial_ByCategoryMaterialDiscon()

        sbrToText_MaterialGrid()
        batReload_grdWarehouseByMaterial_LastRow()
        sbrToText_WarehouseGrid()
        sbrDataGuard()

        sbrVariable()
    End Sub

    ''' <summary>
    ''' Handles both quantity boxes. Re-running the guard on each keystroke keeps Add and Correct in
    ''' step with the typed values.
    ''' </summary>
    Private Sub numMaterialQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialIn.TextChanged, numMaterialOut.TextChanged
        If bNotInitialize = True And bToTextSub = False Then
            If iMaterialID > 0 Then
                bDataChanged = True
            End If

            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Setting Text raises TextChanged, so reformatting can mark data as changed. With "n2", "5"
    ''' becomes "5.00".
    ''' </summary>
    Private Sub numMaterialIn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialIn.LostFocus
        If numMaterialIn.IsNumber = True Then
            numMaterialIn.Text = Format(CDec(numMaterialIn.Text), sMaterialQuantityFormat)
        End If
    End Sub

    Private Sub numMaterialOut_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialOut.LostFocus
        If numMaterialOut.IsNumber = True Then
            numMaterialOut.Text = Format(CDec(numMaterialOut.Text), sMaterialQuantityFormat)
        End If
    End Sub

    ''' <summary>
    ''' The date feeds the sequence check in sbrDataGuard, so the guard is re-run here.
    ''' </summary>
    Private Sub dteWarehouseDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteWarehouseDate.ValueChanged
        If bNotInitialize = True And bToTextSub = False And iMaterialID > 0 Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Reference and note affect no button state, so only the changed flag is set and the guard is
    ''' not run.
    ''' </summary>
    Private Sub Particular_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarehouseReference.TextChanged, _
    txtWarehouseNote.TextChanged
        If bNotInitialize = True And bToTextSub = False And iMaterialID > 0 Then
            bDataChanged = True
        End If
    End Sub

    ' Context Menu
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' If the dialog returns new text, the affected controls are re-labelled and clsEagle picks
        ' up the translation set again. On reverse, the grid style and every form label are
        ' re-applied.
        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    Me.grdWarehouse.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub


    ''' <summary>
    ''' The name panel shows the warehouse grid's material name and falls back to the material
    ''' grid's name when that is blank. The status panel is filled only when the warehouse grid has
    ''' rows.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp
        Dim pnlName, pnlStatus1 As StatusBarPanel
        With frm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            pnlName = .pnlName
            If Me.grdWarehouse.psMaterialNameNo = "" Then
                pnlName.Text = Me.grdMaterial.psItemNameNo
            Else
                pnlName.Text = Me.grdWarehouse.psMaterialNameNo
            End If
            pnlName = Nothing

            If Me.grdWarehouse.VisibleRowCount > 0 Then
                pnlStatus1 = .pnlStatus1
                If grdWarehouse.pbOldRecord = True Then
                    pnlStatus1.Text = clsEagle.譯句子("Old record")
                Else
                    pnlStatus1.Text = clsEagle.譯句子("Latest record")
                End If
                pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Edit old record")
                pnlStatus1 = Nothing
            End If

            .ShowDialog()
        End With
    End Sub

#End Region

#Region " Datagrid Happy "

    ''' <summary>
    ''' Pushes the combo's category, the search text and the discontinued checkbox into the material
    ''' grid's view filters.
    ''' </summary>
    Private Sub batView_grdMaterial_ByCategoryMaterialDiscon()
        With Me.grdMaterial
            .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
            .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            If chkDisconMaterial.Checked = True Then
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.Yes
            Else
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.No
            End If
        End With
    End Sub


    Private Sub batReload_grdWarehouseByMaterial_LastRow()
        With Me.grdWarehouse
            ' With no material selected the search id becomes -1 instead of 0.
            If iMaterialID = 0 Then
                .FindByMaterialID = -1
            Else
                .FindByMaterialID = iMaterialID
            End If

            .LoadWarehouse()
            ' Without this check an empty grid would be given row index -1.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
        End With
    End Sub

#End Region

#Region " Button Events "

    ''' <summary>
    ''' Both quantities become zero, which fxDataError treats as an error, so Add and Correct stay
    ''' disabled until a quantity is typed. bDataChanged is cleared after the text changes have set
    ''' it.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        txtWarehouseReference.ResetText()
        numMaterialIn.Text = Format(0, sMaterialQuantityFormat)
        numMaterialOut.Text = Format(0, sMaterialQuantityFormat)
        txtWarehouseNote.ResetText()

        bDataChanged = False
        sbrDataGuard()
        Me.grdMaterial.Focus()
    End Sub

    ''' <summary>
    ''' CDec would throw on non-numeric text. sbrDataGuard keeps Add disabled whenever fxDataError
    ''' reports such input. If pbSuccess is False, the entries stay on screen.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            .增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
                dteWarehouseDate.Value, CDec(numMaterialIn.Text), CDec(numMaterialOut.Text), _
                txtWarehouseReference.Text, txtWarehouseNote.Text, _
                bDateMustSequent, EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batReload_grdWarehouseByMaterial_LastRow()
                sbrToText_WarehouseGrid()

                bDataChanged = False
                sbrDataGuard()
                Me.grdMaterial.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Acts on the current row through iWarehouseID. Unlike Add, no date-sequence flag is passed.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            .改材料倉庫(iWarehouseID, iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
            dteWarehouseDate.Value, CDec(numMaterialIn.Text), CDec(numMaterialOut.Text), _
            txtWarehouseReference.Text, txtWarehouseNote.Text, _
             EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batReload_grdWarehouseByMaterial_LastRow()
                sbrToText_WarehouseGrid()

                bDataChanged = False
                sbrDataGuard()
                Me.grdMaterial.Focus()
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Style 1 gives OK/Cancel. The prompt shows the row's date and the reference now in
            ' the text box.
            mbrOkCancel = MsgBox(.譯句子("Warehouse Date: ") & Me.grdWarehouse.pyWarehouseDate & vbCr & .譯句子("Reference No.: ") & Me.txtWarehouseReference.Text & vbCr & .譯句子("will be Deleted permanently!"), 1, .譯句子("Delete Material Warehouse"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪材料倉庫(iWarehouseID, iMaterialID, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    Me.batReload_grdWarehouseByMaterial_LastRow()
                    Me.sbrToText_WarehouseGrid()
                    Me.bDataChanged = False
                    sbrDataGuard()
                    Me.grdMaterial.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' After a change the material grid reloads and gets the category and search filters again. The
    ''' discontinued filter is not re-applied here.
    ''' </summary>
    Private Sub btnEditMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMaterial.Click
        Dim frm As New frmBasicItem
        With frm
            .Icon = Me.Icon
            .reItemType = frmBasicItem.eItemType.Material
            .ShowDialog()
        End With

        If frm.rbChanged = True Then
            With Me.grdMaterial
                .LoadMaterial()
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            End With

            sbrToText_MaterialGrid()
            batReload_grdWarehouseByMaterial_LastRow()
            sbrToText_WarehouseGrid()

            sbrDataGuard()
            sbrVariable()
            Me.grdMaterial.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Translate DS to Textbox "

    ''' <summary>
    ''' Must run before batReload_grdWarehouseByMaterial_LastRow, because the reload searches by the
    ''' iMaterialID set here. Any unsaved entry is dropped by clearing bDataChanged.
    ''' </summary>
    Private Sub sbrToText_MaterialGrid()
        bToTextSub = True
        With grdMaterial
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Material: ") & .psItemNameNo
            iMaterialID = .piMaterialID

            pnlMaterialNameNo.Text() = clsEagle.譯縮寫("Selected Material : ") & .psItemNameNo
            pnlUnit.Text() = clsEagle.譯縮寫("Unit : ") & .psUnitSign
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrToText_WarehouseGrid()
        bToTextSub = True
        With grdWarehouse
            .TransferToVariable()
            Me.grdWarehouse.CaptionText = clsEagle.譯句子("Warehouse Stock: ") & .psMaterialNameNo
            iWarehouseID = .piWarehouseID
            yWarehouseDate = .pyWarehouseDate

            ' A sequence floor is used only when there are rows, sequencing is on and the current
            ' row is the latest. Otherwise a fixed early floor applies.
            If Me.grdWarehouse.VisibleRowCount > 0 And bDateMustSequent = True And .pbOldRecord = False Then
                Me.dteWarehouseDate.MinDate = clsEagle.取材料倉庫_上最後庫存日(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
            Else
                Me.dteWarehouseDate.MinDate = New System.DateTime(2000, 1, 1)
            End If

            If chkLockReferenceNo.Checked = False Then
                txtWarehouseReference.Text = .psWarehouseReference
            End If

            numMaterialBalance.Text() = Format(.pdMaterialBalance, sMaterialQuantityFormat)
            numMaterialIn.Text() = Format(.pdMaterialIn, sMaterialQuantityFormat)
            numMaterialOut.Text() = Format(.pdMaterialOut, sMaterialQuantityFormat)
            ' This backs out the row's own movement. Balance 50, out 5 and in 20 gives 35.
            dLastBalance = .pdMaterialBalance + .pdMaterialOut - .pdMaterialIn

            txtWarehouseNote.Text() = .ptWarehouseNote

            ' An old record shows its own date. The latest record shows the later of its date and
            ' today, so a row dated yesterday shows today, and a future-dated row keeps its date.
            If .pbOldRecord = True Then
                dteWarehouseDate.Value() = .pyWarehouseDate
            Else
                If .pyWarehouseDate > Today Then
                    dteWarehouseDate.Value() = .pyWarehouseDate
                Else
                    dteWarehouseDate.Value() = Today
                End If
            End If

            pnlMaterialNameNo.Text() = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
            pnlUnit.Text() = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region " Add & Correct Guard "

    ''' <summary>
    ''' True when either box is non-numeric or overflowing, or both are zero. In 0 and out 0 is an
    ''' error; in 0 and out 3 is not.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If numMaterialIn.NotNumber = True Or numMaterialIn.IsOverflow = True Or numMaterialOut.NotNumber = True Or numMaterialOut.IsOverflow = True Or (numMaterialIn.IsZero = True And numMaterialOut.IsZero = True) Then Return True

        Return False
    End Function

    Private Function fxOutOfLastBalance() As Boolean
        ' Checks a correction of the current row. With a last balance of 35, out 40 and in 0 gives
        ' 40 > 35, so Correct is disabled.
        If CDec(numMaterialOut.Text) - CDec(numMaterialIn.Text) > dLastBalance Then Return True

        Return False
    End Function


    Private Function fxOutOfStock() As Boolean
        ' Checks a new entry against the balance shown. Balance 50 with out 60 and in 0 gives 60 >
        ' 50, so Add is disabled.
        If CDec(numMaterialOut.Text) - CDec(numMaterialIn.Text) > CDec(numMaterialBalance.Text) Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Three states: no material, so all input is locked; material with records, where only the
    ''' latest row is editable; material without records, where only stock-in can be added.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If iMaterialID <= 0 Then    'A  未有選擇任何料
                Me.dteWarehouseDate.Enabled = False
                Me.numMaterialIn.ReadOnly = True
                Me.numMaterialOut.ReadOnly = True
                Me.btnAdd.Enabled = False
                Me.btnCorrect.Enabled = False
                Me.btnDelete.Enabled = False
            Else    ' 已選擇料
                If iWarehouseID > 0 Then    ' 選擇了料 and 已有 warehouse data
                    ' On the latest row, Delete is enabled whatever the typed values are. Add and
                    ' Correct each depend on their own checks.
                    If grdWarehouse.pbOldRecord = False Then    '是最後一行
                        Me.dteWarehouseDate.Enabled = True
                        Me.numMaterialIn.ReadOnly = False
                        Me.numMaterialOut.ReadOnly = False
                        Me.btnDelete.Enabled = True
                        If fxDataError() = False Then
                            ' The picker's date part is compared with yWarehouseDate, which may
                            ' carry a time. An equal day with a later stored time therefore still
                            ' blocks Add.
                            If fxOutOfStock() = True Or (bDateMustSequent = True And dteWarehouseDate.Value.Date < yWarehouseDate) Then
                                Me.btnAdd.Enabled = False
                            Else
                                Me.btnAdd.Enabled = True
                            End If

                            If fxOutOfLastBalance() = True Then
                                Me.btnCorrect.Enabled = False
                            Else
                                Me.btnCorrect.Enabled = True
                            End If
                        Else
                            Me.btnAdd.Enabled = False
                            Me.btnCorrect.Enabled = False
                        End If
                    Else    '是old record??
                        ' Rows other than the latest can be viewed but not edited, added to or
                        ' deleted.
                        Me.dteWarehouseDate.Enabled = False
                        Me.numMaterialIn.ReadOnly = True
                        Me.numMaterialOut.ReadOnly = True
                        Me.btnAdd.Enabled = False
                        Me.btnCorrect.Enabled = False
                        Me.btnDelete.Enabled = False
                    End If
                Else    '選擇了料, 但未有任何記錄的禁制她
                    ' With no records yet there is no stock, so Out is read-only and only an In
                    ' amount can be added. Correct and Delete have no row to act on.
                    Me.dteWarehouseDate.Enabled = True
                    Me.numMaterialIn.ReadOnly = False
                    Me.numMaterialOut.ReadOnly = True
                    If fxDataError() = False Then
                        Me.btnAdd.Enabled = True
                    Else
                        Me.btnAdd.Enabled = False
                    End If

                    Me.btnCorrect.Enabled = False
                    Me.btnDelete.Enabled = False
                End If
            End If
        End If
    End Sub

#End Region

End Class
