''' <summary>
''' Moves stock quantities between a material warehouse grid and a product store grid, in either
''' direction, after loading connection settings and options for the organization. Load sets up the
''' grids and category combos, loads both grids, sets bNotInitialize, and then reads the current row
''' of each grid into the edit fields through sbrToText_MaterialGrid and sbrToText_ProductGrid.
''' After that, each selection, filter or quantity change runs the matching sbrToText routine
''' (except quantity edits), then sbrDataGuard to enable or disable the two transfer buttons, then
''' sbrVariable. The handlers share the flags bNotInitialize, bToTextSub, bCellChange and
''' bDataChanged. These flags ignore events raised while the code fills fields and track unsaved
''' edits. Each transfer posts an out entry on one side, then an in entry on the other, and posts a
''' reversing entry if the second step fails.
''' </summary>
Public Class frmStockTransfer
    Inherits System.Windows.Forms.Form

#Region " Standard Set Up "

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' These IDs come from the current grid rows: iMaterialID and iToProductID from the warehouse
    ''' grid, iProductID and iToMaterialID from the product store grid. A zero target ID disables
    ''' the matching transfer button.
    ''' </summary>
    Private iMaterialID As Integer
    Private iToMaterialID As Integer
    Private iProductID As Integer
    Private iToProductID As Integer

    ''' <summary>
    ''' When True, the date picker's minimum is set to the selected row's stock date, so a transfer
    ''' cannot be dated before it.
    ''' </summary>
    Private bDateMustSequent As Boolean
    ''' <summary>
    ''' These are .NET standard numeric format strings built as "n" plus an organization option. For
    ''' example, option 2 gives "n2", which shows 1234.5 as 1,234.50 under a typical culture.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sProductQuantityFormat As String

    ''' <summary>
    ''' Stays False until Load has set up and filled both grids; the handlers check it, so events
    ''' raised during setup do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so that the MouseUp ending the same click does not read the grid a
    ''' second time.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only while an sbrToText routine writes into the fields, so the change handlers do not
    ''' count those writes as user edits.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' Marks unsaved user edits; Closing asks for confirmation while it is True.
    ''' </summary>
    Private bDataChanged As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control

    Private MDI As New mdiBusinessSuite

#End Region

