Partial Class frmProductSale
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCollectionNo As System.Windows.Forms.TextBox
    Friend WithEvents fcbSendCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblProductStoreDate As System.Windows.Forms.Label
    Friend WithEvents dteProductStoreDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkShowCollectionDone As System.Windows.Forms.CheckBox
    Friend WithEvents tbcProductSale As System.Windows.Forms.TabControl
    Friend WithEvents tabParticular As System.Windows.Forms.TabPage
    Friend WithEvents tabAddress As System.Windows.Forms.TabPage
    Friend WithEvents txtSaleNote As System.Windows.Forms.TextBox
    Friend WithEvents lblSaleNote As System.Windows.Forms.Label
    Friend WithEvents chkCustomerOffer As System.Windows.Forms.CheckBox
    Friend WithEvents lblSendTo As System.Windows.Forms.Label
    Friend WithEvents lblSendCustomer As System.Windows.Forms.Label
    Friend WithEvents lblSaleCustomer As System.Windows.Forms.Label
    Friend WithEvents fcbCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents txtSendTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSaleTo As System.Windows.Forms.TextBox
    Friend WithEvents lblSaleTo As System.Windows.Forms.Label
    Friend WithEvents btnSaleSettled As System.Windows.Forms.Button
    Friend WithEvents btnEditCompany As System.Windows.Forms.Button
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
End Class
