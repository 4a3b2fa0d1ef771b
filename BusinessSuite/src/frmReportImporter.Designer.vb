Partial Class frmReportImporter
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblReportName As System.Windows.Forms.Label
    Friend WithEvents fcbReportName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlImportStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents infToBeOverride As System.Windows.Forms.Label
    Friend WithEvents lnkBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblReportName = New System.Windows.Forms.Label
        Me.fcbReportName = New EagleControlLibrary.FieldComboBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlImportStatus = New System.Windows.Forms.StatusBarPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnRestore = New System.Windows.Forms.Button
        Me.infToBeOverride = New System.Windows.Forms.Label
        Me.lnkBuy = New System.Windows.Forms.LinkLabel
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        CType(Me.pnlImportStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblReportName
        '
        Me.lblReportName.Location = New System.Drawing.Point(8, 8)
        Me.lblReportName.Name = "lblReportName"
        Me.lblReportName.Size = New System.Drawing.Size(312, 16)
        Me.lblReportName.TabIndex = 8
        Me.lblReportName.Text = "Report Name"
        '
        'fcbReportName
        '
        Me.fcbReportName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbReportName.BackColor = System.Drawing.Color.LightYellow
        Me.fcbReportName.DisplayMember = "ReportName"
        Me.fcbReportName.ForeColor = System.Drawing.Color.Blue
        Me.fcbReportName.Location = New System.Drawing.Point(8, 24)
        Me.fcbReportName.Mandatory = True
        Me.fcbReportName.MaxDropDownItems = 20
        Me.fcbReportName.MaxLength = 50
        Me.fcbReportName.Name = "fcbReportName"
        Me.fcbReportName.Size = New System.Drawing.Size(312, 21)
        Me.fcbReportName.TabIndex = 0
        Me.fcbReportName.ValueMember = "ReportFile"
        Me.fcbReportName.Word = Nothing
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(248, 120)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(8, 120)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 1
        Me.btnImport.Text = "&Import"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 152)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlImportStatus})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(328, 22)
        Me.barInfo.TabIndex = 63
        '
        'pnlImportStatus
        '
        Me.pnlImportStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlImportStatus.Width = 312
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
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(88, 120)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 64
        Me.btnRemove.Text = "Remove"
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(168, 120)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(72, 24)
        Me.btnRestore.TabIndex = 65
        Me.btnRestore.Text = "Restore"
        '
        'infToBeOverride
        '
        Me.infToBeOverride.Location = New System.Drawing.Point(8, 55)
        Me.infToBeOverride.Name = "infToBeOverride"
        Me.infToBeOverride.Size = New System.Drawing.Size(312, 33)
        Me.infToBeOverride.TabIndex = 205
        Me.infToBeOverride.Text = "Attention: Imported Report will override all configuration and setting, and canno" & _
        "t be modify by user."
        '
        'lnkBuy
        '
        Me.lnkBuy.Location = New System.Drawing.Point(16, 88)
        Me.lnkBuy.Name = "lnkBuy"
        Me.lnkBuy.Size = New System.Drawing.Size(56, 16)
        Me.lnkBuy.TabIndex = 206
        Me.lnkBuy.TabStop = True
        Me.lnkBuy.Text = "Buy"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(88, 88)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 207
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmReportImporter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 174)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.lnkBuy)
        Me.Controls.Add(Me.infToBeOverride)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.lblReportName)
        Me.Controls.Add(Me.fcbReportName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmReportImporter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Importer"
        CType(Me.pnlImportStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
