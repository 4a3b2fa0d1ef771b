' Lets the user import, remove and restore .rpt report files in the folder given by
' MDI.EAGLE_PROGRAM_DIRECTORY, each stored with a two-digit organization prefix. On load,
' connection settings from MDI are copied into clsEagle, clsMDI and the report combo
' fcbReportName, tooltips and translations are applied, and sbrDataGuard sets the buttons. Import
' copies a chosen file into the folder; Remove moves a report into the Removed subfolder by
' copy-then-delete, and Restore moves it back the same way. After these actions, and after user
' changes of the combo, sbrDataGuard runs again so Remove and Restore follow which copies exist.
Imports Microsoft.Win32
Imports System.Drawing.Printing


Public Class frmReportImporter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Variables "
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' File names and full paths for the import, remove and restore actions; each click sets the
    ''' ones it uses.
    ''' </summary>
    Dim fileSourceFile As String
    Dim pathSourceFile As String
    Dim fileDestinationFile As String
    Dim pathDestinationFile As String
    Dim fileRemoveFile As String
    Dim pathRemoveFile As String
    Dim fileRestoreFile As String
    Dim pathRestoreFile As String
    ''' <summary>
    ''' Text shown in status and messages: the bare file name when no report is selected in the
    ''' combo, otherwise the combo's display text.
    ''' </summary>
    Dim sReportFileOrName As String
    Dim bFormLoad As Boolean
    ''' <summary>
    ''' Holds the go-ahead from either the file dialog or the confirmation box, so one test after
    ''' each branch covers both ways of choosing a report.
    ''' </summary>
    Dim mbrOkCancel As MsgBoxResult
    Dim ctlForm As Control
    Dim ctlContainer As Control
    ''' <summary>
    ''' Server, database, credentials, folders and flags are all read through this instance.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite
#End Region

#Region " Sub and Functions "
    Private Sub sbrVariable()

    End Sub

    ''' <summary>
    ''' Gives clsEagle, clsMDI and fcbReportName the same server, database and login from MDI; the
    ''' combo's LoadDataSet runs last, once its connection properties are set.
    ''' </summary>
    Private Sub sbrApplyConfig()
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

        With fcbReportName
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD

            .DisplayField = 39
            .LoadDataSet()
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets each control's tooltip from clsMDI.載幫助 (keyed by form name and control name), passed
    ''' through clsEagle.譯句子. It recurses only into controls whose exact type is in
    ''' clsMDI.ContainerType, since Array.IndexOf compares Type objects and does not match derived
    ''' types. ctlContainer is a class field, so nested calls overwrite it, but each For Each loop
    ''' still walks its own enumerator.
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

