Option Strict Off
Option Explicit On

Imports NebulaClassLibrary
Imports System
Imports System.Data.SqlClient
Imports System.ComponentMOdel
Imports System.Management

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Mail

Partial Public Class frmDatabaseSetup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDatabaseSetup))
        Me.btnExit = New System.Windows.Forms.Button
        Me.barSoftware = New System.Windows.Forms.StatusBar
        Me.pnlOrganization = New System.Windows.Forms.StatusBarPanel
        Me.chkDefaultFolder = New System.Windows.Forms.CheckBox
        Me.txtDataDirectory = New System.Windows.Forms.TextBox
        Me.radClient = New System.Windows.Forms.RadioButton
        Me.radServer = New System.Windows.Forms.RadioButton
        Me.chkOSName = New System.Windows.Forms.CheckBox
        Me.chkMonitor = New System.Windows.Forms.CheckBox
        Me.lblPrerequest = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.infMonitor = New System.Windows.Forms.Label
        Me.infOSName = New System.Windows.Forms.Label
        Me.lblOSName = New System.Windows.Forms.Label
        Me.lblMonitor = New System.Windows.Forms.Label
        Me.lblDatabaseFolder = New System.Windows.Forms.Label
        Me.gbxPrerequest = New System.Windows.Forms.GroupBox
        Me.gbxInstallMSDE = New System.Windows.Forms.GroupBox
        Me.btnInstallMSDE = New System.Windows.Forms.Button
        Me.gbxTransferDatabase = New System.Windows.Forms.GroupBox
        Me.infDetachDatabase = New System.Windows.Forms.Label
        Me.radOperation = New System.Windows.Forms.RadioButton
        Me.radDemo = New System.Windows.Forms.RadioButton
        Me.infTransferDatabase = New System.Windows.Forms.Label
        Me.btnTransferDatabase = New System.Windows.Forms.Button
        Me.btnStartSQL = New System.Windows.Forms.Button
        Me.gbxStartSQL = New System.Windows.Forms.GroupBox
        Me.infStartSQL = New System.Windows.Forms.Label
        Me.infSetupSequent = New System.Windows.Forms.Label
        Me.gbxRemoveSetupFile = New System.Windows.Forms.GroupBox
        Me.btnDeleteSetupFile = New System.Windows.Forms.Button
        Me.infRemoveSetupFile = New System.Windows.Forms.Label
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxInitialSetup = New System.Windows.Forms.GroupBox
        Me.gbxStandardValue = New System.Windows.Forms.GroupBox
        Me.infEmpNoLimit = New System.Windows.Forms.Label
        Me.lbl1stEmployeeNo = New System.Windows.Forms.Label
        Me.txtPrefixEmployeeNo = New System.Windows.Forms.TextBox
        Me.numDigitEmployeeNo = New RalleTro.NumberBox
        Me.infEmployeeOrgNo = New System.Windows.Forms.Label
        Me.lblShipMethod = New System.Windows.Forms.Label
        Me.txtShipMethod = New System.Windows.Forms.TextBox
        Me.lblPaymentMode = New System.Windows.Forms.Label
        Me.txtPaymentMode = New System.Windows.Forms.TextBox
        Me.lblCurrencyName = New System.Windows.Forms.Label
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.txtCurrencyName = New System.Windows.Forms.TextBox
        Me.txtUnitSign = New System.Windows.Forms.TextBox
        Me.lblUnitSign = New System.Windows.Forms.Label
        Me.gbxAdministrator = New System.Windows.Forms.GroupBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtLoginPassword = New System.Windows.Forms.TextBox
        Me.lblUserNamePasswordLength = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtLoginUserName = New System.Windows.Forms.TextBox
        Me.txtFullName = New System.Windows.Forms.TextBox
        Me.lblEmployeeFullName = New System.Windows.Forms.Label
        Me.lblLetterHeadAddress = New System.Windows.Forms.Label
        Me.txtLocationContact = New System.Windows.Forms.TextBox
        Me.txtOrganizationName = New System.Windows.Forms.TextBox
        Me.lblOrganizationName = New System.Windows.Forms.Label
        Me.btnInitialSetup = New System.Windows.Forms.Button
        Me.picBlank = New System.Windows.Forms.PictureBox
        Me.gbxModuleSelect = New System.Windows.Forms.GroupBox
        Me.btnChangeModule = New System.Windows.Forms.Button
        Me.chkFinanceTool = New System.Windows.Forms.CheckBox
        Me.chkContact = New System.Windows.Forms.CheckBox
        Me.chkProductSale = New System.Windows.Forms.CheckBox
        Me.chkWarehousing = New System.Windows.Forms.CheckBox
        Me.chkPurchasing = New System.Windows.Forms.CheckBox
        Me.chkInvoicing = New System.Windows.Forms.CheckBox
        Me.btnViewLog = New System.Windows.Forms.Button
        CType(Me.pnlOrganization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPrerequest.SuspendLayout()
        Me.gbxInstallMSDE.SuspendLayout()
        Me.gbxTransferDatabase.SuspendLayout()
        Me.gbxStartSQL.SuspendLayout()
        Me.gbxRemoveSetupFile.SuspendLayout()
        Me.gbxInitialSetup.SuspendLayout()
        Me.gbxStandardValue.SuspendLayout()
        Me.gbxAdministrator.SuspendLayout()
        Me.gbxModuleSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(768, 512)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        '
        'barSoftware
        '
        Me.barSoftware.Location = New System.Drawing.Point(0, 544)
        Me.barSoftware.Name = "barSoftware"
        Me.barSoftware.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlOrganization})
        Me.barSoftware.ShowPanels = True
        Me.barSoftware.Size = New System.Drawing.Size(856, 22)
        Me.barSoftware.TabIndex = 51
        '
        'pnlOrganization
        '
        Me.pnlOrganization.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlOrganization.Width = 840
        '
        'chkDefaultFolder
        '
        Me.chkDefaultFolder.Checked = True
        Me.chkDefaultFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDefaultFolder.Location = New System.Drawing.Point(136, 72)
        Me.chkDefaultFolder.Name = "chkDefaultFolder"
        Me.chkDefaultFolder.Size = New System.Drawing.Size(256, 16)
        Me.chkDefaultFolder.TabIndex = 2
        Me.chkDefaultFolder.TabStop = False
        Me.chkDefaultFolder.Text = "Default Database Folder"
        '
        'txtDataDirectory
        '
        Me.txtDataDirectory.Location = New System.Drawing.Point(136, 48)
        Me.txtDataDirectory.Name = "txtDataDirectory"
        Me.txtDataDirectory.ReadOnly = True
        Me.txtDataDirectory.Size = New System.Drawing.Size(328, 20)
        Me.txtDataDirectory.TabIndex = 1
        Me.txtDataDirectory.Text = ""
        '
        'radClient
        '
        Me.radClient.Location = New System.Drawing.Point(8, 96)
        Me.radClient.Name = "radClient"
        Me.radClient.Size = New System.Drawing.Size(368, 32)
        Me.radClient.TabIndex = 3
        Me.radClient.Text = "Client : Do not install database on this machine, only data access components."
        '
        'radServer
        '
        Me.radServer.Checked = True
        Me.radServer.Location = New System.Drawing.Point(8, 24)
        Me.radServer.Name = "radServer"
        Me.radServer.Size = New System.Drawing.Size(368, 16)
        Me.radServer.TabIndex = 0
        Me.radServer.TabStop = True
        Me.radServer.Text = "Server : Install database on this machine."
        '
        'chkOSName
        '
        Me.chkOSName.Enabled = False
        Me.chkOSName.Location = New System.Drawing.Point(8, 16)
        Me.chkOSName.Name = "chkOSName"
        Me.chkOSName.Size = New System.Drawing.Size(16, 16)
        Me.chkOSName.TabIndex = 60
        '
        'chkMonitor
        '
        Me.chkMonitor.Enabled = False
        Me.chkMonitor.Location = New System.Drawing.Point(8, 40)
        Me.chkMonitor.Name = "chkMonitor"
        Me.chkMonitor.Size = New System.Drawing.Size(16, 16)
        Me.chkMonitor.TabIndex = 63
        '
        'lblPrerequest
        '
        Me.lblPrerequest.ForeColor = System.Drawing.Color.Red
        Me.lblPrerequest.Location = New System.Drawing.Point(8, 64)
        Me.lblPrerequest.Name = "lblPrerequest"
        Me.lblPrerequest.Size = New System.Drawing.Size(456, 48)
        Me.lblPrerequest.TabIndex = 64
        '
        'infMonitor
        '
        Me.infMonitor.Location = New System.Drawing.Point(88, 40)
        Me.infMonitor.Name = "infMonitor"
        Me.infMonitor.Size = New System.Drawing.Size(376, 16)
        Me.infMonitor.TabIndex = 67
        '
        'infOSName
        '
        Me.infOSName.Location = New System.Drawing.Point(88, 16)
        Me.infOSName.Name = "infOSName"
        Me.infOSName.Size = New System.Drawing.Size(376, 16)
        Me.infOSName.TabIndex = 69
        '
        'lblOSName
        '
        Me.lblOSName.Location = New System.Drawing.Point(24, 16)
        Me.lblOSName.Name = "lblOSName"
        Me.lblOSName.Size = New System.Drawing.Size(56, 16)
        Me.lblOSName.TabIndex = 70
        Me.lblOSName.Text = "OS"
        '
        'lblMonitor
        '
        Me.lblMonitor.Location = New System.Drawing.Point(24, 40)
        Me.lblMonitor.Name = "lblMonitor"
        Me.lblMonitor.Size = New System.Drawing.Size(56, 16)
        Me.lblMonitor.TabIndex = 72
        Me.lblMonitor.Text = "Monitor"
        '
        'lblDatabaseFolder
        '
        Me.lblDatabaseFolder.Location = New System.Drawing.Point(40, 48)
        Me.lblDatabaseFolder.Name = "lblDatabaseFolder"
        Me.lblDatabaseFolder.Size = New System.Drawing.Size(96, 16)
        Me.lblDatabaseFolder.TabIndex = 73
        Me.lblDatabaseFolder.Text = "Database Folder"
        '
        'gbxPrerequest
        '
        Me.gbxPrerequest.Controls.Add(Me.lblOSName)
        Me.gbxPrerequest.Controls.Add(Me.chkOSName)
        Me.gbxPrerequest.Controls.Add(Me.lblMonitor)
        Me.gbxPrerequest.Controls.Add(Me.chkMonitor)
        Me.gbxPrerequest.Controls.Add(Me.infOSName)
        Me.gbxPrerequest.Controls.Add(Me.infMonitor)
        Me.gbxPrerequest.Controls.Add(Me.lblPrerequest)
        Me.gbxPrerequest.Location = New System.Drawing.Point(8, 0)
        Me.gbxPrerequest.Name = "gbxPrerequest"
        Me.gbxPrerequest.Size = New System.Drawing.Size(472, 120)
        Me.gbxPrerequest.TabIndex = 0
        Me.gbxPrerequest.TabStop = False
        Me.gbxPrerequest.Text = "Prerequest check"
        '
        'gbxInstallMSDE
        '
        Me.gbxInstallMSDE.Controls.Add(Me.btnInstallMSDE)
        Me.gbxInstallMSDE.Controls.Add(Me.radServer)
        Me.gbxInstallMSDE.Controls.Add(Me.lblDatabaseFolder)
        Me.gbxInstallMSDE.Controls.Add(Me.chkDefaultFolder)
        Me.gbxInstallMSDE.Controls.Add(Me.txtDataDirectory)
        Me.gbxInstallMSDE.Controls.Add(Me.radClient)
        Me.gbxInstallMSDE.Location = New System.Drawing.Point(8, 120)
        Me.gbxInstallMSDE.Name = "gbxInstallMSDE"
        Me.gbxInstallMSDE.Size = New System.Drawing.Size(472, 136)
        Me.gbxInstallMSDE.TabIndex = 1
        Me.gbxInstallMSDE.TabStop = False
        Me.gbxInstallMSDE.Text = "1. Database Engine Installation"
        '
        'btnInstallMSDE
        '
        Me.btnInstallMSDE.Location = New System.Drawing.Point(392, 104)
        Me.btnInstallMSDE.Name = "btnInstallMSDE"
        Me.btnInstallMSDE.Size = New System.Drawing.Size(72, 24)
        Me.btnInstallMSDE.TabIndex = 4
        Me.btnInstallMSDE.Text = "Install"
        '
        'gbxTransferDatabase
        '
        Me.gbxTransferDatabase.Controls.Add(Me.infDetachDatabase)
        Me.gbxTransferDatabase.Controls.Add(Me.radOperation)
        Me.gbxTransferDatabase.Controls.Add(Me.radDemo)
        Me.gbxTransferDatabase.Controls.Add(Me.infTransferDatabase)
        Me.gbxTransferDatabase.Controls.Add(Me.btnTransferDatabase)
        Me.gbxTransferDatabase.Location = New System.Drawing.Point(8, 304)
        Me.gbxTransferDatabase.Name = "gbxTransferDatabase"
        Me.gbxTransferDatabase.Size = New System.Drawing.Size(472, 88)
        Me.gbxTransferDatabase.TabIndex = 3
        Me.gbxTransferDatabase.TabStop = False
        Me.gbxTransferDatabase.Text = "3. Transfer Database"
        '
        'infDetachDatabase
        '
        Me.infDetachDatabase.Location = New System.Drawing.Point(8, 56)
        Me.infDetachDatabase.Name = "infDetachDatabase"
        Me.infDetachDatabase.Size = New System.Drawing.Size(368, 24)
        Me.infDetachDatabase.TabIndex = 83
        '
        'radOperation
        '
        Me.radOperation.Location = New System.Drawing.Point(208, 16)
        Me.radOperation.Name = "radOperation"
        Me.radOperation.Size = New System.Drawing.Size(184, 16)
        Me.radOperation.TabIndex = 0
        Me.radOperation.Text = "Operation"
        '
        'radDemo
        '
        Me.radDemo.Checked = True
        Me.radDemo.Location = New System.Drawing.Point(208, 32)
        Me.radDemo.Name = "radDemo"
        Me.radDemo.Size = New System.Drawing.Size(184, 16)
        Me.radDemo.TabIndex = 1
        Me.radDemo.TabStop = True
        Me.radDemo.Text = "Demo - For learning purposes"
        '
        'infTransferDatabase
        '
        Me.infTransferDatabase.Location = New System.Drawing.Point(8, 16)
        Me.infTransferDatabase.Name = "infTransferDatabase"
        Me.infTransferDatabase.Size = New System.Drawing.Size(176, 24)
        Me.infTransferDatabase.TabIndex = 80
        Me.infTransferDatabase.Text = "Transfer data for Business Suite. (After SQL Server started)"
        '
        'btnTransferDatabase
        '
        Me.btnTransferDatabase.Location = New System.Drawing.Point(392, 56)
        Me.btnTransferDatabase.Name = "btnTransferDatabase"
        Me.btnTransferDatabase.Size = New System.Drawing.Size(72, 24)
        Me.btnTransferDatabase.TabIndex = 2
        Me.btnTransferDatabase.Text = "Transfer"
        '
        'btnStartSQL
        '
        Me.btnStartSQL.Location = New System.Drawing.Point(392, 16)
        Me.btnStartSQL.Name = "btnStartSQL"
        Me.btnStartSQL.Size = New System.Drawing.Size(72, 24)
        Me.btnStartSQL.TabIndex = 0
        Me.btnStartSQL.Text = "Start SQL"
        '
        'gbxStartSQL
        '
        Me.gbxStartSQL.Controls.Add(Me.infStartSQL)
        Me.gbxStartSQL.Controls.Add(Me.btnStartSQL)
        Me.gbxStartSQL.Location = New System.Drawing.Point(8, 256)
        Me.gbxStartSQL.Name = "gbxStartSQL"
        Me.gbxStartSQL.Size = New System.Drawing.Size(472, 48)
        Me.gbxStartSQL.TabIndex = 2
        Me.gbxStartSQL.TabStop = False
        Me.gbxStartSQL.Text = "2. Start SQL Server"
        '
        'infStartSQL
        '
        Me.infStartSQL.Location = New System.Drawing.Point(8, 16)
        Me.infStartSQL.Name = "infStartSQL"
        Me.infStartSQL.Size = New System.Drawing.Size(328, 16)
        Me.infStartSQL.TabIndex = 79
        Me.infStartSQL.Text = "To enable database access. (After Database Engine installed)"
        '
        'infSetupSequent
        '
        Me.infSetupSequent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infSetupSequent.ForeColor = System.Drawing.Color.Red
        Me.infSetupSequent.Location = New System.Drawing.Point(8, 512)
        Me.infSetupSequent.Name = "infSetupSequent"
        Me.infSetupSequent.Size = New System.Drawing.Size(408, 32)
        Me.infSetupSequent.TabIndex = 80
        Me.infSetupSequent.Text = "Attention: Setup MUST follow sequent. Start from step 1 -> 2 -> 3  -> 4 -> 5. Ste" & _
        "p 5 is optional."
        '
        'gbxRemoveSetupFile
        '
        Me.gbxRemoveSetupFile.Controls.Add(Me.btnDeleteSetupFile)
        Me.gbxRemoveSetupFile.Controls.Add(Me.infRemoveSetupFile)
        Me.gbxRemoveSetupFile.Location = New System.Drawing.Point(488, 448)
        Me.gbxRemoveSetupFile.Name = "gbxRemoveSetupFile"
        Me.gbxRemoveSetupFile.Size = New System.Drawing.Size(360, 56)
        Me.gbxRemoveSetupFile.TabIndex = 6
        Me.gbxRemoveSetupFile.TabStop = False
        Me.gbxRemoveSetupFile.Text = "5. Remove Setup Files"
        '
        'btnDeleteSetupFile
        '
        Me.btnDeleteSetupFile.Location = New System.Drawing.Point(280, 24)
        Me.btnDeleteSetupFile.Name = "btnDeleteSetupFile"
        Me.btnDeleteSetupFile.Size = New System.Drawing.Size(72, 24)
        Me.btnDeleteSetupFile.TabIndex = 0
        Me.btnDeleteSetupFile.Text = "Delete"
        '
        'infRemoveSetupFile
        '
        Me.infRemoveSetupFile.Location = New System.Drawing.Point(8, 16)
        Me.infRemoveSetupFile.Name = "infRemoveSetupFile"
        Me.infRemoveSetupFile.Size = New System.Drawing.Size(264, 32)
        Me.infRemoveSetupFile.TabIndex = 0
        Me.infRemoveSetupFile.Text = "After complete all setup, remove those setup files to save space."
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(488, 520)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 6
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'gbxInitialSetup
        '
        Me.gbxInitialSetup.Controls.Add(Me.gbxStandardValue)
        Me.gbxInitialSetup.Controls.Add(Me.gbxAdministrator)
        Me.gbxInitialSetup.Controls.Add(Me.lblLetterHeadAddress)
        Me.gbxInitialSetup.Controls.Add(Me.txtLocationContact)
        Me.gbxInitialSetup.Controls.Add(Me.txtOrganizationName)
        Me.gbxInitialSetup.Controls.Add(Me.lblOrganizationName)
        Me.gbxInitialSetup.Controls.Add(Me.btnInitialSetup)
        Me.gbxInitialSetup.Controls.Add(Me.picBlank)
        Me.gbxInitialSetup.Location = New System.Drawing.Point(488, 0)
        Me.gbxInitialSetup.Name = "gbxInitialSetup"
        Me.gbxInitialSetup.Size = New System.Drawing.Size(360, 448)
        Me.gbxInitialSetup.TabIndex = 5
        Me.gbxInitialSetup.TabStop = False
        Me.gbxInitialSetup.Text = "4. Quick Initial Setup"
        '
        'gbxStandardValue
        '
        Me.gbxStandardValue.Controls.Add(Me.infEmpNoLimit)
        Me.gbxStandardValue.Controls.Add(Me.lbl1stEmployeeNo)
        Me.gbxStandardValue.Controls.Add(Me.txtPrefixEmployeeNo)
        Me.gbxStandardValue.Controls.Add(Me.numDigitEmployeeNo)
        Me.gbxStandardValue.Controls.Add(Me.infEmployeeOrgNo)
        Me.gbxStandardValue.Controls.Add(Me.lblShipMethod)
        Me.gbxStandardValue.Controls.Add(Me.txtShipMethod)
        Me.gbxStandardValue.Controls.Add(Me.lblPaymentMode)
        Me.gbxStandardValue.Controls.Add(Me.txtPaymentMode)
        Me.gbxStandardValue.Controls.Add(Me.lblCurrencyName)
        Me.gbxStandardValue.Controls.Add(Me.lblSymbol)
        Me.gbxStandardValue.Controls.Add(Me.txtSymbol)
        Me.gbxStandardValue.Controls.Add(Me.txtCurrencyName)
        Me.gbxStandardValue.Controls.Add(Me.txtUnitSign)
        Me.gbxStandardValue.Controls.Add(Me.lblUnitSign)
        Me.gbxStandardValue.Location = New System.Drawing.Point(8, 168)
        Me.gbxStandardValue.Name = "gbxStandardValue"
        Me.gbxStandardValue.Size = New System.Drawing.Size(344, 144)
        Me.gbxStandardValue.TabIndex = 3
        Me.gbxStandardValue.TabStop = False
        Me.gbxStandardValue.Text = "Standard Value"
        '
        'infEmpNoLimit
        '
        Me.infEmpNoLimit.Location = New System.Drawing.Point(248, 104)
        Me.infEmpNoLimit.Name = "infEmpNoLimit"
        Me.infEmpNoLimit.Size = New System.Drawing.Size(88, 32)
        Me.infEmpNoLimit.TabIndex = 191
        Me.infEmpNoLimit.Text = "* Maximum 15 alphanumerics"
        '
        'lbl1stEmployeeNo
        '
        Me.lbl1stEmployeeNo.Location = New System.Drawing.Point(88, 96)
        Me.lbl1stEmployeeNo.Name = "lbl1stEmployeeNo"
        Me.lbl1stEmployeeNo.Size = New System.Drawing.Size(144, 16)
        Me.lbl1stEmployeeNo.TabIndex = 189
        Me.lbl1stEmployeeNo.Text = "1st Employee No"
        '
        'txtPrefixEmployeeNo
        '
        Me.txtPrefixEmployeeNo.Location = New System.Drawing.Point(88, 112)
        Me.txtPrefixEmployeeNo.MaxLength = 13
        Me.txtPrefixEmployeeNo.Name = "txtPrefixEmployeeNo"
        Me.txtPrefixEmployeeNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixEmployeeNo.TabIndex = 5
        Me.txtPrefixEmployeeNo.Text = "E"
        '
        'numDigitEmployeeNo
        '
        Me.numDigitEmployeeNo.AllowZero = True
        Me.numDigitEmployeeNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitEmployeeNo.Digit = Nothing
        Me.numDigitEmployeeNo.Location = New System.Drawing.Point(152, 112)
        Me.numDigitEmployeeNo.Mandatory = True
        Me.numDigitEmployeeNo.MaxLength = 13
        Me.numDigitEmployeeNo.Name = "numDigitEmployeeNo"
        Me.numDigitEmployeeNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitEmployeeNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitEmployeeNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitEmployeeNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitEmployeeNo.TabIndex = 6
        Me.numDigitEmployeeNo.Text = "0001"
        Me.numDigitEmployeeNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'infEmployeeOrgNo
        '
        Me.infEmployeeOrgNo.Location = New System.Drawing.Point(128, 112)
        Me.infEmployeeOrgNo.Name = "infEmployeeOrgNo"
        Me.infEmployeeOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infEmployeeOrgNo.TabIndex = 190
        Me.infEmployeeOrgNo.Text = "00"
        Me.infEmployeeOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblShipMethod
        '
        Me.lblShipMethod.Location = New System.Drawing.Point(176, 16)
        Me.lblShipMethod.Name = "lblShipMethod"
        Me.lblShipMethod.Size = New System.Drawing.Size(160, 16)
        Me.lblShipMethod.TabIndex = 173
        Me.lblShipMethod.Text = "Ship Method"
        '
        'txtShipMethod
        '
        Me.txtShipMethod.BackColor = System.Drawing.Color.LightYellow
        Me.txtShipMethod.Location = New System.Drawing.Point(176, 32)
        Me.txtShipMethod.MaxLength = 50
        Me.txtShipMethod.Name = "txtShipMethod"
        Me.txtShipMethod.Size = New System.Drawing.Size(160, 20)
        Me.txtShipMethod.TabIndex = 1
        Me.txtShipMethod.Text = "Self collection"
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(8, 16)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(160, 16)
        Me.lblPaymentMode.TabIndex = 171
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'txtPaymentMode
        '
        Me.txtPaymentMode.BackColor = System.Drawing.Color.LightYellow
        Me.txtPaymentMode.Location = New System.Drawing.Point(8, 32)
        Me.txtPaymentMode.MaxLength = 50
        Me.txtPaymentMode.Name = "txtPaymentMode"
        Me.txtPaymentMode.Size = New System.Drawing.Size(160, 20)
        Me.txtPaymentMode.TabIndex = 0
        Me.txtPaymentMode.Text = "Cash & carry"
        '
        'lblCurrencyName
        '
        Me.lblCurrencyName.Location = New System.Drawing.Point(88, 56)
        Me.lblCurrencyName.Name = "lblCurrencyName"
        Me.lblCurrencyName.Size = New System.Drawing.Size(248, 16)
        Me.lblCurrencyName.TabIndex = 177
        Me.lblCurrencyName.Text = "Currency"
        '
        'lblSymbol
        '
        Me.lblSymbol.Location = New System.Drawing.Point(8, 56)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(64, 16)
        Me.lblSymbol.TabIndex = 176
        Me.lblSymbol.Text = "Symbol"
        '
        'txtSymbol
        '
        Me.txtSymbol.BackColor = System.Drawing.Color.LightYellow
        Me.txtSymbol.Location = New System.Drawing.Point(8, 72)
        Me.txtSymbol.MaxLength = 10
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(72, 20)
        Me.txtSymbol.TabIndex = 2
        Me.txtSymbol.Text = "USD"
        '
        'txtCurrencyName
        '
        Me.txtCurrencyName.BackColor = System.Drawing.Color.LightYellow
        Me.txtCurrencyName.Location = New System.Drawing.Point(88, 72)
        Me.txtCurrencyName.MaxLength = 50
        Me.txtCurrencyName.Name = "txtCurrencyName"
        Me.txtCurrencyName.Size = New System.Drawing.Size(248, 20)
        Me.txtCurrencyName.TabIndex = 3
        Me.txtCurrencyName.Text = "US Dollar"
        '
        'txtUnitSign
        '
        Me.txtUnitSign.BackColor = System.Drawing.Color.LightYellow
        Me.txtUnitSign.Location = New System.Drawing.Point(8, 112)
        Me.txtUnitSign.MaxLength = 10
        Me.txtUnitSign.Name = "txtUnitSign"
        Me.txtUnitSign.Size = New System.Drawing.Size(72, 20)
        Me.txtUnitSign.TabIndex = 4
        Me.txtUnitSign.Text = "pc"
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 96)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Size = New System.Drawing.Size(72, 16)
        Me.lblUnitSign.TabIndex = 169
        Me.lblUnitSign.Text = "Unit"
        '
        'gbxAdministrator
        '
        Me.gbxAdministrator.Controls.Add(Me.lblPassword)
        Me.gbxAdministrator.Controls.Add(Me.txtLoginPassword)
        Me.gbxAdministrator.Controls.Add(Me.lblUserNamePasswordLength)
        Me.gbxAdministrator.Controls.Add(Me.lblUserName)
        Me.gbxAdministrator.Controls.Add(Me.txtLoginUserName)
        Me.gbxAdministrator.Controls.Add(Me.txtFullName)
        Me.gbxAdministrator.Controls.Add(Me.lblEmployeeFullName)
        Me.gbxAdministrator.Location = New System.Drawing.Point(8, 312)
        Me.gbxAdministrator.Name = "gbxAdministrator"
        Me.gbxAdministrator.Size = New System.Drawing.Size(344, 100)
        Me.gbxAdministrator.TabIndex = 4
        Me.gbxAdministrator.TabStop = False
        Me.gbxAdministrator.Text = "Administrator"
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(128, 56)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(112, 16)
        Me.lblPassword.TabIndex = 187
        Me.lblPassword.Text = "Password"
        '
        'txtLoginPassword
        '
        Me.txtLoginPassword.BackColor = System.Drawing.Color.LightYellow
        Me.txtLoginPassword.Location = New System.Drawing.Point(128, 72)
        Me.txtLoginPassword.MaxLength = 30
        Me.txtLoginPassword.Name = "txtLoginPassword"
        Me.txtLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPassword.Size = New System.Drawing.Size(112, 20)
        Me.txtLoginPassword.TabIndex = 2
        Me.txtLoginPassword.Text = ""
        '
        'lblUserNamePasswordLength
        '
        Me.lblUserNamePasswordLength.Location = New System.Drawing.Point(248, 64)
        Me.lblUserNamePasswordLength.Name = "lblUserNamePasswordLength"
        Me.lblUserNamePasswordLength.Size = New System.Drawing.Size(88, 32)
        Me.lblUserNamePasswordLength.TabIndex = 185
        Me.lblUserNamePasswordLength.Text = "* Minimum 3 alphanumerics"
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(8, 56)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(112, 16)
        Me.lblUserName.TabIndex = 184
        Me.lblUserName.Text = "User Name"
        '
        'txtLoginUserName
        '
        Me.txtLoginUserName.BackColor = System.Drawing.Color.LightYellow
        Me.txtLoginUserName.Location = New System.Drawing.Point(8, 72)
        Me.txtLoginUserName.MaxLength = 30
        Me.txtLoginUserName.Name = "txtLoginUserName"
        Me.txtLoginUserName.Size = New System.Drawing.Size(112, 20)
        Me.txtLoginUserName.TabIndex = 1
        Me.txtLoginUserName.Text = ""
        '
        'txtFullName
        '
        Me.txtFullName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFullName.Location = New System.Drawing.Point(8, 32)
        Me.txtFullName.MaxLength = 100
        Me.txtFullName.Multiline = True
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(328, 20)
        Me.txtFullName.TabIndex = 0
        Me.txtFullName.Text = ""
        '
        'lblEmployeeFullName
        '
        Me.lblEmployeeFullName.Location = New System.Drawing.Point(8, 16)
        Me.lblEmployeeFullName.Name = "lblEmployeeFullName"
        Me.lblEmployeeFullName.Size = New System.Drawing.Size(328, 16)
        Me.lblEmployeeFullName.TabIndex = 181
        Me.lblEmployeeFullName.Text = "Employee Full Name"
        '
        'lblLetterHeadAddress
        '
        Me.lblLetterHeadAddress.Location = New System.Drawing.Point(8, 56)
        Me.lblLetterHeadAddress.Name = "lblLetterHeadAddress"
        Me.lblLetterHeadAddress.Size = New System.Drawing.Size(344, 16)
        Me.lblLetterHeadAddress.TabIndex = 167
        Me.lblLetterHeadAddress.Text = "Letter Head (Address and Contact only)"
        '
        'txtLocationContact
        '
        Me.txtLocationContact.Location = New System.Drawing.Point(8, 72)
        Me.txtLocationContact.MaxLength = 1000
        Me.txtLocationContact.Multiline = True
        Me.txtLocationContact.Name = "txtLocationContact"
        Me.txtLocationContact.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocationContact.Size = New System.Drawing.Size(344, 88)
        Me.txtLocationContact.TabIndex = 2
        Me.txtLocationContact.Text = "Your address and contact at top of report"
        '
        'txtOrganizationName
        '
        Me.txtOrganizationName.BackColor = System.Drawing.Color.LightYellow
        Me.txtOrganizationName.Location = New System.Drawing.Point(8, 32)
        Me.txtOrganizationName.MaxLength = 100
        Me.txtOrganizationName.Name = "txtOrganizationName"
        Me.txtOrganizationName.Size = New System.Drawing.Size(344, 20)
        Me.txtOrganizationName.TabIndex = 1
        Me.txtOrganizationName.Text = "Your organization name"
        '
        'lblOrganizationName
        '
        Me.lblOrganizationName.Location = New System.Drawing.Point(8, 16)
        Me.lblOrganizationName.Name = "lblOrganizationName"
        Me.lblOrganizationName.Size = New System.Drawing.Size(344, 16)
        Me.lblOrganizationName.TabIndex = 0
        Me.lblOrganizationName.Text = "Organization Name"
        '
        'btnInitialSetup
        '
        Me.btnInitialSetup.Location = New System.Drawing.Point(280, 416)
        Me.btnInitialSetup.Name = "btnInitialSetup"
        Me.btnInitialSetup.Size = New System.Drawing.Size(72, 24)
        Me.btnInitialSetup.TabIndex = 6
        Me.btnInitialSetup.Text = "Setup"
        '
        'picBlank
        '
        Me.picBlank.BackColor = System.Drawing.SystemColors.Window
        Me.picBlank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBlank.Image = CType(resources.GetObject("picBlank.Image"), System.Drawing.Image)
        Me.picBlank.Location = New System.Drawing.Point(176, 416)
        Me.picBlank.Name = "picBlank"
        Me.picBlank.Size = New System.Drawing.Size(64, 24)
        Me.picBlank.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBlank.TabIndex = 144
        Me.picBlank.TabStop = False
        Me.picBlank.Visible = False
        '
        'gbxModuleSelect
        '
        Me.gbxModuleSelect.Controls.Add(Me.btnChangeModule)
        Me.gbxModuleSelect.Controls.Add(Me.chkFinanceTool)
        Me.gbxModuleSelect.Controls.Add(Me.chkContact)
        Me.gbxModuleSelect.Controls.Add(Me.chkProductSale)
        Me.gbxModuleSelect.Controls.Add(Me.chkWarehousing)
        Me.gbxModuleSelect.Controls.Add(Me.chkPurchasing)
        Me.gbxModuleSelect.Controls.Add(Me.chkInvoicing)
        Me.gbxModuleSelect.Location = New System.Drawing.Point(8, 392)
        Me.gbxModuleSelect.Name = "gbxModuleSelect"
        Me.gbxModuleSelect.Size = New System.Drawing.Size(472, 56)
        Me.gbxModuleSelect.TabIndex = 4
        Me.gbxModuleSelect.TabStop = False
        Me.gbxModuleSelect.Text = "Module (Select at least 1)"
        '
        'btnChangeModule
        '
        Me.btnChangeModule.Location = New System.Drawing.Point(392, 24)
        Me.btnChangeModule.Name = "btnChangeModule"
        Me.btnChangeModule.Size = New System.Drawing.Size(72, 24)
        Me.btnChangeModule.TabIndex = 6
        Me.btnChangeModule.Text = "C&hange"
        '
        'chkFinanceTool
        '
        Me.chkFinanceTool.Checked = True
        Me.chkFinanceTool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFinanceTool.Location = New System.Drawing.Point(120, 32)
        Me.chkFinanceTool.Name = "chkFinanceTool"
        Me.chkFinanceTool.Size = New System.Drawing.Size(104, 16)
        Me.chkFinanceTool.TabIndex = 4
        Me.chkFinanceTool.TabStop = False
        Me.chkFinanceTool.Text = "Finance Tool"
        '
        'chkContact
        '
        Me.chkContact.Checked = True
        Me.chkContact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContact.Location = New System.Drawing.Point(232, 32)
        Me.chkContact.Name = "chkContact"
        Me.chkContact.Size = New System.Drawing.Size(104, 16)
        Me.chkContact.TabIndex = 5
        Me.chkContact.TabStop = False
        Me.chkContact.Text = "Contact"
        '
        'chkProductSale
        '
        Me.chkProductSale.Checked = True
        Me.chkProductSale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProductSale.Location = New System.Drawing.Point(8, 32)
        Me.chkProductSale.Name = "chkProductSale"
        Me.chkProductSale.Size = New System.Drawing.Size(104, 16)
        Me.chkProductSale.TabIndex = 3
        Me.chkProductSale.TabStop = False
        Me.chkProductSale.Text = "Product Sale"
        '
        'chkWarehousing
        '
        Me.chkWarehousing.Checked = True
        Me.chkWarehousing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWarehousing.Location = New System.Drawing.Point(232, 16)
        Me.chkWarehousing.Name = "chkWarehousing"
        Me.chkWarehousing.Size = New System.Drawing.Size(104, 16)
        Me.chkWarehousing.TabIndex = 2
        Me.chkWarehousing.TabStop = False
        Me.chkWarehousing.Text = "Inventory"
        '
        'chkPurchasing
        '
        Me.chkPurchasing.Checked = True
        Me.chkPurchasing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPurchasing.Location = New System.Drawing.Point(8, 16)
        Me.chkPurchasing.Name = "chkPurchasing"
        Me.chkPurchasing.Size = New System.Drawing.Size(104, 16)
        Me.chkPurchasing.TabIndex = 0
        Me.chkPurchasing.TabStop = False
        Me.chkPurchasing.Text = "Purchasing"
        '
        'chkInvoicing
        '
        Me.chkInvoicing.Checked = True
        Me.chkInvoicing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvoicing.Location = New System.Drawing.Point(120, 16)
        Me.chkInvoicing.Name = "chkInvoicing"
        Me.chkInvoicing.Size = New System.Drawing.Size(104, 16)
        Me.chkInvoicing.TabIndex = 1
        Me.chkInvoicing.TabStop = False
        Me.chkInvoicing.Text = "Invoicing"
        '
        'btnViewLog
        '
        Me.btnViewLog.Location = New System.Drawing.Point(688, 512)
        Me.btnViewLog.Name = "btnViewLog"
        Me.btnViewLog.Size = New System.Drawing.Size(72, 24)
        Me.btnViewLog.TabIndex = 7
        Me.btnViewLog.Text = "View Log"
        '
        'frmDatabaseSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(856, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnViewLog)
        Me.Controls.Add(Me.gbxInitialSetup)
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.gbxRemoveSetupFile)
        Me.Controls.Add(Me.infSetupSequent)
        Me.Controls.Add(Me.gbxStartSQL)
        Me.Controls.Add(Me.gbxTransferDatabase)
        Me.Controls.Add(Me.gbxInstallMSDE)
        Me.Controls.Add(Me.gbxPrerequest)
        Me.Controls.Add(Me.barSoftware)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gbxModuleSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmDatabaseSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Setup"
        CType(Me.pnlOrganization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPrerequest.ResumeLayout(False)
        Me.gbxInstallMSDE.ResumeLayout(False)
        Me.gbxTransferDatabase.ResumeLayout(False)
        Me.gbxStartSQL.ResumeLayout(False)
        Me.gbxRemoveSetupFile.ResumeLayout(False)
        Me.gbxInitialSetup.ResumeLayout(False)
        Me.gbxStandardValue.ResumeLayout(False)
        Me.gbxAdministrator.ResumeLayout(False)
        Me.gbxModuleSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
