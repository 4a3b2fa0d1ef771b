''' <summary>
''' Material editor: the organization's materials, each an item (code, name, number, category,
''' unit, intangible) with the organization's own re-order level, note and discontinued flag.
''' </summary>
Public Class frmMaterial

#Region " Form 變數宣告 "

    ''' <summary>
    ''' Forms and helper classes are set up from the shared server, database and login values in
    ''' sbrApplyOption before any read.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' iMaterialID 0 means no material is selected, so the fields describe a new entry; iItemID can
    ''' be above 0 even then, once a typed name and number match an existing item.
    ''' </summary>
    Dim iMaterialID, iItemID As Int32
    ''' <summary>
    ''' These hold the item-code numbering read in sbrApplyOption; batSaveItem numbers a new item
    ''' only when iDigitLen is above 0.
    ''' </summary>
    Dim iPrefixLen, iDigitLen As Int16
    Dim sFirstItemCode, sMaterialQuantityFormat As String
    ''' <summary>
    ''' bNotInitialize turns True only at the end of Load, so the handlers ignore events raised
    ''' while the form is built; bToTextSub and bReset suppress them while code writes the fields;
    ''' bCellChange stops MouseUp from repeating the work of CurrentCellChanged.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bReset, bToTextSub, bDataChanged As Boolean
    ''' <summary>The item typed or picked is already a material of the organization (Add is then refused).</summary>
    Dim bMaterialExist As Boolean
    ''' <summary>
    ''' Set from the saved material in sbrToText_MaterialGrid; while True, Delete stays disabled.
    ''' </summary>
    Dim bMaterialUsed As Boolean
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    ''' <summary>
    ''' The title shows the IDs and flags only when mdiBusinessSuite.DESIGN is set; otherwise the
    ''' call does nothing.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "MatID: " & iMaterialID & "   ItmID: " & iItemID & "   Used: " & bMaterialUsed & "   Exist: " & bMaterialExist
        End If
    End Sub

#End Region

#Region " 讀取設定, 應用設定 "

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The format is "n" plus the organization's decimal setting, so a setting of 2 gives
            ' "n2", and 1234.5 is shown as 1,234.50.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The automatic item code, as the basic item editor uses it.
            .讀自動號碼("Item Code", 0)
            sFirstItemCode = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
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
    ''' Every lookup box and the grid connect with the login credentials; the grid is limited to the
    ''' login organization, and the discontinued filter is applied later in batView_grdMaterial.
    ''' </summary>
    Private Sub sbrApplyConfig()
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

        With fcbCategoryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With fcbUnitSign
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.UnitSign
            .FindByUnitID = -2
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.UnitSign
            .LoadDataSet()
        End With

        With dcbItemName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
            .LoadDistinctData()
        End With

        With dcbItemNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemNo
            .LoadDistinctData()
        End With

        With grdMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.None
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Scanning starts at the form's top-level controls; nested controls are reached by
        ' sbrScanControl.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only controls whose type is listed in clsMDI.ContainerType are descended into, so
            ' children of other controls get no tooltip.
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
    ''' sbrApplyOption must run first, because sMaterialQuantityFormat and the numbering it reads
    ''' are needed by the field transfer and the save.
    ''' </summary>
    Private Sub frmMaterial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdMaterial.LoadMaterial()
        batView_grdMaterial()
        ' Set only after the grid is loaded and filtered, so events from that loading do not reach
        ' the handlers; the transfer and guard after it then act on the first visible row.
        bNotInitialize = True
        sbrToText_MaterialGrid()
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        grdMaterial.Focus()
    End Sub

    ''' <summary>
    ''' The form leaves FORM_OPEN_ARRAYLIST only when it really closes; answering No to the
    ''' unsaved-changes question cancels the close and keeps the entry.
    ''' </summary>
    Private Sub frmMaterial_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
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

