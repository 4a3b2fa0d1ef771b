Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

End Class
