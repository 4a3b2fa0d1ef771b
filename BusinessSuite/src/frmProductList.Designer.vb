Partial Class frmProductList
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblDisconProduct As System.Windows.Forms.Label
    Friend WithEvents aynDisconProduct As RalleTro.AllYesNoComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radProductCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radProductPhoto As System.Windows.Forms.RadioButton
    Friend WithEvents radProductDetail As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.crvReportViewer = New RalleTro.ReportViewer()
        Me.lblReportTitle = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.txtReportNote = New System.Windows.Forms.TextBox()
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblReportNote = New System.Windows.Forms.Label()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.lblDisconProduct = New System.Windows.Forms.Label()
        Me.aynDisconProduct = New RalleTro.AllYesNoComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox()
        Me.radProductCustom = New System.Windows.Forms.RadioButton()
        Me.radProductPhoto = New System.Windows.Forms.RadioButton()
        Me.radProductDetail = New System.Windows.Forms.RadioButton()
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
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
        Me.crvReportViewer.TabIndex = 4
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(240, 16)
        Me.lblReportTitle.TabIndex = 75
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Product Detail"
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
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(520, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithProduct.TabIndex = 2
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(168, 16)
        Me.lblCategoryName.TabIndex = 77
        Me.lblCategoryName.Text = "Category"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(240, 16)
        Me.lblReportNote.TabIndex = 78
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
        'lblDisconProduct
        '
        Me.lblDisconProduct.Location = New System.Drawing.Point(704, 0)
        Me.lblDisconProduct.Name = "lblDisconProduct"
        Me.lblDisconProduct.Size = New System.Drawing.Size(64, 16)
        Me.lblDisconProduct.TabIndex = 80
        Me.lblDisconProduct.Text = "Discon"
        '
        'aynDisconProduct
        '
        Me.aynDisconProduct.AllowEdit = False
        Me.aynDisconProduct.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconProduct.Location = New System.Drawing.Point(704, 16)
        Me.aynDisconProduct.Name = "aynDisconProduct"
        Me.aynDisconProduct.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconProduct.TabIndex = 3
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radProductCustom)
        Me.gbxList.Controls.Add(Me.radProductPhoto)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Controls.Add(Me.radProductDetail)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 4
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radProductCustom
        '
        Me.radProductCustom.Location = New System.Drawing.Point(8, 48)
        Me.radProductCustom.Name = "radProductCustom"
        Me.radProductCustom.Size = New System.Drawing.Size(104, 16)
        Me.radProductCustom.TabIndex = 2
        Me.radProductCustom.Text = "Custom"
        Me.radProductCustom.Visible = False
        '
        'radProductPhoto
        '
        Me.radProductPhoto.Location = New System.Drawing.Point(8, 32)
        Me.radProductPhoto.Name = "radProductPhoto"
        Me.radProductPhoto.Size = New System.Drawing.Size(104, 16)
        Me.radProductPhoto.TabIndex = 1
        Me.radProductPhoto.Text = "Photo"
        '
        'radProductDetail
        '
        Me.radProductDetail.Checked = True
        Me.radProductDetail.Location = New System.Drawing.Point(8, 16)
        Me.radProductDetail.Name = "radProductDetail"
        Me.radProductDetail.Size = New System.Drawing.Size(104, 16)
        Me.radProductDetail.TabIndex = 0
        Me.radProductDetail.TabStop = True
        Me.radProductDetail.Text = "Detail"
        '
        'frmProductList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconProduct)
        Me.Controls.Add(Me.aynDisconProduct)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
