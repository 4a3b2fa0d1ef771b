<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductStoreQuery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pcbIOPeriod As RalleTro.PeriodComboBox
    Friend WithEvents dteIODateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteIODateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbLastPeriod As RalleTro.PeriodComboBox
    Friend WithEvents dteLastDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteLastDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents infShowDeadStock As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdProductStoreInOut As EagleControlLibrary.ProductStoreGrid
    Friend WithEvents grdProductStoreStock As EagleControlLibrary.ProductStoreGrid
    Friend WithEvents txtProductStoreNote As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchProduct As System.Windows.Forms.TextBox
    Friend WithEvents lblProductStoreNote As System.Windows.Forms.Label
    Friend WithEvents lblProductStoreDateTill As System.Windows.Forms.Label
    Friend WithEvents lblProductStoreDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblProductStorePeriod As System.Windows.Forms.Label
    Friend WithEvents lblLastProductStoreDateTill As System.Windows.Forms.Label
    Friend WithEvents lblLastProductStoreDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblLastProductStorePeriod As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents gbxProductInOut As System.Windows.Forms.GroupBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents gbxProductBalance As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblProductStoreDateTill = New System.Windows.Forms.Label
        Me.lblProductStoreDateFrom = New System.Windows.Forms.Label
        Me.lblProductStorePeriod = New System.Windows.Forms.Label
        Me.dteIODateTill = New System.Windows.Forms.DateTimePicker
        Me.dteIODateFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbIOPeriod = New RalleTro.PeriodComboBox
        Me.lblProductStoreNote = New System.Windows.Forms.Label
        Me.txtProductStoreNote = New System.Windows.Forms.TextBox
        Me.gbxProductInOut = New System.Windows.Forms.GroupBox
        Me.gbxProductBalance = New System.Windows.Forms.GroupBox
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.infShowDeadStock = New System.Windows.Forms.Label
        Me.lblLastProductStoreDateTill = New System.Windows.Forms.Label
        Me.lblLastProductStoreDateFrom = New System.Windows.Forms.Label
        Me.dteLastDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteLastDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblLastProductStorePeriod = New System.Windows.Forms.Label
        Me.pcbLastPeriod = New RalleTro.PeriodComboBox
        Me.txtSearchProduct = New System.Windows.Forms.TextBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grdProductStoreStock = New EagleControlLibrary.ProductStoreGrid
        Me.grdProductStoreInOut = New EagleControlLibrary.ProductStoreGrid
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxProductInOut.SuspendLayout()
        Me.gbxProductBalance.SuspendLayout()
        CType(Me.grdProductStoreStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProductStoreInOut, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblProductStoreDateTill
        '
        Me.lblProductStoreDateTill.Location = New System.Drawing.Point(104, 56)
        Me.lblProductStoreDateTill.Name = "lblProductStoreDateTill"
        Me.lblProductStoreDateTill.Size = New System.Drawing.Size(80, 16)
        Me.lblProductStoreDateTill.TabIndex = 159
        Me.lblProductStoreDateTill.Text = "I/O Date Till"
        '
        'lblProductStoreDateFrom
        '
        Me.lblProductStoreDateFrom.Location = New System.Drawing.Point(8, 56)
        Me.lblProductStoreDateFrom.Name = "lblProductStoreDateFrom"
        Me.lblProductStoreDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblProductStoreDateFrom.TabIndex = 158
        Me.lblProductStoreDateFrom.Text = "I/O Date From"
        '
        'lblProductStorePeriod
        '
        Me.lblProductStorePeriod.Location = New System.Drawing.Point(8, 16)
        Me.lblProductStorePeriod.Name = "lblProductStorePeriod"
        Me.lblProductStorePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblProductStorePeriod.TabIndex = 157
        Me.lblProductStorePeriod.Text = "In-Out Period"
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
        'lblProductStoreNote
        '
        Me.lblProductStoreNote.Location = New System.Drawing.Point(8, 104)
        Me.lblProductStoreNote.Name = "lblProductStoreNote"
        Me.lblProductStoreNote.Size = New System.Drawing.Size(312, 16)
        Me.lblProductStoreNote.TabIndex = 161
        Me.lblProductStoreNote.Text = "Note"
        '
        'txtProductStoreNote
        '
        Me.txtProductStoreNote.Location = New System.Drawing.Point(8, 120)
        Me.txtProductStoreNote.MaxLength = 1000
        Me.txtProductStoreNote.Multiline = True
        Me.txtProductStoreNote.Name = "txtProductStoreNote"
        Me.txtProductStoreNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProductStoreNote.Size = New System.Drawing.Size(312, 96)
        Me.txtProductStoreNote.TabIndex = 3
        Me.txtProductStoreNote.Text = ""
        '
        'gbxProductInOut
        '
        Me.gbxProductInOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProductInOut.Controls.Add(Me.lblProductStoreDateTill)
        Me.gbxProductInOut.Controls.Add(Me.lblProductStoreDateFrom)
        Me.gbxProductInOut.Controls.Add(Me.lblProductStorePeriod)
        Me.gbxProductInOut.Controls.Add(Me.dteIODateTill)
        Me.gbxProductInOut.Controls.Add(Me.dteIODateFrom)
        Me.gbxProductInOut.Controls.Add(Me.pcbIOPeriod)
        Me.gbxProductInOut.Controls.Add(Me.lblProductStoreNote)
        Me.gbxProductInOut.Controls.Add(Me.txtProductStoreNote)
        Me.gbxProductInOut.Location = New System.Drawing.Point(672, 312)
        Me.gbxProductInOut.Name = "gbxProductInOut"
        Me.gbxProductInOut.Size = New System.Drawing.Size(328, 232)
        Me.gbxProductInOut.TabIndex = 1
        Me.gbxProductInOut.TabStop = False
        Me.gbxProductInOut.Text = "Product In-Out"
        '
        'gbxProductBalance
        '
        Me.gbxProductBalance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProductBalance.Controls.Add(Me.lblSearchProductNameNo)
        Me.gbxProductBalance.Controls.Add(Me.infShowDeadStock)
        Me.gbxProductBalance.Controls.Add(Me.lblLastProductStoreDateTill)
        Me.gbxProductBalance.Controls.Add(Me.lblLastProductStoreDateFrom)
        Me.gbxProductBalance.Controls.Add(Me.dteLastDateTill)
        Me.gbxProductBalance.Controls.Add(Me.dteLastDateFrom)
        Me.gbxProductBalance.Controls.Add(Me.lblLastProductStorePeriod)
        Me.gbxProductBalance.Controls.Add(Me.pcbLastPeriod)
        Me.gbxProductBalance.Controls.Add(Me.lblCategoryName)
        Me.gbxProductBalance.Controls.Add(Me.fcbCategoryWithProduct)
        Me.gbxProductBalance.Controls.Add(Me.txtSearchProduct)
        Me.gbxProductBalance.Location = New System.Drawing.Point(672, 8)
        Me.gbxProductBalance.Name = "gbxProductBalance"
        Me.gbxProductBalance.Size = New System.Drawing.Size(328, 304)
        Me.gbxProductBalance.TabIndex = 0
        Me.gbxProductBalance.TabStop = False
        Me.gbxProductBalance.Text = "Stock"
        '
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblSearchProductNameNo.TabIndex = 160
        Me.lblSearchProductNameNo.Text = "Search Product"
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
        'lblLastProductStoreDateTill
        '
        Me.lblLastProductStoreDateTill.Location = New System.Drawing.Point(104, 136)
        Me.lblLastProductStoreDateTill.Name = "lblLastProductStoreDateTill"
        Me.lblLastProductStoreDateTill.Size = New System.Drawing.Size(80, 16)
        Me.lblLastProductStoreDateTill.TabIndex = 157
        Me.lblLastProductStoreDateTill.Text = "Last Date Till"
        '
        'lblLastProductStoreDateFrom
        '
        Me.lblLastProductStoreDateFrom.Location = New System.Drawing.Point(8, 136)
        Me.lblLastProductStoreDateFrom.Name = "lblLastProductStoreDateFrom"
        Me.lblLastProductStoreDateFrom.Size = New System.Drawing.Size(104, 16)
        Me.lblLastProductStoreDateFrom.TabIndex = 156
        Me.lblLastProductStoreDateFrom.Text = "Last Date From"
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
        'lblLastProductStorePeriod
        '
        Me.lblLastProductStorePeriod.Location = New System.Drawing.Point(8, 96)
        Me.lblLastProductStorePeriod.Name = "lblLastProductStorePeriod"
        Me.lblLastProductStorePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblLastProductStorePeriod.TabIndex = 153
        Me.lblLastProductStorePeriod.Text = "Last I/O Period"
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
        'txtSearchProduct
        '
        Me.txtSearchProduct.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchProduct.MaxLength = 100
        Me.txtSearchProduct.Name = "txtSearchProduct"
        Me.txtSearchProduct.Size = New System.Drawing.Size(312, 20)
        Me.txtSearchProduct.TabIndex = 1
        Me.txtSearchProduct.Text = ""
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
        'grdProductStoreStock
        '
        Me.grdProductStoreStock.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductStoreStock.CaptionText = "Product Store Stock"
        Me.grdProductStoreStock.DataMember = ""
        Me.grdProductStoreStock.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductStoreStock.Location = New System.Drawing.Point(8, 8)
        Me.grdProductStoreStock.Name = "grdProductStoreStock"
        Me.grdProductStoreStock.ReadOnly = True
        Me.grdProductStoreStock.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductStock_Auto
        Me.grdProductStoreStock.Size = New System.Drawing.Size(656, 304)
        Me.grdProductStoreStock.SortBy = EagleControlLibrary.ProductStoreGrid.eSortOrder.ProductStoreID
        Me.grdProductStoreStock.TabIndex = 168
        Me.grdProductStoreStock.TabStop = False
        '
        'grdProductStoreInOut
        '
        Me.grdProductStoreInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductStoreInOut.CaptionText = "Product In-Out Record"
        Me.grdProductStoreInOut.DataMember = ""
        Me.grdProductStoreInOut.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductStoreInOut.Location = New System.Drawing.Point(8, 312)
        Me.grdProductStoreInOut.Name = "grdProductStoreInOut"
        Me.grdProductStoreInOut.ReadOnly = True
        Me.grdProductStoreInOut.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
        Me.grdProductStoreInOut.Size = New System.Drawing.Size(656, 304)
        Me.grdProductStoreInOut.SortBy = EagleControlLibrary.ProductStoreGrid.eSortOrder.ProductStoreID
        Me.grdProductStoreInOut.TabIndex = 169
        Me.grdProductStoreInOut.TabStop = False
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
        'frmProductStoreQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdProductStoreInOut)
        Me.Controls.Add(Me.grdProductStoreStock)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gbxProductBalance)
        Me.Controls.Add(Me.gbxProductInOut)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductStoreQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Store Query"
        Me.gbxProductInOut.ResumeLayout(False)
        Me.gbxProductBalance.ResumeLayout(False)
        CType(Me.grdProductStoreStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProductStoreInOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
