' Records manual stock entries for products. A product grid, filtered by category, search text and
' the discontinued check box, drives a store grid of the chosen product's entries within
' DATA_PERIOD, and each reload moves that grid to its last row. Two transfer routines copy the
' current rows into fields such as iProductID, iProductStoreID and the quantities, with bToTextSub
' raised so the change handlers ignore those edits. sbrDataGuard then opens inputs and buttons
' from those values. Add, Correct and Delete call clsEagle and, when pbSuccess is set, reload the
' store grid and clear bDataChanged, which the close handler checks before unsaved edits are
' dropped.
Imports System.ComponentModel
''' <summary>
''' Manual product stock in and out (the product store), in the manner of the material warehouse:
''' pick a product, then add an in/out entry or correct / delete its latest one.
''' </summary>
Public Class frmProductStore

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    Private iProductID As Integer      '被選擇中的產品
    Private iProductStoreID As Integer     '非新增時是 ProductStoreID 用作 Update
    ''' <summary>
    ''' The balance before the entry shown in the store grid (see sbrToText_ProductStoreGrid).
    ''' Correct is checked against it.
    ''' </summary>
    Private dLastBalance As Decimal
    ''' <summary>
    ''' Date of the entry shown. When dates must be in order, Add is refused for a picked date
    ''' earlier than this.
    ''' </summary>
    Private yProductStoreDate As Date
    Private bDataChanged As Boolean       'Adjust quantity = True, rewrite stock = False
    ''' <summary>
    ''' Read from the organization option. It is passed to the add call and also drives the picker's
    ''' minimum date and the Add check.
    ''' </summary>
    Private bDateMustSequent As Boolean
    ''' <summary>
    ''' "n" plus the decimal count from the option, so a count of 2 gives "n2" and 1234.5 displays
    ''' with two decimals and group separators.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sDateFormat As String
    ''' <summary>
    ''' True after Form_Load has reloaded the store grid. The cell, category, quantity and date
    ''' handlers do nothing until then.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' bCellChange is set by CurrentCellChanged so that the MouseUp of the same click does not
    ''' refresh a second time. MouseUp and Leave clear it.
    ''' </summary>
    Private bDisconCheck, bCellChange As Boolean
    Private bReset As Boolean
    ''' <summary>
    ''' Raised while a transfer routine fills the boxes, so their change events neither mark data as
    ''' changed nor run sbrDataGuard.
    ''' </summary>
    Private bToTextSub As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control, ctlContainer As Control

