Option Strict Off
Option Explicit On

Partial Class frmDatabaseManagement
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbxDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents infServerName As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents infDatabaseName As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents infVersion As System.Windows.Forms.Label
    Friend WithEvents gbxBackup As System.Windows.Forms.GroupBox
    Friend WithEvents lblBackupFile As System.Windows.Forms.Label
    Friend WithEvents txtBackupFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseBackupFile As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents gbxAttach As System.Windows.Forms.GroupBox
    Friend WithEvents lblDatabaseFile As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseDatabaseFile As System.Windows.Forms.Button
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnDetach As System.Windows.Forms.Button
    Friend WithEvents gbxOnline As System.Windows.Forms.GroupBox
    Friend WithEvents btnOffline As System.Windows.Forms.Button
    Friend WithEvents btnOnline As System.Windows.Forms.Button
    Friend WithEvents infMessage As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxDatabase = New System.Windows.Forms.GroupBox
        Me.lblServerName = New System.Windows.Forms.Label
        Me.infServerName = New System.Windows.Forms.Label
        Me.lblDatabaseName = New System.Windows.Forms.Label
        Me.infDatabaseName = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.infVersion = New System.Windows.Forms.Label
        Me.gbxBackup = New System.Windows.Forms.GroupBox
        Me.lblBackupFile = New System.Windows.Forms.Label
        Me.txtBackupFile = New System.Windows.Forms.TextBox
        Me.btnBrowseBackupFile = New System.Windows.Forms.Button
        Me.btnBackup = New System.Windows.Forms.Button
        Me.btnRestore = New System.Windows.Forms.Button
        Me.gbxAttach = New System.Windows.Forms.GroupBox
        Me.lblDatabaseFile = New System.Windows.Forms.Label
        Me.txtDatabaseFile = New System.Windows.Forms.TextBox
        Me.btnBrowseDatabaseFile = New System.Windows.Forms.Button
        Me.btnAttach = New System.Windows.Forms.Button
        Me.btnDetach = New System.Windows.Forms.Button
        Me.gbxOnline = New System.Windows.Forms.GroupBox
        Me.btnOffline = New System.Windows.Forms.Button
        Me.btnOnline = New System.Windows.Forms.Button
        Me.infMessage = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.gbxDatabase.SuspendLayout()
        Me.gbxBackup.SuspendLayout()
        Me.gbxAttach.SuspendLayout()
        Me.gbxOnline.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDatabase
        '
        Me.gbxDatabase.Controls.Add(Me.lblServerName)
        Me.gbxDatabase.Controls.Add(Me.infServerName)
        Me.gbxDatabase.Controls.Add(Me.lblDatabaseName)
        Me.gbxDatabase.Controls.Add(Me.infDatabaseName)
        Me.gbxDatabase.Controls.Add(Me.lblVersion)
        Me.gbxDatabase.Controls.Add(Me.infVersion)
        Me.gbxDatabase.Location = New System.Drawing.Point(8, 8)
        Me.gbxDatabase.Name = "gbxDatabase"
        Me.gbxDatabase.Size = New System.Drawing.Size(456, 88)
        Me.gbxDatabase.TabIndex = 0
        Me.gbxDatabase.TabStop = False
        Me.gbxDatabase.Text = "Database"
        '
        'lblServerName
        '
        Me.lblServerName.Location = New System.Drawing.Point(8, 16)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(104, 16)
        Me.lblServerName.TabIndex = 0
        Me.lblServerName.Text = "SQL Server"
        '
        'infServerName
        '
        Me.infServerName.Location = New System.Drawing.Point(112, 16)
        Me.infServerName.Name = "infServerName"
        Me.infServerName.Size = New System.Drawing.Size(336, 16)
        Me.infServerName.TabIndex = 1
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.Location = New System.Drawing.Point(8, 40)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(104, 16)
        Me.lblDatabaseName.TabIndex = 2
        Me.lblDatabaseName.Text = "Database"
        '
        'infDatabaseName
        '
        Me.infDatabaseName.Location = New System.Drawing.Point(112, 40)
        Me.infDatabaseName.Name = "infDatabaseName"
        Me.infDatabaseName.Size = New System.Drawing.Size(336, 16)
        Me.infDatabaseName.TabIndex = 3
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(8, 64)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(104, 16)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Version"
        '
        'infVersion
        '
        Me.infVersion.Location = New System.Drawing.Point(112, 64)
        Me.infVersion.Name = "infVersion"
        Me.infVersion.Size = New System.Drawing.Size(336, 16)
        Me.infVersion.TabIndex = 5
        '
        'gbxBackup
        '
        Me.gbxBackup.Controls.Add(Me.lblBackupFile)
        Me.gbxBackup.Controls.Add(Me.txtBackupFile)
        Me.gbxBackup.Controls.Add(Me.btnBrowseBackupFile)
        Me.gbxBackup.Controls.Add(Me.btnBackup)
        Me.gbxBackup.Controls.Add(Me.btnRestore)
        Me.gbxBackup.Location = New System.Drawing.Point(8, 104)
        Me.gbxBackup.Name = "gbxBackup"
        Me.gbxBackup.Size = New System.Drawing.Size(456, 80)
        Me.gbxBackup.TabIndex = 1
        Me.gbxBackup.TabStop = False
        Me.gbxBackup.Text = "Backup And Restore"
        '
        'lblBackupFile
        '
        Me.lblBackupFile.Location = New System.Drawing.Point(8, 20)
        Me.lblBackupFile.Name = "lblBackupFile"
        Me.lblBackupFile.Size = New System.Drawing.Size(104, 16)
        Me.lblBackupFile.TabIndex = 0
        Me.lblBackupFile.Text = "Backup File"
        '
        'txtBackupFile
        '
        Me.txtBackupFile.Location = New System.Drawing.Point(112, 18)
        Me.txtBackupFile.Name = "txtBackupFile"
        Me.txtBackupFile.Size = New System.Drawing.Size(304, 20)
        Me.txtBackupFile.TabIndex = 1
        Me.txtBackupFile.Text = ""
        '
        'btnBrowseBackupFile
        '
        Me.btnBrowseBackupFile.Location = New System.Drawing.Point(420, 17)
        Me.btnBrowseBackupFile.Name = "btnBrowseBackupFile"
        Me.btnBrowseBackupFile.Size = New System.Drawing.Size(28, 22)
        Me.btnBrowseBackupFile.TabIndex = 2
        Me.btnBrowseBackupFile.Text = "..."
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(112, 48)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(88, 24)
        Me.btnBackup.TabIndex = 3
        Me.btnBackup.Text = "Backup"
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(208, 48)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(88, 24)
        Me.btnRestore.TabIndex = 4
        Me.btnRestore.Text = "Restore"
        '
        'gbxAttach
        '
        Me.gbxAttach.Controls.Add(Me.lblDatabaseFile)
        Me.gbxAttach.Controls.Add(Me.txtDatabaseFile)
        Me.gbxAttach.Controls.Add(Me.btnBrowseDatabaseFile)
        Me.gbxAttach.Controls.Add(Me.btnAttach)
        Me.gbxAttach.Controls.Add(Me.btnDetach)
        Me.gbxAttach.Location = New System.Drawing.Point(8, 192)
        Me.gbxAttach.Name = "gbxAttach"
        Me.gbxAttach.Size = New System.Drawing.Size(456, 80)
        Me.gbxAttach.TabIndex = 2
        Me.gbxAttach.TabStop = False
        Me.gbxAttach.Text = "Attach And Detach"
        '
        'lblDatabaseFile
        '
        Me.lblDatabaseFile.Location = New System.Drawing.Point(8, 20)
        Me.lblDatabaseFile.Name = "lblDatabaseFile"
        Me.lblDatabaseFile.Size = New System.Drawing.Size(104, 16)
        Me.lblDatabaseFile.TabIndex = 0
        Me.lblDatabaseFile.Text = "Database File"
        '
        'txtDatabaseFile
        '
        Me.txtDatabaseFile.Location = New System.Drawing.Point(112, 18)
        Me.txtDatabaseFile.Name = "txtDatabaseFile"
        Me.txtDatabaseFile.Size = New System.Drawing.Size(304, 20)
        Me.txtDatabaseFile.TabIndex = 1
        Me.txtDatabaseFile.Text = ""
        '
        'btnBrowseDatabaseFile
        '
        Me.btnBrowseDatabaseFile.Location = New System.Drawing.Point(420, 17)
        Me.btnBrowseDatabaseFile.Name = "btnBrowseDatabaseFile"
        Me.btnBrowseDatabaseFile.Size = New System.Drawing.Size(28, 22)
        Me.btnBrowseDatabaseFile.TabIndex = 2
        Me.btnBrowseDatabaseFile.Text = "..."
        '
        'btnAttach
        '
        Me.btnAttach.Location = New System.Drawing.Point(112, 48)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(88, 24)
        Me.btnAttach.TabIndex = 3
        Me.btnAttach.Text = "Attach"
        '
        'btnDetach
        '
        Me.btnDetach.Location = New System.Drawing.Point(208, 48)
        Me.btnDetach.Name = "btnDetach"
        Me.btnDetach.Size = New System.Drawing.Size(88, 24)
        Me.btnDetach.TabIndex = 4
        Me.btnDetach.Text = "Detach"
        '
        'gbxOnline
        '
        Me.gbxOnline.Controls.Add(Me.btnOffline)
        Me.gbxOnline.Controls.Add(Me.btnOnline)
        Me.gbxOnline.Location = New System.Drawing.Point(8, 280)
        Me.gbxOnline.Name = "gbxOnline"
        Me.gbxOnline.Size = New System.Drawing.Size(456, 56)
        Me.gbxOnline.TabIndex = 3
        Me.gbxOnline.TabStop = False
        Me.gbxOnline.Text = "Offline And Online"
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(112, 20)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(88, 24)
        Me.btnOffline.TabIndex = 0
        Me.btnOffline.Text = "Offline"
        '
        'btnOnline
        '
        Me.btnOnline.Location = New System.Drawing.Point(208, 20)
        Me.btnOnline.Name = "btnOnline"
        Me.btnOnline.Size = New System.Drawing.Size(88, 24)
        Me.btnOnline.TabIndex = 1
        Me.btnOnline.Text = "Online"
        '
        'infMessage
        '
        Me.infMessage.Location = New System.Drawing.Point(8, 344)
        Me.infMessage.Name = "infMessage"
        Me.infMessage.Size = New System.Drawing.Size(376, 32)
        Me.infMessage.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(392, 348)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.CheckFileExists = False
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
        '
        'cmnChangeLabel
        '
        Me.cmnChangeLabel.Index = 0
        Me.cmnChangeLabel.Text = "Change Label"
        '
        'cmnHelp
        '
        Me.cmnHelp.Index = 1
        Me.cmnHelp.Text = "Help"
        '
        'frmDatabaseManagement
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(472, 384)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxDatabase)
        Me.Controls.Add(Me.gbxBackup)
        Me.Controls.Add(Me.gbxAttach)
        Me.Controls.Add(Me.gbxOnline)
        Me.Controls.Add(Me.infMessage)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Management"
        Me.gbxDatabase.ResumeLayout(False)
        Me.gbxBackup.ResumeLayout(False)
        Me.gbxAttach.ResumeLayout(False)
        Me.gbxOnline.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
