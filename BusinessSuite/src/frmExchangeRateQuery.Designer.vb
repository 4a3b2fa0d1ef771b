Option Strict Off
Option Explicit On 

Partial Class frmExchangeRateQuery
    Inherits System.Windows.Forms.Form

    'form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker

    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdCurrencyForex As EagleControlLibrary.CurrencyForexGrid
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblForexDateTill As System.Windows.Forms.Label
    Friend WithEvents lblForexDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblForexPeriod As System.Windows.Forms.Label
    Friend WithEvents dteRateAsAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblRateAsAt As System.Windows.Forms.Label
    Friend WithEvents grdForexHistory As EagleControlLibrary.CurrencyForexGrid
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblForexDateTill = New System.Windows.Forms.Label()
        Me.lblForexDateFrom = New System.Windows.Forms.Label()
        Me.lblForexPeriod = New System.Windows.Forms.Label()
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker()
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.pcbPeriod = New RalleTro.PeriodComboBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grdCurrencyForex = New EagleControlLibrary.CurrencyForexGrid()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.dteRateAsAt = New System.Windows.Forms.DateTimePicker()
        Me.lblRateAsAt = New System.Windows.Forms.Label()
        Me.grdForexHistory = New EagleControlLibrary.CurrencyForexGrid()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.barInfo = New System.Windows.Forms.StatusBar()
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel()
        CType(Me.grdCurrencyForex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdForexHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblForexDateTill
        '
        Me.lblForexDateTill.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblForexDateTill.Location = New System.Drawing.Point(430, 312)
        Me.lblForexDateTill.Name = "lblForexDateTill"
        Me.lblForexDateTill.Size = New System.Drawing.Size(80, 16)
        Me.lblForexDateTill.TabIndex = 153
        Me.lblForexDateTill.Text = "Eff. Date Till"
        '
        'lblForexDateFrom
        '
        Me.lblForexDateFrom.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblForexDateFrom.Location = New System.Drawing.Point(334, 312)
        Me.lblForexDateFrom.Name = "lblForexDateFrom"
        Me.lblForexDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblForexDateFrom.TabIndex = 152
        Me.lblForexDateFrom.Text = "Eff. Date From"
        '
        'lblForexPeriod
        '
        Me.lblForexPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblForexPeriod.Location = New System.Drawing.Point(334, 272)
        Me.lblForexPeriod.Name = "lblForexPeriod"
        Me.lblForexPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblForexPeriod.TabIndex = 151
        Me.lblForexPeriod.Text = "Effective Period"
        '
        'dteDateTill
        '
        Me.dteDateTill.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(430, 328)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 3
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(334, 328)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 2
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(334, 288)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnExit.Location = New System.Drawing.Point(446, 422)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'grdCurrencyForex
        '
        Me.grdCurrencyForex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCurrencyForex.CaptionText = "Currency Forex"
        Me.grdCurrencyForex.DataMember = ""
        Me.grdCurrencyForex.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCurrencyForex.Location = New System.Drawing.Point(8, 8)
        Me.grdCurrencyForex.Name = "grdCurrencyForex"
        Me.grdCurrencyForex.ReadOnly = True
        Me.grdCurrencyForex.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Code_Name
        Me.grdCurrencyForex.Size = New System.Drawing.Size(510, 216)
        Me.grdCurrencyForex.SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.Name
        Me.grdCurrencyForex.TabIndex = 156
        Me.grdCurrencyForex.TabStop = False
        '
        'btnReset
        '
        Me.btnReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnReset.Location = New System.Drawing.Point(366, 422)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        '
        'dteRateAsAt
        '
        Me.dteRateAsAt.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.dteRateAsAt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteRateAsAt.Location = New System.Drawing.Point(334, 248)
        Me.dteRateAsAt.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteRateAsAt.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteRateAsAt.Name = "dteRateAsAt"
        Me.dteRateAsAt.Size = New System.Drawing.Size(88, 20)
        Me.dteRateAsAt.TabIndex = 0
        '
        'lblRateAsAt
        '
        Me.lblRateAsAt.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblRateAsAt.Location = New System.Drawing.Point(334, 232)
        Me.lblRateAsAt.Name = "lblRateAsAt"
        Me.lblRateAsAt.Size = New System.Drawing.Size(88, 16)
        Me.lblRateAsAt.TabIndex = 160
        Me.lblRateAsAt.Text = "Rate as at"
        '
        'grdForexHistory
        '
        Me.grdForexHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdForexHistory.CaptionText = "Currency Forex"
        Me.grdForexHistory.DataMember = ""
        Me.grdForexHistory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdForexHistory.Location = New System.Drawing.Point(8, 232)
        Me.grdForexHistory.Name = "grdForexHistory"
        Me.grdForexHistory.ReadOnly = True
        Me.grdForexHistory.ShowColumn = EagleControlLibrary.CurrencyForexGrid.eGridStyle.Name_Code
        Me.grdForexHistory.Size = New System.Drawing.Size(318, 222)
        Me.grdForexHistory.SortBy = EagleControlLibrary.CurrencyForexGrid.eSortOrder.Name
        Me.grdForexHistory.TabIndex = 161
        Me.grdForexHistory.TabStop = False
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
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 454)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlCurrency})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(526, 22)
        Me.barInfo.TabIndex = 203
        Me.barInfo.Text = "Info"
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlCurrency.Width = 510
        '
        'frmExchangeRateQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(526, 476)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.grdForexHistory)
        Me.Controls.Add(Me.lblRateAsAt)
        Me.Controls.Add(Me.dteRateAsAt)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.grdCurrencyForex)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblForexDateTill)
        Me.Controls.Add(Me.lblForexDateFrom)
        Me.Controls.Add(Me.lblForexPeriod)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.MinimumSize = New System.Drawing.Size(534, 503)
        Me.Name = "frmExchangeRateQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exchange Rate Query"
        CType(Me.grdCurrencyForex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdForexHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