#Region "Savior of data"

    ''' <summary>
    ''' Runs only in design mode. The caption then shows the current category, product, entry,
    ''' employee and organization.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Cat:" & fcbCategoryWithProduct.SelectedValue & _
            "  Prd:" & iProductID & _
            "  WID:" & iProductStoreID & _
            "   Emp:" & mdiBusinessSuite.EMPLOYEE_ID & _
            "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            ' bDateMustSequent is fixed for the life of the form.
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
    ''' Uses sDateFormat, so it must follow sbrApplyOption. The category list loads here, and the
    ''' product grid loads later in Form_Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteProductStoreDate.CustomFormat = sDateFormat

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

        With Me.grdProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard

            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
        End With

        With Me.grdProductStore
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto

            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            ' Only entries dated between the start and end of DATA_PERIOD are listed.
            .FindFromProductStoreDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillProductStoreDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastRecord = True
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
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
            ' Children are visited only for the container types listed in clsMDI.ContainerType.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region "Event Handle"

    Private Sub frmProductStore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Products load first, then the view filters are applied and the first product's values
        ' are transferred.
        Me.grdProduct.LoadProduct()
        batView_grdProduct_ByCategoryProductDiscon()
        sbrToText_ProductGrid()

        batReload_grdProductStoreByProduct_LastRow()
        ' Set between the store reload and its transfer, so the sbrDataGuard call below is no
        ' longer skipped.
        bNotInitialize = True
        sbrToText_ProductStoreGrid()
        bDataChanged = False

        sbrDataGuard()
        sbrVariable()
        Me.grdProduct.Focus()
    End Sub

    Private Sub frmProductStore_Closing(ByVal sender As Object, _
                    ByVal e As System.ComponentModel.CancelEventArgs) _
                    Handles MyBase.Closing

        ' Unsaved edits prompt a Yes/No box (style 4). No cancels the close, and the form stays in
        ' the open-forms list.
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

    Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
        ' Skipped while the grid loads or before load ends. Otherwise the chain runs: product
        ' fields, store grid reload, store fields, guard.
        If grdProduct.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True

            sbrToText_ProductGrid()
            batReload_grdProductStoreByProduct_LastRow()
            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
        ' Runs the same chain only when no cell change happened for this click, such as a click on
        ' the cell that is already current.
        If bCellChange = False Then
            sbrToText_ProductGrid()
            batReload_grdProductStoreByProduct_LastRow()
            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub


    Private Sub grdProductStore_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStore.CurrentCellChanged
        ' A new store row only refills the entry fields. The product does not change, so nothing
        ' reloads.
        If Me.grdProductStore.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True

            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdProductStore_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductStore.MouseUp
        If bCellChange = False Then
            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdProductStore_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStore.SizeChanged
        With grdProductStore
            If bNotInitialize = True Then
                ' Column widths are rebuilt for the new size once the form has loaded.
                .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
            End If
        End With
    End Sub

    Private Sub grdProduct_ProductStore_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles grdProduct.Leave, grdProductStore.Leave     '離開時
        bCellChange = False
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        ' Category changes made by code, or made before load ends, are ignored.
        If fcbCategoryWithProduct.NotSystemChange = True And bNotInitialize = True Then
            batView_grdProduct_ByCategoryProductDiscon()
            sbrToText_ProductGrid()
            batReload_grdProductStoreByProduct_LastRow()
            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub chkDiscon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconProduct.CheckedChanged
        ' Unlike the other handlers, this one has no load guard and runs the full chain.
        bDisconCheck = True
        batView_grdProduct_ByCategoryProductDiscon()
        sbrToText_ProductGrid()
        batReload_grdProductStoreByProduct_LastRow()
        sbrToText_ProductStoreGrid()
        bDisconCheck = False

        sbrDataGuard()
        sbrVariable()
    End Sub


    Private Sub chkLockReferenceNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockReferenceNo.CheckedChanged
        ' A locked reference is read-only, and sbrToText_ProductStoreGrid keeps its text when rows
        ' or products change.
        If chkLockReferenceNo.Checked = True Then
            txtProductStoreReference.ReadOnly = True
        Else
            txtProductStoreReference.ReadOnly = False
        End If
    End Sub

    Private Sub txtSearchProduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchProductNameNo.TextChanged
        ' Every keystroke refilters the product grid and reloads the store grid for the product
        ' then current.
        batView_grdProduct_ByCategoryProductDiscon()

        sbrToText_ProductGrid()
        batReload_grdProductStoreByProduct_LastRow()
        sbrToText_ProductStoreGrid()
        sbrDataGuard()

        sbrVariable()
    End Sub

    Private Sub numProductQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductIn.TextChanged, numProductOut.TextChanged
        ' Edits made by the transfer routines or before load ends are ignored. Otherwise the guard
        ' runs again so the buttons follow the typed quantities.
        If bNotInitialize = True And bToTextSub = False Then
            ' Edits count as unsaved only after a product has been chosen.
            If iProductID > 0 Then
                bDataChanged = True
            End If

            sbrDataGuard()
        End If
    End Sub

    Private Sub numProductIn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductIn.LostFocus
        ' Reformats only valid numbers. With "n2", a typed 12.5 becomes 12.50 when focus leaves
        ' the box.
        If numProductIn.IsNumber = True Then
            numProductIn.Text = Format(CDec(numProductIn.Text), sProductQuantityFormat)
        End If
    End Sub

    Private Sub numProductOut_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductOut.LostFocus
        If numProductOut.IsNumber = True Then
            numProductOut.Text = Format(CDec(numProductOut.Text), sProductQuantityFormat)
        End If
    End Sub

    Private Sub dteProductStoreDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteProductStoreDate.ValueChanged
        ' A changed date is rechecked against the date order by sbrDataGuard.
        If bNotInitialize = True And bToTextSub = False And iProductID > 0 Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub Particular_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductStoreReference.TextChanged, _
    txtProductStoreNote.TextChanged
        ' Reference and note only mark the data as changed. sbrDataGuard does not read them, so it
        ' is not called.
        If bNotInitialize = True And bToTextSub = False And iProductID > 0 Then
            bDataChanged = True
        End If
    End Sub

    ' Context Menu
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' After a reverse, the store grid columns are rebuilt and the whole form is
                ' translated again.
                If .rbReverse = True Then
                    Me.grdProductStore.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub


    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp
        Dim pnlName, pnlStatus1 As StatusBarPanel
        With frm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            pnlName = .pnlName
            ' Falls back to the name from the product grid when the store grid has no
            ' product name, for example when there is no stock history.
            If Me.grdProductStore.psProductNameNo = "" Then
                pnlName.Text = Me.grdProduct.psItemNameNo
            Else
                pnlName.Text = Me.grdProductStore.psProductNameNo
            End If
            pnlName = Nothing

            ' The record status panel is filled only when the store grid shows rows.
            If Me.grdProductStore.VisibleRowCount > 0 Then
                pnlStatus1 = .pnlStatus1
                If grdProductStore.pbOldRecord = True Then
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

    Private Sub batView_grdProduct_ByCategoryProductDiscon()
        With Me.grdProduct
            ' All three view filters are set from the controls each time, so the grid matches the
            ' category, search text and discontinued box together.
            .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
            .ViewByItemNameNo = txtSearchProductNameNo.Text
            If chkDisconProduct.Checked = True Then
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.Yes
            Else
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.No
            End If
        End With
    End Sub


    ''' <summary>
    ''' Moves to the last row so the form shows the latest entry, which is the only editable one.
    ''' When no product is selected, -1 is passed in place of 0.
    ''' </summary>
    Private Sub batReload_grdProductStoreByProduct_LastRow()
        With Me.grdProductStore
            If iProductID = 0 Then
                .FindByProductID = -1
            Else
                .FindByProductID = iProductID
            End If

            .LoadProductStore()
            If .VisibleRowCount > 0 Then
                ' RowCount - 1 is the last row, the latest entry.
                .CurrentRowIndex = .RowCount - 1
            End If
        End With
    End Sub

#End Region

#Region " Button Events "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        txtProductStoreReference.ResetText()
        ' Next clears the entry fields but keeps the date, ready for another entry of the same
        ' product.
        numProductIn.Text = Format(0, sProductQuantityFormat)
        numProductOut.Text = Format(0, sProductQuantityFormat)
        txtProductStoreNote.ResetText()

        ' Writing the zeros above raised TextChanged and marked the data as changed, so the flag
        ' is cleared again.
        bDataChanged = False
        sbrDataGuard()
        Me.grdProduct.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            ' The quantities are parsed with CDec. sbrDataGuard enables Add only when fxDataError
            ' is False, so both boxes hold numbers here.
            .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
                dteProductStoreDate.Value, CDec(numProductIn.Text), CDec(numProductOut.Text), _
                txtProductStoreReference.Text, txtProductStoreNote.Text, _
                bDateMustSequent, EagleClass.ePOP.ALL)
            ' On failure nothing reloads, and the typed values and bDataChanged stay as they are.
            If .pbSuccess = True Then
                batReload_grdProductStoreByProduct_LastRow()
                sbrToText_ProductStoreGrid()

                bDataChanged = False
                sbrDataGuard()
                Me.grdProduct.Focus()
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            ' Rewrites entry iProductStoreID. sbrDataGuard enables Correct only on the latest row.
            ' Unlike Add, no date-order flag is passed.
            .改產品貨倉(iProductStoreID, iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, _
            dteProductStoreDate.Value, CDec(numProductIn.Text), CDec(numProductOut.Text), _
            txtProductStoreReference.Text, txtProductStoreNote.Text, _
             EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batReload_grdProductStoreByProduct_LastRow()
                sbrToText_ProductStoreGrid()

                bDataChanged = False
                sbrDataGuard()
                Me.grdProduct.Focus()
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' An OK/Cancel box (style 1) shows the stored date and reference, and only OK deletes.
            mbrOkCancel = MsgBox(.譯句子("Store Date: ") & Me.grdProductStore.pyProductStoreDate & vbCr & .譯句子("Reference No.: ") & Me.txtProductStoreReference.Text & vbCr & .譯句子("will be Deleted permanently!"), 1, .譯句子("Delete Product Store"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪產品貨倉(iProductStoreID, iProductID, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    Me.batReload_grdProductStoreByProduct_LastRow()
                    Me.sbrToText_ProductStoreGrid()
                    Me.bDataChanged = False
                    sbrDataGuard()
                    Me.grdProduct.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnEditProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditProduct.Click
        Dim frm As New frmBasicItem
        With frm
            .Icon = Me.Icon
            .reItemType = frmBasicItem.eItemType.Product
            .ShowDialog()
        End With

        ' Product lists are reloaded only when the item form reports a change.
        If frm.rbChanged = True Then
            With Me.grdProduct
                .LoadProduct()
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                .ViewByItemNameNo = txtSearchProductNameNo.Text
            End With

            sbrToText_ProductGrid()
            batReload_grdProductStoreByProduct_LastRow()
            sbrToText_ProductStoreGrid()

            sbrDataGuard()
            sbrVariable()
            Me.grdProduct.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Translate DS to Textbox "

    Private Sub sbrToText_ProductGrid()
        bToTextSub = True
        With grdProduct
            ' After TransferToVariable, the current row's values are read from the grid's
            ' properties.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Product: ") & .psItemNameNo
            iProductID = .piProductID

            pnlProductNameNo.Text() = clsEagle.譯縮寫("Selected Product : ") & .psItemNameNo
            pnlUnit.Text() = clsEagle.譯縮寫("Unit : ") & .psUnitSign
        End With

        ' Choosing another product drops the unsaved flag without asking.
        bDataChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrToText_ProductStoreGrid()
        bToTextSub = True
        With grdProductStore
            .TransferToVariable()
            Me.grdProductStore.CaptionText = clsEagle.譯句子("Product Store: ") & .psProductNameNo
            iProductStoreID = .piProductStoreID
            yProductStoreDate = .pyProductStoreDate

            ' When dates must be in order, the picker cannot go earlier than the date from
            ' 取產品貨倉_上最後存貨日, but only while the latest row is shown. Old rows and empty history
            ' fall back to 1 Jan 2000.
            If Me.grdProductStore.VisibleRowCount > 0 And bDateMustSequent = True And .pbOldRecord = False Then
                ' The minimum date comes from 取產品貨倉_上最後存貨日 for the current product and
                ' organization.
                Me.dteProductStoreDate.MinDate = clsEagle.取產品貨倉_上最後存貨日(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
            Else
                Me.dteProductStoreDate.MinDate = New System.DateTime(2000, 1, 1)
            End If

            ' While the reference is locked, the typed reference is kept when moving between rows
            ' and products.
            If chkLockReferenceNo.Checked = False Then
                txtProductStoreReference.Text = .psProductStoreReference
            End If

            numProductBalance.Text() = Format(.pdProductBalance, sProductQuantityFormat)
            numProductIn.Text() = Format(.pdProductIn, sProductQuantityFormat)
            numProductOut.Text() = Format(.pdProductOut, sProductQuantityFormat)
            ' Undoes the entry to get the balance before it. After In 20 and Out 5 with balance
            ' 50, dLastBalance is 50 + 5 - 20 = 35.
            dLastBalance = .pdProductBalance + .pdProductOut - .pdProductIn

            txtProductStoreNote.Text() = .ptProductStoreNote

            ' Old rows show their own date. The latest row defaults to today, or keeps its own
            ' date when that is later than today.
            If .pbOldRecord = True Then
                dteProductStoreDate.Value() = .pyProductStoreDate
            Else
                If .pyProductStoreDate > Today Then
                    dteProductStoreDate.Value() = .pyProductStoreDate
                Else
                    dteProductStoreDate.Value() = Today
                End If
            End If

            pnlProductNameNo.Text() = clsEagle.譯縮寫("Product: ") & .psProductNameNo
            pnlUnit.Text() = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region " Add & Correct Guard "

    Private Function fxDataError() As Boolean
        ' True when either box is not a number or overflows, or both are zero. In 0 and Out 0
        ' gives True, while In 5 and Out 0 gives False.
        If numProductIn.NotNumber = True Or numProductIn.IsOverflow = True Or numProductOut.NotNumber = True Or numProductOut.IsOverflow = True Or (numProductIn.IsZero = True And numProductOut.IsZero = True) Then Return True

        Return False
    End Function

    Private Function fxOutOfLastBalance() As Boolean
        ' Used for Correct: the corrected net issue may not exceed the balance before the entry.
        ' With dLastBalance 35, Out 40 and In 0 is blocked, and Out 30 is allowed.
        If CDec(numProductOut.Text) - CDec(numProductIn.Text) > dLastBalance Then Return True

        Return False
    End Function


    Private Function fxOutOfStock() As Boolean
        ' An added entry is checked against the balance after the latest entry. With a balance of
        ' 40, the pair In 10 and Out 55 (net 45) is blocked. This reads the formatted text in
        ' numProductBalance, so that box must hold a number whenever this runs.
        If CDec(numProductOut.Text) - CDec(numProductIn.Text) > CDec(numProductBalance.Text) Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Sets which inputs and buttons are open for three states: no product, a product with
    ''' history, and a product with no history. It does nothing while fields are being filled or
    ''' before the form has loaded.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If iProductID <= 0 Then    'A  未有選擇任何料
                Me.dteProductStoreDate.Enabled = False
                Me.numProductIn.ReadOnly = True
                Me.numProductOut.ReadOnly = True
                Me.btnAdd.Enabled = False
                Me.btnCorrect.Enabled = False
                Me.btnDelete.Enabled = False
            Else    ' 已選擇料
                If iProductStoreID > 0 Then    ' 選擇了料 and 已有 product store data
                    ' Only the latest entry can be edited. An old row locks every input and
                    ' button.
                    If grdProductStore.pbOldRecord = False Then    '是最後一行
                        Me.dteProductStoreDate.Enabled = True
                        Me.numProductIn.ReadOnly = False
                        Me.numProductOut.ReadOnly = False
                        Me.btnDelete.Enabled = True
                        ' fxDataError is checked first because fxOutOfStock and fxOutOfLastBalance
                        ' parse the boxes with CDec.
                        If fxDataError() = False Then
                            ' Add is blocked when stock would go negative, or when order is
                            ' required and the picked date is even one day before the shown
                            ' entry's date.
                            If fxOutOfStock() = True Or (bDateMustSequent = True And dteProductStoreDate.Value.Date < yProductStoreDate) Then
                                Me.btnAdd.Enabled = False
                            Else
                                Me.btnAdd.Enabled = True
                            End If

                            ' Correct replaces the latest entry, so it is checked against the
                            ' balance before that entry, not the balance after it.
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
                        Me.dteProductStoreDate.Enabled = False
                        Me.numProductIn.ReadOnly = True
                        Me.numProductOut.ReadOnly = True
                        Me.btnAdd.Enabled = False
                        Me.btnCorrect.Enabled = False
                        Me.btnDelete.Enabled = False
                    End If
                Else    '選擇了料, 但未有任何記錄的禁制她
                    Me.dteProductStoreDate.Enabled = True
                    Me.numProductIn.ReadOnly = False
                    ' With no history there is no stock to issue, so the first entry can only be a
                    ' receipt. Because fxDataError rejects a pair of zeros, Product In must then
                    ' be above zero.
                    Me.numProductOut.ReadOnly = True
                    If fxDataError() = False Then
                        Me.btnAdd.Enabled = True
                    Else
                        Me.btnAdd.Enabled = False
                    End If

                    ' With no entry yet there is nothing to correct or delete.
                    Me.btnCorrect.Enabled = False
                    Me.btnDelete.Enabled = False
                End If
            End If
        End If
    End Sub

#End Region

End Class
