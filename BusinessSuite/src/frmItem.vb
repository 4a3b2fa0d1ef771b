''' <summary>
''' Item editor: the items shared by all organizations (code, name, number, category, unit,
''' intangible), and whether the organization uses an item as a material and as a product.
''' </summary>
Public Class frmItem

#Region " Form 變數宣告 "

    ''' <summary>
    ''' clsEagle gets its connection settings in sbrApplyOption, and the code reads its p-prefixed
    ''' properties (piItemID, pbSuccess, psItemCode and the rest) right after each call made on it.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' iItemID is 0 while a new item is being entered and above 0 once an item is loaded or added,
    ''' and sbrDataGuard picks Add or Correct/Delete from it; iMaterialID and iProductID stay 0
    ''' until this organization's material or product for the item is read or made.
    ''' </summary>
    Dim iItemID, iMaterialID, iProductID As Int32
    ''' <summary>
    ''' Numbering settings for "Item Code", read once in sbrApplyOption; btnAdd_Click generates a
    ''' code from them only when iDigitLen is above 0.
    ''' </summary>
    Dim iPrefixLen, iDigitLen As Int16
    Dim sFirstItemCode As String
    ''' <summary>
    ''' bNotInitialize turns True only after Load has set the form up, and bReset and bToTextSub are
    ''' True while code fills the form; the change handlers test all three, so values set by code
    ''' neither mark bDataChanged nor rerun sbrDataGuard.
    ''' </summary>
    Dim bNotInitialize, bReset, bToTextSub, bDataChanged As Boolean
    ''' <summary>Some organization has the item as a material or a product (Delete is then refused).</summary>
    Dim bItemUsed As Boolean
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    ''' <summary>
    ''' The IDs and used flag go into the caption only when the design flag is on; otherwise the
    ''' caption is left alone.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "ItmID: " & iItemID & "   MatID: " & iMaterialID & "   PrdID: " & iProductID & "   Used: " & bItemUsed
        End If
    End Sub

#End Region

#Region " 讀取設定, 應用設定 "

    ''' <summary>
    ''' Must run before sbrApplyConfig and before any other clsEagle call, since it supplies the
    ''' connection settings those calls use.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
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
    ''' Each combo box gets the connection settings and fills its list; the name and number boxes
    ''' are then emptied so the form opens blank.
    ''' </summary>
    Private Sub sbrApplyConfig()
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
            .ResetBox()
        End With

        With dcbItemNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemNo
            .LoadDistinctData()
            .ResetBox()
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Recurses only into controls whose type is listed in clsMDI.ContainerType, so nested controls
    ''' inside those get tooltips and children of other controls are not visited.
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
    ''' Order matters: settings, lists, tooltips and translation come first, and bNotInitialize is
    ''' set True only after them, so events raised while lists load are ignored; sbrDataGuard does
    ''' nothing until that flag is True.
    ''' </summary>
    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        bNotInitialize = True
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved changes, answering No cancels the close; in every other case the form's name is
    ''' removed from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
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

#Region " 改動 "

    ''' <summary>Picking a name and number of an existing item loads that item for correction.</summary>
    Private Sub dcbItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.SelectedIndexChanged, _
    dcbItemNo.SelectedIndexChanged
        ' Runs only when the form is not filling itself and both boxes report NotSystemChange; the
        ' item is loaded only when the name and number pair gives an ID above 0, otherwise the
        ' fields stay as typed.
        If bNotInitialize And Not bReset And Not bToTextSub And dcbItemName.NotSystemChange And dcbItemNo.NotSystemChange Then
            If clsEagle.取項目證(dcbItemName.Text, dcbItemNo.Text) > 0 Then sbrToText_Item(clsEagle.取項目證(dcbItemName.Text, dcbItemNo.Text))
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Name and unit are fields fxDataError checks, so changes here also rerun sbrDataGuard to
    ''' switch the buttons; General_Changed below only marks the form changed.
    ''' </summary>
    Private Sub Mandate_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.TextChanged, dcbItemNo.TextChanged, _
    fcbUnitSign.SelectedIndexChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.TextChanged, fcbCategoryName.SelectedIndexChanged, _
    chkIntangibleItem.CheckedChanged, chkMaterial.CheckedChanged, chkProduct.CheckedChanged
        ' These fields are not checked by fxDataError, so only bDataChanged is set.
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' After a relabel, clsEagle is given the translation data again, and when rbReverse is set the
    ''' whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The item's name, number and used status are shown only when an item is loaded.
            If iItemID > 0 Then
                .pnlName.Text = dcbItemName.Text & " " & dcbItemNo.Text
                If bItemUsed Then
                    .pnlStatus1.Text = clsEagle.譯句子("Item used")
                Else
                    .pnlStatus1.Text = clsEagle.譯句子("Item never use")
                End If
                .pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Delete if used as Material or Product")
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    ''' <summary>
    ''' Shows an item, and whether this organization has it as a material and as a product. A
    ''' material or product once made is not undone here (their own editors delete them).
    ''' </summary>
    Private Sub sbrToText_Item(ByVal iReadItemID As Int32)
        ' bToTextSub stays True while fields are set so the change handlers neither flag edits nor
        ' run sbrDataGuard; it is cleared at the end, and if it stayed True the form would stop
        ' reacting to edits.
        bToTextSub = True
        With clsEagle
            .讀項目(iReadItemID)
            iItemID = .piItemID
            txtItemCode.Text = .psItemCode
            dcbItemName.Text = .psItemName
            dcbItemNo.Text = .psItemNo
            fcbCategoryName.SelectedValue = .piCategoryID
            fcbUnitSign.SelectedValue = .piUnitID
            chkIntangibleItem.Checked = .pbIntangibleItem
            iMaterialID = .取項目材料證(iItemID, mdiBusinessSuite.ORGANIZATION_ID)
            iProductID = .取項目產品證(iItemID, mdiBusinessSuite.ORGANIZATION_ID)
            bItemUsed = .查項目已使用(iItemID)
        End With
        ' A box ticked because the material or product exists is disabled, so it cannot be
        ' unticked; an unticked box stays enabled so it can be added.
        chkMaterial.Checked = iMaterialID > 0
        chkMaterial.Enabled = iMaterialID = 0
        chkProduct.Checked = iProductID > 0
        chkProduct.Enabled = iProductID = 0
        infExist.Text = clsEagle.譯句子("Item exists")
        ' A freshly loaded item counts as unchanged, so closing right after asks nothing.
        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region "資料安全"

    Private Function fxDataError() As Boolean
        ' Name and unit are the only fields whose blankness blocks Add and Correct.
        Return dcbItemName.IsBlank Or fcbUnitSign.IsBlank
    End Function

    Private Sub sbrDataGuard()
        ' Skipped during setup, reset and loading; the callers run it again once those finish.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' Example: a new entry with name and unit filled enables only Add; a loaded item with
            ' bItemUsed True enables Correct but leaves Delete off.
            If iItemID <= 0 Then
                btnAdd.Enabled = Not fxDataError()
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = Not fxDataError()
                btnDelete.Enabled = Not bItemUsed
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    Private Sub batReset()
        ' bReset makes the change handlers skip the events these resets raise, and bDataChanged is
        ' cleared so the cleared form counts as unchanged.
        bReset = True
        iItemID = 0
        iMaterialID = 0
        iProductID = 0
        txtItemCode.ResetText()
        dcbItemName.ResetBox()
        dcbItemNo.ResetBox()
        fcbCategoryName.ResetBox()
        fcbUnitSign.ResetBox()
        chkIntangibleItem.Checked = False
        chkMaterial.Checked = False
        chkMaterial.Enabled = True
        chkProduct.Checked = False
        chkProduct.Enabled = True
        infExist.ResetText()
        bItemUsed = False
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>Makes the item a material and a product of the organization where ticked and not yet so.</summary>
    Private Sub batAddMaterialProduct()
        With clsEagle
            ' Only when ticked and no ID is known yet; iMaterialID is kept only when pbSuccess is
            ' True, and the same holds for the product below.
            If chkMaterial.Checked And iMaterialID = 0 Then
                .增材料(iItemID, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
                If .pbSuccess Then iMaterialID = .piMaterialID
            End If
            If chkProduct.Checked And iProductID = 0 Then
                .增產品(iItemID, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
                If .pbSuccess Then iProductID = .piProductID
            End If
        End With
    End Sub

    Private Sub batReloadList()
        ' A list is reloaded only when the saved text is not already in it, so a new name or
        ' number can be picked later.
        If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
        If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
    End Sub

#End Region

#Region " Button "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            ' A name and number that an item has already are not added twice.
            If .取項目證(dcbItemName.Text, dcbItemNo.Text) > 0 Then
                MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" exists already."))
                Exit Sub
            End If
            ' With numbering on and no code typed, the next code is filled in from the cached
            ' prefix, digit and first-number settings before saving.
            If iDigitLen > 0 And Trim(txtItemCode.Text) = "" Then txtItemCode.Text = .取下項目號碼(iPrefixLen, iDigitLen, sFirstItemCode)
            .增項目(CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                    dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                ' iItemID must be set before batAddMaterialProduct, which links the new item;
                ' sbrToText_Item then rereads everything, so the IDs and checkboxes match what was
                ' saved.
                iItemID = .piItemID
                batAddMaterialProduct()
                batReloadList()
                sbrToText_Item(iItemID)
                MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" successfully Added."))
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            .改項目(iItemID, CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                    dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
            ' On failure nothing is reloaded, and the typed fields and bDataChanged stay as they
            ' were.
            If .pbSuccess Then
                batAddMaterialProduct()
                batReloadList()
                sbrToText_Item(iItemID)
                MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" successfully Corrected."))
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reachable only when sbrDataGuard enabled Delete, meaning an item is loaded and bItemUsed is
    ''' False.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & dcbItemName.Text & " " & dcbItemNo.Text & .譯句子("' will be Deleted permanently!"), _
                                 MsgBoxStyle.OkCancel, .譯句子("Delete Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪項目(iItemID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' Both lists are reloaded after every delete, since the deleted name or number
                    ' may no longer be in use.
                    dcbItemName.LoadDistinctData()
                    dcbItemNo.LoadDistinctData()
                    batReset()
                    sbrDataGuard()
                    sbrVariable()
                    dcbItemName.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Closing goes through frmItem_Closing, which asks about unsaved changes first.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

End Class
