' Shows an About dialog that fills its labels from assembly metadata, the caller-supplied
' rsVersion string and user, machine and operating system details, and can attach help tooltips to
' the form's controls. Logo and link clicks open product pages whose addresses are built from
' mdiBusinessSuite.DOMAIN, PRODUCT_ID and PRODUCT_VERSION; if the browser cannot start, a message
' shows the address instead. The Register button is shown only when the Client config entry is
' true. It sends a registration URL carrying hardware details and reports the server's
' pipe-separated reply. Closing the form, by OK or otherwise, removes its name from the shared
' FORM_OPEN_ARRAYLIST.
Imports NebulaClassLibrary
Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Local Variable "

    Dim clsNebula As New NebulaClass
    Dim clsEagle As New EagleClass
    Dim clsMDI As New clsMDIClass
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim sLine, sUpgradeInformation, urlIndexPage As String
    Dim aRegMsg() As String
    Dim ctlForm, ctlContainer As Control
    Dim htSI As Hashtable = New Hashtable
    Private StatusForm As New frmStatus
    ''' <summary>
    ''' Must be set before the form loads, because Load calls Trim on it; if it is Nothing, the
    ''' exception is caught there and the labels after infTitle stay unfilled.
    ''' </summary>
    Friend rsVersion As String

#End Region
    Private MDI As New mdiBusinessSuite

#Region "  Procedure for Form setting "

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Only controls whose exact type is listed in clsMDI.ContainerType are searched for children,
    ''' because Array.IndexOf compares Type objects for equality, so subclasses of a listed type are
    ''' not entered. ctlContainer is a class field shared by every recursion level, so don't read it
    ''' after the recursive call inside the loop body.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is looked up by form name and control name through clsMDI, then
            ' passed through clsEagle before it is set.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            'Search control which contain other control
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                'Recuresive loop
                For Each ctlContainer In ctlAllControl.Controls
                    'call itself with control which contain other control
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " Form Event "

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tooltips are attached only when the application-wide SHOW_TOOL_TIP flag is on.
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()
        Try
            Dim ati As New AssemblyInfo
            infTitle.Text = ati.Title
            infVersion.Text = rsVersion.Trim
            infCopyright.Text = ati.Copyright
            infSoftwareDescription.Text = ati.Description
            infUserName.Text = SystemInformation.UserName
            infComputerName.Text = SystemInformation.ComputerName
            infOSName.Text = clsNebula.取作業系統名稱
            infOSVersion.Text = clsNebula.取作業系統版本
            infNetwork.Text = SystemInformation.Network
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs whether or not the label filling failed.
        Call sbrDataGuard()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click

        ' With DOMAIN "d", PRODUCT_ID "7" and PRODUCT_VERSION "2", this gives
        ' d/?ProductID=7&Version=2.
        urlIndexPage = mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION

        Try
            System.Diagnostics.Process.Start(urlIndexPage)
            Exit Sub
        Catch ex As Exception
            ' The address is shown so the user can open it by hand.
            MsgBox("Error while open Web Browser, please visit '" & urlIndexPage & "' with other browser")
        End Try

    End Sub

    Private Sub lnkVisitNebula_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVisitNebula.LinkClicked
        urlIndexPage = mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION

        Try
            System.Diagnostics.Process.Start(urlIndexPage)
            Exit Sub
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & urlIndexPage & "' with other browser")
        End Try
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Same address as the logo link, with ChapterID=10 appended.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&ChapterID=10")
            Exit Sub
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&ChapterID=10' with other browser")
        End Try
    End Sub

    Private Sub lnkBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuy.LinkClicked
        Try
            ' Same address as the logo link, with ChapterID=17 appended.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&ChapterID=17")
            Exit Sub
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&ChapterID=17' with other browser")
        End Try
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' A fresh status form is created on each click and closed at the end of this handler.
        StatusForm = New frmStatus
        StatusForm.Show("Connecting to server...", "Status", msgType.Information)
        ' fxCreateRegisterURL builds the address here and again for the clipboard, and each call
        ' re-reads system information into htSI.
        aRegMsg = clsNebula.下載資料(fxCreateRegisterURL, True).Split(CChar("|"))
        Clipboard.SetDataObject(fxCreateRegisterURL)

        ' Only a three-field reply is acted on. "True|Done|x" shows "Done" as a success,
        ' "False|Denied|Reason" shows an error box with both lines, and any other field count only
        ' closes the status form.
        If UBound(aRegMsg) = 2 Then
            If CBool(aRegMsg(0)) Then
                StatusForm.Show(aRegMsg(1), "Register / Update", msgType.Success)
            Else
                MessageBox.Show(aRegMsg(1) & vbCrLf & aRegMsg(2), "Register / Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        StatusForm.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Form_Closing removes the name again, and ArrayList.Remove does nothing when the item is
        ' absent.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hardware fields are appended only when the version check with 4 passes and the read reports
    ''' SystemRead as true. Otherwise only ProductID and Version are sent.
    ''' </summary>
    Private Function fxCreateRegisterURL() As String
        Dim SB As New System.Text.StringBuilder
        With clsNebula
            If clsNebula.查作業系統大或等於(4) Then
                htSI = clsNebula.讀系統資料(True)
                StatusForm.Show("Reading System Information...", "Status", msgType.Information)

                ' Some keys are renamed on the way out: MoBoSerialNumber is sent as MoBoSeriesNo
                ' and SysIdentifyingNumber as SystemID. DeviceName comes from SystemInformation,
                ' not from htSI.
                If CBool(htSI("SystemRead")) Then
                    SB.Append("&CPUName=" & clsNebula.解字串為URL(CStr(htSI("CPUName"))))
                    SB.Append("&ProcessorID=" & clsNebula.解字串為URL(CStr(htSI("ProcessorID"))))
                    SB.Append("&MoBoSeriesNo=" & clsNebula.解字串為URL(CStr(htSI("MoBoSerialNumber"))))
                    SB.Append("&SystemVendor=" & clsNebula.解字串為URL(CStr(htSI("SysVendor"))))
                    SB.Append("&SystemName=" & clsNebula.解字串為URL(CStr(htSI("SysName"))))
                    SB.Append("&SystemID=" & clsNebula.解字串為URL(CStr(htSI("SysIdentifyingNumber"))))
                    SB.Append("&DeviceName=" & clsNebula.解字串為URL(SystemInformation.ComputerName))
                    SB.Append("&DeviceOrg=" & clsNebula.解字串為URL(CStr(htSI("Organization"))))
                    SB.Append("&UUID=" & clsNebula.解字串為URL(CStr(htSI("UUID"))))
                    SB.Append("&Action=Register")
                End If
            End If
        End With
        Return mdiBusinessSuite.DOMAIN & "/Register.aspx?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & SB.ToString
    End Function

    Private Sub sbrDataGuard()
        ' The config value is an Object, converted to Boolean at run time, so a missing or
        ' non-Boolean entry fails here on each load.
        btnRegister.Visible = mdiBusinessSuite.CONFIG_HASHTABLE("Client")
    End Sub


#End Region
End Class
