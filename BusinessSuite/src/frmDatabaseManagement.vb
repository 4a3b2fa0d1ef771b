' Shows the server and database in use, proposes backup and database file paths in the server's
' data folder, and offers one button for each database task. The caller sets rsVersion and
' rbExclusive before showing the form and reads rbDatabaseReady afterwards. Each button leads to
' sbrDatabaseTask, which clears the connection pools except for a backup, calls the matching
' NebulaClass member with the session login, shows the result and reads the database state again.
' sbrDataGuard enables the buttons from rbExclusive and the two paths, both at load and on every
' path edit.
#Region "Imports Statement"
Imports NebulaClassLibrary
#End Region

''' <summary>
''' Backup, restore, attach, detach, offline and online of the program's database, done by the SQL
''' Server login of the session. Only backup leaves the database in use; the other tasks need an
''' exclusive login (rbExclusive). rbDatabaseReady tells the caller whether the database opens.
''' </summary>
Public Class frmDatabaseManagement
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Variable Object"
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass

    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Holds the answer to the last confirmation; Restore, Detach and Offline ask first, while
    ''' Backup, Attach and Online run without asking.
    ''' </summary>
    Private mbrOkCancel As MsgBoxResult
#End Region

#Region "External Variable"
    ''' <summary>
    ''' Shown after "Program: " in the status line; when left "" nothing appears there.
    ''' </summary>
    Friend rsVersion As String = ""
    ''' <summary>
    ''' Must be set before the form loads, because sbrDataGuard reads it at load and on every path
    ''' edit.
    ''' </summary>
    Friend rbExclusive As Boolean
    ''' <summary>
    ''' Set by sbrDatabaseStatus at load and after each task, whether the task succeeded or failed.
    ''' </summary>
    Friend rbDatabaseReady As Boolean
#End Region

    ''' <summary>The tasks of the form, one per NebulaClass member.</summary>
    Friend Enum eDatabaseTask
        Backup
        Restore
        Attach
        Detach
        Offline
        Online
    End Enum

#Region "ApplyOption Routine"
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
            ' Form texts are translated only when a translation dataset exists.
            If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub
#End Region

#Region "ApplyConfig Routine"
    Private Sub sbrApplyConfig()
        Dim sDataFolder As String

        infServerName.Text = mdiBusinessSuite.SERVER_NAME
        infDatabaseName.Text = mdiBusinessSuite.DATABASE

        ' The files are opened by the server, so the defaults lie in the server's data folder.
        sDataFolder = clsNebula.取資料庫路徑(mdiBusinessSuite.SERVER_NAME, mdiBusinessSuite.USER_ID, mdiBusinessSuite.PASSWORD)
        txtBackupFile.Text = sDataFolder & mdiBusinessSuite.DATABASE & ".bak"
        txtDatabaseFile.Text = sDataFolder & mdiBusinessSuite.DATABASE & ".mdf"
    End Sub
#End Region

#Region "ControlSetting Routine"
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlAllControl.Name)))

        ' Only controls whose type is listed in clsMDI.ContainerType are searched for children.
        If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
            For Each ctlContainer In ctlAllControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub
#End Region

#Region "Form Object"
    Private Sub frmDatabaseManagement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        ' The status is read before the buttons are set, so the version line is filled when the
        ' form opens.
        sbrDatabaseStatus()
        sbrDataGuard()
    End Sub

    Private Sub frmDatabaseManagement_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Each keystroke in either path sets the buttons again, so clearing a path disables the tasks
    ''' that need it.
    ''' </summary>
    Private Sub txtFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBackupFile.TextChanged, txtDatabaseFile.TextChanged
        sbrDataGuard()
    End Sub
#End Region

