' Lets the user build a product's list of material contents: a product grid, a material grid and a
' grid of the selected product's content rows stay in step, and the buttons add, correct or delete
' rows through clsEagle. Each selection change goes through a sbrToText_* routine, which copies
' the current grid row into the shared ID fields and text boxes, and then through sbrDataGuard,
' which enables buttons from those fields. The flags bNotInitialize, bToTextSub and bCellChange
' gate the event handlers so that loading, programmatic filling and a click that also changes the
' cell do not set off the sync twice or mark data as changed. Load must run sbrApplyOption before
' sbrApplyConfig, because the content grid copies sMaterialQuantityFormat while it is configured.
Imports NebulaClassLibrary
Imports EagleControlLibrary
Imports RalleTro

Partial Public Class frmProductContent
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Declaration "

    ''' <summary>
    ''' Receives its connection settings in sbrApplyOption, and every add, correct, delete, cost and
    ''' lookup call on this form goes through it.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Key of the content row being worked on; sbrReadDataSet_ProductContentGrid sets it to 0 when
    ''' the product's content rows hold none for the current material, and sbrDataGuard treats any
    ''' value above 0 as an existing row.
    ''' </summary>
    Private iProductContentID As Integer
    Private iProductID As Integer
    Private iMaterialID As Integer
    Private iProductItemID As Integer
    Private iMaterialItemID As Integer

    ''' <summary>
    ''' Set once in Load from clsEagle.取貨幣符號 and placed before every "Average Product Cost" figure.
    ''' </summary>
    Private sLocalSymbol As String

    ''' <summary>
    ''' Becomes True only at the end of Load; every event handler and sbrDataGuard check it, so
    ''' events raised while the controls are set up and loaded do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Shared by all three grids: a CurrentCellChanged handler sets it so that the MouseUp which
    ''' follows the same click skips a second sync, MouseUp always clears it, and Leave clears it as
    ''' well.
    ''' </summary>
    Private bCellChange As Boolean
    Private bReset As Boolean
    ''' <summary>
    ''' True while a sbrToText_* routine fills the boxes, so Content_TextChanged does not count
    ''' those fills as user edits and sbrDataGuard leaves the buttons alone until the fill ends.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' True when the selected material already appears in the selected product's content rows,
    ''' which keeps Add disabled in sbrDataGuard.
    ''' </summary>
    Private bMaterialInContent As Boolean
    ''' <summary>
    ''' Set by user edits of the specification or volume and cleared after each sync or successful
    ''' save; Closing asks for confirmation only while it is True.
    ''' </summary>
    Private bDataChanged As Boolean

    ''' <summary>
    ''' True when clsEagle.取產品材料證 returns a value above 0 for the current product.
    ''' </summary>
    Private bProductIsMaterial As Boolean
    ''' <summary>
    ''' True when the product and the material share an item ID; the volume is then fixed at 1 and
    ''' read-only, and Correct stays disabled.
    ''' </summary>
    Private bMaterialProductSame As Boolean

    ''' <summary>
    ''' Loop variable of sbrReadDataSet_ProductContentGrid.
    ''' </summary>
    Private rwProductContent As DataRow

    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    ''' <summary>
    ''' Loop variables for the control scan; For Each assigns them on each step.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

    Private MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Format strings built as "n" plus a decimal count, so a count of 2 turns 1234.5 into
    ''' "1,234.50".
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sCurrencyFormat As String

#End Region

#Region " 調試功能 "

    ''' <summary>
    ''' When mdiBusinessSuite.DESIGN is True, writes the current IDs and flags into the title bar;
    ''' every sync ends with this call, so the title follows the state.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "ConID:" & iProductContentID & _
                      "  PrdID:" & iProductID & _
                      "  MatID:" & iMaterialID & _
                      "  PrdItmID:" & iProductItemID & _
                      "  MatItmID:" & iMaterialItemID & _
                      "  MatInCon:" & bMaterialInContent & _
                      "  PrdIsMat:" & bProductIsMaterial
        End If
    End Sub

#End Region

#Region " 設定 "

    ''' <summary>
    ''' Copies the shared connection settings into clsEagle and clsMDI and reads the two decimal
    ''' options for this organization; an option value of 3 gives "n3", which shows 2.5 as "2.500".
    ''' </summary>
    Private Sub sbrApplyOption()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub

#End Region

#Region " 對象 "

    ''' <summary>
    ''' Sets up the two category combo boxes, one for the product group and one for the material
    ''' group, and the three grids with the same connection and organization. The combos load their
    ''' lists here; the grids load later in Load or on demand.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.BOTH
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.BOTH
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With grdProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
            .FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.BOTH
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
        End With

        With grdMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
            .FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.BOTH
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
        End With

        With grdProductContent
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Standard
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .FindByItemOrgID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Standard
        End With

    End Sub