#Region " MaterialGrid "

    Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged
        ' Cell changes during a grid load, or before Load finishes, are ignored.
        If grdMaterial.NotLoadDataSet And bNotInitialize Then
            ' Marks that this click's row change is handled, so the MouseUp that follows skips a
            ' second transfer.
            bCellChange = True
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdMaterial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp
        ' A click that stays on the current row raises no cell change, so MouseUp does the
        ' transfer itself; the flag is then cleared for the next click.
        If Not bCellChange Then
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdMaterial_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.SizeChanged
        If bNotInitialize Then grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
    End Sub

    Private Sub grdMaterial_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.Leave
        ' A row change made by keyboard leaves bCellChange True with no MouseUp; clearing it here
        ' keeps the next click from being skipped.
        bCellChange = False
    End Sub

    Private Sub Filter_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged, _
    txtSearchMaterialNameNo.TextChanged, chkShowDisconMaterial.CheckedChanged
        ' NotSystemChange lets programmatic changes to the category box through without
        ' refiltering.
        If bNotInitialize And fcbCategoryWithMaterial.NotSystemChange Then
            batView_grdMaterial()
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " 改動 "

    ''' <summary>
    ''' Picking a name and number that an item already has takes that item: its unit, category and
    ''' code are shown, and Add is refused when it is already a material here.
    ''' </summary>
    Private Sub dcbItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.SelectedIndexChanged, _
    dcbItemNo.SelectedIndexChanged
        ' The lookup runs only for a new entry; on a selected material, changing the name or
        ' number just marks the data changed.
        If bNotInitialize And Not bReset And Not bToTextSub And dcbItemName.NotSystemChange And dcbItemNo.NotSystemChange Then
            If iMaterialID = 0 Then sbrLookupItem()
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' These are the fields that fxDataError checks, so each change re-evaluates the buttons.
    ''' </summary>
    Private Sub Mandate_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.TextChanged, dcbItemNo.TextChanged, _
    fcbUnitSign.SelectedIndexChanged, numMaterialLevel.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' These fields are not checked by fxDataError, so they only mark the data changed.
    ''' </summary>
    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.TextChanged, fcbCategoryName.SelectedIndexChanged, _
    chkIntangibleItem.CheckedChanged, txtMaterialNote.TextChanged, chkDisconMaterial.CheckedChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    Private Sub numMaterialLevel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialLevel.LostFocus
        ' Text that is not a number is left as typed; with "n2", typing 5 becomes 5.00 when focus
        ' leaves.
        If numMaterialLevel.IsNumber Then numMaterialLevel.Text = Format(CDec(numMaterialLevel.Text), sMaterialQuantityFormat)
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' The translation dataset is assigned again so that later messages use the changed
                ' label text.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' Name and status are filled only when a saved material is selected.
            If iMaterialID > 0 Then
                .pnlName.Text = grdMaterial.psItemNameNo
                If bMaterialUsed Then
                    .pnlStatus1.Text = clsEagle.譯句子("Material used")
                Else
                    .pnlStatus1.Text = clsEagle.譯句子("Material never use")
                End If
                .pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Delete if used")
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    Private Sub sbrToText_MaterialGrid()
        ' Held True until the end, so the field writes below neither mark the data changed nor
        ' re-run the guard mid-way.
        bToTextSub = True
        With grdMaterial
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Material: ") & .psItemNameNo
            iMaterialID = .piMaterialID
            iItemID = .piItemID
        End With

        ' A row with a material fills every field from the saved material and its item; with no
        ' such row the form is cleared for a new entry.
        If iMaterialID > 0 Then
            With clsEagle
                .讀材料(iMaterialID)
                numMaterialLevel.Text = Format(.pdMaterialLevel, sMaterialQuantityFormat)
                txtMaterialNote.Text = .ptMaterialNote
                chkDisconMaterial.Checked = .pbDisconMaterial
                .讀項目(iItemID)
                txtItemCode.Text = .psItemCode
                dcbItemName.Text = .psItemName
                dcbItemNo.Text = .psItemNo
                fcbCategoryName.SelectedValue = .piCategoryID
                fcbUnitSign.SelectedValue = .piUnitID
                chkIntangibleItem.Checked = .pbIntangibleItem
                bMaterialUsed = .查材料已使用(iMaterialID)
            End With
            ' A selected material is by definition a material of this organization.
            bMaterialExist = True
        Else
            batReset()
        End If

        ' The transfer itself changed the fields, so the changed flag is cleared after it.
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>Takes the item of the name and number typed, when one exists.</summary>
    Private Sub sbrLookupItem()
        With clsEagle
            ' A name and number that match no item give iItemID 0; the typed fields are then kept
            ' and the item is created on save.
            iItemID = .取項目證(dcbItemName.Text, dcbItemNo.Text)
            bMaterialExist = False
            If iItemID > 0 Then
                bMaterialExist = .取項目材料證(iItemID, mdiBusinessSuite.ORGANIZATION_ID) > 0
                ' The item's values are written under bToTextSub so the handlers do not mark the
                ' data changed or re-run the guard for each of them.
                bToTextSub = True
                .讀項目(iItemID)
                txtItemCode.Text = .psItemCode
                fcbCategoryName.SelectedValue = .piCategoryID
                fcbUnitSign.SelectedValue = .piUnitID
                chkIntangibleItem.Checked = .pbIntangibleItem
                bToTextSub = False
            End If
        End With
    End Sub

