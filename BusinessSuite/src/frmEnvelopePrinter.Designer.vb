Partial Class frmEnvelopePrinter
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

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblCompanyNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents fcbFullName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblAttention As System.Windows.Forms.Label
    Friend WithEvents txtAttention As System.Windows.Forms.TextBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents lblDestination As System.Windows.Forms.Label
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cbxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents chkHideLetterhead As System.Windows.Forms.CheckBox
    Friend WithEvents gbxEnvelope As System.Windows.Forms.GroupBox
    Friend WithEvents radEnvelope10 As System.Windows.Forms.RadioButton
    Friend WithEvents radEnvelopeC4 As System.Windows.Forms.RadioButton
    Friend WithEvents radEnvelopeC5 As System.Windows.Forms.RadioButton
    Friend WithEvents radEnvelopeC6 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblCompanyNameBranch = New System.Windows.Forms.Label
        Me.fcbCompany = New EagleControlLibrary.FieldComboBox
        Me.lblFullName = New System.Windows.Forms.Label
        Me.fcbFullName = New EagleControlLibrary.FieldComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.lblAttention = New System.Windows.Forms.Label
        Me.txtAttention = New System.Windows.Forms.TextBox
        Me.lblCompany = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.lblBranch = New System.Windows.Forms.Label
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.lblDestination = New System.Windows.Forms.Label
        Me.txtDestination = New System.Windows.Forms.TextBox
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.cbxPrinter = New System.Windows.Forms.ComboBox
        Me.chkHideLetterhead = New System.Windows.Forms.CheckBox
        Me.gbxEnvelope = New System.Windows.Forms.GroupBox
        Me.radEnvelope10 = New System.Windows.Forms.RadioButton
        Me.radEnvelopeC4 = New System.Windows.Forms.RadioButton
        Me.radEnvelopeC5 = New System.Windows.Forms.RadioButton
        Me.radEnvelopeC6 = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxEnvelope.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 168
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowExportButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 20
        '
        'lblCompanyNameBranch
        '
        Me.lblCompanyNameBranch.Location = New System.Drawing.Point(8, 0)
        Me.lblCompanyNameBranch.Name = "lblCompanyNameBranch"
        Me.lblCompanyNameBranch.Size = New System.Drawing.Size(248, 16)
        Me.lblCompanyNameBranch.TabIndex = 101
        Me.lblCompanyNameBranch.Text = "Company"
        '
        'fcbCompany
        '
        Me.fcbCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.False
        Me.fcbCompany.DisplayMember = "CompanyNameBranch"
        Me.fcbCompany.ForeColor = System.Drawing.Color.Blue
        Me.fcbCompany.Location = New System.Drawing.Point(8, 16)
        Me.fcbCompany.Mandatory = False
        Me.fcbCompany.MaxDropDownItems = 20
        Me.fcbCompany.Name = "fcbCompany"
        Me.fcbCompany.Size = New System.Drawing.Size(248, 21)
        Me.fcbCompany.TabIndex = 0
        Me.fcbCompany.ValueMember = "CompanyID"
        Me.fcbCompany.Word = Nothing
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(264, 0)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(200, 16)
        Me.lblFullName.TabIndex = 102
        Me.lblFullName.Text = "Person"
        '
        'fcbFullName
        '
        Me.fcbFullName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.False
        Me.fcbFullName.DisplayMember = "FullName"
        Me.fcbFullName.ForeColor = System.Drawing.Color.Blue
        Me.fcbFullName.Location = New System.Drawing.Point(264, 16)
        Me.fcbFullName.Mandatory = False
        Me.fcbFullName.MaxDropDownItems = 20
        Me.fcbFullName.Name = "fcbFullName"
        Me.fcbFullName.Size = New System.Drawing.Size(200, 21)
        Me.fcbFullName.TabIndex = 1
        Me.fcbFullName.ValueMember = "PersonID"
        Me.fcbFullName.Word = Nothing
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(472, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(288, 16)
        Me.lblReportTitle.TabIndex = 103
        Me.lblReportTitle.Text = "Sender Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(472, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(288, 20)
        Me.txtReportTitle.TabIndex = 2
        Me.txtReportTitle.Text = ""
        '
        'lblAttention
        '
        Me.lblAttention.Location = New System.Drawing.Point(8, 48)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(248, 16)
        Me.lblAttention.TabIndex = 104
        Me.lblAttention.Text = "Attention"
        '
        'txtAttention
        '
        Me.txtAttention.Location = New System.Drawing.Point(8, 64)
        Me.txtAttention.MaxLength = 100
        Me.txtAttention.Name = "txtAttention"
        Me.txtAttention.Size = New System.Drawing.Size(248, 20)
        Me.txtAttention.TabIndex = 3
        Me.txtAttention.Text = ""
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(264, 48)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(200, 16)
        Me.lblCompany.TabIndex = 105
        Me.lblCompany.Text = "Company Name"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(264, 64)
        Me.txtCompany.MaxLength = 100
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(200, 20)
        Me.txtCompany.TabIndex = 4
        Me.txtCompany.Text = ""
        '
        'lblBranch
        '
        Me.lblBranch.Location = New System.Drawing.Point(472, 48)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(288, 16)
        Me.lblBranch.TabIndex = 106
        Me.lblBranch.Text = "Branch"
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(472, 64)
        Me.txtBranch.MaxLength = 100
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(288, 20)
        Me.txtBranch.TabIndex = 5
        Me.txtBranch.Text = ""
        '
        'lblDestination
        '
        Me.lblDestination.Location = New System.Drawing.Point(8, 96)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(456, 16)
        Me.lblDestination.TabIndex = 107
        Me.lblDestination.Text = "Address"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(8, 112)
        Me.txtDestination.MaxLength = 1000
        Me.txtDestination.Multiline = True
        Me.txtDestination.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(456, 48)
        Me.txtDestination.TabIndex = 6
        Me.txtDestination.Text = ""
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(472, 96)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(288, 16)
        Me.lblReportNote.TabIndex = 108
        Me.lblReportNote.Text = "Report Note"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(472, 112)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.Size = New System.Drawing.Size(288, 48)
        Me.txtReportNote.TabIndex = 7
        Me.txtReportNote.Text = ""
        '
        'lblPrinter
        '
        Me.lblPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrinter.Location = New System.Drawing.Point(768, 0)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(232, 16)
        Me.lblPrinter.TabIndex = 109
        Me.lblPrinter.Text = "Printer"
        '
        'cbxPrinter
        '
        Me.cbxPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPrinter.Location = New System.Drawing.Point(768, 16)
        Me.cbxPrinter.Name = "cbxPrinter"
        Me.cbxPrinter.Size = New System.Drawing.Size(232, 21)
        Me.cbxPrinter.TabIndex = 8
        Me.cbxPrinter.ItemHeight = 13
        '
        'chkHideLetterhead
        '
        Me.chkHideLetterhead.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideLetterhead.Location = New System.Drawing.Point(768, 48)
        Me.chkHideLetterhead.Name = "chkHideLetterhead"
        Me.chkHideLetterhead.Size = New System.Drawing.Size(232, 16)
        Me.chkHideLetterhead.TabIndex = 9
        Me.chkHideLetterhead.Text = "Hide letterhead"
        '
        'gbxEnvelope
        '
        Me.gbxEnvelope.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxEnvelope.Controls.Add(Me.radEnvelopeC6)
        Me.gbxEnvelope.Controls.Add(Me.radEnvelopeC5)
        Me.gbxEnvelope.Controls.Add(Me.radEnvelopeC4)
        Me.gbxEnvelope.Controls.Add(Me.radEnvelope10)
        Me.gbxEnvelope.Location = New System.Drawing.Point(768, 72)
        Me.gbxEnvelope.Name = "gbxEnvelope"
        Me.gbxEnvelope.Size = New System.Drawing.Size(232, 56)
        Me.gbxEnvelope.TabIndex = 10
        Me.gbxEnvelope.TabStop = False
        Me.gbxEnvelope.Text = "Envelope"
        '
        'radEnvelope10
        '
        Me.radEnvelope10.Checked = True
        Me.radEnvelope10.Location = New System.Drawing.Point(8, 24)
        Me.radEnvelope10.Name = "radEnvelope10"
        Me.radEnvelope10.Size = New System.Drawing.Size(56, 16)
        Me.radEnvelope10.TabIndex = 0
        Me.radEnvelope10.Text = "No. 10"
        '
        'radEnvelopeC4
        '
        Me.radEnvelopeC4.Location = New System.Drawing.Point(64, 24)
        Me.radEnvelopeC4.Name = "radEnvelopeC4"
        Me.radEnvelopeC4.Size = New System.Drawing.Size(56, 16)
        Me.radEnvelopeC4.TabIndex = 1
        Me.radEnvelopeC4.Text = "C4"
        '
        'radEnvelopeC5
        '
        Me.radEnvelopeC5.Location = New System.Drawing.Point(120, 24)
        Me.radEnvelopeC5.Name = "radEnvelopeC5"
        Me.radEnvelopeC5.Size = New System.Drawing.Size(56, 16)
        Me.radEnvelopeC5.TabIndex = 2
        Me.radEnvelopeC5.Text = "C5"
        '
        'radEnvelopeC6
        '
        Me.radEnvelopeC6.Location = New System.Drawing.Point(176, 24)
        Me.radEnvelopeC6.Name = "radEnvelopeC6"
        Me.radEnvelopeC6.Size = New System.Drawing.Size(56, 16)
        Me.radEnvelopeC6.TabIndex = 3
        Me.radEnvelopeC6.Text = "C6"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(768, 136)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 11
        Me.btnPreview.Text = "Pre&view"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(848, 136)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 12
        Me.btnPrint.Text = "&Print"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 136)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 13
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
        'frmEnvelopePrinter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.gbxEnvelope)
        Me.Controls.Add(Me.chkHideLetterhead)
        Me.Controls.Add(Me.cbxPrinter)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.txtDestination)
        Me.Controls.Add(Me.lblDestination)
        Me.Controls.Add(Me.txtBranch)
        Me.Controls.Add(Me.lblBranch)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.txtAttention)
        Me.Controls.Add(Me.lblAttention)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.fcbFullName)
        Me.Controls.Add(Me.lblFullName)
        Me.Controls.Add(Me.fcbCompany)
        Me.Controls.Add(Me.lblCompanyNameBranch)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 656)
        Me.Name = "frmEnvelopePrinter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Envelope Printer"
        Me.gbxEnvelope.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
