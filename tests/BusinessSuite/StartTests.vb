Imports Business_Suite

''' <summary>
''' The program as its users start it: mdiBusinessSuite's window is created and its Load runs, in a fresh
''' program folder, against the SQL Server stand-in. Every window the start opens over it (a dialog or a
''' message box) is noted and closed again, so the start runs through to its end.
''' </summary>
<Collection("Business Suite forms")>
Public Class StartTests

    ''' <summary>Starts the program in folder sFolder and returns the names of the windows it opened, in order.</summary>
    Friend Shared Function fcnStart(ByVal sFolder As String, Optional ByVal actOnDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim alOpened As New List(Of String)
        Dim sOldFolder As String = Directory.GetCurrentDirectory()
        Directory.CreateDirectory(sFolder)
        Directory.SetCurrentDirectory(sFolder)
        Dim mdi As New mdiBusinessSuite
        Dim tmrWatch As New Timer With {.Interval = 200}
        AddHandler tmrWatch.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If frmOpen Is mdi OrElse frmOpen.MdiParent Is mdi OrElse frmOpen.Tag Is "seen" Then Continue For
                                          frmOpen.Tag = "seen"
                                          alOpened.Add(If(frmOpen.Name = "", frmOpen.Text, frmOpen.Name))
                                          If actOnDialog IsNot Nothing Then actOnDialog(frmOpen)
                                          frmOpen.Close()
                                      Next
                                  End Sub
        Try
            tmrWatch.Start()
            mdi.Show()
            Application.DoEvents()
        Finally
            tmrWatch.Stop()
            mdi.Close()
            mdi.Dispose()
            Directory.SetCurrentDirectory(sOldFolder)
        End Try
        Return alOpened
    End Function

    <Fact>
    Public Sub FirstStart_OpensDatabaseSetup_AndTheNextStartTheLogin()
        Environment.SetEnvironmentVariable("SA_PASSWORD", StandIn.SaPassword)
        Dim sServer As String = StandIn.ServerName
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "bs-start-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(sFolder, "config"))

        Dim alFirst As List(Of String) = fcnStart(sFolder)
        Assert.Contains("frmDatabaseSetup", alFirst)
        Assert.True(File.Exists(Path.Combine(sFolder, "Eagle", "Config.bin")))

        Dim alLater As List(Of String) = fcnStart(sFolder)
        Assert.Contains("frmLogin", alLater)
    End Sub

End Class
