Partial Class frmReprintDeliveryOrder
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
    Friend WithEvents btnAllowRePrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents infReprint As System.Windows.Forms.Label
    Friend WithEvents fcbDeliveryNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDeliveryNo As System.Windows.Forms.Label
    Friend WithEvents fcbCustomerWithDelivery As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents infReopeToTakeEffect As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fcbCustomerWithDelivery = New EagleControlLibrary.FieldComboBox()
        Me.fcbDeliveryNo = New EagleControlLibrary.FieldComboBox()
        Me.btnAllowRePrint = New System.Windows.Forms.Button()
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label()
        Me.lblDeliveryNo = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.infReprint = New System.Windows.Forms.Label()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.infReopeToTakeEffect = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'fcbCustomerWithDelivery
        '
        Me.fcbCustomerWithDelivery.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.DoNotAllow
        Me.fcbCustomerWithDelivery.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCustomerWithDelivery.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithDelivery.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithDelivery.Location = New System.Drawing.Point(8, 24)
        Me.fcbCustomerWithDelivery.Mandatory = True
        Me.fcbCustomerWithDelivery.MaxDropDownItems = 20
        Me.fcbCustomerWithDelivery.MaxLength = 205
        Me.fcbCustomerWithDelivery.Name = "fcbCustomerWithDelivery"
        Me.fcbCustomerWithDelivery.Size = New System.Drawing.Size(360, 21)
        Me.fcbCustomerWithDelivery.TabIndex = 0
        Me.fcbCustomerWithDelivery.ValueMember = "CustomerID"
        Me.fcbCustomerWithDelivery.Word = Nothing
        '
        'fcbDeliveryNo
        '
        Me.fcbDeliveryNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.DoNotAllow
        Me.fcbDeliveryNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbDeliveryNo.DisplayMember = "DeliveryNo"
        Me.fcbDeliveryNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbDeliveryNo.Location = New System.Drawing.Point(8, 64)
        Me.fcbDeliveryNo.Mandatory = True
        Me.fcbDeliveryNo.MaxDropDownItems = 20
        Me.fcbDeliveryNo.MaxLength = 15
        Me.fcbDeliveryNo.Name = "fcbDeliveryNo"
        Me.fcbDeliveryNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbDeliveryNo.TabIndex = 1
        Me.fcbDeliveryNo.ValueMember = "DeliveryInstID"
        Me.fcbDeliveryNo.Word = Nothing
        '
        'btnAllowRePrint
        '
        Me.btnAllowRePrint.Location = New System.Drawing.Point(192, 144)
        Me.btnAllowRePrint.Name = "btnAllowRePrint"
        Me.btnAllowRePrint.Size = New System.Drawing.Size(96, 24)
        Me.btnAllowRePrint.TabIndex = 2
        Me.btnAllowRePrint.Text = "Allow Re-Print"
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(8, 8)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(360, 16)
        Me.lblCustomerNameBranch.TabIndex = 101
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'lblDeliveryNo
        '
        Me.lblDeliveryNo.Location = New System.Drawing.Point(8, 48)
        Me.lblDeliveryNo.Name = "lblDeliveryNo"
        Me.lblDeliveryNo.Size = New System.Drawing.Size(176, 16)
        Me.lblDeliveryNo.TabIndex = 100
        Me.lblDeliveryNo.Text = "DO No"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(296, 144)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'infReprint
        '
        Me.infReprint.Location = New System.Drawing.Point(8, 96)
        Me.infReprint.Name = "infReprint"
        Me.infReprint.Size = New System.Drawing.Size(360, 40)
        Me.infReprint.TabIndex = 103
        Me.infReprint.Text = "* Important: It may result to double delivery. Make sure the previous copy had co" & _
            "mpletely distroyed."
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
        Me.infReopeToTakeEffect.TabIndex = 105
        Me.infReopeToTakeEffect.Text = "* Need to re-open program to take effect."
        '
        'frmReprintDeliveryOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 174)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.infReopeToTakeEffect)
        Me.Controls.Add(Me.infReprint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.lblDeliveryNo)
        Me.Controls.Add(Me.btnAllowRePrint)
        Me.Controls.Add(Me.fcbDeliveryNo)
        Me.Controls.Add(Me.fcbCustomerWithDelivery)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReprintDeliveryOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reprint Delivery Order"
        Me.ResumeLayout(False)

    End Sub

End Class
