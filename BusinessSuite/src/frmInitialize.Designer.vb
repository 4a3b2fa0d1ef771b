Partial Public Class frmInitialize

    'The controls that InitializeComponent creates and no other piece declares.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblEmployeeNo As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblOfferNo As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
