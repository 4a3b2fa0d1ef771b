<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportConfiguration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents fcbReport As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDocument As System.Windows.Forms.Label
    Friend WithEvents fcbDocument As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkBackPage As System.Windows.Forms.CheckBox
    Friend WithEvents grdReportSetting As EagleControlLibrary.ReportSettingGrid
    Friend WithEvents btnUpdateAll As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblReport = New System.Windows.Forms.Label
        Me.fcbReport = New EagleControlLibrary.FieldComboBox
        Me.lblDocument = New System.Windows.Forms.Label
        Me.fcbDocument = New EagleControlLibrary.FieldComboBox
        Me.chkBackPage = New System.Windows.Forms.CheckBox
        Me.grdReportSetting = New EagleControlLibrary.ReportSettingGrid
        Me.btnUpdateAll = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        CType(Me.grdReportSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblReport
        '
        Me.lblReport.Location = New System.Drawing.Point(8, 8)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(240, 16)
        Me.lblReport.TabIndex = 10
        Me.lblReport.Text = "Report"
        '
        'fcbReport
        '
        Me.fcbReport.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.[True]
        Me.fcbReport.BackColor = System.Drawing.SystemColors.Window
        Me.fcbReport.ForeColor = System.Drawing.Color.Blue
        Me.fcbReport.Location = New System.Drawing.Point(8, 24)
        Me.fcbReport.Mandatory = False
        Me.fcbReport.MaxDropDownItems = 20
        Me.fcbReport.Name = "fcbReport"
        Me.fcbReport.Size = New System.Drawing.Size(240, 21)
        Me.fcbReport.TabIndex = 0
        Me.fcbReport.Word = Nothing
        '
        'lblDocument
        '
        Me.lblDocument.Location = New System.Drawing.Point(256, 8)
        Me.lblDocument.Name = "lblDocument"
        Me.lblDocument.Size = New System.Drawing.Size(240, 16)
        Me.lblDocument.TabIndex = 11
        Me.lblDocument.Text = "Document"
        '
        'fcbDocument
        '
        Me.fcbDocument.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.[True]
        Me.fcbDocument.BackColor = System.Drawing.SystemColors.Window
        Me.fcbDocument.ForeColor = System.Drawing.Color.Blue
        Me.fcbDocument.Location = New System.Drawing.Point(256, 24)
        Me.fcbDocument.Mandatory = False
        Me.fcbDocument.MaxDropDownItems = 20
        Me.fcbDocument.Name = "fcbDocument"
        Me.fcbDocument.Size = New System.Drawing.Size(240, 21)
        Me.fcbDocument.TabIndex = 1
        Me.fcbDocument.Word = Nothing
        '
        'chkBackPage
        '
        Me.chkBackPage.Location = New System.Drawing.Point(504, 24)
        Me.chkBackPage.Name = "chkBackPage"
        Me.chkBackPage.Size = New System.Drawing.Size(120, 20)
        Me.chkBackPage.TabIndex = 2
        Me.chkBackPage.Text = "Back Page"
        '
        'grdReportSetting
        '
        Me.grdReportSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdReportSetting.CaptionText = "Report Setting"
        Me.grdReportSetting.DataMember = ""
        Me.grdReportSetting.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdReportSetting.Location = New System.Drawing.Point(8, 56)
        Me.grdReportSetting.Name = "grdReportSetting"
        Me.grdReportSetting.ShowColumn = EagleControlLibrary.ReportSettingGrid.eGridStyle.printmm
        Me.grdReportSetting.Size = New System.Drawing.Size(776, 352)
        Me.grdReportSetting.SortBy = EagleControlLibrary.ReportSettingGrid.eSortOrder.ReportObjectID
        Me.grdReportSetting.TabIndex = 3
        Me.grdReportSetting.TabStop = False
        '
        'btnUpdateAll
        '
        Me.btnUpdateAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateAll.Location = New System.Drawing.Point(632, 416)
        Me.btnUpdateAll.Name = "btnUpdateAll"
        Me.btnUpdateAll.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdateAll.TabIndex = 4
        Me.btnUpdateAll.Text = "&Update"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(712, 416)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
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
        'frmReportConfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 448)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.fcbReport)
        Me.Controls.Add(Me.lblDocument)
        Me.Controls.Add(Me.fcbDocument)
        Me.Controls.Add(Me.chkBackPage)
        Me.Controls.Add(Me.grdReportSetting)
        Me.Controls.Add(Me.btnUpdateAll)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmReportConfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Configuration"
        CType(Me.grdReportSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
