Partial Public Class frmDatabaseSetup

    'The controls that InitializeComponent creates and no other piece declares.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barSoftware As System.Windows.Forms.StatusBar
    Friend WithEvents pnlOrganization As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkDefaultFolder As System.Windows.Forms.CheckBox
    Friend WithEvents txtDataDirectory As System.Windows.Forms.TextBox
    Friend WithEvents radClient As System.Windows.Forms.RadioButton
    Friend WithEvents radServer As System.Windows.Forms.RadioButton
    Friend WithEvents chkOSName As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents lblPrerequest As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents infMonitor As System.Windows.Forms.Label
    Friend WithEvents infOSName As System.Windows.Forms.Label
    Friend WithEvents lblOSName As System.Windows.Forms.Label
    Friend WithEvents lblMonitor As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseFolder As System.Windows.Forms.Label
    Friend WithEvents gbxPrerequest As System.Windows.Forms.GroupBox
    Friend WithEvents gbxInstallMSDE As System.Windows.Forms.GroupBox
    Friend WithEvents btnInstallMSDE As System.Windows.Forms.Button
    Friend WithEvents gbxTransferDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents infDetachDatabase As System.Windows.Forms.Label
    Friend WithEvents radOperation As System.Windows.Forms.RadioButton
    Friend WithEvents radDemo As System.Windows.Forms.RadioButton
    Friend WithEvents infTransferDatabase As System.Windows.Forms.Label
    Friend WithEvents btnTransferDatabase As System.Windows.Forms.Button
    Friend WithEvents btnStartSQL As System.Windows.Forms.Button
    Friend WithEvents gbxStartSQL As System.Windows.Forms.GroupBox
    Friend WithEvents infStartSQL As System.Windows.Forms.Label
    Friend WithEvents infSetupSequent As System.Windows.Forms.Label
    Friend WithEvents gbxRemoveSetupFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteSetupFile As System.Windows.Forms.Button
    Friend WithEvents infRemoveSetupFile As System.Windows.Forms.Label
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gbxInitialSetup As System.Windows.Forms.GroupBox

End Class
