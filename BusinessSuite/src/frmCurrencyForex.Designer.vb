Partial Class frmCurrencyForex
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

    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents infEqualTo As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents gbxCurrencyName As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    Friend WithEvents lblForexDate As System.Windows.Forms.Label
    Friend WithEvents grdForex As EagleControlLibrary.CurrencyForexGrid
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents grdCurrency As EagleControlLibrary.CurrencyForexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents gbxExchangeRate As System.Windows.Forms.GroupBox
    Friend WithEvents numExchangeRate As RalleTro.NumberBox
    Friend WithEvents txtSmallerUnit As System.Windows.Forms.TextBox
    Friend WithEvents dteEffectiveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents txtCurrencyName As System.Windows.Forms.TextBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblSmallerUnit As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdForex = New EagleControlLibrary.CurrencyForexGrid
        Me.grdCurrency = New EagleControlLibrary.CurrencyForexGrid
        Me.gbxExchangeRate = New System.Windows.Forms.GroupBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.numExchangeRate = New RalleTro.NumberBox
        Me.dteEffectiveDate = New System.Windows.Forms.DateTimePicker
        Me.lblForexDate = New System.Windows.Forms.Label
        Me.infEqualTo = New System.Windows.Forms.Label
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtCurrencyName = New System.Windows.Forms.TextBox
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnEditCountryName = New System.Windows.Forms.Button
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
        Me.lblSmallerUnit = New System.Windows.Forms.Label
        Me.txtSmallerUnit = New System.Windows.Forms.TextBox
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.lblCurrencyName = New System.Windows.Forms.Label
        Me.gbxCurrencyName = New System.Windows.Forms.GroupBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdForex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxExchangeRate.SuspendLayout()
        Me.gbxCurrencyName.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdForex
        '
        Me.grdForex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdForex.CaptionText = "Currency Forex"
        Me.grdForex.DataMember = ""
        Me.grdForex.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdForex.Location = New System.Drawing.Point(8, 224)
        Me.grdForex.Name = "grdForex"
        Me.grdForex.ReadOnly = True
        Me.grdForex.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.DetailForexList
        Me.grdForex.Size = New System.Drawing.Size(256, 176)
        Me.grdForex.SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.DescExchangeRateWEFrom
        Me.grdForex.TabIndex = 1
        Me.grdForex.TabStop = False
        '
        'grdCurrency
        '
        Me.grdCurrency.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCurrency.CaptionText = "Currency Forex"
        Me.grdCurrency.DataMember = ""
        Me.grdCurrency.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCurrency.Location = New System.Drawing.Point(8, 8)
        Me.grdCurrency.Name = "grdCurrency"
        Me.grdCurrency.ReadOnly = True
        Me.grdCurrency.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Currency
        Me.grdCurrency.Size = New System.Drawing.Size(512, 208)
        Me.grdCurrency.SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.DescExchangeRateWEFrom
        Me.grdCurrency.TabIndex = 0
        Me.grdCurrency.TabStop = False
        '
        'gbxExchangeRate
        '
        Me.gbxExchangeRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxExchangeRate.Controls.Add(Me.btnChange)
        Me.gbxExchangeRate.Controls.Add(Me.btnDelete)
        Me.gbxExchangeRate.Controls.Add(Me.numExchangeRate)
        Me.gbxExchangeRate.Controls.Add(Me.dteEffectiveDate)
        Me.gbxExchangeRate.Controls.Add(Me.lblForexDate)
        Me.gbxExchangeRate.Controls.Add(Me.infEqualTo)
        Me.gbxExchangeRate.Controls.Add(Me.btnCorrect)
        Me.gbxExchangeRate.Controls.Add(Me.btnExit)
        Me.gbxExchangeRate.Location = New System.Drawing.Point(8, 400)
        Me.gbxExchangeRate.Name = "gbxExchangeRate"
        Me.gbxExchangeRate.Size = New System.Drawing.Size(512, 72)
        Me.gbxExchangeRate.TabIndex = 1
        Me.gbxExchangeRate.TabStop = False
        Me.gbxExchangeRate.Text = "Exchange Rate"
        '
        'btnChange
        '
        Me.btnChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChange.Location = New System.Drawing.Point(192, 40)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(72, 24)
        Me.btnChange.TabIndex = 2
        Me.btnChange.Text = "C&hange"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(352, 40)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        '
        'numExchangeRate
        '
        Me.numExchangeRate.AllowZero = False
        Me.numExchangeRate.BackColor = System.Drawing.Color.LightPink
        Me.numExchangeRate.Digit = Nothing
        Me.numExchangeRate.Location = New System.Drawing.Point(128, 16)
        Me.numExchangeRate.Mandatory = True
        Me.numExchangeRate.MaxLength = 21
        Me.numExchangeRate.Name = "numExchangeRate"
        Me.numExchangeRate.NumberMax = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.numExchangeRate.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numExchangeRate.Size = New System.Drawing.Size(96, 20)
        Me.numExchangeRate.TabIndex = 0
        Me.numExchangeRate.Text = "0"
        Me.numExchangeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dteEffectiveDate
        '
        Me.dteEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteEffectiveDate.Location = New System.Drawing.Point(312, 16)
        Me.dteEffectiveDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteEffectiveDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteEffectiveDate.Name = "dteEffectiveDate"
        Me.dteEffectiveDate.Size = New System.Drawing.Size(88, 20)
        Me.dteEffectiveDate.TabIndex = 1
        '
        'lblForexDate
        '
        Me.lblForexDate.Location = New System.Drawing.Point(232, 16)
        Me.lblForexDate.Name = "lblForexDate"
        Me.lblForexDate.Size = New System.Drawing.Size(80, 16)
        Me.lblForexDate.TabIndex = 5
        Me.lblForexDate.Text = "Effective Date"
        '
        'infEqualTo
        '
        Me.infEqualTo.Location = New System.Drawing.Point(8, 16)
        Me.infEqualTo.Name = "infEqualTo"
        Me.infEqualTo.Size = New System.Drawing.Size(120, 16)
        Me.infEqualTo.TabIndex = 4
        Me.infEqualTo.Text = "Equal to"
        Me.infEqualTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(272, 40)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 3
        Me.btnCorrect.Text = "&Correct"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(432, 40)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'txtCurrencyName
        '
        Me.txtCurrencyName.BackColor = System.Drawing.Color.LightYellow
        Me.txtCurrencyName.Location = New System.Drawing.Point(80, 72)
        Me.txtCurrencyName.MaxLength = 50
        Me.txtCurrencyName.Name = "txtCurrencyName"
        Me.txtCurrencyName.Size = New System.Drawing.Size(160, 20)
        Me.txtCurrencyName.TabIndex = 3
        Me.txtCurrencyName.Text = ""
        '
        'txtSymbol
        '
        Me.txtSymbol.BackColor = System.Drawing.Color.LightYellow
        Me.txtSymbol.Location = New System.Drawing.Point(8, 72)
        Me.txtSymbol.MaxLength = 10
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(64, 20)
        Me.txtSymbol.TabIndex = 2
        Me.txtSymbol.Text = ""
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(168, 144)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "Re&move"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(88, 144)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 7
        Me.btnUpdate.Text = "&Update"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(8, 144)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 24)
        Me.btnNew.TabIndex = 6
        Me.btnNew.Text = "&New"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(168, 112)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 5
        Me.btnNext.TabStop = False
        Me.btnNext.Text = "Nex&t"
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Location = New System.Drawing.Point(200, 32)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 1
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(8, 16)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(192, 16)
        Me.lblCountryName.TabIndex = 15
        Me.lblCountryName.Text = "Country"
        '
        'fcbCountryName
        '
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotAllow
        Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryName.DisplayMember = "CountryName"
        Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCountryName.Location = New System.Drawing.Point(8, 32)
        Me.fcbCountryName.Mandatory = False
        Me.fcbCountryName.MaxDropDownItems = 20
        Me.fcbCountryName.MaxLength = 100
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.Size = New System.Drawing.Size(192, 21)
        Me.fcbCountryName.TabIndex = 0
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'lblSmallerUnit
        '
        Me.lblSmallerUnit.Location = New System.Drawing.Point(8, 96)
        Me.lblSmallerUnit.Name = "lblSmallerUnit"
        Me.lblSmallerUnit.Size = New System.Drawing.Size(144, 16)
        Me.lblSmallerUnit.TabIndex = 13
        Me.lblSmallerUnit.Text = "Smaller Unit"
        '
        'txtSmallerUnit
        '
        Me.txtSmallerUnit.Location = New System.Drawing.Point(8, 112)
        Me.txtSmallerUnit.MaxLength = 50
        Me.txtSmallerUnit.Name = "txtSmallerUnit"
        Me.txtSmallerUnit.Size = New System.Drawing.Size(144, 20)
        Me.txtSmallerUnit.TabIndex = 4
        Me.txtSmallerUnit.Text = ""
        '
        'lblSymbol
        '
        Me.lblSymbol.Location = New System.Drawing.Point(8, 56)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(64, 16)
        Me.lblSymbol.TabIndex = 10
        Me.lblSymbol.Text = "Symbol"
        '
        'lblCurrencyName
        '
        Me.lblCurrencyName.Location = New System.Drawing.Point(80, 56)
        Me.lblCurrencyName.Name = "lblCurrencyName"
        Me.lblCurrencyName.Size = New System.Drawing.Size(160, 16)
        Me.lblCurrencyName.TabIndex = 11
        Me.lblCurrencyName.Text = "Currency"
        '
        'gbxCurrencyName
        '
        Me.gbxCurrencyName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCurrencyName.Controls.Add(Me.btnEditCountryName)
        Me.gbxCurrencyName.Controls.Add(Me.lblCountryName)
        Me.gbxCurrencyName.Controls.Add(Me.fcbCountryName)
        Me.gbxCurrencyName.Controls.Add(Me.lblSmallerUnit)
        Me.gbxCurrencyName.Controls.Add(Me.txtSmallerUnit)
        Me.gbxCurrencyName.Controls.Add(Me.txtSymbol)
        Me.gbxCurrencyName.Controls.Add(Me.lblSymbol)
        Me.gbxCurrencyName.Controls.Add(Me.txtCurrencyName)
        Me.gbxCurrencyName.Controls.Add(Me.lblCurrencyName)
        Me.gbxCurrencyName.Controls.Add(Me.btnRemove)
        Me.gbxCurrencyName.Controls.Add(Me.btnUpdate)
        Me.gbxCurrencyName.Controls.Add(Me.btnNew)
        Me.gbxCurrencyName.Controls.Add(Me.btnNext)
        Me.gbxCurrencyName.Location = New System.Drawing.Point(272, 224)
        Me.gbxCurrencyName.Name = "gbxCurrencyName"
        Me.gbxCurrencyName.Size = New System.Drawing.Size(248, 176)
        Me.gbxCurrencyName.TabIndex = 2
        Me.gbxCurrencyName.TabStop = False
        Me.gbxCurrencyName.Text = "Currency"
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
        'frmCurrencyForex
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 478)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxExchangeRate)
        Me.Controls.Add(Me.grdCurrency)
        Me.Controls.Add(Me.grdForex)
        Me.Controls.Add(Me.gbxCurrencyName)
        Me.MinimumSize = New System.Drawing.Size(536, 505)
        Me.Name = "frmCurrencyForex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exchange Rate Editor"
        CType(Me.grdForex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxExchangeRate.ResumeLayout(False)
        Me.gbxCurrencyName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
