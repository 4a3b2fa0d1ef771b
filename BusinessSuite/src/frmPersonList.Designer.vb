Partial Class frmPersonList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblDisconBank As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents aynDisconPerson As RalleTro.AllYesNoComboBox
    Friend WithEvents fcbCountryWithPerson As EagleControlLibrary.FieldComboBox
    Friend WithEvents radPersonCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radPersonMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents radPersonDetail As System.Windows.Forms.RadioButton
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.crvReportViewer = New RalleTro.ReportViewer()
        Me.lblDisconBank = New System.Windows.Forms.Label()
        Me.aynDisconPerson = New RalleTro.AllYesNoComboBox()
        Me.lblReportNote = New System.Windows.Forms.Label()
        Me.fcbCountryWithPerson = New EagleControlLibrary.FieldComboBox()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.lblReportTitle = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.txtReportNote = New System.Windows.Forms.TextBox()
        Me.gbxList = New System.Windows.Forms.GroupBox()
        Me.radPersonCustom = New System.Windows.Forms.RadioButton()
        Me.radPersonMailLabel = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.radPersonDetail = New System.Windows.Forms.RadioButton()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 64
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 9
        '
        'lblDisconBank
        '
        Me.lblDisconBank.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconBank.Name = "lblDisconBank"
        Me.lblDisconBank.Size = New System.Drawing.Size(48, 16)
        Me.lblDisconBank.TabIndex = 104
        Me.lblDisconBank.Text = "Discon"
        '
        'aynDisconPerson
        '
        Me.aynDisconPerson.AllowEdit = False
        Me.aynDisconPerson.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconPerson.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconPerson.Name = "aynDisconPerson"
        Me.aynDisconPerson.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconPerson.TabIndex = 100
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(248, 16)
        Me.lblReportNote.TabIndex = 103
        Me.lblReportNote.Text = "Report Note"
        '
        'fcbCountryWithPerson
        '
        Me.fcbCountryWithPerson.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithPerson.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithPerson.DisplayMember = "CountryName"
        Me.fcbCountryWithPerson.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithPerson.Location = New System.Drawing.Point(520, 16)
        Me.fcbCountryWithPerson.Mandatory = False
        Me.fcbCountryWithPerson.MaxDropDownItems = 20
        Me.fcbCountryWithPerson.MaxLength = 100
        Me.fcbCountryWithPerson.Name = "fcbCountryWithPerson"
        Me.fcbCountryWithPerson.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryWithPerson.TabIndex = 98
        Me.fcbCountryWithPerson.ValueMember = "CountryID"
        Me.fcbCountryWithPerson.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(264, 16)
        Me.lblCountryName.TabIndex = 102
        Me.lblCountryName.Text = "Country"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(248, 16)
        Me.lblReportTitle.TabIndex = 101
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 96
        Me.txtReportTitle.Text = "Person List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 48)
        Me.txtReportNote.TabIndex = 97
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radPersonCustom)
        Me.gbxList.Controls.Add(Me.radPersonMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radPersonDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 105
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radPersonCustom
        '
        Me.radPersonCustom.Location = New System.Drawing.Point(8, 48)
        Me.radPersonCustom.Name = "radPersonCustom"
        Me.radPersonCustom.Size = New System.Drawing.Size(104, 16)
        Me.radPersonCustom.TabIndex = 5
        Me.radPersonCustom.Text = "Custom"
        Me.radPersonCustom.Visible = False
        '
        'radPersonMailLabel
        '
        Me.radPersonMailLabel.Location = New System.Drawing.Point(8, 32)
        Me.radPersonMailLabel.Name = "radPersonMailLabel"
        Me.radPersonMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radPersonMailLabel.TabIndex = 2
        Me.radPersonMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radPersonDetail
        '
        Me.radPersonDetail.Checked = True
        Me.radPersonDetail.Location = New System.Drawing.Point(8, 16)
        Me.radPersonDetail.Name = "radPersonDetail"
        Me.radPersonDetail.Size = New System.Drawing.Size(104, 16)
        Me.radPersonDetail.TabIndex = 0
        Me.radPersonDetail.TabStop = True
        Me.radPersonDetail.Text = "Detail"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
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
        Me.cmnHelp.Visible = False
        '
        'frmPersonList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconBank)
        Me.Controls.Add(Me.aynDisconPerson)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCountryWithPerson)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmPersonList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Person List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