#Region " Form Set Up "

    ''' <summary>
    ''' Only when DESIGN is on, shows the four current IDs in the form caption; otherwise the
    ''' caption is left unchanged.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "Mat:" & iMaterialID & "  ToPrd:" & iToProductID & "  Prd:" & iProductID & "   ToMat:" & iToMaterialID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, because the grids take the quantity format strings built
    ''' here. Each option is read for the current ORGANIZATION_ID.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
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
    ''' Points both category combos and both grids at the same database and organization. The combos
    ''' load their lists here, but the grids are only configured; Load fills them later, after the
    ''' form-wide clsMDI call.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
            .LoadDataSet()
        End With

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

        With grdWarehouse
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByOldRecord = EagleControlLibrary.WarehouseGrid.eBoolean.None
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialBalance_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOldRecord = EagleControlLibrary.WarehouseGrid.eBoolean.None
            .FindByIsProduct = True
            .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialBalance_Auto
        End With

        With grdProductStore
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductBalance_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOldRecord = EagleControlLibrary.ProductStoreGrid.eBoolean.None
            .FindByIsMaterial = True
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductBalance_Auto
        End With

    End Sub

    ''' <summary>
    ''' Walks every top-level control, and through sbrScanControl every nested one, to attach
    ''' tooltips; Load calls it only when SHOW_TOOL_TIP is on.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is looked up by this form's name and the control's name, then
            ' passed through clsEagle.譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recurses only into controls whose exact runtime type is listed in
            ' clsMDI.ContainerType. Array.IndexOf compares Type objects by equality, so a subclass
            ' of a listed type does not match.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " Form "

    ''' <summary>
    ''' The order matters: the options supply the formats that sbrApplyConfig hands to the grids,
    ''' the grids load after the form-wide clsMDI call, and bNotInitialize is set only after loading
    ''' so that grid and combo events raised so far are ignored.
    ''' </summary>
    Private Sub frmStockTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        With grdWarehouse
            .LoadWarehouse()
        End With
        With grdProductStore
            .LoadProductStore()
        End With
        bNotInitialize = True
        ' The product grid is read last, so at start its stock date sets the picker minimum and
        ' its texts fill both note boxes.
        sbrToText_MaterialGrid()
        sbrToText_ProductGrid()
        ' Cleared here too, so nothing filled during load counts as an unsaved edit.
        bDataChanged = False

        ' sbrDataGuard is called only now, after the flags are final, because it does nothing
        ' while bNotInitialize is False or bToTextSub is True.
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub frmStockTransfer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Answering No cancels the close. Answering Yes, or having no pending change, lets the
        ' close go ahead and removes the form's name from FORM_OPEN_ARRAYLIST.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then e.Cancel = True : Exit Sub
        End If
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Handles size changes of both the form and the product group box; the layout is skipped until
    ''' Load completes.
    ''' </summary>
    Private Sub gbxTransfer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged, gbxProductTransfer.SizeChanged
        If bNotInitialize Then sbrSizeAdjustment()
    End Sub

    Private Sub grdMaterialBalance_CurrentCellChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.CurrentCellChanged
        ' Runs only when the grid reports NotLoadDataSet and setup is done, so row changes caused
        ' by loading data are ignored.
        If grdWarehouse.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_MaterialGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdWarehouse_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdWarehouse.MouseUp
        'When sorting order changed, row selection is changed without CurrentCellChanged event is triggered.
        If bCellChange = False Then
            sbrToText_MaterialGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False

    End Sub

    Private Sub grdWarehouse_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.SizeChanged
        With grdWarehouse
            ' Once setup is done, reapplies the auto column style after each resize so the columns
            ' fit the new width.
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialBalance_Auto
        End With
    End Sub


    Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStore.CurrentCellChanged
        If grdProductStore.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_ProductGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdProductStore_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductStore.MouseUp
        'When sorting order changed, row selection is changed without CurrentCellChanged event is triggered.
        If bCellChange = False Then
            sbrToText_ProductGrid()

            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False

    End Sub

    Private Sub grdProductStore_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStore.SizeChanged
        With grdProductStore
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductBalance_Auto
        End With
    End Sub

    ''' <summary>
    ''' Clearing the flag on Leave means a flag left set by keyboard navigation does not make the
    ''' first MouseUp after returning to a grid skip its read.
    ''' </summary>
    Private Sub grdWarehouseStore_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouse.Leave, grdProductStore.Leave
        bCellChange = False
    End Sub

    Private Sub fcbCategory_Material_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        ' Pushes both the category and the current search text to the grid, so changing one filter
        ' keeps the other in force.
        If fcbCategoryWithMaterial.NotSystemChange And bNotInitialize Then
            With grdWarehouse
                .ViewByCategoryID = CType(fcbCategoryWithMaterial.SelectedValue, Short)
                .ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
            End With

            sbrToText_MaterialGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCategory_Product_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If fcbCategoryWithProduct.NotSystemChange And bNotInitialize Then
            With grdProductStore
                .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Short)
                .ViewByProductNameNo = txtSearchProductNameNo.Text
            End With

            sbrToText_ProductGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Although its name says KeyUp, this handles TextChanged, so the filter is reapplied on every
    ''' keystroke or paste.
    ''' </summary>
    Private Sub txtSearchMaterial_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
        If bNotInitialize Then
            With grdWarehouse
                .ViewByCategoryID = CType(fcbCategoryWithMaterial.SelectedValue, Short)
                .ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
            End With

            sbrToText_MaterialGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub txtSearchProduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchProductNameNo.TextChanged
        If bNotInitialize Then
            With grdProductStore
                .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Short)
                .ViewByProductNameNo = txtSearchProductNameNo.Text
            End With

            sbrToText_ProductGrid()

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both quantity boxes. A user edit marks the form dirty and rechecks the buttons,
    ''' since the box's IsError state may have changed.
    ''' </summary>
    Private Sub numQuantityToTransfer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialToTransfer.TextChanged, numProductToTransfer.TextChanged
        If bNotInitialize And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub numMaterialToTransfer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialToTransfer.LostFocus
        ' Reformats the text only when it parses as a number; for example, "3.5" becomes "3.50"
        ' with "n2". Other text is left as typed.
        If numMaterialToTransfer.IsNumber Then
            numMaterialToTransfer.Text = Format(CDec(numMaterialToTransfer.Text), sMaterialQuantityFormat)
        End If

    End Sub

    Private Sub numProductToTransfer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numProductToTransfer.LostFocus
        If numProductToTransfer.IsNumber Then
            numProductToTransfer.Text = Format(CDec(numProductToTransfer.Text), sProductQuantityFormat)
        End If

    End Sub

    ''' <summary>
    ''' Edits to the reference, the warehouse note or the date mark the form dirty but do not change
    ''' the button state.
    ''' </summary>
    Private Sub Particular_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReferenceNo.TextChanged, txtWarehouseNote.TextChanged, dteTransferDate.ValueChanged
        If bNotInitialize And Not bToTextSub Then
            bDataChanged = True
        End If
    End Sub

#End Region

#Region " Short Cut Menu "

    ''' <summary>
    ''' Opens the label dialog modally, with this form as the scanned form, and applies nothing if
    ''' rsNewText comes back empty. After applying, clsEagle.Translate is reset from
    ''' TRANSLATE_DATASET. When rbReverse is set, the grid column styles and the form-wide clsMDI
    ''' call are rerun.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdWarehouse.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialBalance_Auto
                    grdProductStore.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductBalance_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    ''' <summary>
    ''' The help title and note come from clsEagle after 讀幫助 runs for this form. The panel shows the
    ''' selected material name, or the product name when the material name is empty.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                If grdWarehouse.psMaterialNameNo = "" Then
                    .Text = grdProductStore.psProductNameNo
                Else
                    .Text = grdWarehouse.psMaterialNameNo
                End If
            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Posting happens in two steps with a reversal. The first 增材料倉庫 call passes 0 and then the
    ''' quantity, the 增產品貨倉 call passes the quantity and then 0, and the reversing call swaps the
    ''' first call's two amounts. Each step is checked through pbSuccess; if the first fails,
    ''' nothing else runs.
    ''' </summary>
    Private Sub btnTransferToProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferToProduct.Click
        With clsEagle
            'Transfer out from warehouse.
            .增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, 0, numMaterialToTransfer.Text, txtReferenceNo.Text, txtWarehouseNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                'Transfer in to product store.
                .增產品貨倉(iToProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, numMaterialToTransfer.Text, 0, txtReferenceNo.Text, txtProductStoreNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)
                If Not .pbSuccess Then
                    'Book the quantity back into the warehouse.
                    .增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, numMaterialToTransfer.Text, 0, txtReferenceNo.Text, txtWarehouseNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)
                    ' Exits without reloading the grids, so the fields and bDataChanged keep their
                    ' values.
                    Exit Sub
                End If

                ' Once both posts succeed, the balances on both sides have changed. Each grid is
                ' reloaded, its category filter reapplied and its current row set again before the
                ' fields are read.
                With grdWarehouse
                    .LoadWarehouse()
                    .ViewByCategoryID = CType(fcbCategoryWithMaterial.SelectedValue, Short)
                    ' Runs only when rows are visible: the row index and the last index go to
                    ' clsNebula.修超出為正整數, and the result becomes the current row. With 5 rows, for
                    ' example, the second argument is 4.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    sbrToText_MaterialGrid()
                End With

                With grdProductStore
                    .LoadProductStore()
                    .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Short)
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    sbrToText_ProductGrid()
                End With

                ' Cleared after the refresh so the completed transfer does not count as a pending
                ' change.
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirrors btnTransferToProduct_Click with the roles swapped: the product goes out by
    ''' iProductID and the material comes in by iToMaterialID, using the product quantity box. Each
    ''' entry still uses its own side's note, the warehouse note for material and the product store
    ''' note for product.
    ''' </summary>
    Private Sub btnTransferToMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransferToMaterial.Click
        With clsEagle
            'Transfer out from product.
            .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, 0, numProductToTransfer.Text, txtReferenceNo.Text, txtProductStoreNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                'Transfer to warehouse.
                .增材料倉庫(iToMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, numProductToTransfer.Text, 0, txtReferenceNo.Text, txtWarehouseNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)
                If Not .pbSuccess Then
                    'Book the quantity back into the product store.
                    .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteTransferDate.Value, numProductToTransfer.Text, 0, txtReferenceNo.Text, txtProductStoreNote.Text, bDateMustSequent, EagleClass.ePOP.ALL)
                    Exit Sub
                End If

                With grdWarehouse
                    .LoadWarehouse()
                    .ViewByCategoryID = CType(fcbCategoryWithMaterial.SelectedValue, Short)
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    sbrToText_MaterialGrid()
                End With

                With grdProductStore
                    .LoadProductStore()
                    .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Short)
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    sbrToText_ProductGrid()
                End With

                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Form Spes "

#Region " Size Adjustment "

    ''' <summary>
    ''' Splits the form width in two. For example, width 800 gives each group box 384 pixels and
    ''' puts the product box at x 400. Width 801 gives 801/2 - 16 = 384.5, which CInt rounds to the
    ''' even value 384.
    ''' </summary>
    Private Sub sbrSizeAdjustment()
        gbxMaterialTransfer.Width = CInt(Me.Width / 2 - 16)
        gbxProductTransfer.Location = New Point(CInt(Me.Width / 2), 0)
        gbxProductTransfer.Width = CInt(Me.Width / 2 - 16)
    End Sub

