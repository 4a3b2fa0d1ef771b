Imports System.Math
Imports System.Data.SqlClient
Imports NebulaClassLibrary.Numbering
Imports NebulaClassLibrary.Utilities
Imports EagleControlLibrary.Utilities

Partial Public Class frmProductSale
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
