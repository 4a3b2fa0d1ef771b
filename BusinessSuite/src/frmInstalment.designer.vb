Partial Class frmInstalment
    Inherits System.Windows.Forms.Form

    Friend WithEvents numPayCollect As RalleTro.NumberBox
    Friend WithEvents lblPayCollect As System.Windows.Forms.Label
    Friend WithEvents lblDebitFromAccount As System.Windows.Forms.Label
    Friend WithEvents lblCreditToAccount As System.Windows.Forms.Label
    Friend WithEvents infMultiCurrencyWarning As System.Windows.Forms.Label
    Friend WithEvents lblActualCredit As System.Windows.Forms.Label
    Friend WithEvents lblActualDebit As System.Windows.Forms.Label
    Friend WithEvents numSystemDebit As RalleTro.NumberBox
    Friend WithEvents numSystemCredit As RalleTro.NumberBox
    Friend WithEvents numTransactDebit As RalleTro.NumberBox
    Friend WithEvents numTransactCredit As RalleTro.NumberBox
    Friend WithEvents lblSystemDebit As System.Windows.Forms.Label
    Friend WithEvents lblSystemCredit As System.Windows.Forms.Label
    Friend WithEvents chkAllOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents fcbOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblOrganization As System.Windows.Forms.Label
    Friend WithEvents btnCheque As System.Windows.Forms.Button
    Friend WithEvents lblFromExchangeRate As System.Windows.Forms.Label
    Friend WithEvents nudFromAdjust As RalleTro.NumberUpDown
    Friend WithEvents nudToAdjust As RalleTro.NumberUpDown
    Friend WithEvents lblFromTransactDate As System.Windows.Forms.Label
    Friend WithEvents dteFromTransactDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblToTransactDate As System.Windows.Forms.Label
    Friend WithEvents dteToTransactDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbxCollect As System.Windows.Forms.GroupBox
    Friend WithEvents txtFromTransactNo As System.Windows.Forms.TextBox
    Friend WithEvents lblFromTransactionNo As System.Windows.Forms.Label
    Friend WithEvents txtToTransactNo As System.Windows.Forms.TextBox
    Friend WithEvents lblToTransactNo As System.Windows.Forms.Label
    Friend WithEvents lblFromTransactDescription As System.Windows.Forms.Label
    Friend WithEvents dcbFromTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbToTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblToTransactDescription As System.Windows.Forms.Label
    Friend WithEvents gbxPay As System.Windows.Forms.GroupBox
    Friend WithEvents fcbFromAccountTypeWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFromAccountTypeName As System.Windows.Forms.Label
    Friend WithEvents fcbToAccountTypeWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblToAccountTypeName As System.Windows.Forms.Label
    Friend WithEvents btnEditAccount As System.Windows.Forms.Button
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
End Class
