' Shows a help window whose link opens the online tutorial page in the default browser, with a
' message giving the address if launching fails.
Option Strict Off
Option Explicit On

Public Class frmHelp
    Inherits System.Windows.Forms.Form
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDIClass As New clsMDIClass
    Dim MDI As New mdiBusinessSuite

#Region " Sbr "
    Private Sub sbrVariable()

    End Sub
#End Region


#Region " Control "

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Handing a URL to Process.Start lets the shell open the default browser; the address
            ' is the shared DOMAIN value plus a fixed topic query.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN + "/tutorial/tutorial.aspx?TopicID=54")
        Catch ex As Exception
            ' Any launch error ends here, so the user can still copy the same address by hand.
            MsgBox("Error while open Web Browser, please visit '" + mdiBusinessSuite.DOMAIN + "/tutorial/tutorial.aspx?TopicID=54' with other browser")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

#End Region

#Region " GuardClause "
    Private Sub sbrDataGuard()

    End Sub
#End Region

End Class
