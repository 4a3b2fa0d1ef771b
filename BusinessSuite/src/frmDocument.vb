' Maintains document records tied to a report. One combo picks the report and another picks or
' names the document, front and back images go into two picture boxes, and the Add, Correct and
' Delete buttons send the name and image bytes to clsEagle. Load copies connection settings into
' clsEagle, clsMDI and both combos, loads their data and translates the controls. Only then does
' it set bNotInitialize, so the change handlers start to act. Selecting a document caches its ID
' and its used and active flags, and each handler then calls sbrDataGuard, which sets the buttons
' from that shared state.
Imports EagleControlLibrary.FieldComboBox
Imports NebulaClassLibrary
Public Class frmDocument
    Inherits System.Windows.Forms.Form

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    '儲圖檔用
    Dim aDirectoryFile() As String
    Private sTargetPicture As String
    Private sTEMP As String
    ''' <summary>
    ''' Image bytes taken from picImageFront at load, so whatever picture that box holds at start
    ''' counts as the empty image for clears, blank saves and records with no image.
    ''' </summary>
    Private gBlankImage() As Byte
    ''' <summary>
    ''' ID of the document last selected from the list. Correct writes to this ID even after the
    ''' combo text has been edited, and it is zeroed after a delete.
    ''' </summary>
    Private iLastDocumentID As Short
    ''' <summary>
    ''' Picture box that the Load and Clear buttons act on, swapped between front and back when the
    ''' tab changes.
    ''' </summary>
    Private picTargetPicture As New PictureBox
    ''' <summary>
    ''' Stays False until Load has finished, so the events raised while the combos fill their data
    ''' are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean   '在轉入對照表到文字當中為True，因為Sub循環再轉入文字而到了Change事件添亂
    ''' <summary>
    ''' Set by text edits, image loads and clears; reset only after a successful add, correct or
    ''' delete.
    ''' </summary>
    Private bDataChanged As Boolean  '資料被改過
    Private bDocumentUsed As Boolean    '文件記錄已使用
    Private bDocumentActive As Boolean  '文件記錄仍活躍
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    Private ctlForm As Control
    Private ctlContainer As Control
    Private MDI As New mdiBusinessSuite  'For using Const only.

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Puts the selected document and report IDs in the title bar, but only when the DESIGN flag is
    ''' on.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "DocID:" & CShort(fcbDocumentName.SelectedValue) & "  RptID:" & CStr(fcbReportName.SelectedValue)
        End If
    End Sub

    Private Sub sbrApplyOption()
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
    End Sub

    ''' <summary>
    ''' Each combo gets the shared connection settings and display field before LoadDataSet, because
    ''' the load uses them. The report list is narrowed to report type 1.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbReportName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.ReportName   '抓Eagle的那個Table
            .FindByReportTypeID = 1    '這是頭抓Eagle的那個Table其下的Report Record
            .DisplayField = eField.ReportName
            .LoadDataSet()
        End With
        With fcbDocumentName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.DocumentName
            .LoadDataSet()
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a tooltip on a control, taken from the help looked up by form name and control name and
    ''' passed through 譯句子. It recurses into child controls only when the control's exact type is
    ''' listed in clsMDI.ContainerType, so subclasses of those types are not scanned.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

    Private Sub frmDocumentLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Must run before any clear or blank save, since fxReadPictureBoxToImage and
        ' sbrPutImageToPictureBox fall back to gBlankImage.
        gBlankImage = fxReadPictureBoxToImage(picImageFront)
        sTargetPicture = "Front Image"
        picTargetPicture = picImageFront
        ' Set after the data loads and translation so that only later user changes reach the
        ' handlers.
        bNotInitialize = True
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' With unsaved changes, answering No cancels the close. Otherwise the form's name is taken out
    ''' of the shared open-form list only when the close goes ahead.
    ''' </summary>
    Private Sub frmDocument_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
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

    Private Sub fcbReportName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReportName.SelectedIndexChanged
        If fcbReportName.NotSystemChange And bNotInitialize Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbDocumentName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDocumentName.SelectedIndexChanged
        If fcbDocumentName.NotSystemChange And bNotInitialize Then
            ' The ID is cached before the record is read, so Correct still targets this document
            ' after its name is retyped in the combo.
            iLastDocumentID = CShort(fcbDocumentName.SelectedValue)
            With clsEagle
                .讀文件(CShort(fcbDocumentName.SelectedValue))
                ' The flag is read from the record first but is overridden below for an active
                ' document, because an active document can't be marked discontinued.
                chkDisconDocument.Checked = .pbDisconDocument
                sbrPutImageToPictureBox(picImageFront, .pgDocumentImageFront)
                sbrPutImageToPictureBox(picImageBack, .pgDocumentImageBack)
                ' These flags drive sbrDataGuard and the help panels: a used document can't be
                ' deleted.
                bDocumentUsed = clsEagle.查文件已使用(CShort(fcbDocumentName.SelectedValue))
                bDocumentActive = clsEagle.查文件仍活躍(CShort(fcbDocumentName.SelectedValue))
                With chkDisconDocument
                    If bDocumentActive Then
                        .Checked = False
                        .Enabled = False
                    Else
                        .Enabled = True
                    End If

                End With
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbDocumentName_TextChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDocumentName.TextChanged
        ' Typing a name counts as a change. bReset and bToTextSub keep programmatic text updates
        ' from setting bDataChanged.
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub tbcDocumentImage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcDocumentImage.SelectedIndexChanged
        If bNotInitialize = True Then
            ' The tab name chooses which picture box and caption the image buttons use. Any other
            ' tab name leaves the previous target in place.
            Select Case tbcDocumentImage.SelectedTab.Name
                Case "tabFrontPage"
                    sTargetPicture = "Front Image"
                    picTargetPicture = picImageFront
                Case "tabBackPage"
                    sTargetPicture = "Back Image"
                    picTargetPicture = picImageBack
            End Select
            sbrDataGuard()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Relabelling is applied only when the dialog returns a non-empty text. The
            ' translation dataset is then set on clsEagle again.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            ' The name and status panels are filled only when a saved document (ID above 0) is
            ' selected. Otherwise the help shows only the title and note.
            If CShort(fcbDocumentName.SelectedValue) > 0 Then
                With .pnlName
                    .Text = fcbDocumentName.Text
                End With
                With .pnlStatus1
                    If bDocumentUsed Then
                        .Text = clsEagle.譯句子("Document used")
                    Else
                        .Text = clsEagle.譯句子("Document never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With
                With .pnlStatus2
                    If bDocumentActive Then
                        .Text = clsEagle.譯句子("Still active")
                    Else
                        .Text = clsEagle.譯句子("Not active")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't mark Discontinue if still active.")
                End With
            End If
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        If sTargetPicture <> "" Then
            sbrOpenImageToPictureBox(picTargetPicture)
        End If
    End Sub

    Private Sub btnClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearImage.Click
        If sTargetPicture <> "" Then
            ' The caption of the target image is joined untranslated to the translated warning
            ' text.
            mbrOkCancel = MsgBox("'" & sTargetPicture & clsEagle.譯句子("' will be Cleared!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Clear Image"))
            If mbrOkCancel = MsgBoxResult.OK Then
                sbrPutImageToPictureBox(picTargetPicture, gBlankImage)
                bDataChanged = True
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Empty picture boxes are sent as gBlankImage bytes. The outcome is read from pbSuccess
        ' rather than from a return value.
        clsEagle.增文件(CShort(fcbReportName.SelectedValue), fcbDocumentName.Text, fxReadPictureBoxToImage(picImageFront), fxReadPictureBoxToImage(picImageBack), EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            With fcbDocumentName
                .LoadDataSet()
                ' The reloaded list is pointed at the new ID that clsEagle reports, so the new
                ' record stays selected.
                .SelectedValue = clsEagle.piDocumentID
            End With

            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' Uses iLastDocumentID, not the combo's current value, so a renamed document keeps its ID.
        clsEagle.改文件(iLastDocumentID, CShort(fcbReportName.SelectedValue), fcbDocumentName.Text, fxReadPictureBoxToImage(picImageFront), fxReadPictureBoxToImage(picImageBack), chkDisconDocument.Checked, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            With fcbDocumentName
                .LoadDataSet()
                .SelectedValue = iLastDocumentID
            End With

            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & fcbDocumentName.Text & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Document"))
            If mbrOkCancel = MsgBoxResult.OK Then
                .刪文件(CShort(fcbDocumentName.SelectedValue), EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' Zeroed so a later Correct can't reach the deleted record.
                    iLastDocumentID = 0
                    fcbDocumentName.LoadDataSet()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                End If
            End If
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrOpenImageToPictureBox(ByVal _PictureBox As PictureBox)
        With OpenFileDialog1
            .Title = "Load " & sTargetPicture
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            .Filter = "Image file|*.bmp; *.tif; *.png; *.jpg|Bitmaps|*.bmp|TIFFs|*.tif|PNGs|*.png|JPEGs|*.jpg"
            .FilterIndex = 1
        End With
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            With CType(_PictureBox, PictureBox)
                Dim oldImage As Image = .Image
                ' The file is read fully into memory and the image is built from that stream, so
                ' the file on disk is not kept open. The old image is disposed only after the box
                ' holds the new one.
                .Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(OpenFileDialog1.FileName)))
                If Not oldImage Is Nothing Then oldImage.Dispose()
            End With
            bDataChanged = True
        End If

    End Sub

    ''' <summary>
    ''' The image is saved in its RawFormat, so the bytes keep the loaded file's encoding. An empty
    ''' box yields gBlankImage.
    ''' </summary>
    Private Function fxReadPictureBoxToImage(ByVal _PictureBox As PictureBox) As Byte()
        If (_PictureBox.Image Is Nothing) Then Return gBlankImage
        Dim bin_reader As New System.IO.MemoryStream
        _PictureBox.Image.Save(bin_reader, _PictureBox.Image.RawFormat)
        Return bin_reader.ToArray
    End Function

    Private Sub sbrPutImageToPictureBox(ByVal _PictureBox As PictureBox, ByVal _Image() As Byte)
        ' Both Nothing and a zero-length array are treated as no image and replaced by
        ' gBlankImage.
        If _Image Is Nothing Then
            _Image = gBlankImage
        ElseIf _Image.Length = 0 Then
            _Image = gBlankImage
        End If
        ' The stream is not closed here, because an Image built by FromStream needs its stream for
        ' as long as it lives.
        Dim tempStream As New System.IO.MemoryStream(_Image)
        _PictureBox.Image = Drawing.Image.FromStream(tempStream)
    End Sub

    ''' <summary>
    ''' Enables the buttons from the selection, the typed name, the report and bDocumentUsed, and
    ''' does nothing until initialization is done. Example: document value 0, text "Invoice", report
    ''' 3, not used gives Add, Correct and Delete on. Document 5, report 3, used gives Add off,
    ''' Correct on, Delete off.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReset And bNotInitialize Then
            ' VB's And binds tighter than Or, so all three buttons go off when no saved document
            ' is selected and the text is blank, or when the combo reports IsBlank.
            If CShort(fcbDocumentName.SelectedValue) <= 0 And Trim(fcbDocumentName.Text) = "" Or fcbDocumentName.IsBlank Then
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                If CShort(fcbReportName.SelectedValue) <= 0 Then
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                Else
                    ' Add is allowed only for a typed name with no matching saved ID. Correct is
                    ' allowed whenever a report is chosen.
                    If CShort(fcbDocumentName.SelectedValue) <= 0 And Trim(fcbDocumentName.Text) <> "" Then
                        btnAdd.Enabled = True
                    Else
                        btnAdd.Enabled = False
                    End If
                    btnCorrect.Enabled = True
                End If
                If bDocumentUsed Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If

            End If
        End If
    End Sub


End Class
