Partial Class frmIdentitySelecter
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
    Friend WithEvents fcbMasterName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbIdentityNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblMasterName As System.Windows.Forms.Label
    Friend WithEvents lblIdentityNo As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents fcbFieldWithCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlFromCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlToCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlExchangeRate As System.Windows.Forms.StatusBarPanel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithCompany = New EagleControlLibrary.FieldComboBox
        Me.fcbMasterName = New EagleControlLibrary.FieldComboBox
        Me.fcbIdentityNo = New EagleControlLibrary.FieldComboBox
        Me.lblMasterName = New System.Windows.Forms.Label
        Me.lblIdentityNo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkCheckBox = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlFromCurrency = New System.Windows.Forms.StatusBarPanel
        Me.pnlToCurrency = New System.Windows.Forms.StatusBarPanel
        Me.pnlExchangeRate = New System.Windows.Forms.StatusBarPanel
        CType(Me.pnlFromCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlToCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlExchangeRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 8)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(312, 16)
        Me.lblFieldName.TabIndex = 98
        Me.lblFieldName.Text = "Field"
        '
        'fcbFieldWithCompany
        '
        Me.fcbFieldWithCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NoEdit
        Me.fcbFieldWithCompany.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCompany.DisplayMember = "FieldName"
        Me.fcbFieldWithCompany.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithCompany.Location = New System.Drawing.Point(8, 24)
        Me.fcbFieldWithCompany.Mandatory = False
        Me.fcbFieldWithCompany.MaxDropDownItems = 20
        Me.fcbFieldWithCompany.MaxLength = 50
        Me.fcbFieldWithCompany.Name = "fcbFieldWithCompany"
        Me.fcbFieldWithCompany.Size = New System.Drawing.Size(312, 21)
        Me.fcbFieldWithCompany.TabIndex = 0
        Me.fcbFieldWithCompany.ValueMember = "FieldID"
        Me.fcbFieldWithCompany.Word = Nothing
        '
        'fcbMasterName
        '
        Me.fcbMasterName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NoEdit
        Me.fcbMasterName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbMasterName.ForeColor = System.Drawing.Color.Blue
        Me.fcbMasterName.Location = New System.Drawing.Point(8, 64)
        Me.fcbMasterName.Mandatory = False
        Me.fcbMasterName.MaxDropDownItems = 20
        Me.fcbMasterName.MaxLength = 205
        Me.fcbMasterName.Name = "fcbMasterName"
        Me.fcbMasterName.Size = New System.Drawing.Size(312, 21)
        Me.fcbMasterName.TabIndex = 1
        Me.fcbMasterName.Word = Nothing
        '
        'fcbIdentityNo
        '
        Me.fcbIdentityNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NoEdit
        Me.fcbIdentityNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbIdentityNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbIdentityNo.Location = New System.Drawing.Point(8, 104)
        Me.fcbIdentityNo.Mandatory = False
        Me.fcbIdentityNo.MaxDropDownItems = 20
        Me.fcbIdentityNo.MaxLength = 15
        Me.fcbIdentityNo.Name = "fcbIdentityNo"
        Me.fcbIdentityNo.Size = New System.Drawing.Size(312, 21)
        Me.fcbIdentityNo.TabIndex = 2
        Me.fcbIdentityNo.Word = Nothing
        '
        'lblMasterName
        '
        Me.lblMasterName.Location = New System.Drawing.Point(8, 48)
        Me.lblMasterName.Name = "lblMasterName"
        Me.lblMasterName.Size = New System.Drawing.Size(312, 16)
        Me.lblMasterName.TabIndex = 101
        '
        'lblIdentityNo
        '
        Me.lblIdentityNo.Location = New System.Drawing.Point(8, 88)
        Me.lblIdentityNo.Name = "lblIdentityNo"
        Me.lblIdentityNo.Size = New System.Drawing.Size(312, 16)
        Me.lblIdentityNo.TabIndex = 102
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(168, 176)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(248, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'chkCheckBox
        '
        Me.chkCheckBox.Location = New System.Drawing.Point(8, 136)
        Me.chkCheckBox.Name = "chkCheckBox"
        Me.chkCheckBox.Size = New System.Drawing.Size(304, 16)
        Me.chkCheckBox.TabIndex = 105
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 208)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlFromCurrency, Me.pnlToCurrency, Me.pnlExchangeRate})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(328, 22)
        Me.barInfo.TabIndex = 106
        '
        'pnlExchangeRate
        '
        Me.pnlExchangeRate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlExchangeRate.Width = 112
        '
        'frmIdentitySelecter
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.chkCheckBox)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblIdentityNo)
        Me.Controls.Add(Me.lblMasterName)
        Me.Controls.Add(Me.fcbIdentityNo)
        Me.Controls.Add(Me.fcbMasterName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.fcbFieldWithCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmIdentitySelecter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Identity Selecter"
        CType(Me.pnlFromCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlToCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlExchangeRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