#End Region

#Region "資料安全"

    Private Function fxDataError() As Boolean
        ' True when the name or unit is blank, or the re-order level is not a number or overflows.
        If dcbItemName.IsBlank Or fcbUnitSign.IsBlank Then Return True
        If numMaterialLevel.NotNumber Or numMaterialLevel.IsOverflow Then Return True
        Return False
    End Function

    Private Sub sbrDataGuard()
        ' Button states are left alone during a transfer, a reset or before Load finishes, since
        ' the fields are not yet consistent.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iMaterialID <= 0 Then
                ' Add needs valid fields and an item that is not yet a material here; Correct and
                ' Delete need a selected material.
                btnAdd.Enabled = Not fxDataError() And Not bMaterialExist
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = Not fxDataError()
                ' A material in costs, purchases or stock cannot be deleted.
                btnDelete.Enabled = Not bMaterialUsed
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    Private Sub batView_grdMaterial()
        With grdMaterial
            ' The selected category value is narrowed with CShort.
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            ' The checkbox chooses the Yes or No discontinued view.
            If chkShowDisconMaterial.Checked Then
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.Yes
            Else
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.No
            End If
        End With
    End Sub

    Private Sub batReload_grdMaterial(ByVal bLastRow As Boolean)
        Dim iLastRow As Integer
        With grdMaterial
            ' The current row index is kept before the reload so the selection can return near it.
            iLastRow = .CurrentRowIndex
            .LoadMaterial()
            batView_grdMaterial()
            If .VisibleRowCount > 0 Then
                If bLastRow Then
                    ' After an Add the new material is expected on the last row.
                    .CurrentRowIndex = .RowCount - 1
                Else
                    ' The previous row index and the last index, RowCount - 1, go to the clsNebula
                    ' helper to choose the row.
                    .CurrentRowIndex = clsNebula.修超出為正整數(iLastRow, .RowCount - 1)
                End If
            End If
        End With
        ' The category list is reloaded because a save can add a category that has materials.
        fcbCategoryWithMaterial.LoadDataSet()
        ' The distinct name and number lists are reloaded only when the saved text is not already
        ' in them.
        If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
        If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
    End Sub

    Private Sub batReset()
        ' bReset stays True for the whole reset so the handlers ignore these writes; it is cleared
        ' last.
        bReset = True
        iMaterialID = 0
        iItemID = 0
        txtItemCode.ResetText()
        dcbItemName.ResetBox()
        dcbItemNo.ResetBox()
        fcbCategoryName.ResetBox()
        fcbUnitSign.ResetBox()
        chkIntangibleItem.Checked = False
        ' The level starts at 0 in the organization's quantity format.
        numMaterialLevel.Text = Format(0, sMaterialQuantityFormat)
        txtMaterialNote.ResetText()
        chkDisconMaterial.Checked = False
        bMaterialExist = False
        bMaterialUsed = False
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' Writes the item: a new one when the name and number are new (with the next automatic code
    ''' when codes are numbered and none is typed), else the existing item is corrected.
    ''' </summary>
    Private Sub batSaveItem()
        With clsEagle
            ' A new material may be an item that exists already (typed rather than picked).
            If iMaterialID = 0 Then iItemID = .取項目證(dcbItemName.Text, dcbItemNo.Text)
            If iItemID = 0 Then
                ' A code is generated only when numbering is configured (digit length above 0) and
                ' no code was typed.
                If iDigitLen > 0 And Trim(txtItemCode.Text) = "" Then txtItemCode.Text = .取下項目號碼(iPrefixLen, iDigitLen, sFirstItemCode)
                .增項目(CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                        dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
                ' On failure iItemID stays 0; callers test clsEagle.pbSuccess before writing the
                ' material.
                If .pbSuccess Then iItemID = .piItemID
            Else
                .改項目(iItemID, CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                        dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
            End If
        End With
    End Sub

#End Region

#Region " Button "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Clears the fields for a new entry; the grid selection itself is not changed.
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The item is looked up again at click time, so a name and number that only became a
        ' material meanwhile are still refused.
        sbrLookupItem()
        If bMaterialExist Then
            MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & clsEagle.譯句子(" is a Material already."))
            sbrDataGuard()
            Exit Sub
        End If
        ' The item is written first, and the material only if that write succeeded, because the
        ' material needs iItemID.
        batSaveItem()
        If clsEagle.pbSuccess Then
            clsEagle.增材料(iItemID, mdiBusinessSuite.ORGANIZATION_ID, CDec(numMaterialLevel.Text), txtMaterialNote.Text, _
                            chkDisconMaterial.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' Reloading with True selects the last row; batReset then clears the fields for
                ' the next entry.
                batReload_grdMaterial(True)
                batReset()
                sbrDataGuard()
                sbrVariable()
                dcbItemName.Focus()
            End If
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' Both the item and the material are corrected, so a name change reaches every material
        ' that uses the same item.
        batSaveItem()
        If clsEagle.pbSuccess Then
            clsEagle.改材料(iMaterialID, iItemID, mdiBusinessSuite.ORGANIZATION_ID, CDec(numMaterialLevel.Text), txtMaterialNote.Text, _
                            chkDisconMaterial.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The grid is reloaded at the same row, and the saved values are transferred back
                ' into the fields.
                batReload_grdMaterial(False)
                sbrToText_MaterialGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdMaterial.Focus()
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Chr(13) puts the warning on its own line under the material name.
            mbrOkCancel = MsgBox(.譯句子("Material: ") & grdMaterial.psItemNameNo & Chr(13) & .譯句子("will be Deleted permanently!"), _
                                 MsgBoxStyle.OkCancel, .譯句子("Delete Material"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Its use as a component of products goes first, as in the basic item editor.
                If .查材料在產品成分(iMaterialID) Then .刪去材料成分(iMaterialID, EagleClass.ePOP.SYSTEM)
                ' The delete runs only after OK; on success the grid is reloaded and the row now
                ' at that position is shown.
                .刪材料(iMaterialID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    batReload_grdMaterial(False)
                    sbrToText_MaterialGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdMaterial.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing goes through frmMaterial_Closing, so unsaved changes are still confirmed.
        Me.Close()
    End Sub

#End Region

End Class
