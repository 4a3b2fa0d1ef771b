Partial Class frmDepartment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents txtDepartmentNote As System.Windows.Forms.TextBox
    Friend WithEvents lblDepartmentName As System.Windows.Forms.Label
    Friend WithEvents txtDepartmentName As System.Windows.Forms.TextBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdDepartment As EagleControlLibrary.DepartmentGrid
    Friend WithEvents lblDepartmentNote As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.lblDepartmentNote = New System.Windows.Forms.Label()
        Me.txtDepartmentNote = New System.Windows.Forms.TextBox()
        Me.lblDepartmentName = New System.Windows.Forms.Label()
        Me.txtDepartmentName = New System.Windows.Forms.TextBox()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.grdDepartment = New EagleControlLibrary.DepartmentGrid()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblDepartmentNote
        '
        Me.lblDepartmentNote.Location = New System.Drawing.Point(8, 400)
        Me.lblDepartmentNote.Name = "lblDepartmentNote"
        Me.lblDepartmentNote.Size = New System.Drawing.Size(120, 16)
        Me.lblDepartmentNote.TabIndex = 15
        Me.lblDepartmentNote.Text = "Note"
        '
        'txtDepartmentNote
        '
        Me.txtDepartmentNote.Location = New System.Drawing.Point(128, 400)
        Me.txtDepartmentNote.MaxLength = 1000
        Me.txtDepartmentNote.Multiline = True
        Me.txtDepartmentNote.Name = "txtDepartmentNote"
        Me.txtDepartmentNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDepartmentNote.Size = New System.Drawing.Size(392, 40)
        Me.txtDepartmentNote.TabIndex = 1
        Me.txtDepartmentNote.Text = ""
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(8, 376)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(120, 16)
        Me.lblDepartmentName.TabIndex = 2
        Me.lblDepartmentName.Text = "Department"
        '
        'txtDepartmentName
        '
        Me.txtDepartmentName.BackColor = System.Drawing.Color.LightYellow
        Me.txtDepartmentName.Location = New System.Drawing.Point(128, 376)
        Me.txtDepartmentName.MaxLength = 50
        Me.txtDepartmentName.Name = "txtDepartmentName"
        Me.txtDepartmentName.Size = New System.Drawing.Size(392, 20)
        Me.txtDepartmentName.TabIndex = 0
        Me.txtDepartmentName.Text = ""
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
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(208, 448)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        '
        'grdDepartment
        '
        Me.grdDepartment.CaptionText = "Department"
        Me.grdDepartment.DataMember = ""
        Me.grdDepartment.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDepartment.Location = New System.Drawing.Point(8, 8)
        Me.grdDepartment.Name = "grdDepartment"
        Me.grdDepartment.ReadOnly = True
        Me.grdDepartment.ShowColumn = EagleControlLibrary.DepartmentGrid.eGridStyle.FullList_Auto
        Me.grdDepartment.Size = New System.Drawing.Size(512, 360)
        Me.grdDepartment.SortBy = EagleControlLibrary.DepartmentGrid.eSortOrder.DepartmentName
        Me.grdDepartment.TabIndex = 0
        Me.grdDepartment.TabStop = False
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
        'frmDepartment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 478)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdDepartment)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblDepartmentNote)
        Me.Controls.Add(Me.txtDepartmentNote)
        Me.Controls.Add(Me.txtDepartmentName)
        Me.Controls.Add(Me.lblDepartmentName)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAdd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDepartment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Department Editor"
        CType(Me.grdDepartment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
