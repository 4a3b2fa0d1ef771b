Option Strict Off
Option Explicit On

Partial Class frmSwitchOrganization
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents lblOrganizationNameBranch As System.Windows.Forms.Label
	Friend WithEvents fcbOrganizationWithPerson As EagleControlLibrary.FieldComboBox
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblOrganizationNameBranch = New System.Windows.Forms.Label
        Me.fcbOrganizationWithPerson = New EagleControlLibrary.FieldComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'lblOrganizationNameBranch
        '
        Me.lblOrganizationNameBranch.Location = New System.Drawing.Point(8, 8)
        Me.lblOrganizationNameBranch.Name = "lblOrganizationNameBranch"
        Me.lblOrganizationNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblOrganizationNameBranch.TabIndex = 153
        Me.lblOrganizationNameBranch.Text = "Organization"
        '
        'fcbOrganizationWithPerson
        '
        Me.fcbOrganizationWithPerson.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.[True]
        Me.fcbOrganizationWithPerson.BackColor = System.Drawing.SystemColors.Window
        Me.fcbOrganizationWithPerson.DisplayMember = "CompanyNameBranch"
        Me.fcbOrganizationWithPerson.ForeColor = System.Drawing.Color.Blue
        Me.fcbOrganizationWithPerson.Location = New System.Drawing.Point(8, 24)
        Me.fcbOrganizationWithPerson.Mandatory = False
        Me.fcbOrganizationWithPerson.MaxDropDownItems = 20
        Me.fcbOrganizationWithPerson.MaxLength = 205
        Me.fcbOrganizationWithPerson.Name = "fcbOrganizationWithPerson"
        Me.fcbOrganizationWithPerson.Size = New System.Drawing.Size(312, 21)
        Me.fcbOrganizationWithPerson.TabIndex = 0
        Me.fcbOrganizationWithPerson.ValueMember = "OrganizationID"
        Me.fcbOrganizationWithPerson.Word = Nothing
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(248, 56)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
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
        'frmSwitchOrganization
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 86)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblOrganizationNameBranch)
        Me.Controls.Add(Me.fcbOrganizationWithPerson)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmSwitchOrganization"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Switch Organization"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
#End Region
End Class
