' Lets a user browse products and materials in two grids and see the linked rows of
' grdProductContent. That grid is loaded for the selected product in Product style, or for the
' selected material in Material style. Load runs sbrApplyOption, then sbrApplyConfig, then
' optional tooltips and translation, loads the grids, and only then sets bNotInitialize, which the
' CurrentCellChanged, SizeChanged, category and search handlers check first. A selection change
' follows one path: a sbrToText_ routine copies the grid's current row into iProductID or
' iMaterialID and into the shared detail panel, grdProductContent is reloaded with those IDs, and
' then sbrDataGuard and sbrVariable run. The bCellChange and bReset flags stop one user action
' from running the same reload twice.
Imports System.Drawing.SystemColors
Imports System.Math


Public Class frmProductContentQuery

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region "....................................自定程式之宣告....................................************************************"
	''' <summary>
	''' Supplies the option values read in sbrApplyOption, the 譯句子 and 譯縮寫 text for labels, the
	''' currency symbol and the cost shown in the product grid caption. It gets its connection
	''' properties in sbrApplyOption, which Load runs before any of these calls.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	''' <summary>
	''' Provides the help-tip text and the ContainerType list used by sbrScanControl, and the
	''' form-wide translation used in Load and cmnChangeLabel_Click.
	''' </summary>
	Private clsMDI As New clsMDIClass

#End Region

#Region "....................................自定變數宣告......................................*************************************"
	''' <summary>
	''' Only the sbrToText_ routines write these IDs; other code reads them to filter
	''' grdProductContent and to compute the caption cost. sbrToText_ProductContentGrid also
	''' overwrites iMaterialID, so after a product-side reload it holds the material of the current
	''' content row.
	''' </summary>
	Private iProductID As Integer
	Private iMaterialID As Integer
	Private sLocalCurrency As String

	''' <summary>
	''' Stays False until Load has loaded all three grids, so events raised by that loading skip the
	''' gated handlers; nothing sets it back to False.
	''' </summary>
	Private bNotInitialize As Boolean				'False => 載入中
	''' <summary>
	''' A grid's CurrentCellChanged handler sets this after it reloads. The MouseUp that follows on
	''' that grid then skips its own reload and clears the flag, so a click that changes the cell
	''' reloads once. A click on the already-current cell raises no CurrentCellChanged, so MouseUp
	''' handles it alone.
	''' </summary>
	Private bCellChange As Boolean				'True => 以DataGrid CurrentCellChange 方式配置
	'False => 以DataGrid MouseUp 方式配置
	Private bReset As Boolean				'True => 按了btnReset

	Private mbrOkCancel As MsgBoxResult				'True => 按了Yes
	''' <summary>
	''' Used as For Each control variables. The loops run on their own enumerators, so when the
	''' recursive call in sbrScanControl overwrites ctlContainer, the outer loop is not disturbed.
	''' </summary>
	Private ctlForm As System.Windows.Forms.Control				'即 Me.Controls,為每個物件時替代用
	Private ctlContainer As System.Windows.Forms.Control				'掃描容器內之物件時替代用
	''' <summary>
	''' Numeric format strings built as "n" plus an option value; an option value of 2 gives "n2",
	''' which shows 1234.5 as 1,234.50 under comma grouping.
	''' </summary>
	Private sMaterialQuantityFormat As String
	Private sCurrencyFormat As String
	Private MDI As New mdiBusinessSuite
#End Region

#Region "....................................自定把句子放進物件內之程式......................................************************************"

#Region " 標註變數資料 "

	''' <summary>
	''' Acts only when MDIBusinessSuite.DESIGN is True: it puts the current IDs and
	''' clsEagle.pbDataRead into the title, e.g. "PrdID:12  MatID:7  Content DataRead: True".
	''' </summary>
	Private Sub sbrVariable()

		If MDIBusinessSuite.DESIGN = True Then
			Me.Text = "PrdID:" & iProductID & "  MatID:" & iMaterialID & "  Content DataRead: " & clsEagle.pbDataRead.ToString
		End If

	End Sub

#End Region

