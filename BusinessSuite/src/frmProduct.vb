''' <summary>
''' Product editor: the organization's products, each an item (code, name, number, category,
''' unit, intangible) with the organization's own stock level, note and discontinued flag.
''' </summary>
Public Class frmProduct

#Region " Form 變數宣告 "

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' iProductID zero means a new product. iItemID is the item behind the product; for a new
    ''' product it may already point at an existing item found by sbrLookupItem.
    ''' </summary>
    Dim iProductID, iItemID As Int32
    ''' <summary>
    ''' Read from the automatic item code setting. batSaveItem uses them only when iDigitLen is
    ''' above zero.
    ''' </summary>
    Dim iPrefixLen, iDigitLen As Int16
    Dim sFirstItemCode, sProductQuantityFormat As String
    ''' <summary>
    ''' bNotInitialize stays False until Load is done. bReset and bToTextSub silence the change
    ''' handlers while code fills the controls. bCellChange stops MouseUp from repeating a row load.
    ''' bDataChanged drives the Closing prompt.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bReset, bToTextSub, bDataChanged As Boolean
    ''' <summary>The item typed or picked is already a product of the organization (Add is then refused).</summary>
    Dim bProductExist As Boolean
    ''' <summary>
    ''' Filled by sbrToText_ProductGrid for a saved product. When True, Delete stays off.
    ''' </summary>
    Dim bProductUsed As Boolean
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    ''' <summary>
    ''' Only in design mode, the working IDs and flags are shown in the title bar.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "PrdID: " & iProductID & "   ItmID: " & iItemID & "   Used: " & bProductUsed & "   Exist: " & bProductExist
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
            ' The option is a decimal count, so 2 gives "n2", and a level of 1234.5 then shows as
            ' 1,234.50 in a culture that groups digits with commas.
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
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
    ''' fcbCategoryWithProduct filters the grid and is limited to product categories of this
    ''' organization. fcbCategoryName holds the item's own category and is loaded without those
    ''' limits.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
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

        ' Both lists hold distinct names or numbers already in use, so an existing item can be
        ' picked by name and number.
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

        ' Only configures the grid. The rows are read by LoadProduct in Load and in
        ' batReload_grdProduct.
        With grdProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.None
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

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
    ''' Products are loaded and the filters applied before bNotInitialize is set, so grid and filter
    ''' events raised during setup are ignored.
    ''' </summary>
    Private Sub frmProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdProduct.LoadProduct()
        batView_grdProduct()
        bNotInitialize = True
        sbrToText_ProductGrid()
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
        grdProduct.Focus()
    End Sub

    ''' <summary>
    ''' Only unsaved edits prompt. No cancels the close and keeps the form in FORM_OPEN_ARRAYLIST;
    ''' otherwise its name is removed.
    ''' </summary>
    Private Sub frmProduct_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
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

