Imports EagleControlLibrary

Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