#End Region

#Region " 按鈕 "

    ''' <summary>
    ''' Starts the tooltip scan from each top-level control of the form.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets the control's tooltip to the help text stored for this form and control name, then
    ''' recurses only into controls whose type is listed in clsMDI.ContainerType, so children of
    ''' other controls get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " FormLoad "

    ''' <summary>
    ''' Loads the product grid first and copies its row so iProductID is known before the content
    ''' grid is filtered by it, fills the content fields only when that product has visible rows,
    ''' then loads materials. During Load sbrReadDataSet_ProductContentGrid does nothing because
    ''' bNotInitialize is still False, so the content flags come from the content grid's current
    ''' row. bNotInitialize is set only after all loads, and sbrDataGuard runs after it because it
    ''' does nothing before then.
    ''' </summary>
    Private Sub frmProductContent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        sLocalSymbol = clsEagle.取貨幣符號(mdiBusinessSuite.CURRENCY_ID)
        grdProduct.LoadProduct()
        sbrToText_ProductGrid()
        batReload_grdProductContentByProduct()
        If grdProductContent.VisibleRowCount > 0 Then sbrToText_ProductContentGrid()
        grdMaterial.LoadMaterial()
        sbrToText_MaterialGrid()
        grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)

        bNotInitialize = True
        bDataChanged = False
        sbrDataGuard()

        sbrVariable()
    End Sub

    ''' <summary>
    ''' With unsaved edits, answering No cancels the close and leaves the form's name in
    ''' FORM_OPEN_ARRAYLIST; in every other case the name is removed so the form counts as closed.
    ''' </summary>
    Private Sub frmProductContent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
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

#Region " Control Event "

#Region " Panel "

    ''' <summary>
    ''' Handles size changes of both the panel and the form, but only after Load has finished.
    ''' </summary>
    Private Sub pnlProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlProduct.SizeChanged, MyBase.SizeChanged
        If bNotInitialize = True Then
            sbrSizeAdjustment()
        End If
    End Sub

#End Region

#Region " Product Grid "

    ''' <summary>
    ''' Runs only after Load and when the grid is not loading data. The order matters: the product
    ''' row is copied first so iProductID is new, then content rows for that product are reloaded,
    ''' then the current material is looked up in them. When rows exist,
    ''' sbrToText_ProductContentGrid then replaces the material IDs, content ID and flags with those
    ''' of the content grid's current row.
    ''' </summary>
    Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
        If grdProduct.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_ProductGrid()
            grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
            batReload_grdProductContentByProduct()
            sbrReadDataSet_ProductContentGrid()
            If grdProductContent.VisibleRowCount > 0 Then
                sbrToText_ProductContentGrid()
            End If
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks that did not change the cell, so clicking the current row again still resyncs
    ''' the product and its content; unlike the cell-change path it leaves the volume and material
    ''' boxes as they were and keeps the lookup result of sbrReadDataSet_ProductContentGrid.
    ''' </summary>
    Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
        If bCellChange = False Then
            sbrToText_ProductGrid()
            grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
            batReload_grdProductContentByProduct()
            sbrReadDataSet_ProductContentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the standard column style after a resize once the form is loaded.
    ''' </summary>
    Private Sub grdProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.SizeChanged
        With grdProduct
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
            End If
        End With
    End Sub

#End Region

#Region " Material Grid "

    ''' <summary>
    ''' The material copy also looks the new material up in the product's content rows, through
    ''' sbrToText_MaterialGrid.
    ''' </summary>
    Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged
        If grdMaterial.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Same click handling as the product grid: resyncs only when no cell change was already
    ''' handled for this click.
    ''' </summary>
    Private Sub grdMaterial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp
        If bCellChange = False Then
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the standard column style after a resize once the form is loaded.
    ''' </summary>
    Private Sub grdMaterial_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.SizeChanged
        With grdMaterial
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
            End If
        End With
    End Sub

#End Region

#Region " Product Content Grid "

    ''' <summary>
    ''' Picking a content row moves the product, material, volume and content ID to that row.
    ''' </summary>
    Private Sub grdProductContent_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductContent.CurrentCellChanged
        If grdProductContent.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_ProductContentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Resyncs from the content row on a click that did not change the cell.
    ''' </summary>
    Private Sub grdProductContent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductContent.MouseUp
        If bCellChange = False Then
            sbrToText_ProductContentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the standard column style after a resize once the form is loaded.
    ''' </summary>
    Private Sub grdProductContentl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductContent.SizeChanged
        With grdProductContent
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Standard
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the shared bCellChange when focus leaves any of the three grids, so a flag left by
    ''' keyboard navigation does not make the next click on another grid skip its sync.
    ''' </summary>
    Private Sub grdProductMaterialContent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.Leave, grdProduct.Leave, grdProductContent.Leave
        bCellChange = False
    End Sub

