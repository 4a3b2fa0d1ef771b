<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterialWarehouseQuery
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
    Friend WithEvents dteLastDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents grdWarehouseStock As EagleControlLibrary.WarehouseGrid
    Friend WithEvents grdWarehouseInOut As EagleControlLibrary.WarehouseGrid
    Friend WithEvents pcbIOPeriod As RalleTro.PeriodComboBox
    Friend WithEvents dteIODateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteIODateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents pcbLastPeriod As RalleTro.PeriodComboBox
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents dteLastDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents infShowDeadStock As System.Windows.Forms.Label
    Friend WithEvents lblWarehouseDateTill As System.Windows.Forms.Label
    Friend WithEvents lblWarehouseDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblWarehousePeriod As System.Windows.Forms.Label
    Friend WithEvents lblLastWarehouseDateTill As System.Windows.Forms.Label
    Friend WithEvents lblLastWarehouseDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblLastWarehousePeriod As System.Windows.Forms.Label
    Friend WithEvents gbxMaterialInOut As System.Windows.Forms.GroupBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents gbxMaterialBalance As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox()
        Me.lblWarehouseDateTill = New System.Windows.Forms.Label()
        Me.lblWarehouseDateFrom = New System.Windows.Forms.Label()
        Me.lblWarehousePeriod = New System.Windows.Forms.Label()
        Me.dteIODateTill = New System.Windows.Forms.DateTimePicker()
        Me.dteIODateFrom = New System.Windows.Forms.DateTimePicker()
        Me.pcbIOPeriod = New RalleTro.PeriodComboBox()
        Me.lblWarehouseNote = New System.Windows.Forms.Label()
        Me.txtWarehouseNote = New System.Windows.Forms.TextBox()
        Me.grdWarehouseStock = New EagleControlLibrary.WarehouseGrid()
        Me.grdWarehouseInOut = New EagleControlLibrary.WarehouseGrid()
        Me.gbxMaterialInOut = New System.Windows.Forms.GroupBox()
        Me.gbxMaterialBalance = New System.Windows.Forms.GroupBox()
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label()
        Me.infShowDeadStock = New System.Windows.Forms.Label()
        Me.lblLastWarehouseDateTill = New System.Windows.Forms.Label()
        Me.lblLastWarehouseDateFrom = New System.Windows.Forms.Label()
        Me.dteLastDateTill = New System.Windows.Forms.DateTimePicker()
        Me.dteLastDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.lblLastWarehousePeriod = New System.Windows.Forms.Label()
        Me.pcbLastPeriod = New RalleTro.PeriodComboBox()
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdWarehouseStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdWarehouseInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMaterialInOut.SuspendLayout()
        Me.gbxMaterialBalance.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(312, 16)
        Me.lblCategoryName.TabIndex = 150
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 0
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblWarehouseDateTill
        '
        Me.lblWarehouseDateTill.Location = New System.Drawing.Point(104, 56)
        Me.lblWarehouseDateTill.Name = "lblWarehouseDateTill"
        Me.lblWarehouseDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblWarehouseDateTill.TabIndex = 159
        Me.lblWarehouseDateTill.Text = "I/O Date Till"
        '
        'lblWarehouseDateFrom
        '
        Me.lblWarehouseDateFrom.Location = New System.Drawing.Point(8, 56)
        Me.lblWarehouseDateFrom.Name = "lblWarehouseDateFrom"
        Me.lblWarehouseDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblWarehouseDateFrom.TabIndex = 158
        Me.lblWarehouseDateFrom.Text = "I/O Date From"
        '
        'lblWarehousePeriod
        '
        Me.lblWarehousePeriod.Location = New System.Drawing.Point(8, 16)
        Me.lblWarehousePeriod.Name = "lblWarehousePeriod"
        Me.lblWarehousePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblWarehousePeriod.TabIndex = 157
        Me.lblWarehousePeriod.Text = "In-Out Period"
        '
        'dteIODateTill
        '
        Me.dteIODateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteIODateTill.Location = New System.Drawing.Point(104, 72)
        Me.dteIODateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteIODateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteIODateTill.Name = "dteIODateTill"
        Me.dteIODateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteIODateTill.TabIndex = 2
        '
        'dteIODateFrom
        '
        Me.dteIODateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteIODateFrom.Location = New System.Drawing.Point(8, 72)
        Me.dteIODateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteIODateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteIODateFrom.Name = "dteIODateFrom"
        Me.dteIODateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteIODateFrom.TabIndex = 1
        '
        'pcbIOPeriod
        '
        Me.pcbIOPeriod.AllowEdit = False
        Me.pcbIOPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbIOPeriod.Location = New System.Drawing.Point(8, 32)
        Me.pcbIOPeriod.Name = "pcbIOPeriod"
        Me.pcbIOPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbIOPeriod.TabIndex = 0
        '
        'lblWarehouseNote
        '
        Me.lblWarehouseNote.Location = New System.Drawing.Point(8, 104)
        Me.lblWarehouseNote.Name = "lblWarehouseNote"
        Me.lblWarehouseNote.Size = New System.Drawing.Size(312, 16)
        Me.lblWarehouseNote.TabIndex = 161
        Me.lblWarehouseNote.Text = "Note"
        '
        'txtWarehouseNote
        '
        Me.txtWarehouseNote.Location = New System.Drawing.Point(8, 120)
        Me.txtWarehouseNote.MaxLength = 1000
        Me.txtWarehouseNote.Multiline = True
        Me.txtWarehouseNote.Name = "txtWarehouseNote"
        Me.txtWarehouseNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWarehouseNote.Size = New System.Drawing.Size(312, 96)
        Me.txtWarehouseNote.TabIndex = 3
        Me.txtWarehouseNote.Text = ""
        '
        'grdWarehouseStock
        '
        Me.grdWarehouseStock.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdWarehouseStock.CaptionText = "Warehouse Stock"
        Me.grdWarehouseStock.DataMember = ""
        Me.grdWarehouseStock.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdWarehouseStock.Location = New System.Drawing.Point(8, 8)
        Me.grdWarehouseStock.Name = "grdWarehouseStock"
        Me.grdWarehouseStock.ReadOnly = True
        Me.grdWarehouseStock.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialStock_Auto
        Me.grdWarehouseStock.Size = New System.Drawing.Size(656, 304)
        Me.grdWarehouseStock.SortBy = EagleControlLibrary.WarehouseGrid.eSortOrder.WarehouseID
        Me.grdWarehouseStock.TabIndex = 162
        Me.grdWarehouseStock.TabStop = False
        '
        'grdWarehouseInOut
        '
        Me.grdWarehouseInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdWarehouseInOut.CaptionText = "Material In-Out Record"
        Me.grdWarehouseInOut.DataMember = ""
        Me.grdWarehouseInOut.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdWarehouseInOut.Location = New System.Drawing.Point(8, 312)
        Me.grdWarehouseInOut.Name = "grdWarehouseInOut"
        Me.grdWarehouseInOut.ReadOnly = True
        Me.grdWarehouseInOut.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
        Me.grdWarehouseInOut.Size = New System.Drawing.Size(656, 304)
        Me.grdWarehouseInOut.SortBy = EagleControlLibrary.WarehouseGrid.eSortOrder.WarehouseID
        Me.grdWarehouseInOut.TabIndex = 163
        Me.grdWarehouseInOut.TabStop = False
        '
        'gbxMaterialInOut
        '
        Me.gbxMaterialInOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxMaterialInOut.Controls.Add(Me.lblWarehouseDateTill)
        Me.gbxMaterialInOut.Controls.Add(Me.lblWarehouseDateFrom)
        Me.gbxMaterialInOut.Controls.Add(Me.lblWarehousePeriod)
        Me.gbxMaterialInOut.Controls.Add(Me.dteIODateTill)
        Me.gbxMaterialInOut.Controls.Add(Me.dteIODateFrom)
        Me.gbxMaterialInOut.Controls.Add(Me.pcbIOPeriod)
        Me.gbxMaterialInOut.Controls.Add(Me.lblWarehouseNote)
        Me.gbxMaterialInOut.Controls.Add(Me.txtWarehouseNote)
        Me.gbxMaterialInOut.Location = New System.Drawing.Point(672, 312)
        Me.gbxMaterialInOut.Name = "gbxMaterialInOut"
        Me.gbxMaterialInOut.Size = New System.Drawing.Size(328, 224)
        Me.gbxMaterialInOut.TabIndex = 1
        Me.gbxMaterialInOut.TabStop = False
        Me.gbxMaterialInOut.Text = "Material In-Out"
        '
        'gbxMaterialBalance
        '
        Me.gbxMaterialBalance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxMaterialBalance.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.gbxMaterialBalance.Controls.Add(Me.infShowDeadStock)
        Me.gbxMaterialBalance.Controls.Add(Me.lblLastWarehouseDateTill)
        Me.gbxMaterialBalance.Controls.Add(Me.lblLastWarehouseDateFrom)
        Me.gbxMaterialBalance.Controls.Add(Me.dteLastDateTill)
        Me.gbxMaterialBalance.Controls.Add(Me.dteLastDateFrom)
        Me.gbxMaterialBalance.Controls.Add(Me.lblLastWarehousePeriod)
        Me.gbxMaterialBalance.Controls.Add(Me.pcbLastPeriod)
        Me.gbxMaterialBalance.Controls.Add(Me.lblCategoryName)
        Me.gbxMaterialBalance.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.gbxMaterialBalance.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.gbxMaterialBalance.Location = New System.Drawing.Point(672, 8)
        Me.gbxMaterialBalance.Name = "gbxMaterialBalance"
        Me.gbxMaterialBalance.Size = New System.Drawing.Size(328, 304)
        Me.gbxMaterialBalance.TabIndex = 0
        Me.gbxMaterialBalance.TabStop = False
        Me.gbxMaterialBalance.Text = "Stock"
        '
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblSearchMaterialNameNo.TabIndex = 160
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'infShowDeadStock
        '
        Me.infShowDeadStock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.infShowDeadStock.Location = New System.Drawing.Point(8, 256)
        Me.infShowDeadStock.Name = "infShowDeadStock"
        Me.infShowDeadStock.Size = New System.Drawing.Size(312, 32)
        Me.infShowDeadStock.TabIndex = 158
        Me.infShowDeadStock.Text = "* Change the period of last record to show or hide deadstock."
        '
        'lblLastWarehouseDateTill
        '
        Me.lblLastWarehouseDateTill.Location = New System.Drawing.Point(104, 136)
        Me.lblLastWarehouseDateTill.Name = "lblLastWarehouseDateTill"
        Me.lblLastWarehouseDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblLastWarehouseDateTill.TabIndex = 157
        Me.lblLastWarehouseDateTill.Text = "Last Date Till"
        '
        'lblLastWarehouseDateFrom
        '
        Me.lblLastWarehouseDateFrom.Location = New System.Drawing.Point(8, 136)
        Me.lblLastWarehouseDateFrom.Name = "lblLastWarehouseDateFrom"
        Me.lblLastWarehouseDateFrom.Size = New System.Drawing.Size(104, 16)
        Me.lblLastWarehouseDateFrom.TabIndex = 156
        Me.lblLastWarehouseDateFrom.Text = "Last Date From"
        '
        'dteLastDateTill
        '
        Me.dteLastDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteLastDateTill.Location = New System.Drawing.Point(104, 152)
        Me.dteLastDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteLastDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteLastDateTill.Name = "dteLastDateTill"
        Me.dteLastDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteLastDateTill.TabIndex = 4
        '
        'dteLastDateFrom
        '
        Me.dteLastDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteLastDateFrom.Location = New System.Drawing.Point(8, 152)
        Me.dteLastDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteLastDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteLastDateFrom.Name = "dteLastDateFrom"
        Me.dteLastDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteLastDateFrom.TabIndex = 3
        '
        'lblLastWarehousePeriod
        '
        Me.lblLastWarehousePeriod.Location = New System.Drawing.Point(8, 96)
        Me.lblLastWarehousePeriod.Name = "lblLastWarehousePeriod"
        Me.lblLastWarehousePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblLastWarehousePeriod.TabIndex = 153
        Me.lblLastWarehousePeriod.Text = "Last I/O Period"
        '
        'pcbLastPeriod
        '
        Me.pcbLastPeriod.AllowEdit = False
        Me.pcbLastPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbLastPeriod.Location = New System.Drawing.Point(8, 112)
        Me.pcbLastPeriod.Name = "pcbLastPeriod"
        Me.pcbLastPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbLastPeriod.TabIndex = 2
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchMaterialNameNo.MaxLength = 100
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(312, 20)
        Me.txtSearchMaterialNameNo.TabIndex = 1
        Me.txtSearchMaterialNameNo.Text = ""
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 592)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "&Reset"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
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
        'frmMaterialWarehouseQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gbxMaterialBalance)
        Me.Controls.Add(Me.gbxMaterialInOut)
        Me.Controls.Add(Me.grdWarehouseInOut)
        Me.Controls.Add(Me.grdWarehouseStock)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialWarehouseQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Warehouse Query"
        CType(Me.grdWarehouseStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWarehouseInOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMaterialInOut.ResumeLayout(False)
        Me.gbxMaterialBalance.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtWarehouseNote As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouseNote As System.Windows.Forms.Label

End Class
