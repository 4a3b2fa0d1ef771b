' Lets the user filter a product grid and see the selected product's details. A category combo, a
' product-name combo, a name/number search box and a discontinued checkbox set the grid's filter.
' The current grid row fills the feature, specification and note boxes and the photo box. On load,
' sbrApplyConfig gives the helper objects and data controls the connection settings held by
' mdiBusinessSuite, then the grid is loaded. Each filter change calls
' batView_grdProduct_ByCategoryProductDiscon to push the criteria to the grid, then
' sbrToText_ProductGrid to refresh the details. The bNotInitialize, bCellChange and bReset flags
' decide which event handlers act.
Option Strict Off

Imports System.IO
Public Class frmProductQuery
    Inherits System.Windows.Forms.Form
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until the end of the Load handler, so grid cell changes fired while the form is
    ''' still loading do not read row details.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Set by the cell-change handler and cleared by MouseUp, Leave and sbrToText_ProductGrid;
    ''' MouseUp reloads details only while it is False.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' True only inside btnReset_Click, so the filter handlers it triggers skip their own refresh
    ''' and one filter push runs at the end instead.
    ''' </summary>
    Dim bReset As Boolean
    Dim ctlForm As Control 'Scan all control in form.
    Dim ctlContainer As Control
    ''' <summary>
    ''' Photo bytes of the picture box as designed, captured on load; used in place of a missing or
    ''' empty product photo.
    ''' </summary>
    Dim gBlankImage() As Byte
    Dim MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only in DESIGN mode, puts the selected category value in the form caption.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Cat: " & CShort(fcbCategoryWithProduct.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Every data-bound control gets the same server, database and credentials before it loads. The
    ''' category combo and product-name combo load their data here. The grid is only configured
    ''' here; its rows are loaded later in the Load handler.
    ''' </summary>
    Private Sub sbrApplyConfig()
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
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Everything
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With
        With dcbProductName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
            .LoadDistinctData()
        End With
        With grdProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Filter
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Filter
            ' clsEagle.Translate was set at the top of this method, before this caption is passed
            ' through 譯句子.
            .CaptionText = clsEagle.譯句子("Product: ")
        End With
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets a tooltip from clsMDI.載幫助 for the control, keyed by form name and control name. It then
    ''' recurses into the control's children when its exact type is listed in clsMDI.ContainerType,
    ''' so controls nested in panels or groups also get tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then  'Array.IndexOf -> return -1 mean not exist else exist.
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' The order matters. Settings come first, then the optional tooltips and the translation.
    ''' gBlankImage is captured before any product photo replaces the designed image. The grid then
    ''' loads only non-discontinued products. bNotInitialize is raised last, so the cell-change
    ''' handler becomes active and the first row's details are shown.
    ''' </summary>
    Private Sub frmProductEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        gBlankImage = fxReadPictureBoxToImage(picItemPhoto)
        With grdProduct
            .FindByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.No
            .LoadProduct()
        End With
        bNotInitialize = True
        Call sbrToText_ProductGrid()
        Call sbrVariable()
    End Sub
    Private Sub frmProductEditor_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's name from the shared list of open forms kept on mdiBusinessSuite.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    Private Sub grdProduct_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.CurrentCellChanged
        ' Acts only after initialization and when the grid reports NotLoadDataSet.
        If (grdProduct.NotLoadDataSet And bNotInitialize) Then
            bCellChange = True
            Call sbrToText_ProductGrid()    'Text to varible of clsData as EventArgs
            Call sbrVariable()
        End If
    End Sub
    Private Sub grdProduct_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProduct.MouseUp
        If Not bCellChange Then
            Call sbrToText_ProductGrid()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdProduct_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.SizeChanged
        With grdProduct
            ' Re-applies the filter column style after a resize, but only once loading has
            ' finished.
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Filter
            End If
        End With
    End Sub
    Private Sub grdProduct_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProduct.Leave
        bCellChange = False
    End Sub
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        ' Reacts only when the selection is numeric and the combo reports NotLoadDataSet. The
        ' product-name list is then reloaded for the chosen category before the grid is filtered.
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
            With dcbProductName
                .ResetText()
                .FindByCategoryID = fcbCategoryWithProduct.SelectedValue
                .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
                .LoadDistinctData()
            End With
            Call batView_grdProduct_ByCategoryProductDiscon()
            Call sbrToText_ProductGrid()    'Text to varible of clsData as EventArgs
            Call sbrVariable()
        End If
    End Sub
    Private Sub dcbProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbProductName.SelectedIndexChanged
        If Not bReset Then
            Call batView_grdProduct_ByCategoryProductDiscon()
            Call sbrToText_ProductGrid()    'Text to varible of clsData as EventArgs
        End If
    End Sub
    Private Sub chkDisconProduct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisconProduct.CheckedChanged
        If Not bReset Then
            Call batView_grdProduct_ByCategoryProductDiscon()
            Call sbrToText_ProductGrid()    'Text to varible of clsData as EventArgs
        End If
    End Sub
    Private Sub txtSearchProduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchProductNameNo.TextChanged
        If Not bReset Then
            Call batView_grdProduct_ByCategoryProductDiscon()
            Call sbrToText_ProductGrid()
        End If
    End Sub
    ''' <summary>
    ''' Opens the label editor on this form. A non-empty new text is applied to the affected
    ''' control. clsEagle.Translate is then set again from the shared dataset, and a reverse change
    ''' re-applies the grid's filter column style.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim changeLabelForm As New frmChangeLabel
        With changeLabelForm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Filter
                End If
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp_X As New frmHelp()
        With frmHelp_X
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote on clsEagle, which are copied into the
            ' help dialog before it is shown.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' The only place filter criteria reach the grid: category, product name, name/number text and
    ''' the discontinued flag. It does not refresh the detail boxes; callers call
    ''' sbrToText_ProductGrid for that.
    ''' </summary>
    Private Sub batView_grdProduct_ByCategoryProductDiscon()
        With grdProduct
            .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
            .ViewByItemName = dcbProductName.Text
            .ViewByItemNameNo = txtSearchProductNameNo.Text
            If chkDisconProduct.Checked Then    'For Search.
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.Yes
            Else    'For not Search.
                .ViewByDisconProduct = EagleControlLibrary.ProductGrid.eBoolean.No
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears every filter and detail box and shows the blank photo while bReset suppresses the
    ''' change handlers. It then pushes the cleared criteria to the grid once.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        chkDisconProduct.Checked = False
        fcbCategoryWithProduct.SelectedValue = 0
        dcbProductName.ResetText()
        txtSearchProductNameNo.ResetText()
        txtProductNote.ResetText()
        txtItemFeature.ResetText()
        txtItemSpecification.ResetText()
        sbrPutImageToPictureBox(picItemPhoto, gBlankImage)
        batView_grdProduct_ByCategoryProductDiscon()
        bReset = False
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' TransferToVariable fills the grid's pt and pg properties from the current row, and these are
    ''' copied into the detail controls.
    ''' </summary>
    Private Sub sbrToText_ProductGrid()
        With grdProduct
            .TransferToVariable()
            txtItemFeature.Text = .ptItemFeature
            txtItemSpecification.Text = .ptItemSpecification
            txtProductNote.Text = .ptProductNote
            sbrPutImageToPictureBox(picItemPhoto, .pgItemPhoto)
        End With
        bCellChange = False
    End Sub
    ''' <summary>
    ''' Returns gBlankImage when the box has no image. Otherwise it saves the image in its original
    ''' format into a memory stream and returns that stream's buffer.
    ''' </summary>
    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As PictureBox) As Byte()
        If _PictureBox.Image Is Nothing Then
            Return gBlankImage
        Else
            Dim _ImportedImage As System.IO.MemoryStream = New System.IO.MemoryStream
            _PictureBox.Image.Save(_ImportedImage, _PictureBox.Image.RawFormat)
            Return _ImportedImage.GetBuffer
        End If
    End Function
    ''' <summary>
    ''' A Nothing or zero-length photo is replaced by gBlankImage before decoding. The previous
    ''' image is disposed only after the new one is assigned, so the box never points at a disposed
    ''' image.
    ''' </summary>
    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As PictureBox, ByVal _Image() As Byte)
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If
        Dim _ImportedImage As System.IO.MemoryStream = New System.IO.MemoryStream(_Image)
        Dim _OldImage As Image = _PictureBox.Image
        _PictureBox.Image = Image.FromStream(_ImportedImage)
        If _OldImage IsNot Nothing Then _OldImage.Dispose()
    End Sub
End Class