#End Region

#Region " Filed Combo Box "

    '類別
    Private Sub fcbCategory_Product_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged, txtSearchProductNameNo.TextChanged
        ' Handles both the category choice and the search text; the combo's NotSystemChange also
        ' gates text changes. The product grid is filtered by category and name or number, its new
        ' current row is copied, and the content rows are reloaded for that product.
        If fcbCategoryWithProduct.NotSystemChange = True And bNotInitialize = True Then
            With grdProduct
                .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
                .ViewByItemNameNo = txtSearchProductNameNo.Text
                sbrToText_ProductGrid()
                .CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
            End With
            batReload_grdProductContentByProduct()
            If grdProductContent.VisibleRowCount > 0 Then sbrToText_ProductContentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Filters the material grid by category and search text, then copies its new current row,
    ''' which also repeats the content lookup for that material.
    ''' </summary>
    Private Sub fcbCategory_Material_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged, txtSearchMaterialNameNo.TextChanged
        If fcbCategoryWithMaterial.NotSystemChange = True And bNotInitialize = True Then
            With grdMaterial
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                .ViewByItemNameNo = txtSearchMaterialNameNo.Text
            End With
            sbrToText_MaterialGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " Number Box /Text Box "

    ''' <summary>
    ''' Only user edits count: fills made by the sbrToText_* routines run with bToTextSub True and
    ''' are ignored. sbrDataGuard runs again so that an invalid volume disables the buttons at once.
    ''' </summary>
    Private Sub Content_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemSpecification.TextChanged, numMaterialVolume.TextChanged
        If bNotInitialize = True And bToTextSub = False Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Reformats a valid volume when focus leaves, so with "n3" an entry of "2.5" becomes "2.500";
    ''' invalid text is left as typed.
    ''' </summary>
    Private Sub numMaterialVolume_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaterialVolume.LostFocus
        If numMaterialVolume.IsNumber = True Then
            numMaterialVolume.Text = Format(CDec(numMaterialVolume.Text), sMaterialQuantityFormat)
        End If
    End Sub

#End Region

#Region " ContextMenu "

    ''' <summary>
    ''' Opens the label dialog modally for this form; when it returns new text, the affected
    ''' controls are relabelled and clsEagle is pointed back at the shared translation data. The
    ''' reverse option also reapplies the grid column styles and relabels every control. The dialog
    ''' is disposed in every case.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmDialog As New frmChangeLabel
        With frmDialog
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
                    grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
                    grdProductContent.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Standard
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Fills the help dialog from the help stored for this form and shows the current product's
    ''' name; the status panel is filled only when the material grid has visible rows, and its text
    ''' depends on bProductIsMaterial.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmDialog As New frmHelp
        With frmDialog
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                .Text = grdProduct.psItemNameNo
            End With

            If grdMaterial.VisibleRowCount > 0 Then
                With .pnlStatus1
                    If bProductIsMaterial Then
                        .Text = clsEagle.譯句子("Product same with Material")
                    Else
                        .Text = clsEagle.譯句子("Product different with Material")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add more if same")
                End With
            End If

            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region

#End Region

#Region " Function "

#Region " ToText "

    ''' <summary>
    ''' Filters the content grid by the current product and copies its current row. A product ID of
    ''' 0 is sent as -1 instead. bMaterialInContent is reset here; callers set it again through
    ''' sbrReadDataSet_ProductContentGrid or sbrToText_ProductContentGrid.
    ''' </summary>
    Private Sub batReload_grdProductContentByProduct()
        With grdProductContent
            If iProductID = 0 Then
                .FindByProductID = -1
            Else
                .FindByProductID = iProductID
            End If
            .LoadProductContent()
            .TransferToVariable()
            iProductContentID = .piProductContentID
            bMaterialInContent = False
        End With
    End Sub

#End Region