#Region "Button Click Event"
    Private Sub btnBrowseBackupFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseBackupFile.Click
        With dlgOpenFile
            ' dlgOpenFile is shared by both browse buttons, so each sets its own file name and
            ' filter before showing it; Cancel leaves the path unchanged.
            .FileName = txtBackupFile.Text
            .Filter = "Backup (*.bak)|*.bak|All (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then txtBackupFile.Text = .FileName
        End With
    End Sub

    Private Sub btnBrowseDatabaseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDatabaseFile.Click
        With dlgOpenFile
            .FileName = txtDatabaseFile.Text
            .Filter = "Database (*.mdf)|*.mdf|All (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then txtDatabaseFile.Text = .FileName
        End With
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        sbrDatabaseTask(eDatabaseTask.Backup)
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("The database will be replaced by the backup!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Restore"))
        If mbrOkCancel = MsgBoxResult.Ok Then sbrDatabaseTask(eDatabaseTask.Restore)
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        sbrDatabaseTask(eDatabaseTask.Attach)
    End Sub

    Private Sub btnDetach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetach.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("The database will be detached from the server!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Detach"))
        If mbrOkCancel = MsgBoxResult.Ok Then sbrDatabaseTask(eDatabaseTask.Detach)
    End Sub

    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("The database will be taken offline!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Offline"))
        If mbrOkCancel = MsgBoxResult.Ok Then sbrDatabaseTask(eDatabaseTask.Offline)
    End Sub

    Private Sub btnOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnline.Click
        sbrDatabaseTask(eDatabaseTask.Online)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Database Task"
    ''' <summary>
    ''' Runs one task with the session's login and shows NebulaClass's message, with the server's
    ''' reason when it fails. The database state is read again afterwards.
    ''' </summary>
    Friend Sub sbrDatabaseTask(ByVal eTask As eDatabaseTask)
        Dim sServerName As String = mdiBusinessSuite.SERVER_NAME
        Dim sDatabase As String = mdiBusinessSuite.DATABASE
        Dim sUserID As String = mdiBusinessSuite.USER_ID
        Dim sPassword As String = mdiBusinessSuite.PASSWORD

        ' Cleared so that the result of a previous task does not remain on screen.
        infMessage.Text = ""
        Cursor = Cursors.WaitCursor
        Try
            ' Pooled connections of this program would keep the database in use.
            If eTask <> eDatabaseTask.Backup Then System.Data.SqlClient.SqlConnection.ClearAllPools()

            With clsNebula
                Select Case eTask
                    Case eDatabaseTask.Backup
                        ' Paths are trimmed here as in sbrDataGuard; Attach takes the file before
                        ' the login, unlike the other calls.
                        .備份資料庫(sServerName, sDatabase, sUserID, sPassword, Trim(txtBackupFile.Text))
                    Case eDatabaseTask.Restore
                        .還原資料庫(sServerName, sDatabase, sUserID, sPassword, Trim(txtBackupFile.Text))
                    Case eDatabaseTask.Attach
                        .附著資料庫(sServerName, sDatabase, Trim(txtDatabaseFile.Text), sUserID, sPassword)
                    Case eDatabaseTask.Detach
                        .脫離資料庫(sServerName, sDatabase, sUserID, sPassword)
                    Case eDatabaseTask.Offline
                        .設資料庫_離線(sServerName, sDatabase, sUserID, sPassword)
                    Case eDatabaseTask.Online
                        .設資料庫_在線(sServerName, sDatabase, sUserID, sPassword)
                End Select
                ' NebulaClass's message is shown whether the task succeeded or not.
                infMessage.Text = .psMessage
            End With
        Catch ex As Exception
            ' On an exception, NebulaClass's last message comes first and the exception text
            ' follows after a colon.
            infMessage.Text = clsNebula.psMessage & ": " & ex.Message
        Finally
            ' The cursor is restored even when the task throws.
            Cursor = Cursors.Default
        End Try

        ' Read again after every task, so a detached or offline database shows as not available
        ' and rbDatabaseReady turns False.
        sbrDatabaseStatus()
    End Sub

    ''' <summary>Whether the database opens, and its version beside the program's.</summary>
    Private Sub sbrDatabaseStatus()
        rbDatabaseReady = clsNebula.檢已安裝和啟動資料庫引擎(mdiBusinessSuite.SERVER_NAME, mdiBusinessSuite.DATABASE, mdiBusinessSuite.USER_ID, mdiBusinessSuite.PASSWORD)

        If rbDatabaseReady Then
            ' The database version is read through clsEagle, which sbrApplyOption gave the same
            ' login.
            infVersion.Text = clsEagle.譯句子("Program: ") & rsVersion & "    " & clsEagle.譯句子("Database: ") & clsEagle.取資料庫版本()
        Else
            infVersion.Text = clsEagle.譯句子("Program: ") & rsVersion & "    " & clsEagle.譯句子("Database: not available")
        End If
    End Sub

    ''' <summary>
    ''' Backup needs a file. Restore, attach, detach, offline and online take the database away from
    ''' its users, so they are open only in an exclusive login.
    ''' </summary>
    Private Sub sbrDataGuard()
        ' A path of spaces only counts as empty.
        btnBackup.Enabled = Trim(txtBackupFile.Text) <> ""
        btnRestore.Enabled = rbExclusive And Trim(txtBackupFile.Text) <> ""
        btnAttach.Enabled = rbExclusive And Trim(txtDatabaseFile.Text) <> ""
        btnDetach.Enabled = rbExclusive
        btnOffline.Enabled = rbExclusive
        btnOnline.Enabled = rbExclusive
    End Sub
#End Region

#Region "ContentMenu Object"
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me

            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            .ShowDialog()
        End With
    End Sub
#End Region

End Class
