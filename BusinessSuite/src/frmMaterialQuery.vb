' Drives a read-only material lookup form: a category combo, a distinct-name combo, a search box
' and a discontinued check box together filter a material grid. The row the grid points at is
' copied into the feature, specification and note boxes and the photo box. Load wires connection
' settings into every data control before any data is read. Three flags coordinate the event
' handlers: one blocks grid-driven refreshes until Load finishes, one stops a click from
' refreshing twice, and one stops the filter handlers from firing one by one during a reset.
Imports System.IO

Partial Public Class frmMaterialQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until Load has filled the grid, so grid events raised while it loads do not
    ''' refresh the detail boxes.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Set when the current cell changes, so the MouseUp that follows the same click skips a second
    ''' refresh.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' True only while btnReset_Click clears the filters, so each cleared control does not requery
    ''' the grid on its own.
    ''' </summary>
    Dim bReset As Boolean
    Dim ctlForm As Control
    Dim ctlContainer As Control
    ''' <summary>
    ''' Bytes of the photo box's design-time image, captured at Load and shown whenever a material
    ''' has no photo.
    ''' </summary>
    Dim gBlankImage() As Byte
    Dim MDI As New mdiBusinessSuite

    Private Sub sbrVariable()

        ' In design mode the title bar shows the selected category number.
        If MDI.DESIGN = True Then
            Me.Text = ("Cat: " _
                  & CShort(fcbCategoryWithMaterial.SelectedValue()))

        End If

    End Sub

    Private Sub sbrApplyConfig()

        ' Every data control gets the same server, database and login from MDI before it loads
        ' anything, so this must run before any LoadDataSet, LoadDistinctData or LoadMaterial
        ' call.
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With

        With fcbCategoryWithMaterial
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameANDNo
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.MaterialItemGroup 'Contain Material & Product Category
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameANDNo
            .LoadDataSet()
        End With

        With dcbMaterialName
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
            .LoadDistinctData()
        End With

        With grdMaterial
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = 0
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .ShowColumn = 0
            .CaptionText = clsEagle.譯句子("Material: ")
        End With

    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets the help tooltip for this control, then recurses into its children only when its type
    ''' appears in clsMDI.ContainerType, so controls nested in panels or group boxes also get
    ''' tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType()) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub frmMaterialEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Configuration must come first because the grid load below needs the connection settings.
        sbrApplyConfig() 'Entry & Security
        If MDI.SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        ' Captured before any material photo is put into the box, so it holds the form's original
        ' image.
        gBlankImage = fxReadPictureBoxToImage(picItemPhoto)

        With grdMaterial
            ' NotSet_All_Both loads discontinued and current materials alike, matching the
            ' unchecked state of chkDisconMaterial.
            .FindByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.NotSet_All_Both
            .LoadMaterial()
        End With

        bNotInitialize = True 'Allow change & viewgrid

        ' Fills the detail boxes from the first current row straight away, because the flag above
        ' was False while the grid loaded.
        sbrToText_MaterialGrid()

        sbrVariable()

    End Sub

    Private Sub frmMaterialEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes the form's name from the shared list of open forms.
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdMaterial_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.CurrentCellChanged

        ' Acts only after the grid has finished loading data and after Load has completed.
        If grdMaterial.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            sbrToText_MaterialGrid()
            sbrVariable()
        End If

    End Sub

    Private Sub grdMaterial_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterial.MouseUp

        ' A plain click on the already current cell raises no cell change, so MouseUp does the
        ' refresh in that case.
        If bCellChange = False Then
            sbrToText_MaterialGrid()
            sbrVariable()
        End If

        bCellChange = False

    End Sub

    Private Sub grdMaterial_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.SizeChanged
        With grdMaterial
            If bNotInitialize = True Then
                .ShowColumn = 0
            End If
        End With
    End Sub

    Private Sub grdMaterial_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterial.Leave
        ' Clears the flag so the next click after leaving the grid is not skipped.
        bCellChange = False
    End Sub


    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged


        ' Ignores selections with no numeric value and those raised while the combo is still
        ' loading its own data.
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) = True _
                    And fcbCategoryWithMaterial.NotLoadDataSet = True Then

            With dcbMaterialName
                ' The name list is cleared and reloaded for the new category before the grid is
                ' filtered, so the name filter starts empty.
                .ResetText()
                .FindByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
                .LoadDistinctData()
            End With

            batView_grdMaterial_ByCategoryMaterialDiscon()
            sbrToText_MaterialGrid()

            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' This handler, like the check box and search box handlers below it, reapplies all four
    ''' filters together and refreshes the details.
    ''' </summary>
    Private Sub dcbMaterialName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbMaterialName.SelectedIndexChanged

        If bReset = False Then
            batView_grdMaterial_ByCategoryMaterialDiscon()
            sbrToText_MaterialGrid()
        End If

    End Sub


    Private Sub chkDisconMaterial_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisconMaterial.CheckedChanged

        If bReset = False Then
            batView_grdMaterial_ByCategoryMaterialDiscon()
            sbrToText_MaterialGrid()
        End If

    End Sub

    Private Sub txtSearchMaterial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged

        If bReset = False Then
            batView_grdMaterial_ByCategoryMaterialDiscon()
            sbrToText_MaterialGrid()
        End If

    End Sub

    ''' <summary>
    ''' Opens the label editor on this form; an empty rsNewText after the dialog means nothing was
    ''' changed.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabel As New frmChangeLabel()

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Reassigns the translation set so later 譯句子 calls use the updated labels.
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                ' When rbReverse is set, grid columns are reset and the whole form is translated
                ' again.
                If .rbReverse Then
                    grdMaterial.ShowColumn = 0
                    clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelp As New frmHelp

        With frmHelp
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote, so it must run before those two are
            ' read.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()

    End Sub

    ''' <summary>
    ''' Pushes every filter to the grid at once: checked limits the grid to TrueOnly discontinued
    ''' materials, unchecked shows NotSet_All_Both, meaning all of them.
    ''' </summary>
    Private Sub batView_grdMaterial_ByCategoryMaterialDiscon()
        With grdMaterial
            .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
            .ViewByItemName = dcbMaterialName.Text
            .ViewByItemNameNo = txtSearchMaterialNameNo.Text

            If chkDisconMaterial.Checked = True Then
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.TrueOnly
            Else
                .ViewByDisconMaterial = EagleControlLibrary.MaterialGrid.eBoolean.NotSet_All_Both
            End If
        End With
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        ' The category handler does not check bReset, so setting its SelectedValue below can still
        ' reload the name list and the grid.
        bReset = True
        chkDisconMaterial.Checked = False
        fcbCategoryWithMaterial.SelectedValue = 0
        dcbMaterialName.ResetText()
        txtSearchMaterialNameNo.ResetText()
        txtMaterialNote.ResetText()
        txtItemFeature.ResetText()
        txtItemSpecification.ResetText()
        sbrPutImageToPictureBox(picItemPhoto, gBlankImage)

        ' A single requery with all filters cleared, run while bReset is still True.
        batView_grdMaterial_ByCategoryMaterialDiscon()

        bReset = False

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Sub sbrToText_MaterialGrid()

        With grdMaterial

            ' TransferToVariable loads the current row into the grid's pt and pg fields, which the
            ' next lines read.
            .TransferToVariable()
            txtItemFeature.Text = .ptItemFeature
            txtItemSpecification.Text = .ptItemSpecification
            txtMaterialNote.Text = .ptMaterialNote
            sbrPutImageToPictureBox(picItemPhoto, .pgItemPhoto)

        End With

    End Sub

    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As PictureBox) As Byte()
        Dim byImage() As Byte
        If _PictureBox.Image Is Nothing Then
            ' With no image, the stored blank bytes are returned unchanged.
            Return gBlankImage
        End If
        Dim MyMemoryStream As New IO.MemoryStream
        _PictureBox.Image.Save(MyMemoryStream, _PictureBox.Image.RawFormat)
        ' GetBuffer returns the stream's internal array, which can be longer than the bytes
        ' actually written.
        byImage = MyMemoryStream.GetBuffer
        Return byImage
    End Function

    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As PictureBox, ByVal _Image() As Byte)
        ' Null and zero-length photos both fall back to the blank image.
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If
        ' The stream stays open because an image from Image.FromStream needs its stream for as
        ' long as the image is used.
        Dim MyMemoryStream As New IO.MemoryStream(_Image)
        Dim oldImage As Image = _PictureBox.Image
        _PictureBox.Image = Image.FromStream(MyMemoryStream)
        ' The previous image is disposed only after the new one is assigned, so the box never
        ' points at a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

End Class
