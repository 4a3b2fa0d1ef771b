Partial Class frmAbout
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents infSoftwareDescription As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents gpxProductInfo As System.Windows.Forms.GroupBox
    Friend WithEvents gpxUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblNetwork As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblOSVersion As System.Windows.Forms.Label
    Friend WithEvents lblComputerName As System.Windows.Forms.Label
    Friend WithEvents lblSoftwareDescription As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents lnkVisitNebula As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents infOSName As System.Windows.Forms.Label
    Friend WithEvents lblOSName As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents infCopyright As System.Windows.Forms.Label
    Friend WithEvents infVersion As System.Windows.Forms.Label
    Friend WithEvents infTitle As System.Windows.Forms.Label
    Friend WithEvents infComputerName As System.Windows.Forms.Label
    Friend WithEvents infNetwork As System.Windows.Forms.Label
    Friend WithEvents infUserName As System.Windows.Forms.Label
    Friend WithEvents lnkBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents infOSVersion As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.infCopyright = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.infSoftwareDescription = New System.Windows.Forms.Label
        Me.infVersion = New System.Windows.Forms.Label
        Me.infTitle = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lblSoftwareDescription = New System.Windows.Forms.Label
        Me.infComputerName = New System.Windows.Forms.Label
        Me.infNetwork = New System.Windows.Forms.Label
        Me.infUserName = New System.Windows.Forms.Label
        Me.infOSVersion = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblComputerName = New System.Windows.Forms.Label
        Me.lblOSVersion = New System.Windows.Forms.Label
        Me.lblNetwork = New System.Windows.Forms.Label
        Me.gpxProductInfo = New System.Windows.Forms.GroupBox
        Me.gpxUserInfo = New System.Windows.Forms.GroupBox
        Me.infOSName = New System.Windows.Forms.Label
        Me.lblOSName = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkVisitNebula = New System.Windows.Forms.LinkLabel
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.lnkBuy = New System.Windows.Forms.LinkLabel
        Me.btnRegister = New System.Windows.Forms.Button
        Me.gpxProductInfo.SuspendLayout()
        Me.gpxUserInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'infCopyright
        '
        Me.infCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.infCopyright.Location = New System.Drawing.Point(112, 72)
        Me.infCopyright.Name = "infCopyright"
        Me.infCopyright.Size = New System.Drawing.Size(328, 16)
        Me.infCopyright.TabIndex = 11
        Me.infCopyright.Text = "Copyright"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(384, 384)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'infSoftwareDescription
        '
        Me.infSoftwareDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.infSoftwareDescription.Location = New System.Drawing.Point(112, 96)
        Me.infSoftwareDescription.Name = "infSoftwareDescription"
        Me.infSoftwareDescription.Size = New System.Drawing.Size(328, 46)
        Me.infSoftwareDescription.TabIndex = 9
        Me.infSoftwareDescription.Text = "Description"
        '
        'infVersion
        '
        Me.infVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.infVersion.Location = New System.Drawing.Point(112, 48)
        Me.infVersion.Name = "infVersion"
        Me.infVersion.Size = New System.Drawing.Size(328, 16)
        Me.infVersion.TabIndex = 8
        Me.infVersion.Text = "Version"
        '
        'infTitle
        '
        Me.infTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.infTitle.Location = New System.Drawing.Point(112, 24)
        Me.infTitle.Name = "infTitle"
        Me.infTitle.Size = New System.Drawing.Size(328, 16)
        Me.infTitle.TabIndex = 7
        Me.infTitle.Text = "Title"
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(8, 24)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(80, 16)
        Me.lblProductName.TabIndex = 14
        Me.lblProductName.Text = "Product Name"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(8, 48)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(80, 16)
        Me.lblVersion.TabIndex = 15
        Me.lblVersion.Text = "Version"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Location = New System.Drawing.Point(8, 72)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(80, 16)
        Me.lblCopyRight.TabIndex = 16
        Me.lblCopyRight.Text = "Copyright"
        '
        'lblSoftwareDescription
        '
        Me.lblSoftwareDescription.Location = New System.Drawing.Point(8, 96)
        Me.lblSoftwareDescription.Name = "lblSoftwareDescription"
        Me.lblSoftwareDescription.Size = New System.Drawing.Size(80, 16)
        Me.lblSoftwareDescription.TabIndex = 17
        Me.lblSoftwareDescription.Text = "Description"
        '
        'infComputerName
        '
        Me.infComputerName.Location = New System.Drawing.Point(112, 48)
        Me.infComputerName.Name = "infComputerName"
        Me.infComputerName.Size = New System.Drawing.Size(320, 16)
        Me.infComputerName.TabIndex = 18
        Me.infComputerName.Text = "Computer Name"
        '
        'infNetwork
        '
        Me.infNetwork.Location = New System.Drawing.Point(112, 120)
        Me.infNetwork.Name = "infNetwork"
        Me.infNetwork.Size = New System.Drawing.Size(320, 16)
        Me.infNetwork.TabIndex = 19
        Me.infNetwork.Text = "Network?"
        '
        'infUserName
        '
        Me.infUserName.Location = New System.Drawing.Point(112, 24)
        Me.infUserName.Name = "infUserName"
        Me.infUserName.Size = New System.Drawing.Size(320, 16)
        Me.infUserName.TabIndex = 22
        Me.infUserName.Text = "User Name"
        '
        'infOSVersion
        '
        Me.infOSVersion.Location = New System.Drawing.Point(112, 96)
        Me.infOSVersion.Name = "infOSVersion"
        Me.infOSVersion.Size = New System.Drawing.Size(320, 16)
        Me.infOSVersion.TabIndex = 23
        Me.infOSVersion.Text = "OS Version"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 24)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(88, 16)
        Me.lblUserName.TabIndex = 24
        Me.lblUserName.Text = "User Name"
        '
        'lblComputerName
        '
        Me.lblComputerName.Location = New System.Drawing.Point(8, 48)
        Me.lblComputerName.Name = "lblComputerName"
        Me.lblComputerName.Size = New System.Drawing.Size(88, 16)
        Me.lblComputerName.TabIndex = 25
        Me.lblComputerName.Text = "Computer Name"
        '
        'lblOSVersion
        '
        Me.lblOSVersion.Location = New System.Drawing.Point(8, 96)
        Me.lblOSVersion.Name = "lblOSVersion"
        Me.lblOSVersion.Size = New System.Drawing.Size(88, 16)
        Me.lblOSVersion.TabIndex = 26
        Me.lblOSVersion.Text = "OS Version"
        '
        'lblNetwork
        '
        Me.lblNetwork.Location = New System.Drawing.Point(8, 120)
        Me.lblNetwork.Name = "lblNetwork"
        Me.lblNetwork.Size = New System.Drawing.Size(88, 16)
        Me.lblNetwork.TabIndex = 27
        Me.lblNetwork.Text = "Network"
        '
        'gpxProductInfo
        '
        Me.gpxProductInfo.Controls.Add(Me.lblSoftwareDescription)
        Me.gpxProductInfo.Controls.Add(Me.lblCopyRight)
        Me.gpxProductInfo.Controls.Add(Me.lblVersion)
        Me.gpxProductInfo.Controls.Add(Me.lblProductName)
        Me.gpxProductInfo.Controls.Add(Me.infTitle)
        Me.gpxProductInfo.Controls.Add(Me.infVersion)
        Me.gpxProductInfo.Controls.Add(Me.infSoftwareDescription)
        Me.gpxProductInfo.Controls.Add(Me.infCopyright)
        Me.gpxProductInfo.Location = New System.Drawing.Point(8, 64)
        Me.gpxProductInfo.Name = "gpxProductInfo"
        Me.gpxProductInfo.Size = New System.Drawing.Size(448, 152)
        Me.gpxProductInfo.TabIndex = 28
        Me.gpxProductInfo.TabStop = False
        Me.gpxProductInfo.Text = "Product Information"
        '
        'gpxUserInfo
        '
        Me.gpxUserInfo.Controls.Add(Me.infOSName)
        Me.gpxUserInfo.Controls.Add(Me.lblOSName)
        Me.gpxUserInfo.Controls.Add(Me.lblOSVersion)
        Me.gpxUserInfo.Controls.Add(Me.lblComputerName)
        Me.gpxUserInfo.Controls.Add(Me.infOSVersion)
        Me.gpxUserInfo.Controls.Add(Me.infUserName)
        Me.gpxUserInfo.Controls.Add(Me.infNetwork)
        Me.gpxUserInfo.Controls.Add(Me.infComputerName)
        Me.gpxUserInfo.Controls.Add(Me.lblNetwork)
        Me.gpxUserInfo.Controls.Add(Me.lblUserName)
        Me.gpxUserInfo.Location = New System.Drawing.Point(8, 224)
        Me.gpxUserInfo.Name = "gpxUserInfo"
        Me.gpxUserInfo.Size = New System.Drawing.Size(448, 152)
        Me.gpxUserInfo.TabIndex = 29
        Me.gpxUserInfo.TabStop = False
        Me.gpxUserInfo.Text = "User Information"
        '
        'infOSName
        '
        Me.infOSName.Location = New System.Drawing.Point(112, 72)
        Me.infOSName.Name = "infOSName"
        Me.infOSName.Size = New System.Drawing.Size(320, 16)
        Me.infOSName.TabIndex = 29
        Me.infOSName.Text = "OS Name"
        '
        'lblOSName
        '
        Me.lblOSName.Location = New System.Drawing.Point(8, 72)
        Me.lblOSName.Name = "lblOSName"
        Me.lblOSName.Size = New System.Drawing.Size(88, 16)
        Me.lblOSName.TabIndex = 28
        Me.lblOSName.Text = "OS Name"
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(8, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(64, 56)
        Me.picLogo.TabIndex = 30
        Me.picLogo.TabStop = False
        '
        'lnkVisitNebula
        '
        Me.lnkVisitNebula.Location = New System.Drawing.Point(16, 392)
        Me.lnkVisitNebula.Name = "lnkVisitNebula"
        Me.lnkVisitNebula.Size = New System.Drawing.Size(80, 16)
        Me.lnkVisitNebula.TabIndex = 32
        Me.lnkVisitNebula.TabStop = True
        Me.lnkVisitNebula.Text = "Visit Nebula"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(120, 392)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(96, 16)
        Me.lnkTutorial.TabIndex = 198
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'lnkBuy
        '
        Me.lnkBuy.Location = New System.Drawing.Point(224, 392)
        Me.lnkBuy.Name = "lnkBuy"
        Me.lnkBuy.Size = New System.Drawing.Size(80, 16)
        Me.lnkBuy.TabIndex = 201
        Me.lnkBuy.TabStop = True
        Me.lnkBuy.Text = "Buy"
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(304, 384)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.TabIndex = 202
        Me.btnRegister.Text = "Register"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(466, 416)
        Me.Controls.Add(Me.lnkBuy)
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.lnkVisitNebula)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.gpxUserInfo)
        Me.Controls.Add(Me.gpxProductInfo)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnRegister)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.gpxProductInfo.ResumeLayout(False)
        Me.gpxUserInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
