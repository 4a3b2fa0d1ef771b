Imports System.Data.SqlClient
Imports RalleTro
Imports NebulaClassLibrary
Imports EagleControlLibrary

Partial Public Class frmCustomerInvoice
    Inherits System.Windows.Forms.Form
End Class
