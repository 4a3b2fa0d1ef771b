<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReprintDiscrepancyReturn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents infReprint As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAllowRePrint As System.Windows.Forms.Button
    Friend WithEvents lblReturnNo As System.Windows.Forms.Label
    Friend WithEvents fcbReturnNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSupplierWithReturn As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblSupplierNameBranch As Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents infReopeToTakeEffect As Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.infReprint = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnAllowRePrint = New System.Windows.Forms.Button
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithReturn = New EagleControlLibrary.FieldComboBox
        Me.lblReturnNo = New System.Windows.Forms.Label
        Me.fcbReturnNo = New EagleControlLibrary.FieldComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.infReopeToTakeEffect = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'infReprint
        '
        Me.infReprint.Location = New System.Drawing.Point(8, 96)
        Me.infReprint.Name = "infReprint"
        Me.infReprint.Size = New System.Drawing.Size(360, 40)
        Me.infReprint.TabIndex = 233
        Me.infReprint.Text = "* Important: It may result to double return. Make sure the previous copy had comp" & _
            "letely distroyed."
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(296, 144)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'btnAllowRePrint
        '
        Me.btnAllowRePrint.Location = New System.Drawing.Point(192, 144)
        Me.btnAllowRePrint.Name = "btnAllowRePrint"
        Me.btnAllowRePrint.Size = New System.Drawing.Size(96, 24)
        Me.btnAllowRePrint.TabIndex = 2
        Me.btnAllowRePrint.Text = "Allow Re-Print"
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(8, 8)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(360, 16)
        Me.lblSupplierNameBranch.TabIndex = 234
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithReturn
        '
        Me.fcbSupplierWithReturn.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.SuitForm
        Me.fcbSupplierWithReturn.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSupplierWithReturn.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplierWithReturn.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplierWithReturn.Location = New System.Drawing.Point(8, 24)
        Me.fcbSupplierWithReturn.Mandatory = True
        Me.fcbSupplierWithReturn.MaxDropDownItems = 20
        Me.fcbSupplierWithReturn.MaxLength = 205
        Me.fcbSupplierWithReturn.Name = "fcbSupplierWithReturn"
        Me.fcbSupplierWithReturn.Size = New System.Drawing.Size(360, 21)
        Me.fcbSupplierWithReturn.TabIndex = 0
        Me.fcbSupplierWithReturn.ValueMember = "SupplierID"
        Me.fcbSupplierWithReturn.Word = Nothing
        '
        'lblReturnNo
        '
        Me.lblReturnNo.Location = New System.Drawing.Point(8, 48)
        Me.lblReturnNo.Name = "lblReturnNo"
        Me.lblReturnNo.Size = New System.Drawing.Size(176, 16)
        Me.lblReturnNo.TabIndex = 236
        Me.lblReturnNo.Text = "Return DO No"
        '
        'fcbReturnNo
        '
        Me.fcbReturnNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.SuitForm
        Me.fcbReturnNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbReturnNo.DisplayMember = "ReturnNo"
        Me.fcbReturnNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbReturnNo.Location = New System.Drawing.Point(8, 64)
        Me.fcbReturnNo.Mandatory = True
        Me.fcbReturnNo.MaxDropDownItems = 20
        Me.fcbReturnNo.MaxLength = 15
        Me.fcbReturnNo.Name = "fcbReturnNo"
        Me.fcbReturnNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbReturnNo.TabIndex = 1
        Me.fcbReturnNo.ValueMember = "ReturnInstID"
        Me.fcbReturnNo.Word = Nothing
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
        'infReopeToTakeEffect
        '
        Me.infReopeToTakeEffect.Location = New System.Drawing.Point(8, 136)
        Me.infReopeToTakeEffect.Name = "infReopeToTakeEffect"
        Me.infReopeToTakeEffect.Size = New System.Drawing.Size(168, 32)
        Me.infReopeToTakeEffect.TabIndex = 238
        Me.infReopeToTakeEffect.Text = "* Need to re-open program to take effect."
        '
        'frmReprintDiscrepancyReturn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 174)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.infReopeToTakeEffect)
        Me.Controls.Add(Me.fcbReturnNo)
        Me.Controls.Add(Me.lblReturnNo)
        Me.Controls.Add(Me.lblSupplierNameBranch)
        Me.Controls.Add(Me.fcbSupplierWithReturn)
        Me.Controls.Add(Me.infReprint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAllowRePrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReprintDiscrepancyReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reprint Discrepancy Return"
        Me.ResumeLayout(False)

    End Sub

End Class
