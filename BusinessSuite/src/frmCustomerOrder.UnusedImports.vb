#Region "Namespace"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports RalleTro
Imports NebulaClassLibrary
Imports Business_Suite.modFunction
Imports Business_Suite.modArithmetic
Imports Business_Suite.modIntegration
Imports Business_Suite.modMenu
Imports Business_Suite.modSecurity
Imports Business_Suite.modTransaction
#End Region

Partial Public Class frmCustomerOrder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