#Region " 讀Option 資料 "

	''' <summary>
	''' Load runs this before sbrApplyConfig, which reads sMaterialQuantityFormat and calls
	''' clsEagle.譯句子, and before sbrControlSetting, which uses clsMDI. Both option lookups are made
	''' for MDIBusinessSuite.ORGANIZATION_ID.
	''' </summary>
	Private Sub sbrApplyOption()

		With clsEagle
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.Translate = MDIBusinessSuite.TRANSLATE_DATASET
			sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", MDIBusinessSuite.ORGANIZATION_ID)
			sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", MDIBusinessSuite.ORGANIZATION_ID)
		End With

		With clsMDI
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.HelpTipDataSet = MDIBusinessSuite.HELPTIP_DATASET
		End With

	End Sub

#End Region

#Region " Product,Material,Product Content,Object Category setting "

	''' <summary>
	''' Points both category combo boxes and all three grids at the same server and organization.
	''' The combos load their lists here, while grdProduct and grdMaterial are only configured and
	''' are loaded later in Load. Both item grids exclude discontinued items until the check box
	''' changes that.
	''' </summary>
	Private Sub sbrApplyConfig()

		With fcbCategoryWithProduct
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
			.FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.ProductMaterial
			.FindByMasterORGANIZATION_IDs = MDIBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
			.LoadDataSet()
		End With

		With fcbCategoryWithMaterial
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
			.FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
			.FindByMasterORGANIZATION_IDs = MDIBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
			.LoadDataSet()
		End With

		With grdProduct
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Query
			.FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.False
			.CaptionText = clsEagle.譯句子("Product: ")
			.FindByORGANIZATION_ID = MDIBusinessSuite.ORGANIZATION_ID
			.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Query
		End With

		With grdMaterial
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Query
			.FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.False
			.CaptionText = clsEagle.譯句子("Material: ")
			.FindByORGANIZATION_ID = MDIBusinessSuite.ORGANIZATION_ID
			.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Query
		End With

		With grdProductContent
			.ServerName = MDIBusinessSuite.SERVER_NAME
			.Database = MDIBusinessSuite.DATABASE
			.UserID = MDIBusinessSuite.USER_ID
			.Password = MDIBusinessSuite.PASSWORD
			' Product style is what sbrToText_ProductContentGrid tests to decide whether the
			' detail panel shows material or product data.
			.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByProductContentID = -3
			.CaptionText = clsEagle.譯句子("Product BOM: ")
			.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
		End With

	End Sub

#End Region

#Region "Tooltips Setting"

	''' <summary>
	''' Hands each top-level control to sbrScanControl, which reaches nested controls itself.
	''' </summary>
	Private Sub sbrControlSetting()

		For Each ctlForm In Me.Controls
			Call sbrScanControl(ctlForm)
		Next

	End Sub

	''' <summary>
	''' Sets the tooltip from clsMDI.載幫助 for this form and control name, passed through 譯句子. It
	''' recurses into child controls only when the control's exact runtime type is in
	''' clsMDI.ContainerType; Array.IndexOf compares Type objects, so an unlisted subclass of a
	''' listed container is not descended into.
	''' </summary>
	Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)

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

#End Region

#Region "....................................表單事件程式......................................*********************************************"

#Region "Form Load And Close"

	''' <summary>
	''' The order matters: options, configuration, tooltips and translation, then data. The item
	''' grids are filled first so their current rows set iProductID and iMaterialID before
	''' grdProductContent is filtered. bNotInitialize turns on only after all three loads, and
	''' sbrToText_ProductContentGrid runs last, so the detail panel ends on the content grid's row.
	''' </summary>
	Private Sub frmProductContent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Call sbrApplyOption()

		Call sbrApplyConfig()

		If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
			Call sbrControlSetting()
		End If

		Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		sLocalCurrency = clsEagle.取貨幣符號(0)

		Call grdProduct.LoadProduct()
		Call grdMaterial.LoadMaterial()
		Call sbrToText_ProductGrid()				'把grdProduct 第一項列入文字內
		Call sbrToText_MaterialGrid()				'把grdMaterial 第一項列入文字內

		With grdProductContent
			' A product ID of 0 or less is passed as -1; the material filter is 0 in Product
			' style.
			If iProductID > 0 Then
				.FindByProductID = iProductID
			Else
				.FindByProductID = -1
			End If
			.FindByMaterialID = 0
			Call .LoadProductContent()

		End With

		bNotInitialize = True
		Call sbrToText_ProductContentGrid()		'把grdProductMaterialContent 第一項列入文字內
		' The caption joins the translated label, the currency symbol and the 算今日產品成本 value for
		' iProductID in sCurrencyFormat; with "n2", 12.5 reads 12.50. Each product-side selection
		' change rebuilds this caption.
		grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalCurrency & clsEagle.算今日產品成本(iProductID, 0, MDIBusinessSuite.ORGANIZATION_ID).ToString(sCurrencyFormat)

		Call sbrDataGuard()
		Call sbrVariable()

	End Sub

	Private Sub frmProductContent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		' ArrayList.Remove drops the first entry equal to Me.Name and does nothing if the name is
		' absent.
		MDIBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

	End Sub