#End Region

#Region " Data Transfer "

    ''' <summary>
    ''' Copies the warehouse grid's current row into the form's variables and fields. bToTextSub
    ''' stays True throughout, so the change handlers ignore these writes.
    ''' </summary>
    Private Sub sbrToText_MaterialGrid()
        bToTextSub = True
        With grdWarehouse
            .TransferToVariable()
            grdWarehouse.CaptionText = clsEagle.譯句子("Material: ") & .psMaterialNameNo
            iMaterialID = .piMaterialID
            ' The warehouse row supplies the target product ID for a transfer into the product
            ' store.
            iToProductID = .piProductID
            txtMaterialNameNo.Text = .psMaterialNameNo
            ' sbrToText_ProductGrid also sets this, so the minimum reflects whichever grid was
            ' read last. When dates need not be in sequence, it falls back to a fixed early date.
            If bDateMustSequent Then dteTransferDate.MinDate = .pyWarehouseDate Else dteTransferDate.MinDate = New Date(2000, 1, 1)
            infMaterialUnitSign.Text = .psUnitSign

            ' A zero balance makes the box read-only with a maximum of 0. Otherwise the maximum is
            ' the balance and Digit gets the formatted balance; for example, 12.5 with "n2" gives
            ' "12.50".
            If .pdMaterialBalance = 0 Then
                numMaterialToTransfer.ReadOnly = True
                numMaterialToTransfer.NumberMax = 0
                numMaterialToTransfer.Digit = CStr(0)
            Else
                numMaterialToTransfer.ReadOnly = False
                numMaterialToTransfer.NumberMax = .pdMaterialBalance
                numMaterialToTransfer.Digit = Format(.pdMaterialBalance, sMaterialQuantityFormat)
            End If

            ' Both note boxes are overwritten on every read, which replaces any note typed
            ' earlier.
            txtWarehouseNote.Text = clsEagle.譯句子("Transfer to Product Store.")
            txtProductStoreNote.Text = clsEagle.譯句子("Transfer from Warehouse.")

        End With

        ' The refresh has just replaced earlier edits, so the dirty flag is cleared with them.
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Follows the same pattern as sbrToText_MaterialGrid for the product store row. It sets
    ''' iToMaterialID, the target of a transfer back into the warehouse.
    ''' </summary>
    Private Sub sbrToText_ProductGrid()
        bToTextSub = True
        With grdProductStore
            .TransferToVariable()
            grdProductStore.CaptionText = clsEagle.譯句子("Product: ") & .psProductNameNo
            iProductID = .piProductID
            iToMaterialID = .piMaterialID
            txtProductNameNo.Text = .psProductNameNo
            If bDateMustSequent Then dteTransferDate.MinDate = .pyProductStoreDate Else dteTransferDate.MinDate = New Date(2000, 1, 1)
            infProductUnitSign.Text = .psUnitSign

            ' Applies the same zero-balance rule as the material box, using the product format.
            If .pdProductBalance = 0 Then
                numProductToTransfer.ReadOnly = True
                numProductToTransfer.NumberMax = 0
                numProductToTransfer.Digit = CStr(0)
            Else
                numProductToTransfer.ReadOnly = False
                numProductToTransfer.NumberMax = .pdProductBalance
                numProductToTransfer.Digit = Format(.pdProductBalance, sProductQuantityFormat)
            End If

            txtWarehouseNote.Text = clsEagle.譯句子("Transfer from Product Store.")
            txtProductStoreNote.Text = clsEagle.譯句子("Transfer to Warehouse.")
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Enables each transfer button only when its quantity box reports no error and its target ID
    ''' is nonzero; for example, an iToProductID of 0 disables btnTransferToProduct whatever the
    ''' quantity. It does nothing during setup or while fields are being filled, so callers run it
    ''' after the sbrToText routines.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And bNotInitialize Then
            If numMaterialToTransfer.IsError Or iToProductID = 0 Then
                btnTransferToProduct.Enabled = False
            Else
                btnTransferToProduct.Enabled = True
            End If

            If numProductToTransfer.IsError Or iToMaterialID = 0 Then
                btnTransferToMaterial.Enabled = False
            Else
                btnTransferToMaterial.Enabled = True
            End If
        End If
    End Sub

#End Region

#End Region

End Class