#Region " General Event "
    ''' <summary>
    ''' Config is applied first so clsEagle and clsMDI can reach the database before tooltips and
    ''' translation use them; sbrDataGuard comes last, after the combo has loaded its list.
    ''' </summary>
    Private Sub frmReportImporterLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bFormLoad = True
        sbrApplyConfig()
        If MDI.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        pnlImportStatus.Text = "For " + clsEagle.取組織名稱分行(MDI.ORGANIZATION_ID)
        bFormLoad = False

        Call sbrDataGuard()
    End Sub

    ''' <summary>
    ''' Takes this form's name out of MDI.FORM_OPEN_ARRAYLIST when the form closes.
    ''' </summary>
    Private Sub frmReportImporter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

#Region " Control Event "

    Private Sub fcbReportName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReportName.SelectedIndexChanged
        ' Only changes the combo flags as not made by the system refresh the buttons; the load
        ' handler calls sbrDataGuard itself.
        If fcbReportName.NotSystemChange = True Then
            Call sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Opens the product page for the given topic; if Process.Start throws, the same URL is shown
    ''' so it can be typed into a browser.
    ''' </summary>
    Private Sub lnkBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuy.LinkClicked
        Try
            Call System.Diagnostics.Process.Start(MDI.DOMAIN + "/?ProductID=" + CStr(MDI.PRODUCT_ID) + "&Version=" + CStr(MDI.PRODUCT_VERSION) + "&TopicID=130")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" + MDI.DOMAIN + "/?ProductID=" + CStr(MDI.PRODUCT_ID) + "&Version=" + CStr(MDI.PRODUCT_VERSION) + "&TopicID=130' with other browser")
        End Try
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Call System.Diagnostics.Process.Start(MDI.DOMAIN + "/?ProductID=" + CStr(MDI.PRODUCT_ID) + "&Version=" + CStr(MDI.PRODUCT_VERSION) + "&TopicID=75")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" + MDI.DOMAIN + "/?ProductID=" + CStr(MDI.PRODUCT_ID) + "&Version=" + CStr(MDI.PRODUCT_VERSION) + "&TopicID=75' with other browser")
        End Try
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        '--- If newtext = blank meaning the form(chagebel) was close on click X button
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            ' A non-blank new text applies the label change to the affected controls, then
            ' clsEagle.Translate is assigned MDI.TRANSLATE_DATASET again.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            ' Passing the form name as both arguments fills psHelpTipTitle and psHelpTipNote,
            ' which are read on the next lines.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        With clsEagle
            ' An empty SelectedValue means no specific report is chosen.
            fileSourceFile = CType(fcbReportName.SelectedValue, String)

            Try
                With OpenFileDialog1
                    .Reset()
                    ' With no selection, any file ending in Custom.rpt is offered. With
                    ' SelectedValue "Sales", the filter is "Sales|Sales.rpt", so the dialog lists
                    ' only a file named exactly Sales.rpt.
                    If fileSourceFile = "" Then
                        .Filter = "Custom Report|*Custom.rpt"
                    Else
                        .Filter = fileSourceFile + "|" + fileSourceFile + ".rpt"
                    End If
                End With

                If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                    pathSourceFile = OpenFileDialog1.FileName
                    ' Only the file name part of the chosen path is kept, with both backslash and
                    ' slash treated as separators.
                    fileDestinationFile = clsNebula.取最後資料(pathSourceFile, New Char() {"\"c, "/"c})
                    If CType(fcbReportName.SelectedValue, String) = "" Then
                        sReportFileOrName = fileDestinationFile
                    Else
                        sReportFileOrName = fcbReportName.Text
                    End If

                    'Checking purpose
                    If fileSourceFile + ".rpt" = fileDestinationFile Or CType(fcbReportName.SelectedValue, String) = "" Then
                        ' Reached when the picked file is named after the selected value plus
                        ' .rpt, or when nothing is selected. With ORGANIZATION_ID 3 and Sales.rpt,
                        ' the target is the program folder plus "03Sales.rpt"; PadLeft only adds
                        ' zeros up to two characters, so 12 stays "12". Copy overwrites an
                        ' existing file.
                        pathDestinationFile = MDI.EAGLE_PROGRAM_DIRECTORY + CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + fileDestinationFile
                        System.IO.File.Copy(pathSourceFile, pathDestinationFile, True)

                        pnlImportStatus.Text = "'" + sReportFileOrName + .譯句子("' successfully Imported!")
                        MsgBox(.譯句子("'" + sReportFileOrName + .譯句子("' successfully Imported!")), MsgBoxStyle.OKOnly, .譯句子("Import Report"))
                    Else
                        pnlImportStatus.Text = .譯句子("Fail to Import '") + sReportFileOrName + "'!"
                        MsgBox(.譯句子("Wrong Report was selected"), MsgBoxStyle.Critical, .譯句子("Import Report"))
                    End If

                End If
            Catch ex As Exception
                ' The raw exception text is shown first, then the privilege hint.
                MsgBox(ex.Message)
                pnlImportStatus.Text = .譯句子("Fail to import '") + sReportFileOrName + "'!"
                MsgBox(.譯句子("Unable to import '") + sReportFileOrName + .譯句子("', this may due to you do not have enough privilege, log on as Administrator and try again."), MsgBoxStyle.Critical, .譯句子("Import Custom Report"))
            End Try
            ' Runs whether the dialog was cancelled, the copy succeeded or it failed.
            Call sbrDataGuard()
        End With
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            ' With no selection, the user picks a file in the program folder matching the
            ' organization prefix, e.g. "03*Custom.rpt"; only its file name is kept and joined
            ' back to the program folder below.
            If CType(fcbReportName.SelectedValue, String) = "" Then
                With OpenFileDialog1
                    .Reset()
                    .InitialDirectory = MDI.EAGLE_PROGRAM_DIRECTORY
                    .Filter = "Custom Report" + "|" + CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + "*Custom.rpt"
                    If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                        mbrOkCancel = MsgBoxResult.Ok
                        pathRemoveFile = OpenFileDialog1.FileName
                        fileRemoveFile = clsNebula.取最後資料(pathRemoveFile, New Char() {"\"c, "/"c})
                        sReportFileOrName = fileRemoveFile
                    Else
                        mbrOkCancel = MsgBoxResult.Cancel
                    End If
                End With
            Else
                ' Builds the same name sbrDataGuard checks, e.g. "03Sales.rpt", and asks for
                ' confirmation before going on.
                fileRemoveFile = CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + CType(fcbReportName.SelectedValue, String).Trim + ".rpt"
                sReportFileOrName = fcbReportName.Text
                mbrOkCancel = MsgBox(.譯句子("Remove custom Report '") + sReportFileOrName + .譯句子("' from this program?"), MsgBoxStyle.OKCancel, .譯句子("Remove Custom Report"))
            End If

            If mbrOkCancel = MsgBoxResult.Ok Then
                '--- Check for folder existing
                clsNebula.檢增文件夾(MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\", True)

                Try
                    ' Copy comes before Delete: if the copy throws, Delete is never reached and
                    ' the report stays in place. Overwrite replaces an older copy already in
                    ' Removed.
                    System.IO.File.Copy(MDI.EAGLE_PROGRAM_DIRECTORY + fileRemoveFile, MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\" + fileRemoveFile, True)
                    System.IO.File.Delete(MDI.EAGLE_PROGRAM_DIRECTORY + fileRemoveFile)

                    pnlImportStatus.Text = "'" + sReportFileOrName + .譯句子("' successfully Removed.")
                    MsgBox(.譯句子("'" + sReportFileOrName + .譯句子("' successfully Removed!")), MsgBoxStyle.OKOnly, .譯句子("Remove Report"))
                Catch ex As Exception
                    pnlImportStatus.Text = .譯句子("Custom Report fail to Remove.")
                    MsgBox(.譯句子("Unable to Remove '") + sReportFileOrName + .譯句子("', this may due to you do not have enough privilege, log on as Administrator and try again."), MsgBoxStyle.Critical, .譯句子("Remove Report"))
                End Try

                Call sbrDataGuard()
            End If
        End With
    End Sub

    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        With clsEagle
            ' Mirrors the remove path, except the dialog opens in the Removed subfolder.
            If CType(fcbReportName.SelectedValue, String) = "" Then
                With OpenFileDialog1
                    .Reset()
                    .InitialDirectory = MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\"
                    .Filter = "Custom Report" + "|" + CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + "*Custom.rpt"
                    If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                        mbrOkCancel = MsgBoxResult.Ok
                        pathRestoreFile = OpenFileDialog1.FileName
                        fileRestoreFile = clsNebula.取最後資料(pathRestoreFile, New Char() {"\"c, "/"c})
                        sReportFileOrName = fileRestoreFile
                    Else
                        mbrOkCancel = MsgBoxResult.Cancel
                    End If
                End With
            Else
                fileRestoreFile = CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + CType(fcbReportName.SelectedValue, String).Trim + ".rpt"
                sReportFileOrName = fcbReportName.Text
                mbrOkCancel = MsgBox(.譯句子("Restore Removed custom Report '") + sReportFileOrName + "'?", MsgBoxStyle.OKCancel, .譯句子("Restore Custom Report"))
            End If

            If mbrOkCancel = MsgBoxResult.Ok Then
                Try
                    ' Same copy-then-delete order in the other direction; an existing live copy is
                    ' overwritten.
                    System.IO.File.Copy(MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\" + fileRestoreFile, MDI.EAGLE_PROGRAM_DIRECTORY + fileRestoreFile, True)
                    System.IO.File.Delete(MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\" + fileRestoreFile)

                    pnlImportStatus.Text = "'" + sReportFileOrName + .譯句子("' successfully Restored.")
                    MsgBox(.譯句子("'" + sReportFileOrName + .譯句子("' successfully Restored!")), MsgBoxStyle.OKOnly, .譯句子("Restore Report"))
                Catch ex As Exception
                    pnlImportStatus.Text = .譯句子("Custom Report fail to Restore.")
                    MsgBox(.譯句子("Unable to Restore '") + sReportFileOrName + .譯句子("', this may due to you do not have enough privilege, log on as Administrator and try again."), MsgBoxStyle.Critical, .譯句子("Remove Custom Report"))
                End Try
                sbrDataGuard()
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables Remove and Restore to match where the selected report exists. A blank combo text
    ''' enables both, since those actions then ask for a file. Otherwise, with ORGANIZATION_ID 3 and
    ''' value "Sales", Remove needs "03Sales.rpt" in the program folder and Restore needs it in
    ''' Removed.
    ''' </summary>
    Private Sub sbrDataGuard()
        If CType(fcbReportName.Text, String).Trim = "" Then
            btnRemove.Enabled = True
            btnRestore.Enabled = True
        Else
            ' The blank test reads the combo's Text, but the file name is built from
            ' SelectedValue.
            If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY + CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + CType(fcbReportName.SelectedValue, String).Trim + ".rpt") Then
                btnRemove.Enabled = True
            Else
                btnRemove.Enabled = False
            End If

            If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY + "Removed\" + CType(MDI.ORGANIZATION_ID.ToString, String).PadLeft(2, "0"c) + CType(fcbReportName.SelectedValue, String).Trim + ".rpt") Then
                btnRestore.Enabled = True
            Else
                btnRestore.Enabled = False
            End If
        End If
    End Sub
#End Region

End Class