#End Region

#Region "Form Size Changed"
	''' <summary>
	''' Handles both the form's and pnlMaterial's SizeChanged, but only after Load has finished.
	''' </summary>
	Private Sub frmProductContentQuery_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged, pnlMaterial.SizeChanged
		If bNotInitialize = True Then
			sbrSizeAdjustment()
		End If
	End Sub
#End Region

#Region " grdProduct"

	''' <summary>
	''' VB's And does not short-circuit, so both flags are always evaluated. Setting bCellChange
	''' makes the MouseUp that ends the same click skip a second reload.
	''' </summary>
	Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
		If grdProduct.NotLoadDataSet = True And bNotInitialize = True Then
			bCellChange = True		'=> 以CurrentCellChanged 配置資料
			Call sbrToText_ProductGrid()				'把grdProduct 第一項列入文字內
			grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalCurrency & clsEagle.算今日產品成本(iProductID, 0, MDIBusinessSuite.ORGANIZATION_ID).ToString(sCurrencyFormat)

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
				.FindByProductID = iProductID
				.FindByMaterialID = 0
				Call .LoadProductContent()
			End With

			Call sbrDataGuard()				'把text, label 設顏色
			Call sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Does not check bNotInitialize. It reloads only when no CurrentCellChanged came first, and it
	''' always clears bCellChange so the next click starts fresh.
	''' </summary>
	Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
		If bCellChange = False Then

			Call sbrToText_ProductGrid()				'把grdProduct 第一項列入文字內
			grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalCurrency & clsEagle.算今日產品成本(iProductID, 0, MDIBusinessSuite.ORGANIZATION_ID).ToString(sCurrencyFormat)

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
				.FindByProductID = iProductID
				.FindByMaterialID = 0
				Call .LoadProductContent()

			End With

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
		bCellChange = False
	End Sub

	''' <summary>
	''' After Load, reapplies the Query column style on every resize.
	''' </summary>
	Private Sub grdProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.SizeChanged
		With grdProduct
			If bNotInitialize = True Then
				.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Query
			End If
		End With
	End Sub

#End Region

#Region " grdMaterial"

	''' <summary>
	''' Material counterpart: switches grdProductContent to Material style and filters by
	''' iMaterialID with product filter 0; the caption is not updated on this side.
	''' </summary>
	Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged
		If grdMaterial.NotLoadDataSet = True And bNotInitialize = True Then
			bCellChange = True		'=> 以CurrentCellChanged 配置資料
			Call sbrToText_MaterialGrid()				'把grdMaterial 第一項列入文字內

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Material
				.FindByProductID = 0
				.FindByMaterialID = iMaterialID
				Call .LoadProductContent()
			End With

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

	''' <summary>
	''' Uses the same click guard as grdProduct_MouseUp, reloading the content grid by material.
	''' </summary>
	Private Sub grdMaterial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp
		If bCellChange = False Then
			Call sbrToText_MaterialGrid()				'把grdMaterial 第一項列入文字內
			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Material
				.FindByProductID = 0
				.FindByMaterialID = iMaterialID
				Call .LoadProductContent()
			End With

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If

		bCellChange = False

	End Sub

	Private Sub grdMaterial_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.SizeChanged
		With grdMaterial
			If bNotInitialize = True Then
				.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Query
			End If
		End With

	End Sub

#End Region

#Region " grdProductContent"

	''' <summary>
	''' Refreshes only the detail panel and iMaterialID from the new content row; the content grid
	''' itself is not reloaded.
	''' </summary>
	Private Sub grdProductContent_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductContent.CurrentCellChanged
		If grdProductContent.NotLoadDataSet = True And bNotInitialize = True Then
			bCellChange = True		'=> 以CurrentCellChanged 配置資料
			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

	Private Sub grdProductContent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductContent.MouseUp
		If bCellChange = False Then

			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
		bCellChange = False
	End Sub

	''' <summary>
	''' Assigns the current style back to ShowColumn, sending the same value through the setter
	''' again after each resize.
	''' </summary>
	Private Sub grdProductContentl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductContent.SizeChanged
		With grdProductContent
			If bNotInitialize = True Then
				.ShowColumn = .ShowColumn
			End If
		End With
	End Sub

#End Region

	''' <summary>
	''' Clears the flag when focus leaves any grid. A CurrentCellChanged without a following
	''' MouseUp, such as keyboard navigation, would otherwise swallow the next click on another
	''' grid.
	''' </summary>
	Private Sub grdProductMaterialContent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.Leave, grdMaterial.Leave, grdProductContent.Leave
		bCellChange = False
	End Sub

