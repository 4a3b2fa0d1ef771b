<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductContentList
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radContentByCategory As System.Windows.Forms.RadioButton
    Friend WithEvents radContentCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radContentByCategoryPhoto As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeIsProduct As System.Windows.Forms.CheckBox
    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    'NOTE: 以下程序為 Windows Form 設計工具所需的
    '可以使用 Windows Form 設計工具進行變更，請不要使用程式碼編輯器修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radContentByCategoryPhoto = New System.Windows.Forms.RadioButton
        Me.radContentCustom = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radContentByCategory = New System.Windows.Forms.RadioButton
        Me.chkIncludeIsProduct = New System.Windows.Forms.CheckBox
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
        Me.crvReportViewer.TabIndex = 2
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(272, 16)
        Me.lblCategoryName.TabIndex = 85
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(520, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(272, 21)
        Me.fcbCategoryWithProduct.TabIndex = 2
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(240, 16)
        Me.lblReportTitle.TabIndex = 83
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Bill Of Material List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.Size = New System.Drawing.Size(248, 40)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(240, 16)
        Me.lblReportNote.TabIndex = 86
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
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radContentByCategoryPhoto)
        Me.gbxList.Controls.Add(Me.radContentCustom)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radContentByCategory)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 3
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radContentByCategoryPhoto
        '
        Me.radContentByCategoryPhoto.Location = New System.Drawing.Point(8, 32)
        Me.radContentByCategoryPhoto.Name = "radContentByCategoryPhoto"
        Me.radContentByCategoryPhoto.Size = New System.Drawing.Size(104, 16)
        Me.radContentByCategoryPhoto.TabIndex = 7
        Me.radContentByCategoryPhoto.Text = "Photo"
        '
        'radContentCustom
        '
        Me.radContentCustom.Location = New System.Drawing.Point(8, 48)
        Me.radContentCustom.Name = "radContentCustom"
        Me.radContentCustom.Size = New System.Drawing.Size(104, 16)
        Me.radContentCustom.TabIndex = 6
        Me.radContentCustom.Text = "Custom"
        Me.radContentCustom.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Pre&view"
        '
        'radContentByCategory
        '
        Me.radContentByCategory.Checked = True
        Me.radContentByCategory.Location = New System.Drawing.Point(8, 16)
        Me.radContentByCategory.Name = "radContentByCategory"
        Me.radContentByCategory.Size = New System.Drawing.Size(104, 16)
        Me.radContentByCategory.TabIndex = 0
        Me.radContentByCategory.TabStop = True
        Me.radContentByCategory.Text = "By Category"
        '
        'chkIncludeIsProduct
        '
        Me.chkIncludeIsProduct.Location = New System.Drawing.Point(520, 48)
        Me.chkIncludeIsProduct.Name = "chkIncludeIsProduct"
        Me.chkIncludeIsProduct.Size = New System.Drawing.Size(240, 16)
        Me.chkIncludeIsProduct.TabIndex = 87
        Me.chkIncludeIsProduct.Text = "Include material which is product"
        '
        'frmProductContentList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkIncludeIsProduct)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductContentList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bill Of Material List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
