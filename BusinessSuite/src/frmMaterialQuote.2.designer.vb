Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

End Class