#Region " Button "

    ''' <summary>
    ''' Adds a row for the current product and material with the volume text converted by CDec. On
    ''' success it reloads and selects the last row, so with 5 rows the current index becomes 4,
    ''' then it refreshes the cost. sbrDataGuard runs whether or not the add succeeded.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        clsEagle.增產品成分(iProductID, iMaterialID, CDec(numMaterialVolume.Text), EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            batReload_grdProductContentByProduct()
            With grdProductContent
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
            bDataChanged = False
        End If
        sbrDataGuard()
    End Sub

    ''' <summary>
    ''' Updates the row given by iProductContentID; after the reload the old row position and the
    ''' last index (RowCount - 1) go through clsNebula.修超出為正整數, and its result becomes the current
    ''' row.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        clsEagle.改產品成分(iProductContentID, iProductID, iMaterialID, CDec(numMaterialVolume.Text), EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            batReload_grdProductContentByProduct()
            With grdProductContent
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalSymbol & Format(clsEagle.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
            bDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' The confirmation names the content row's material and the product; only OK deletes the row
    ''' given by iProductContentID, and the grid reloads only when clsEagle reports success.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdProductContent.psMaterialNameNo & .譯句子("' will be Deleted from '") & grdProduct.psItemNameNo & .譯句子("' permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Product BOM"))
            If mbrOkCancel = MsgBoxResult.OK Then
                .刪產品成分(iProductContentID, EagleClass.ePOP.ALL)
                If .pbSuccess Then batReload_grdProductContentByProduct()
                grdProduct.CaptionText = .譯句子("Average Product Cost: ") & sLocalSymbol & Format(.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes every content row of the current product after OK is chosen, then reloads on success
    ''' and refreshes the cost caption and the buttons.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("All contain for '") & grdProduct.psItemNameNo & .譯句子("’ will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete All Product BOM"))
            If mbrOkCancel = MsgBoxResult.OK Then
                .刪去產品成分(iProductID, EagleClass.ePOP.ALL)
                If .pbSuccess Then batReload_grdProductContentByProduct()
                grdProduct.CaptionText = .譯句子("Average Product Cost: ") & sLocalSymbol & Format(.算今日產品成本(iProductID, mdiBusinessSuite.CURRENCY_ID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#End Region

#Region " Sub "

    ''' <summary>
    ''' Splits the form into two halves: a width of 1000 makes each panel 484 wide and places the
    ''' material panel at x = 500.
    ''' </summary>
    Private Sub sbrSizeAdjustment()
        With pnlProduct
            .Width = CInt(Me.Width / 2 - 16)
        End With
        With pnlMaterial
            .Location = New Point(CInt(Me.Width / 2), 0)
            .Width = CInt(Me.Width / 2 - 16)
        End With
    End Sub

    ''' <summary>
    ''' Copies the current product row into iProductID and iProductItemID and the feature and
    ''' specification boxes, and works out bProductIsMaterial. If the product's item ID equals the
    ''' selected material's, the volume is fixed at Format(1, ...), for example "1.00". With rows,
    ''' the content caption reads " 1 " &amp; unit &amp; " of " &amp; name &amp; " contain".
    ''' </summary>
    Private Sub sbrToText_ProductGrid()
        Dim sCaption(4) As String

        bToTextSub = True

        With grdProduct
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Product: ") & .psItemNameNo
            iProductID = .piProductID
            iProductItemID = .piItemID
            If clsEagle.取產品材料證(iProductID, mdiBusinessSuite.ORGANIZATION_ID) > 0 Then
                bProductIsMaterial = True
            Else
                bProductIsMaterial = False
            End If
            If iProductItemID = iMaterialItemID Then
                bMaterialProductSame = True
                numMaterialVolume.Text = Format(1, sMaterialQuantityFormat)
                numMaterialVolume.ReadOnly = True
            Else
                bMaterialProductSame = False
                numMaterialVolume.ReadOnly = False
            End If
            infItemFeature.Text = clsEagle.譯句子("Product Feature")
            txtItemFeature.Text = .ptItemFeature
            infItemSpecification.Text = clsEagle.譯句子("Product Specification")
            txtItemSpecification.Text = .ptItemSpecification
            If .VisibleRowCount > 0 Then
                With grdProductContent
                    sCaption(0) = " 1 "
                    sCaption(1) = grdProduct.psUnitSign
                    sCaption(2) = " of "
                    sCaption(3) = grdProduct.psItemNameNo
                    sCaption(4) = " contain"
                    .CaptionText = Join(sCaption, "")
                End With
            Else
                grdProductContent.CaptionText = clsEagle.譯句子("Product BOM")
            End If
        End With

        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Copies the current material row, repeats the same item-ID comparison to lock or unlock the
    ''' volume, then looks the material up in the product's content rows so Add and Correct reflect
    ''' whether it is already there.
    ''' </summary>
    Private Sub sbrToText_MaterialGrid()
        bToTextSub = True
        With grdMaterial
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Material: ") & .psItemNameNo
            iMaterialID = .piMaterialID
            iMaterialItemID = .piItemID

            If iProductItemID = iMaterialItemID Then
                bMaterialProductSame = True
                numMaterialVolume.Text = Format(1, sMaterialQuantityFormat)
                numMaterialVolume.ReadOnly = True
            Else
                bMaterialProductSame = False
                numMaterialVolume.ReadOnly = False
            End If

            infItemFeature.Text = clsEagle.譯句子("Material Feature")
            txtItemFeature.Text = .ptItemFeature
            infItemSpecification.Text = clsEagle.譯句子("Material Specification")
            txtItemSpecification.Text = .ptItemSpecification

            sbrReadDataSet_ProductContentGrid()

            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Selected Material: ") & .psItemNameNo
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Makes the content grid's current row the working state: every ID, the volume and the
    ''' material boxes come from it, overwriting what the product and material grids set. The
    ''' caption joins "1 ", the product unit, the product name and the fixed parts passed through
    ''' 譯句子.
    ''' </summary>
    Private Sub sbrToText_ProductContentGrid()
        Dim sCaption(4) As String

        bToTextSub = True
        With grdProductContent
            .TransferToVariable()
            sCaption(0) = "1 "
            sCaption(1) = .psPrdUnitSign
            sCaption(2) = clsEagle.譯句子(" of Product ")
            sCaption(3) = .psProductNameNo
            sCaption(4) = clsEagle.譯句子(" contain Material:-")
            grdProductContent.CaptionText = Join(sCaption, "")
            iProductContentID = .piProductContentID
            iProductID = .piProductID
            iProductItemID = .piProductItemID
            iMaterialID = .piMaterialID
            iMaterialItemID = .piMaterialItemID
            bMaterialInContent = False
            If .VisibleRowCount > 0 Then bMaterialInContent = True
            numMaterialVolume.Text = Format(.pdMaterialVolume, sMaterialQuantityFormat)

            infItemFeature.Text = clsEagle.譯句子("Material Feature")
            txtItemFeature.Text = .ptMaterialFeature
            infItemSpecification.Text = clsEagle.譯句子("Material Specification")
            txtItemSpecification.Text = .ptMaterialSpecification

            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Selected Material: ") & .psMaterialNameNo
            pnlUnit.Text = clsEagle.譯縮寫("Material Unit: ") & .psMatUnitSign
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' After Load and when content rows exist, scans the "dtProduct_Content_Material" table for
    ''' rows whose MaterialID equals iMaterialID; iProductContentID starts at 0 and takes the key of
    ''' each match, so if several rows match, the last one wins. With no rows, iProductContentID
    ''' keeps its old value.
    ''' </summary>
    Private Sub sbrReadDataSet_ProductContentGrid()
        bMaterialInContent = False
        If bNotInitialize = True And grdProductContent.RowCount > 0 Then
            iProductContentID = 0
            For Each rwProductContent In grdProductContent.DataSet.Tables("dtProduct_Content_Material").Rows
                If iMaterialID = CInt(rwProductContent.Item("MaterialID")) Then
                    bMaterialInContent = True
                    iProductContentID = CInt(rwProductContent.Item("ProductContentID"))
                End If
            Next
        End If
    End Sub

#End Region

#Region " Data Guard "

    ''' <summary>
    ''' True when either ID is 0 or below, or the volume box reports an error; all the buttons then
    ''' stay disabled.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If iProductID <= 0 Or iMaterialID <= 0 Or numMaterialVolume.IsError Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Skipped while a fill is in progress, while bReset is True, or before Load ends. With an
    ''' existing row, Add is off and Delete All needs more than one visible row. Otherwise Add is
    ''' on, except when the product is also a material: then it is on only when that same item is
    ''' the selected material. For example, with product P flagged as a material, choosing P as the
    ''' material enables Add with the volume fixed at 1, while any other material disables it.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If fxDataError() Then
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnDeleteAll.Enabled = False
            ElseIf bMaterialInContent = True Or iProductContentID > 0 Then
                btnAdd.Enabled = False
                If bMaterialProductSame Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If
                btnDelete.Enabled = True
                If grdProductContent.VisibleRowCount > 1 Then
                    btnDeleteAll.Enabled = True
                Else
                    btnDeleteAll.Enabled = False
                End If
            Else
                If bProductIsMaterial Then
                    If bMaterialProductSame Then
                        btnAdd.Enabled = True
                    Else
                        btnAdd.Enabled = False
                    End If
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnDeleteAll.Enabled = False
            End If
        End If
    End Sub

#End Region

End Class
