Partial Class frmCustomerList
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblDisconCustomer As System.Windows.Forms.Label
    Friend WithEvents aynDisconCustomer As RalleTro.AllYesNoComboBox
#Region " Windows Form Designer generated code "
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radCustomerMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerIncharge As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerDetail As System.Windows.Forms.RadioButton
    Friend WithEvents fcbCountryWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents radCustomerCustom As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.crvReportViewer = New RalleTro.ReportViewer()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblReportTitle = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.txtReportNote = New System.Windows.Forms.TextBox()
        Me.fcbCountryWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.lblReportNote = New System.Windows.Forms.Label()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.lblDisconCustomer = New System.Windows.Forms.Label()
        Me.aynDisconCustomer = New RalleTro.AllYesNoComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox()
        Me.radCustomerCustom = New System.Windows.Forms.RadioButton()
        Me.radCustomerMailLabel = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.radCustomerIncharge = New System.Windows.Forms.RadioButton()
        Me.radCustomerDetail = New System.Windows.Forms.RadioButton()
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
        Me.crvReportViewer.TabIndex = 7
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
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
        Me.txtReportTitle.Text = "Customer Detail"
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
        'fcbCountryWithCustomer
        '
        Me.fcbCountryWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithCustomer.DisplayMember = "CountryName"
        Me.fcbCountryWithCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithCustomer.Location = New System.Drawing.Point(520, 16)
        Me.fcbCountryWithCustomer.Mandatory = False
        Me.fcbCountryWithCustomer.MaxDropDownItems = 20
        Me.fcbCountryWithCustomer.MaxLength = 100
        Me.fcbCountryWithCustomer.Name = "fcbCountryWithCustomer"
        Me.fcbCountryWithCustomer.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryWithCustomer.TabIndex = 2
        Me.fcbCountryWithCustomer.ValueMember = "CountryID"
        Me.fcbCountryWithCustomer.Word = Nothing
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(520, 56)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(208, 21)
        Me.fcbFieldWithCustomer.TabIndex = 3
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
        Me.lblCountryName.TabIndex = 74
        Me.lblCountryName.Text = "Country"
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(520, 40)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(200, 16)
        Me.lblFieldName.TabIndex = 75
        Me.lblFieldName.Text = "Field"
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
        'lblDisconCustomer
        '
        Me.lblDisconCustomer.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconCustomer.Name = "lblDisconCustomer"
        Me.lblDisconCustomer.Size = New System.Drawing.Size(48, 16)
        Me.lblDisconCustomer.TabIndex = 80
        Me.lblDisconCustomer.Text = "Discon"
        '
        'aynDisconCustomer
        '
        Me.aynDisconCustomer.AllowEdit = False
        Me.aynDisconCustomer.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconCustomer.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconCustomer.Name = "aynDisconCustomer"
        Me.aynDisconCustomer.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconCustomer.TabIndex = 4
        '
        'gbxList
        '
        Me.gbxList.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.gbxList.Controls.Add(Me.radCustomerCustom)
        Me.gbxList.Controls.Add(Me.radCustomerMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radCustomerIncharge)
        Me.gbxList.Controls.Add(Me.radCustomerDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 5
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radCustomerCustom
        '
        Me.radCustomerCustom.Location = New System.Drawing.Point(8, 64)
        Me.radCustomerCustom.Name = "radCustomerCustom"
        Me.radCustomerCustom.Size = New System.Drawing.Size(104, 16)
        Me.radCustomerCustom.TabIndex = 6
        Me.radCustomerCustom.Text = "Custom"
        Me.radCustomerCustom.Visible = False
        '
        'radCustomerMailLabel
        '
        Me.radCustomerMailLabel.Location = New System.Drawing.Point(8, 48)
        Me.radCustomerMailLabel.Name = "radCustomerMailLabel"
        Me.radCustomerMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radCustomerMailLabel.TabIndex = 2
        Me.radCustomerMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radCustomerIncharge
        '
        Me.radCustomerIncharge.Location = New System.Drawing.Point(8, 32)
        Me.radCustomerIncharge.Name = "radCustomerIncharge"
        Me.radCustomerIncharge.Size = New System.Drawing.Size(104, 16)
        Me.radCustomerIncharge.TabIndex = 1
        Me.radCustomerIncharge.Text = "In Charge"
        '
        'radCustomerDetail
        '
        Me.radCustomerDetail.Checked = True
        Me.radCustomerDetail.Location = New System.Drawing.Point(8, 16)
        Me.radCustomerDetail.Name = "radCustomerDetail"
        Me.radCustomerDetail.Size = New System.Drawing.Size(104, 16)
        Me.radCustomerDetail.TabIndex = 0
        Me.radCustomerDetail.TabStop = True
        Me.radCustomerDetail.Text = "Detail"
        '
        'frmCustomerList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconCustomer)
        Me.Controls.Add(Me.aynDisconCustomer)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.fcbCountryWithCustomer)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmCustomerList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
