Partial Class frmChequePrinter
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxPayTo As System.Windows.Forms.GroupBox
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents chkIndividual As System.Windows.Forms.CheckBox
    Friend WithEvents radBankNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radUnspecified As System.Windows.Forms.RadioButton
    Friend WithEvents radOrganizationNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radAccountNameNo As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplierNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents chkPad As System.Windows.Forms.CheckBox
    Friend WithEvents txtPay As System.Windows.Forms.TextBox
    Friend WithEvents inflSelectPay As System.Windows.Forms.Label
    Friend WithEvents fcbCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents infGroup As System.Windows.Forms.Label
    Friend WithEvents chkLeft As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscontinued As System.Windows.Forms.CheckBox
    Friend WithEvents chkNameOnly As System.Windows.Forms.CheckBox
    Friend WithEvents fcbPay As EagleControlLibrary.FieldComboBox
    Friend WithEvents infPay As System.Windows.Forms.Label
    Friend WithEvents chkCrossOrBearer As System.Windows.Forms.CheckBox
    Friend WithEvents lblChequeNo As System.Windows.Forms.Label
    Friend WithEvents lblChequeDate As System.Windows.Forms.Label
    Friend WithEvents lblChequeOutAmount As System.Windows.Forms.Label
    Friend WithEvents numAmount As RalleTro.NumberBox
    Friend WithEvents lblPayFromAccount As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents fcbFromAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxDateFormat As System.Windows.Forms.GroupBox
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents lblDateSpace As System.Windows.Forms.Label
    Friend WithEvents dfbDateFormat As RalleTro.DateFormatComboBox
    Friend WithEvents nudDateSpace As RalleTro.NumberUpDown
    Friend WithEvents chkAddAfterPrint As System.Windows.Forms.CheckBox
    Friend WithEvents nudAccountSpace As RalleTro.NumberUpDown
    Friend WithEvents chkByOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeLabel As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpace01 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblAccountNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeRemark As System.Windows.Forms.Label
    Friend WithEvents tabSetup As System.Windows.Forms.TabPage
    Friend WithEvents btnUpdateAll As System.Windows.Forms.Button
    Friend WithEvents gbxPrint As System.Windows.Forms.GroupBox
    Friend WithEvents nudTopOffset As RalleTro.NumberUpDown
    Friend WithEvents nudLeftOffset As RalleTro.NumberUpDown
    Friend WithEvents lblLeftOffset As System.Windows.Forms.Label
    Friend WithEvents lblTopOffset As System.Windows.Forms.Label
    Friend WithEvents cbxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents grdReportSetting As EagleControlLibrary.ReportSettingGrid
#End Region

End Class