#Region " fcbCategoryWithProduct"

	''' <summary>
	''' Runs only for a numeric selection, after Load, when the combo's NotLoadDataSet is True and
	''' no reset is under way. The category and the current search text are applied to grdProduct,
	''' and its current row then feeds iProductID, the caption and the content reload.
	''' </summary>
	Private Sub fcbCategory_Product_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
		If IsNumeric(fcbCategoryWithProduct.SelectedValue) = True And fcbCategoryWithProduct.NotLoadDataSet = True And bNotInitialize = True And bReset = False Then

			grdProduct.ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
			grdProduct.ViewByItemNameNo = txtSearchProductNameNo.Text
			Call sbrToText_ProductGrid()		'把grdProduct 第一項列入文字內
			grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalCurrency & clsEagle.算今日產品成本(iProductID, 0, MDIBusinessSuite.ORGANIZATION_ID).ToString(sCurrencyFormat)

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
				.FindByProductID = iProductID
				.FindByMaterialID = 0
				Call .LoadProductContent()
			End With
			' The content row is copied last, so the panel shows its material data in place of the
			' product data written above.
			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

#End Region

#Region " fcbCategoryWithMaterial"

	''' <summary>
	''' Material-side twin of the product category handler; the panel ends on the content row, which
	''' in Material style shows product data.
	''' </summary>
	Private Sub fcbCategory_Material_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
		If IsNumeric(fcbCategoryWithMaterial.SelectedValue) = True And fcbCategoryWithMaterial.NotLoadDataSet = True And bNotInitialize = True And bReset = False Then
			With grdMaterial
				.ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
				.ViewByItemNameNo = txtSearchMaterialNameNo.Text
				Call sbrToText_MaterialGrid()				'把grdMaterial 第一項列入文字內
			End With

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Material
				.FindByProductID = 0
				.FindByMaterialID = iMaterialID
				Call .LoadProductContent()

			End With
			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

	''' <summary>
	''' Each text change reapplies both product filters and reloads the content grid; an iProductID
	''' of 0 or less becomes -1.
	''' </summary>
	Private Sub txtSearchProductNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchProductNameNo.TextChanged
		If bNotInitialize = True And bReset = False Then
			Call batReload_grdProduct_ViewCategoryNameNo()

			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
				If iProductID > 0 Then
					.FindByProductID = iProductID
				Else
					.FindByProductID = -1
				End If
				.FindByMaterialID = 0
				Call .LoadProductContent()
			End With

			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

#End Region

#Region " txtSearchMaterialNameNo"

	''' <summary>
	''' Same as the product search handler on the material side, with -1 used when iMaterialID is 0
	''' or less.
	''' </summary>
	Private Sub txtSearchMaterialNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
		If bNotInitialize = True And bReset = False Then
			Call batReload_grdMaterial_ViewCategoryNameNo()
			With grdProductContent
				.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Material
				.FindByProductID = 0
				If iMaterialID > 0 Then
					.FindByMaterialID = iMaterialID
				Else
					.FindByMaterialID = -1
				End If
				Call .LoadProductContent()

			End With

			Call sbrToText_ProductContentGrid()

			Call sbrDataGuard()				'把text, label 設顏色

			Call sbrVariable()

		End If
	End Sub

#End Region

#Region " chkIncludeDisconProductMaterial"

	''' <summary>
	''' Checks neither bNotInitialize nor bReset. Checking includes discontinued items in both item
	''' grids and unchecking excludes them. The category and search filters are then reapplied, and
	''' the content grid returns to Product style, where only an iProductID of exactly 0 becomes -1.
	''' </summary>
	Private Sub chkIncludeDisconProductMaterial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDiscontinuedProductMaterial.CheckedChanged
		If chkShowDiscontinuedProductMaterial.Checked = True Then
			With grdProduct
				.FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.True
				Call .LoadProduct()
			End With

			With grdMaterial
				.FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.True
				Call .LoadMaterial()
			End With
		Else
			With grdProduct
				.FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.False
				Call .LoadProduct()
			End With

			With grdMaterial
				.FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.False
				Call .LoadMaterial()
			End With
		End If

		Call batReload_grdProduct_ViewCategoryNameNo()
		Call batReload_grdMaterial_ViewCategoryNameNo()

		With grdProductContent
			.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
			If iProductID = 0 Then
				.FindByProductID = -1
			Else
				.FindByProductID = iProductID
			End If
			.FindByMaterialID = 0
			Call .LoadProductContent()
		End With
		Call sbrToText_ProductContentGrid()

	End Sub

