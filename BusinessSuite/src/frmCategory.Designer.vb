<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategory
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
    Friend WithEvents txtCategoryName As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblCategoryNote As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdCategory As EagleControlLibrary.CategoryGrid
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents txtCategoryNote As System.Windows.Forms.TextBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblCategoryNote = New System.Windows.Forms.Label
        Me.txtCategoryNote = New System.Windows.Forms.TextBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.txtCategoryName = New System.Windows.Forms.TextBox
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.grdCategory = New EagleControlLibrary.CategoryGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        CType(Me.grdCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(128, 448)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Nex&t"
        '
        'lblCategoryNote
        '
        Me.lblCategoryNote.Location = New System.Drawing.Point(8, 400)
        Me.lblCategoryNote.Name = "lblCategoryNote"
        Me.lblCategoryNote.Size = New System.Drawing.Size(120, 16)
        Me.lblCategoryNote.TabIndex = 15
        Me.lblCategoryNote.Text = "Note"
        '
        'txtCategoryNote
        '
        Me.txtCategoryNote.Location = New System.Drawing.Point(128, 400)
        Me.txtCategoryNote.MaxLength = 1000
        Me.txtCategoryNote.Multiline = True
        Me.txtCategoryNote.Name = "txtCategoryNote"
        Me.txtCategoryNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCategoryNote.Size = New System.Drawing.Size(392, 40)
        Me.txtCategoryNote.TabIndex = 1
        Me.txtCategoryNote.Text = ""
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 376)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(120, 16)
        Me.lblCategoryName.TabIndex = 2
        Me.lblCategoryName.Text = "Category"
        '
        'txtCategoryName
        '
        Me.txtCategoryName.BackColor = System.Drawing.Color.LightYellow
        Me.txtCategoryName.Location = New System.Drawing.Point(128, 376)
        Me.txtCategoryName.MaxLength = 50
        Me.txtCategoryName.Name = "txtCategoryName"
        Me.txtCategoryName.Size = New System.Drawing.Size(392, 20)
        Me.txtCategoryName.TabIndex = 0
        Me.txtCategoryName.Text = ""
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(288, 448)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 3
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(368, 448)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(448, 448)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Quit")
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(208, 448)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add to database")
        '
        'grdCategory
        '
        Me.grdCategory.CaptionText = "Category"
        Me.grdCategory.DataMember = ""
        Me.grdCategory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCategory.Location = New System.Drawing.Point(8, 8)
        Me.grdCategory.Name = "grdCategory"
        Me.grdCategory.ReadOnly = True
        Me.grdCategory.ShowColumn = EagleControlLibrary.CategoryGrid.eGridStyle.FullList_Auto
        Me.grdCategory.Size = New System.Drawing.Size(512, 360)
        Me.grdCategory.SortBy = EagleControlLibrary.CategoryGrid.eSortOrder.CategoryName
        Me.grdCategory.TabIndex = 0
        Me.grdCategory.TabStop = False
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
        'frmCategory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 478)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdCategory)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblCategoryNote)
        Me.Controls.Add(Me.txtCategoryNote)
        Me.Controls.Add(Me.txtCategoryName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAdd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmCategory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Category Editor"
        CType(Me.grdCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
End Class