#Region " ProductGrid "

    ''' <summary>
    ''' Runs only after initialisation and outside a grid load. bCellChange tells the MouseUp of the
    ''' same click not to load the row again.
    ''' </summary>
    Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
        If grdProduct.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_ProductGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A click on the current row raises no CurrentCellChanged, so MouseUp loads it here. The flag
    ''' is reset for the next click.
    ''' </summary>
    Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
        If Not bCellChange Then
            sbrToText_ProductGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.SizeChanged
        If bNotInitialize Then grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
    End Sub

    ''' <summary>
    ''' A keyboard move leaves bCellChange set with no MouseUp to clear it. Clearing it here keeps
    ''' the next click's refresh from being skipped.
    ''' </summary>
    Private Sub grdProduct_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Any filter change refilters the grid and loads its current row. This replaces the editor's
    ''' content and clears bDataChanged, so unsaved edits are dropped without the Closing prompt. It
    ''' acts only while fcbCategoryWithProduct.NotSystemChange is True, even when the search text or
    ''' checkbox changed.
    ''' </summary>
    Private Sub Filter_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged, _
    txtSearchProductNameNo.TextChanged, chkShowDisconProduct.CheckedChanged
        If bNotInitialize And fcbCategoryWithProduct.NotSystemChange Then
            batView_grdProduct()
            sbrToText_ProductGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " 改動 "

    ''' <summary>
    ''' Picking a name and number that an item already has takes that item: its unit, category and
    ''' code are shown, and Add is refused when it is already a product here.
    ''' </summary>
    Private Sub dcbItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.SelectedIndexChanged, _
    dcbItemNo.SelectedIndexChanged
        ' The lookup runs only for a new product. On a saved product, a different name or number
        ' stays an edit to its current item, and iItemID is kept. Both lists must report
        ' NotSystemChange.
        If bNotInitialize And Not bReset And Not bToTextSub And dcbItemName.NotSystemChange And dcbItemNo.NotSystemChange Then
            If iProductID = 0 Then sbrLookupItem()
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' These fields feed fxDataError, so the buttons are checked again. Typing a name or number
    ''' only marks the data changed; it does not look the item up.
    ''' </summary>
    Private Sub Mandate_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.TextChanged, dcbItemNo.TextChanged, _
    fcbUnitSign.SelectedIndexChanged, numProductLevel.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' None of these fields are validated, so a change only marks the data as changed.
    ''' </summary>
    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.TextChanged, fcbCategoryName.SelectedIndexChanged, _
    chkIntangibleItem.CheckedChanged, txtProductNote.TextChanged, chkDisconProduct.CheckedChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    ''' <summary>
    ''' With "n2", a typed 3 becomes 3.00. Text that is not a number is left as it is for
    ''' fxDataError to refuse.
    ''' </summary>
    Private Sub numProductLevel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductLevel.LostFocus
        If numProductLevel.IsNumber Then numProductLevel.Text = Format(CDec(numProductLevel.Text), sProductQuantityFormat)
    End Sub

    ''' <summary>
    ''' An empty rsNewText means nothing changed. With rbReverse, the grid style and every control
    ''' are translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The name and status panels are filled only for a saved product.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            If iProductID > 0 Then
                .pnlName.Text = grdProduct.psItemNameNo
                If bProductUsed Then
                    .pnlStatus1.Text = clsEagle.譯句子("Product used")
                Else
                    .pnlStatus1.Text = clsEagle.譯句子("Product never use")
                End If
                .pnlStatus1.ToolTipText = clsEagle.譯句子("Can't Delete if used")
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    ''' <summary>
    ''' The caption is set from the grid row even when it holds no product. The product is read
    ''' first, then its item, and each set of controls is filled before the next read replaces
    ''' clsEagle's values. bToTextSub keeps the handlers quiet meanwhile.
    ''' </summary>
    Private Sub sbrToText_ProductGrid()
        bToTextSub = True
        With grdProduct
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Product: ") & .psItemNameNo
            iProductID = .piProductID
            iItemID = .piItemID
        End With

        If iProductID > 0 Then
            With clsEagle
                .讀產品(iProductID)
                numProductLevel.Text = Format(.pdProductLevel, sProductQuantityFormat)
                txtProductNote.Text = .ptProductNote
                chkDisconProduct.Checked = .pbDisconProduct
                .讀項目(iItemID)
                txtItemCode.Text = .psItemCode
                dcbItemName.Text = .psItemName
                dcbItemNo.Text = .psItemNo
                fcbCategoryName.SelectedValue = .piCategoryID
                fcbUnitSign.SelectedValue = .piUnitID
                chkIntangibleItem.Checked = .pbIntangibleItem
                bProductUsed = .查產品已使用(iProductID)
            End With
            ' A saved product counts as existing, which agrees with Add being off whenever one is
            ' shown.
            bProductExist = True
        Else
            batReset()
        End If

        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>Takes the item of the name and number typed, when one exists.</summary>
    Private Sub sbrLookupItem()
        With clsEagle
            iItemID = .取項目證(dcbItemName.Text, dcbItemNo.Text)
            ' Cleared first, so a name and number that match no item also clear an earlier match.
            bProductExist = False
            If iItemID > 0 Then
                ' A positive ID means the organization already has a product for this item.
                bProductExist = .取項目產品證(iItemID, mdiBusinessSuite.ORGANIZATION_ID) > 0
                ' Filling the controls from the item would otherwise mark data changed through the
                ' change handlers. The caller sets bDataChanged itself.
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

    ''' <summary>
    ''' A product needs an item name, a unit, and a level that is a number and not overflowing. The
    ''' item number, code and category may be blank.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbItemName.IsBlank Or fcbUnitSign.IsBlank Then Return True
        If numProductLevel.NotNumber Or numProductLevel.IsOverflow Then Return True
        Return False
    End Function

    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' For a new product, Add also needs the item not to be one of the organization's
            ' products already.
            If iProductID <= 0 Then
                btnAdd.Enabled = Not fxDataError() And Not bProductExist
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = Not fxDataError()
                ' A product in prices, orders, sales or stock cannot be deleted.
                btnDelete.Enabled = Not bProductUsed
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    ''' <summary>
    ''' Copies the filter controls into the grid's view settings; the checkbox chooses Yes or No for
    ''' discontinued products. It is called after each LoadProduct, so the loaded rows are shown
    ''' through the current filters.
    ''' </summary>
    Private Sub batView_grdProduct()
        With grdProduct
            .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
            .ViewByItemNameNo = txtSearchProductNameNo.Text
            If chkShowDisconProduct.Checked Then
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.Yes
            Else
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.No
            End If
        End With
    End Sub

    ''' <summary>
    ''' With bLastRow, the grid moves to its last row, as after Add. Otherwise the row index from
    ''' before the reload is passed with the new last index to clsNebula.修超出為正整數, so a correction or
    ''' delete stays near the same row.
    ''' </summary>
    Private Sub batReload_grdProduct(ByVal bLastRow As Boolean)
        Dim iLastRow As Integer
        With grdProduct
            iLastRow = .CurrentRowIndex
            .LoadProduct()
            batView_grdProduct()
            If .VisibleRowCount > 0 Then
                If bLastRow Then
                    .CurrentRowIndex = .RowCount - 1
                Else
                    .CurrentRowIndex = clsNebula.修超出為正整數(iLastRow, .RowCount - 1)
                End If
            End If
        End With
        ' The filter list is reloaded because a saved or deleted product can change which
        ' categories have products.
        fcbCategoryWithProduct.LoadDataSet()
        ' Each list is reloaded only when its text is not already in it, which is the case after a
        ' new name or number was saved.
        If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
        If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
    End Sub

    ''' <summary>
    ''' bReset silences the handlers while clearing. The level goes back to zero in the quantity
    ''' format (0.00 with "n2"). Both flags are cleared, so Add is judged afresh.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iProductID = 0
        iItemID = 0
        txtItemCode.ResetText()
        dcbItemName.ResetBox()
        dcbItemNo.ResetBox()
        fcbCategoryName.ResetBox()
        fcbUnitSign.ResetBox()
        chkIntangibleItem.Checked = False
        numProductLevel.Text = Format(0, sProductQuantityFormat)
        txtProductNote.ResetText()
        chkDisconProduct.Checked = False
        bProductExist = False
        bProductUsed = False
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' Writes the item: a new one when the name and number are new (with the next automatic code
    ''' when codes are numbered and none is typed), else the existing item is corrected.
    ''' </summary>
    Private Sub batSaveItem()
        With clsEagle
            ' A new product may be an item that exists already (typed rather than picked).
            If iProductID = 0 Then iItemID = .取項目證(dcbItemName.Text, dcbItemNo.Text)
            If iItemID = 0 Then
                ' When codes are numbered (iDigitLen above zero) and none was typed, the next code
                ' from the numbering setting is filled in. A typed code is kept, and without
                ' numbering a blank code is saved blank.
                If iDigitLen > 0 And Trim(txtItemCode.Text) = "" Then txtItemCode.Text = .取下項目號碼(iPrefixLen, iDigitLen, sFirstItemCode)
                .增項目(CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                        dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
                ' On failure iItemID stays zero and pbSuccess stays False, so the callers stop
                ' before writing the product.
                If .pbSuccess Then iItemID = .piItemID
            Else
                ' For a new product on an existing item, that item is rewritten with the form's
                ' unit, category, code and intangible flag. These were filled from the item when
                ' it was picked.
                .改項目(iItemID, CShort(fcbUnitSign.SelectedValue), CShort(fcbCategoryName.SelectedValue), txtItemCode.Text, dcbItemName.Text, _
                        dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
            End If
        End With
    End Sub

#End Region

#Region " Button "

    ''' <summary>
    ''' Clears the editor for a new product, then sets the buttons, which batReset itself leaves
    ''' alone.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Looked up again because a typed name and number trigger no lookup, so bProductExist may
        ' not reflect the current text.
        sbrLookupItem()
        If bProductExist Then
            MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & clsEagle.譯句子(" is a Product already."))
            ' Checked again so that Add turns off now that bProductExist is True.
            sbrDataGuard()
            Exit Sub
        End If
        ' The item is written first because the product needs its ID.
        batSaveItem()
        If clsEagle.pbSuccess Then
            clsEagle.增產品(iItemID, mdiBusinessSuite.ORGANIZATION_ID, CDec(numProductLevel.Text), txtProductNote.Text, _
                            chkDisconProduct.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The grid moves to its last row, but the editor is cleared for the next product
                ' rather than showing the new one.
                batReload_grdProduct(True)
                batReset()
                sbrDataGuard()
                sbrVariable()
                dcbItemName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item is saved first, then the product with the same item ID. The grid keeps its row
    ''' index, and the row then at that index is shown.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSaveItem()
        If clsEagle.pbSuccess Then
            clsEagle.改產品(iProductID, iItemID, mdiBusinessSuite.ORGANIZATION_ID, CDec(numProductLevel.Text), txtProductNote.Text, _
                            chkDisconProduct.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                batReload_grdProduct(False)
                sbrToText_ProductGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdProduct.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The confirmation names the product from the grid's current row. Cancel changes nothing.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Product: ") & grdProduct.psItemNameNo & Chr(13) & .譯句子("will be Deleted permanently!"), _
                                 MsgBoxStyle.OkCancel, .譯句子("Delete Product"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Its use as a component of other products goes first, as in the basic item editor.
                If .查產品在產品成分(iProductID) Then .刪去產品成分(iProductID, EagleClass.ePOP.SYSTEM)
                ' After deletion the grid keeps its row index, limited to the new last row, and
                ' shows the product now at that index.
                .刪產品(iProductID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    batReload_grdProduct(False)
                    sbrToText_ProductGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdProduct.Focus()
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
