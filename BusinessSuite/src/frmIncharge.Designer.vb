<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIncharge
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

    Friend WithEvents grdIncharge As EagleControlLibrary.InchargeGrid
    Friend WithEvents gbxPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lblSaluteName As System.Windows.Forms.Label
    Friend WithEvents fcbSaluteName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblGenderName As System.Windows.Forms.Label
    Friend WithEvents fcbGenderName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents lblGivenName As System.Windows.Forms.Label
    Friend WithEvents txtGivenName As System.Windows.Forms.TextBox
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentityNo As System.Windows.Forms.Label
    Friend WithEvents txtIdentityNo As System.Windows.Forms.TextBox
    Friend WithEvents gbxIncharge As System.Windows.Forms.GroupBox
    Friend WithEvents lblDepartmentName As System.Windows.Forms.Label
    Friend WithEvents fcbDepartmentName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblTitleName As System.Windows.Forms.Label
    Friend WithEvents fcbTitleName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblInchargeNote As System.Windows.Forms.Label
    Friend WithEvents txtInchargeNote As System.Windows.Forms.TextBox
    Friend WithEvents chkDisconIncharge As System.Windows.Forms.CheckBox
    Friend WithEvents gbxContact As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHandphone As System.Windows.Forms.Label
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBranch As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdIncharge = New EagleControlLibrary.InchargeGrid
        Me.gbxPerson = New System.Windows.Forms.GroupBox
        Me.lblSaluteName = New System.Windows.Forms.Label
        Me.fcbSaluteName = New EagleControlLibrary.FieldComboBox
        Me.lblGenderName = New System.Windows.Forms.Label
        Me.fcbGenderName = New EagleControlLibrary.FieldComboBox
        Me.lblFullName = New System.Windows.Forms.Label
        Me.txtFullName = New System.Windows.Forms.TextBox
        Me.lblGivenName = New System.Windows.Forms.Label
        Me.txtGivenName = New System.Windows.Forms.TextBox
        Me.lblSurname = New System.Windows.Forms.Label
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.lblIdentityNo = New System.Windows.Forms.Label
        Me.txtIdentityNo = New System.Windows.Forms.TextBox
        Me.gbxIncharge = New System.Windows.Forms.GroupBox
        Me.lblDepartmentName = New System.Windows.Forms.Label
        Me.fcbDepartmentName = New EagleControlLibrary.FieldComboBox
        Me.lblTitleName = New System.Windows.Forms.Label
        Me.fcbTitleName = New EagleControlLibrary.FieldComboBox
        Me.lblInchargeNote = New System.Windows.Forms.Label
        Me.txtInchargeNote = New System.Windows.Forms.TextBox
        Me.chkDisconIncharge = New System.Windows.Forms.CheckBox
        Me.gbxContact = New System.Windows.Forms.GroupBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblHandphone = New System.Windows.Forms.Label
        Me.txtHandphone = New System.Windows.Forms.TextBox
        Me.lblFaxNo = New System.Windows.Forms.Label
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlName = New System.Windows.Forms.StatusBarPanel
        Me.pnlBranch = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPerson.SuspendLayout()
        Me.gbxIncharge.SuspendLayout()
        Me.gbxContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdIncharge
        '
        Me.grdIncharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdIncharge.CaptionText = "Person In Charge"
        Me.grdIncharge.DataMember = ""
        Me.grdIncharge.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIncharge.Location = New System.Drawing.Point(8, 8)
        Me.grdIncharge.Name = "grdIncharge"
        Me.grdIncharge.ReadOnly = True
        Me.grdIncharge.Size = New System.Drawing.Size(776, 200)
        Me.grdIncharge.TabIndex = 0
        Me.grdIncharge.TabStop = False
        '
        'gbxPerson
        '
        Me.gbxPerson.Controls.Add(Me.lblSaluteName)
        Me.gbxPerson.Controls.Add(Me.fcbSaluteName)
        Me.gbxPerson.Controls.Add(Me.lblGenderName)
        Me.gbxPerson.Controls.Add(Me.fcbGenderName)
        Me.gbxPerson.Controls.Add(Me.lblFullName)
        Me.gbxPerson.Controls.Add(Me.txtFullName)
        Me.gbxPerson.Controls.Add(Me.lblGivenName)
        Me.gbxPerson.Controls.Add(Me.txtGivenName)
        Me.gbxPerson.Controls.Add(Me.lblSurname)
        Me.gbxPerson.Controls.Add(Me.txtSurname)
        Me.gbxPerson.Controls.Add(Me.lblIdentityNo)
        Me.gbxPerson.Controls.Add(Me.txtIdentityNo)
        Me.gbxPerson.Location = New System.Drawing.Point(8, 216)
        Me.gbxPerson.Name = "gbxPerson"
        Me.gbxPerson.Size = New System.Drawing.Size(256, 232)
        Me.gbxPerson.TabIndex = 1
        Me.gbxPerson.TabStop = False
        Me.gbxPerson.Text = "Person"
        '
        'lblSaluteName
        '
        Me.lblSaluteName.Location = New System.Drawing.Point(8, 16)
        Me.lblSaluteName.Name = "lblSaluteName"
        Me.lblSaluteName.Size = New System.Drawing.Size(112, 16)
        Me.lblSaluteName.Text = "Salute"
        '
        'fcbSaluteName
        '
        Me.fcbSaluteName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbSaluteName.Location = New System.Drawing.Point(8, 32)
        Me.fcbSaluteName.MaxLength = 30
        Me.fcbSaluteName.Name = "fcbSaluteName"
        Me.fcbSaluteName.Size = New System.Drawing.Size(112, 21)
        Me.fcbSaluteName.TabIndex = 0
        '
        'lblGenderName
        '
        Me.lblGenderName.Location = New System.Drawing.Point(128, 16)
        Me.lblGenderName.Name = "lblGenderName"
        Me.lblGenderName.Size = New System.Drawing.Size(112, 16)
        Me.lblGenderName.Text = "Gender"
        '
        'fcbGenderName
        '
        Me.fcbGenderName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbGenderName.Location = New System.Drawing.Point(128, 32)
        Me.fcbGenderName.Name = "fcbGenderName"
        Me.fcbGenderName.Size = New System.Drawing.Size(112, 21)
        Me.fcbGenderName.TabIndex = 1
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(8, 56)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(232, 16)
        Me.lblFullName.Text = "Full Name"
        '
        'txtFullName
        '
        Me.txtFullName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFullName.Location = New System.Drawing.Point(8, 72)
        Me.txtFullName.MaxLength = 100
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(232, 20)
        Me.txtFullName.TabIndex = 2
        '
        'lblGivenName
        '
        Me.lblGivenName.Location = New System.Drawing.Point(8, 96)
        Me.lblGivenName.Name = "lblGivenName"
        Me.lblGivenName.Size = New System.Drawing.Size(232, 16)
        Me.lblGivenName.Text = "Given Name"
        '
        'txtGivenName
        '
        Me.txtGivenName.Location = New System.Drawing.Point(8, 112)
        Me.txtGivenName.MaxLength = 50
        Me.txtGivenName.Name = "txtGivenName"
        Me.txtGivenName.Size = New System.Drawing.Size(232, 20)
        Me.txtGivenName.TabIndex = 3
        '
        'lblSurname
        '
        Me.lblSurname.Location = New System.Drawing.Point(8, 136)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(232, 16)
        Me.lblSurname.Text = "Surname"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(8, 152)
        Me.txtSurname.MaxLength = 50
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(232, 20)
        Me.txtSurname.TabIndex = 4
        '
        'lblIdentityNo
        '
        Me.lblIdentityNo.Location = New System.Drawing.Point(8, 176)
        Me.lblIdentityNo.Name = "lblIdentityNo"
        Me.lblIdentityNo.Size = New System.Drawing.Size(232, 16)
        Me.lblIdentityNo.Text = "Identity No"
        '
        'txtIdentityNo
        '
        Me.txtIdentityNo.Location = New System.Drawing.Point(8, 192)
        Me.txtIdentityNo.MaxLength = 50
        Me.txtIdentityNo.Name = "txtIdentityNo"
        Me.txtIdentityNo.Size = New System.Drawing.Size(232, 20)
        Me.txtIdentityNo.TabIndex = 5
        '
        'gbxIncharge
        '
        Me.gbxIncharge.Controls.Add(Me.lblDepartmentName)
        Me.gbxIncharge.Controls.Add(Me.fcbDepartmentName)
        Me.gbxIncharge.Controls.Add(Me.lblTitleName)
        Me.gbxIncharge.Controls.Add(Me.fcbTitleName)
        Me.gbxIncharge.Controls.Add(Me.lblInchargeNote)
        Me.gbxIncharge.Controls.Add(Me.txtInchargeNote)
        Me.gbxIncharge.Controls.Add(Me.chkDisconIncharge)
        Me.gbxIncharge.Location = New System.Drawing.Point(272, 216)
        Me.gbxIncharge.Name = "gbxIncharge"
        Me.gbxIncharge.Size = New System.Drawing.Size(256, 232)
        Me.gbxIncharge.TabIndex = 2
        Me.gbxIncharge.TabStop = False
        Me.gbxIncharge.Text = "In Charge"
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(8, 16)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(232, 16)
        Me.lblDepartmentName.Text = "Department"
        '
        'fcbDepartmentName
        '
        Me.fcbDepartmentName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbDepartmentName.Location = New System.Drawing.Point(8, 32)
        Me.fcbDepartmentName.Name = "fcbDepartmentName"
        Me.fcbDepartmentName.Size = New System.Drawing.Size(232, 21)
        Me.fcbDepartmentName.TabIndex = 0
        '
        'lblTitleName
        '
        Me.lblTitleName.Location = New System.Drawing.Point(8, 56)
        Me.lblTitleName.Name = "lblTitleName"
        Me.lblTitleName.Size = New System.Drawing.Size(232, 16)
        Me.lblTitleName.Text = "Title"
        '
        'fcbTitleName
        '
        Me.fcbTitleName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbTitleName.Location = New System.Drawing.Point(8, 72)
        Me.fcbTitleName.Name = "fcbTitleName"
        Me.fcbTitleName.Size = New System.Drawing.Size(232, 21)
        Me.fcbTitleName.TabIndex = 1
        '
        'lblInchargeNote
        '
        Me.lblInchargeNote.Location = New System.Drawing.Point(8, 96)
        Me.lblInchargeNote.Name = "lblInchargeNote"
        Me.lblInchargeNote.Size = New System.Drawing.Size(232, 16)
        Me.lblInchargeNote.Text = "Note"
        '
        'txtInchargeNote
        '
        Me.txtInchargeNote.Location = New System.Drawing.Point(8, 112)
        Me.txtInchargeNote.MaxLength = 1000
        Me.txtInchargeNote.Multiline = True
        Me.txtInchargeNote.Name = "txtInchargeNote"
        Me.txtInchargeNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInchargeNote.Size = New System.Drawing.Size(232, 80)
        Me.txtInchargeNote.TabIndex = 2
        '
        'chkDisconIncharge
        '
        Me.chkDisconIncharge.Location = New System.Drawing.Point(8, 200)
        Me.chkDisconIncharge.Name = "chkDisconIncharge"
        Me.chkDisconIncharge.Size = New System.Drawing.Size(232, 24)
        Me.chkDisconIncharge.TabIndex = 3
        Me.chkDisconIncharge.Text = "No longer in charge"
        '
        'gbxContact
        '
        Me.gbxContact.Controls.Add(Me.lblPhoneNo)
        Me.gbxContact.Controls.Add(Me.txtPhoneNo)
        Me.gbxContact.Controls.Add(Me.lblHandphone)
        Me.gbxContact.Controls.Add(Me.txtHandphone)
        Me.gbxContact.Controls.Add(Me.lblFaxNo)
        Me.gbxContact.Controls.Add(Me.txtFaxNo)
        Me.gbxContact.Controls.Add(Me.lblEmail)
        Me.gbxContact.Controls.Add(Me.txtEmail)
        Me.gbxContact.Location = New System.Drawing.Point(536, 216)
        Me.gbxContact.Name = "gbxContact"
        Me.gbxContact.Size = New System.Drawing.Size(248, 232)
        Me.gbxContact.TabIndex = 3
        Me.gbxContact.TabStop = False
        Me.gbxContact.Text = "Contact"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Location = New System.Drawing.Point(8, 16)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(232, 16)
        Me.lblPhoneNo.Text = "Tel No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(8, 32)
        Me.txtPhoneNo.MaxLength = 50
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(232, 20)
        Me.txtPhoneNo.TabIndex = 0
        '
        'lblHandphone
        '
        Me.lblHandphone.Location = New System.Drawing.Point(8, 56)
        Me.lblHandphone.Name = "lblHandphone"
        Me.lblHandphone.Size = New System.Drawing.Size(232, 16)
        Me.lblHandphone.Text = "Hand Phone"
        '
        'txtHandphone
        '
        Me.txtHandphone.Location = New System.Drawing.Point(8, 72)
        Me.txtHandphone.MaxLength = 50
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(232, 20)
        Me.txtHandphone.TabIndex = 1
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Location = New System.Drawing.Point(8, 96)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(232, 16)
        Me.lblFaxNo.Text = "Fax No"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Location = New System.Drawing.Point(8, 112)
        Me.txtFaxNo.MaxLength = 50
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(232, 20)
        Me.txtFaxNo.TabIndex = 2
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(8, 136)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(232, 16)
        Me.lblEmail.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(8, 152)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(232, 20)
        Me.txtEmail.TabIndex = 3
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(392, 456)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "&Next"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(472, 456)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(552, 456)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 6
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(632, 456)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(712, 456)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 488)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlName, Me.pnlBranch})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(792, 22)
        Me.barInfo.TabIndex = 9
        '
        'pnlName
        '
        Me.pnlName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlName.Name = "pnlName"
        '
        'pnlBranch
        '
        Me.pnlBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlBranch.Name = "pnlBranch"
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
        'frmIncharge
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 510)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdIncharge)
        Me.Controls.Add(Me.gbxPerson)
        Me.Controls.Add(Me.gbxIncharge)
        Me.Controls.Add(Me.gbxContact)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIncharge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "In Charge"
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPerson.ResumeLayout(False)
        Me.gbxPerson.PerformLayout()
        Me.gbxIncharge.ResumeLayout(False)
        Me.gbxIncharge.PerformLayout()
        Me.gbxContact.ResumeLayout(False)
        Me.gbxContact.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
