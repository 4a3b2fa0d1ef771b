' Sets up the main window's menus. sbrLoginStandardMenu sets which login, user, organization,
' setup and tool menu items are visible. It decides from the login result and from shared flags:
' bExclusive, bSQLSysAdmin, bProgramReady, bIsWindowsAdmin, CONFIG_HASHTABLE settings, and
' PRODUCT_VERSION compared with the database's version value. It has to be called again whenever
' any of these change, because the items only change when it runs. A helper reports a form that is
' already open, and a size handler puts the window size in the caption.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' True applies the logged-in layout and False the logged-out one; both paths end by matching
    ''' the login/logout separator to those two items.
    ''' </summary>
    Private Sub sbrLoginStandardMenu(ByVal _LoginSuccess As Boolean)
        If _LoginSuccess Then
            mitLogin.Visible = False
            mitLogout.Visible = True
            mitUserOption.Visible = True

            mitDatabaseSetup.Visible = False
            mitProgramUpgrade.Visible = False
            mlnSetup.Visible = False
            mlnUser.Visible = True

            ' In exclusive mode only database management and user options stay reachable;
            ' organization, password, menu, browser and support items are hidden.
            If bExclusive Then
                mitSwitchOrganization.Visible = False
                mitChangePassword.Visible = False
                mitOrganizationInformation.Visible = False
                mitOrganization.Visible = False
                mitUser.Visible = False
                mitDatabaseManagement.Visible = True
                '就禁止使用其他功能
                mitMenu.Visible = False
                mitWebBrowser.Visible = False
                mitSupport.Visible = False
            Else
                mitSupport.Visible = True
                ' The working menus appear only when PRODUCT_VERSION equals the value from
                ' clsEagle.取資料庫版本值(); on a mismatch the Else branch also hides master data.
                If PRODUCT_VERSION = clsEagle.取資料庫版本值() Then
                    mitWebBrowser.Visible = True
                    If bSQLSysAdmin Then
                        ' A free version that is not a demo hides organization switching even for
                        ' a SQL sysadmin; a true Demo setting lifts that limit.
                        If CBool(CONFIG_HASHTABLE("Free Version")) And Not CBool(CONFIG_HASHTABLE("Demo")) Then
                            mitSwitchOrganization.Visible = False
                            mitOrganization.Visible = False
                        Else
                            mitSwitchOrganization.Visible = True
                            mitOrganization.Visible = True
                        End If
                        mitChangePassword.Visible = False
                        mitOrganizationInformation.Visible = True
                        mitDatabaseManagement.Visible = True

                        mitMenu.Visible = True
                    Else
                        If CBool(CONFIG_HASHTABLE("Free Version")) And Not CBool(CONFIG_HASHTABLE("Demo")) Then
                            mitSwitchOrganization.Visible = False
                        Else
                            mitSwitchOrganization.Visible = True
                            ' The thresholds stack: alFinanceTool = 2 shows only the query, while
                            ' 4 or more shows both. These lines only ever turn items on, so below
                            ' a threshold an item keeps its earlier state.
                            If alFinanceTool >= 1 Then mitExchangeRateQuery.Visible = True
                            If alFinanceTool >= 4 Then mitExchangeRate.Visible = True
                        End If
                        mitChangePassword.Visible = True
                        mitOrganizationInformation.Visible = False
                        mitOrganization.Visible = False
                        mitDatabaseManagement.Visible = False
                    End If
                Else
                    mitSwitchOrganization.Visible = False
                    mitChangePassword.Visible = False
                    mitOrganizationInformation.Visible = False
                    mitOrganization.Visible = False
                    mitUser.Visible = False
                    mitDatabaseManagement.Visible = False

                    mitMenu.Visible = False
                    mitWebBrowser.Visible = False
                    rmnMasterData.Visible = False
                End If
            End If

        Else
            mitUserOption.Visible = False
            mlnUser.Visible = False
            mitSwitchOrganization.Visible = False
            mitChangePassword.Visible = False
            mitLogout.Visible = False
            mitOrganizationInformation.Visible = False
            mitOrganization.Visible = False
            mitUser.Visible = False
            mitDatabaseManagement.Visible = False

            mitMenu.Visible = False
            mitWebBrowser.Visible = False
            mitSupport.Visible = True

            ' Login is offered only once the program is ready; the setup and upgrade items below
            ' need a Windows administrator.
            If bProgramReady Then
                mitLogin.Visible = True
            Else
                mitLogin.Visible = False
            End If

            If bIsWindowsAdmin Then
                mitDatabaseSetup.Visible = True
                mitProgramUpgrade.Visible = True
                mlnSetup.Visible = True
            Else
                mitDatabaseSetup.Visible = False
                mitProgramUpgrade.Visible = False
                mlnSetup.Visible = False
            End If
        End If

        ' For example, when logged out with bProgramReady False, both items are hidden, so the
        ' separator is hidden as well.
        If mitLogin.Visible Or mitLogout.Visible Then
            mlnLogInOut.Visible = True
        Else
            mlnLogInOut.Visible = False
        End If

    End Sub

    Private Sub sbrFormAlreadyOpen(ByVal sFormText As String)
        ' The form text is passed through clsEagle.譯整段句子 before the fixed English suffix is added.
        MsgBox(clsEagle.譯整段句子(sFormText) & " already opened")
    End Sub

    Private Sub temp()

    End Sub

    Private Sub mdiBusinessSuite_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The caption shows the current size, for example "1024 x 768".
        Text = Width & " x " & Height
    End Sub

End Class
