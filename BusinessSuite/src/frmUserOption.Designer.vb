<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserOption
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents infPeriodRange As System.Windows.Forms.Label
    Friend WithEvents lblDataPeriod As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents chkShowToolTip As System.Windows.Forms.CheckBox

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.infPeriodRange = New System.Windows.Forms.Label
        Me.lblDataPeriod = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.chkShowToolTip = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxWebsite = New System.Windows.Forms.GroupBox
        Me.infWebsiteExplaint = New System.Windows.Forms.Label
        Me.radSpareSite = New System.Windows.Forms.RadioButton
        Me.radMainSite = New System.Windows.Forms.RadioButton
        Me.infUserOptionRule = New System.Windows.Forms.Label
        Me.gbxWebsite.SuspendLayout()
        Me.SuspendLayout()
        '
        'infPeriodRange
        '
        Me.infPeriodRange.Location = New System.Drawing.Point(8, 48)
        Me.infPeriodRange.Name = "infPeriodRange"
        Me.infPeriodRange.Size = New System.Drawing.Size(184, 16)
        Me.infPeriodRange.TabIndex = 4
        Me.infPeriodRange.Text = "Period:  1/1/1990 ~ 12/31/2078"
        '
        'lblDataPeriod
        '
        Me.lblDataPeriod.Location = New System.Drawing.Point(8, 8)
        Me.lblDataPeriod.Name = "lblDataPeriod"
        Me.lblDataPeriod.Size = New System.Drawing.Size(288, 16)
        Me.lblDataPeriod.TabIndex = 3
        Me.lblDataPeriod.Text = "Data Period"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(232, 176)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(8, 24)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(296, 21)
        Me.pcbPeriod.TabIndex = 0
        '
        'chkShowToolTip
        '
        Me.chkShowToolTip.Checked = True
        Me.chkShowToolTip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowToolTip.Location = New System.Drawing.Point(8, 136)
        Me.chkShowToolTip.Name = "chkShowToolTip"
        Me.chkShowToolTip.Size = New System.Drawing.Size(96, 16)
        Me.chkShowToolTip.TabIndex = 1
        Me.chkShowToolTip.Text = "Show Tool Tip"
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnHelp})
        '
        'cmnHelp
        '
        Me.cmnHelp.Index = 0
        Me.cmnHelp.Text = "Help"
        '
        'gbxWebsite
        '
        Me.gbxWebsite.Controls.Add(Me.infWebsiteExplaint)
        Me.gbxWebsite.Controls.Add(Me.radSpareSite)
        Me.gbxWebsite.Controls.Add(Me.radMainSite)
        Me.gbxWebsite.Location = New System.Drawing.Point(8, 72)
        Me.gbxWebsite.Name = "gbxWebsite"
        Me.gbxWebsite.Size = New System.Drawing.Size(296, 56)
        Me.gbxWebsite.TabIndex = 5
        Me.gbxWebsite.TabStop = False
        Me.gbxWebsite.Text = "Website"
        '
        'infWebsiteExplaint
        '
        Me.infWebsiteExplaint.Location = New System.Drawing.Point(80, 8)
        Me.infWebsiteExplaint.Name = "infWebsiteExplaint"
        Me.infWebsiteExplaint.Size = New System.Drawing.Size(200, 40)
        Me.infWebsiteExplaint.TabIndex = 2
        Me.infWebsiteExplaint.Text = "Spare website only available when main site is down, in normal condition, it will" & _
            " redirect to main site."
        '
        'radSpareSite
        '
        Me.radSpareSite.Location = New System.Drawing.Point(8, 32)
        Me.radSpareSite.Name = "radSpareSite"
        Me.radSpareSite.Size = New System.Drawing.Size(64, 16)
        Me.radSpareSite.TabIndex = 1
        Me.radSpareSite.Text = "Spare"
        '
        'radMainSite
        '
        Me.radMainSite.Checked = True
        Me.radMainSite.Location = New System.Drawing.Point(8, 16)
        Me.radMainSite.Name = "radMainSite"
        Me.radMainSite.Size = New System.Drawing.Size(64, 16)
        Me.radMainSite.TabIndex = 0
        Me.radMainSite.TabStop = True
        Me.radMainSite.Text = "Main"
        '
        'infUserOptionRule
        '
        Me.infUserOptionRule.Location = New System.Drawing.Point(8, 168)
        Me.infUserOptionRule.Name = "infUserOptionRule"
        Me.infUserOptionRule.Size = New System.Drawing.Size(208, 32)
        Me.infUserOptionRule.TabIndex = 6
        Me.infUserOptionRule.Text = "Note: All setting made here will reset after restart program."
        '
        'frmUserOption
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(312, 206)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.infUserOptionRule)
        Me.Controls.Add(Me.gbxWebsite)
        Me.Controls.Add(Me.chkShowToolTip)
        Me.Controls.Add(Me.infPeriodRange)
        Me.Controls.Add(Me.lblDataPeriod)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pcbPeriod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmUserOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Option"
        Me.gbxWebsite.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxWebsite As System.Windows.Forms.GroupBox
    Friend WithEvents radMainSite As System.Windows.Forms.RadioButton
    Friend WithEvents radSpareSite As System.Windows.Forms.RadioButton
    Friend WithEvents infWebsiteExplaint As System.Windows.Forms.Label
    Friend WithEvents infUserOptionRule As System.Windows.Forms.Label
End Class