#End Region

#Region " cmnChangeLabel"

	''' <summary>
	''' Shows frmChangeLabel modally and reads its results only after it closes; an empty rsNewText
	''' changes nothing. Otherwise 翻譯影響的物件 is applied and clsEagle.Translate is reset from
	''' TRANSLATE_DATASET. When rbReverse is True, the grid styles are reapplied and the whole form
	''' is translated again. Dispose is called because a form shown with ShowDialog is not disposed
	''' when it closes.
	''' </summary>
	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

		Dim cForm As New frmChangeLabel

		With cForm
			.rfrmScannedForm = Me
			.ShowDialog()

			If .rsNewText <> "" Then	' 如果字不是空的,才動手
				Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = MDIBusinessSuite.TRANSLATE_DATASET

				If .rbReverse = True Then
					grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Query
					grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Query
					grdProductContent.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
					Call clsMDI.翻譯表格所有物件(Me, MDIBusinessSuite.TRANSLATE_DATASET)	'將所有表單物件再譯一遍
				End If

			End If

			.Dispose()
		End With

	End Sub

#End Region

	''' <summary>
	''' 讀幫助 is called with the form name as both keys; it fills psHelpTipTitle and psHelpTipNote,
	''' which are read straight away into the modal help form.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

		Dim cForm As New frmHelp

		With cForm
			Call clsEagle.讀幫助(Me.Name, Me.Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote

			Dim ArrstItems As ListBox.ObjectCollection

			ArrstItems = .lstStatus.Items

			ArrstItems = Nothing

			.ShowDialog()
		End With

	End Sub

#End Region

#Region "....................................自定副程式之宣告....................................************************************"
	''' <summary>
	''' Applies the combo's category and the search text to grdProduct, then refreshes iProductID,
	''' the panel and the caption. It does not reload grdProductContent, so each caller does that.
	''' </summary>
	Private Sub batReload_grdProduct_ViewCategoryNameNo()
		With grdProduct
			.ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
			.ViewByItemNameNo = txtSearchProductNameNo.Text
			Call sbrToText_ProductGrid()		'把grdProduct 第一項列入文字內
			grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sLocalCurrency & clsEagle.算今日產品成本(iProductID, 0, MDIBusinessSuite.ORGANIZATION_ID).ToString(sCurrencyFormat)
		End With
	End Sub

	''' <summary>
	''' Material counterpart; it refreshes iMaterialID and the panel but sets no caption.
	''' </summary>
	Private Sub batReload_grdMaterial_ViewCategoryNameNo()
		With grdMaterial
			.ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
			.ViewByItemNameNo = txtSearchMaterialNameNo.Text
			Call sbrToText_MaterialGrid()				'把grdMaterial 第一項列入文字內
		End With
	End Sub

	''' <summary>
	''' While bReset is True, zeroing the combos and clearing the search boxes raise change events
	''' that do nothing, so the item grids are reloaded only by the batReload_ calls. The content
	''' grid is then loaded with product filter -1 regardless of iProductID, and the panel is not
	''' refreshed from it.
	''' </summary>
	Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

		bReset = True

		fcbCategoryWithProduct.SelectedValue = 0
		txtSearchProductNameNo.ResetText()			'Productname, no 資料
		Call batReload_grdProduct_ViewCategoryNameNo()		'把grdProduct 重新載入資料

		fcbCategoryWithMaterial.SelectedValue = 0
		txtSearchMaterialNameNo.ResetText()			'Materialname, no 資料
		Call batReload_grdMaterial_ViewCategoryNameNo()		'把grdMaterial 重新載入資料

		'ProductMaterialContent
		With grdProductContent
			.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
			.FindByProductID = -1
			.FindByMaterialID = 0
			Call .LoadProductContent()
		End With

		bReset = False

		Call sbrVariable()

	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

		Me.Close()

	End Sub
	''' <summary>
	''' Splits the width between the panels: at 800, pnlProduct gets 384 and pnlMaterial starts at x
	''' = 400 with width 384. The Double results are rounded when converted to the integer
	''' properties.
	''' </summary>
	Private Sub sbrSizeAdjustment()
		pnlProduct.Width = Me.Width / 2 - 16
		pnlMaterial.Location = New Point(Me.Width / 2, 0)
		pnlMaterial.Width = Me.Width / 2 - 16
	End Sub

	''' <summary>
	''' TransferToVariable is called before piProductID and the text properties are read. The shared
	''' detail controls are then written with product labels.
	''' </summary>
	Private Sub sbrToText_ProductGrid()

		With grdProduct
			.TransferToVariable()		'將grdProduct 第一項列入文字內
			iProductID = .piProductID

			infItemFeature.Text = clsEagle.譯句子("Product Feature")
			txtItemFeature.Text = .ptItemFeature
			infItemSpecification.Text = clsEagle.譯句子("Product Specification")
			txtItemSpecification.Text = .ptItemSpecification
			pnlItemNameNo.Text = clsEagle.譯縮寫("Product: ") & .psItemNameNo
			pnlUnit.Text = clsEagle.譯縮寫("Product Unit: ") & .psUnitSign
		End With

	End Sub

	''' <summary>
	''' Same as sbrToText_ProductGrid for grdMaterial; it sets iMaterialID and writes the shared
	''' controls with material labels.
	''' </summary>
	Private Sub sbrToText_MaterialGrid()

		With grdMaterial
			.TransferToVariable()				'將grdMaterial 第一項列入文字內
			iMaterialID = .piMaterialID

			infItemFeature.Text = clsEagle.譯句子("Material Feature")
			txtItemFeature.Text = .ptItemFeature
			infItemSpecification.Text = clsEagle.譯句子("Material Specification")
			txtItemSpecification.Text = .ptItemSpecification
			pnlItemNameNo.Text = clsEagle.譯縮寫("Material: ") & .psItemNameNo
			pnlUnit.Text = clsEagle.譯縮寫("Material Unit: ") & .psUnitSign
		End With

	End Sub

	''' <summary>
	''' Takes the row's material ID into iMaterialID in both styles. In Product style the rows are
	''' filtered by product, so the panel shows the row's material; in any other style it shows the
	''' row's product.
	''' </summary>
	Private Sub sbrToText_ProductContentGrid()

		With grdProductContent
			.TransferToVariable()				'將grdProductMaterialContent 第一項列入文字內
			iMaterialID = .piMaterialID

			If .ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product Then	'顯示Material資料 (MaterialID<>0)
				infItemFeature.Text = clsEagle.譯句子("Material Feature")
				txtItemFeature.Text = .ptMaterialFeature
				infItemSpecification.Text = clsEagle.譯句子("Material Specification")
				txtItemSpecification.Text = .ptMaterialSpecification
				pnlItemNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlUnit.Text = clsEagle.譯縮寫("Material Unit: ") & .psMatUnitSign

			Else	'顯示Product資料 (ProductID<>0)

				infItemFeature.Text = clsEagle.譯句子("Product Feature")
				txtItemFeature.Text = .ptProductFeature
				infItemSpecification.Text = clsEagle.譯句子("Product Specification")
				txtItemSpecification.Text = .ptProductSpecification
				pnlItemNameNo.Text = clsEagle.譯縮寫("Product: ") & .psProductNameNo
				pnlUnit.Text = clsEagle.譯縮寫("Product Unit: ") & .psPrdUnitSign
			End If
		End With

	End Sub

	Private Sub sbrDataGuard()
	End Sub
#End Region

End Class
