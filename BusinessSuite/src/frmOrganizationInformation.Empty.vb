Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form

End Class
