Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.xml
Imports [Shared] = CrystalDecisions.[Shared]

#Region " Suite "

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

#Region " Code Added by the Windows Form Designer "

#End Region

End Class

#End Region
