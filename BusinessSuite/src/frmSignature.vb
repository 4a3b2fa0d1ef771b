' Shows, replaces, clears and saves the signature image of the employee given by MDI.EMPLOYEE_ID.
' On load it passes connection settings to both helper objects, applies tooltips and translations,
' keeps the picture box's starting image as the blank image, then shows the stored signature.
' Images move as byte arrays: sbrPutImageToPictureBox turns bytes into the displayed picture, and
' fxReadPictureBoxToImage turns the picture back into bytes for saving. bDataChanged is set by
' loading or clearing an image, reset by a successful save, and checked on closing so the user is
' asked before edits are dropped.
Option Strict On

Imports System.Environment
Imports System.IO

Public Class frmSignature

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    Dim picTargetPicture As New PictureBox

    ''' <summary>
    ''' Encoded bytes of whatever image picSignature held before any signature was loaded; it
    ''' replaces a missing or empty image and is what the Clear button puts back.
    ''' </summary>
    Dim gBlankImage() As Byte

    Private bNotInitialize As Boolean

    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset, bToTextSub As Boolean
    Private bDataChanged As Boolean
    Private bReadInstruction As Boolean

    Dim mbrOkCancel, mbrYesNo As MsgBoxResult

    Dim ctlForm As Control
    Dim ctlContainer As Control

    Dim MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        '此調用是 Windows Form Designer 所必需的。
        InitializeComponent()

        '在 InitializeComponent() 調用之後添加任何初始化。

    End Sub

#Region " Other Sub-Routine "

    Private Sub sbrVariable()

    End Sub

    ''' <summary>
    ''' Runs first in Load so both helpers hold the server, database, credential and dataset
    ''' settings before any of their other members are called.
    ''' </summary>
    Private Sub sbrApplyOption()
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
    End Sub

    Private Sub sbrControlSetting()
        ' ctlForm and ctlContainer are class fields used as loop variables, so each recursive call
        ' overwrites ctlContainer; only the enumerator, not the field, drives each loop.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is looked up by form name and control name through 載幫助, then passed
            ' through 譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子((clsMDI.載幫助(Me.Name, .Name))))

            ' Recurses only when the control's exact runtime type is in ContainerType, because
            ' GetType is compared by identity and a subclass of a listed type will not match.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    Private Sub frmSignatureLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        If MDI.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        ' Must come before the stored signature is loaded, or the blank image would hold that
        ' employee's signature instead of the designer image.
        gBlankImage = fxReadPictureBoxToImage()

        'From file store in the disk to the picturebox
        sbrPutImageToPictureBox(clsEagle.取員工簽名(MDI.EMPLOYEE_ID))

        'Get Employee Name
        clsEagle.讀員工(MDI.EMPLOYEE_ID)
        pnlFullName.Text = clsEagle.psFullName

        bNotInitialize = True
        bDataChanged = False

        sbrDataGuard()

        sbrVariable()
    End Sub

    Private Sub frmSignatureLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Choosing No cancels the close so the edits stay on screen; the form name leaves
        ' FORM_OPEN_ARRAYLIST only when the form really closes.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " + Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me

            .ShowDialog()

            ' An empty rsNewText means the dialog applied nothing, so no control is re-translated;
            ' with rbReverse set, every control on the form is translated again from the dataset.
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET

                If .rbReverse Then
                    clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmCurrentForm As New frmHelp

        With frmCurrentForm
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .pnlName.Text = clsEagle.psFullName & " (" & clsEagle.psEmployeeNo & ")"

            .ShowDialog()
        End With
        frmCurrentForm.Dispose()
    End Sub

    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        'Running a OpenFileDialog to open an image
        'And Put the Image to picSignature
        sbrOpenImageToPictureBox()
    End Sub

    Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Signature will be Cleared!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Clear Image"))

        If mbrOkCancel = MsgBoxResult.Ok Then
            'Clear the Image by a blank image
            'Store this Blank Image inside the gBlankImage
            sbrPutImageToPictureBox(gBlankImage)

            ' Clearing counts as an unsaved change, so closing without OK still asks.
            bDataChanged = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Physically make change to the database.
        clsEagle.改員工簽名(MDI.EMPLOYEE_ID, fxReadPictureBoxToImage(), EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            bDataChanged = False
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub sbrOpenImageToPictureBox()
        With OpenFileDialog1
            ' Reset drops the title, folder and filter from the previous use before the new ones
            ' are set; FilterIndex is 1-based, so 1 selects the combined image entry.
            .Reset()
            .Title = clsEagle.譯句子("Load Signature Image")
            .InitialDirectory = GetFolderPath(SpecialFolder.Personal)
            .Filter = "Image file|*.bmp; *.tif; *.png; *.jpg|Bitmaps|*.bmp|TIFFs|*.tif|PNGs|*.png|JPEGs|*.jpg"
            .FilterIndex = 1
        End With

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim objOldImage As Image = picSignature.Image
            ' The file is read fully into memory first, so the file is not held open while the
            ' image is shown; the old image is disposed only after it has been replaced.
            picSignature.Image = Image.FromStream(New System.IO.MemoryStream(File.ReadAllBytes(OpenFileDialog1.FileName)))
            If objOldImage IsNot Nothing Then objOldImage.Dispose()
            bDataChanged = True
        End If
    End Sub

    Private Function fxReadPictureBoxToImage() As Byte()
        If picSignature.Image Is Nothing Then
            'Null then using the Blank Image Instead
            fxReadPictureBoxToImage = gBlankImage
        Else
            'Store the Image inside MemoryStream
            Dim objImageStream As New System.IO.MemoryStream

            ' Saving in RawFormat keeps the image's own encoding, so a loaded PNG is stored as PNG
            ' bytes rather than converted.
            picSignature.Image.Save(objImageStream, picSignature.Image.RawFormat)

            'Return that Image
            fxReadPictureBoxToImage = objImageStream.ToArray()
        End If
    End Function

    Private Sub sbrPutImageToPictureBox(ByVal _Image() As Byte)
        'If _Image is Nothing then
        'Change it to the Blank Image
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If

        'Get the Image inside the MemoryStream
        Dim objImageStream As New System.IO.MemoryStream(_Image)

        'Put it to picSignature
        picSignature.Image = Image.FromStream(objImageStream)
    End Sub

    Private Function fxInstructionDataError() As Boolean
    End Function

    Private Function fxItemDataError() As Boolean
    End Function

    Private Sub sbrDataGuard()
    End Sub

#End Region

End Class
