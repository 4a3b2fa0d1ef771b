Partial Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabAddress As System.Windows.Forms.TabPage
    Friend WithEvents lblBillAddress As System.Windows.Forms.Label
    Friend WithEvents txtBillAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblShipAddress As System.Windows.Forms.Label
    Friend WithEvents txtShipAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblBillAttention As System.Windows.Forms.Label
    Friend WithEvents fcbBillAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbShipAttention As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblShipAttention As System.Windows.Forms.Label
    Friend WithEvents numPurchaseInstDeposit As RalleTro.NumberBox
    Friend WithEvents lblPurchaseInstDeposit As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseNote As System.Windows.Forms.Label
    Friend WithEvents txtPurchaseNote As System.Windows.Forms.TextBox
    Friend WithEvents lblShipTo As System.Windows.Forms.Label
    Friend WithEvents lblBillTo As System.Windows.Forms.Label
    Friend WithEvents txtBillTo As System.Windows.Forms.TextBox
    Friend WithEvents txtShipTo As System.Windows.Forms.TextBox
    Friend WithEvents chkLockPayment As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockShip As System.Windows.Forms.CheckBox
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
End Class
