Option Explicit On 

Imports EagleControlLibrary.EagleFactory
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web.HttpUtility

Partial Public Class frmMaterialBuy
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
