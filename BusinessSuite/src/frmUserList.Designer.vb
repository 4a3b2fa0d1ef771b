Option Strict On
Option Explicit On

Partial Public Class frmUserList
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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents lblDisconPerson As System.Windows.Forms.Label
    Friend WithEvents aynDisconPerson As RalleTro.AllYesNoComboBox
    Friend WithEvents lblOrganizationNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents radAccessLevel As System.Windows.Forms.RadioButton
    Friend WithEvents radUserAccess As System.Windows.Forms.RadioButton
    Friend WithEvents radUserCustom As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.crvReportViewer = New RalleTro.ReportViewer()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblReportTitle = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.txtReportNote = New System.Windows.Forms.TextBox()
        Me.lblOrganizationNameBranch = New System.Windows.Forms.Label()
        Me.lblReportNote = New System.Windows.Forms.Label()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.lblDisconPerson = New System.Windows.Forms.Label()
        Me.aynDisconPerson = New RalleTro.AllYesNoComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox()
        Me.radUserCustom = New System.Windows.Forms.RadioButton()
        Me.radAccessLevel = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.radUserAccess = New System.Windows.Forms.RadioButton()
        Me.fcbOrganization = New EagleControlLibrary.FieldComboBox()
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 56
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 7
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(248, 16)
        Me.lblReportTitle.TabIndex = 71
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "User Access"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'lblOrganizationNameBranch
        '
        Me.lblOrganizationNameBranch.Location = New System.Drawing.Point(520, 0)
        Me.lblOrganizationNameBranch.Name = "lblOrganizationNameBranch"
        Me.lblOrganizationNameBranch.Size = New System.Drawing.Size(272, 16)
        Me.lblOrganizationNameBranch.TabIndex = 74
        Me.lblOrganizationNameBranch.Text = "Organization"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(240, 16)
        Me.lblReportNote.TabIndex = 76
        Me.lblReportNote.Text = "Report Note"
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
        Me.cmnHelp.Visible = False
        '
        'lblDisconPerson
        '
        Me.lblDisconPerson.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconPerson.Name = "lblDisconPerson"
        Me.lblDisconPerson.Size = New System.Drawing.Size(48, 16)
        Me.lblDisconPerson.TabIndex = 80
        Me.lblDisconPerson.Text = "Left"
        '
        'aynDisconPerson
        '
        Me.aynDisconPerson.AllowEdit = False
        Me.aynDisconPerson.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconPerson.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconPerson.Name = "aynDisconPerson"
        Me.aynDisconPerson.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconPerson.TabIndex = 3
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radUserCustom)
        Me.gbxList.Controls.Add(Me.radAccessLevel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radUserAccess)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 4
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radUserCustom
        '
        Me.radUserCustom.Location = New System.Drawing.Point(8, 48)
        Me.radUserCustom.Name = "radUserCustom"
        Me.radUserCustom.Size = New System.Drawing.Size(104, 16)
        Me.radUserCustom.TabIndex = 7
        Me.radUserCustom.Text = "Custom"
        Me.radUserCustom.Visible = False
        '
        'radAccessLevel
        '
        Me.radAccessLevel.Location = New System.Drawing.Point(8, 32)
        Me.radAccessLevel.Name = "radAccessLevel"
        Me.radAccessLevel.Size = New System.Drawing.Size(104, 16)
        Me.radAccessLevel.TabIndex = 3
        Me.radAccessLevel.Text = "Access Level"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Pre&view"
        '
        'radUserAccess
        '
        Me.radUserAccess.Checked = True
        Me.radUserAccess.Location = New System.Drawing.Point(8, 16)
        Me.radUserAccess.Name = "radUserAccess"
        Me.radUserAccess.Size = New System.Drawing.Size(104, 16)
        Me.radUserAccess.TabIndex = 0
        Me.radUserAccess.TabStop = True
        Me.radUserAccess.Text = "User"
        '
        'fcbOrganization
        '
        Me.fcbOrganization.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.AllowEdit_False
        Me.fcbOrganization.BackColor = System.Drawing.SystemColors.Window
        Me.fcbOrganization.DisplayMember = "CompanyNameBranch"
        Me.fcbOrganization.ForeColor = System.Drawing.Color.Blue
        Me.fcbOrganization.Location = New System.Drawing.Point(520, 16)
        Me.fcbOrganization.Mandatory = False
        Me.fcbOrganization.MaxDropDownItems = 20
        Me.fcbOrganization.MaxLength = 205
        Me.fcbOrganization.Name = "fcbOrganization"
        Me.fcbOrganization.Size = New System.Drawing.Size(272, 21)
        Me.fcbOrganization.TabIndex = 2
        Me.fcbOrganization.ValueMember = "OrganizationID"
        Me.fcbOrganization.Word = Nothing
        '
        'frmUserList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.fcbOrganization)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconPerson)
        Me.Controls.Add(Me.aynDisconPerson)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.lblOrganizationNameBranch)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmUserList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
