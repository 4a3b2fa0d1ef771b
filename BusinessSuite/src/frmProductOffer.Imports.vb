#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form

End Class
