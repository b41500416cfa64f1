''' <summary>
''' Checks the service buttons and the start-up status against the services list file and a process
''' named nwmedia started and stopped with sc. A listed name counts as installed, and a running
''' process as running. Each fact writes the list it needs, and Dispose stops the process and
''' deletes the list.
''' </summary>
Public Class ServiceTests
    Implements IDisposable

    Private ReadOnly form As New frmtorroTec()

    Public Sub Dispose() Implements IDisposable.Dispose
        Sc("stop nwmedia")
        WriteLines(ServicesFile)
    End Sub

    <Fact>
    Public Sub ServiceTellsWhetherItIsInstalledAndRunning()
        WriteLines(ServicesFile, "spooler")
        Click(form, "btnService_Click")
        Assert.Contains(" - Service is NOT Installed", Shown(form))
        ' The dll check stays disabled while the service is not installed.
        Assert.False(form.btnCheckdll.Enabled)

        WriteLines(ServicesFile, "spooler", "nwmedia")
        Sc("start nwmedia")
        Click(form, "btnService_Click")
        Assert.Contains(" - Service is Running", Shown(form))
        Assert.True(form.btnCheckdll.Enabled)
    End Sub

    <Fact>
    Public Sub StartAndStopSvcStartAndStopTheServiceProcess()
        WriteLines(ServicesFile, "nwmedia")
        Click(form, "btnStartStopSvc_Click")
        ' IsModuleRunning counts processes by name, so exactly one must exist after a start and
        ' none after the stop.
        Assert.Equal(1, IsModuleRunning())
        Assert.Equal("Stop svc", form.btnStartStopSvc.Text)

        Click(form, "btnStartStopSvc_Click")
        Assert.Equal(0, IsModuleRunning())
        Assert.Equal("Start svc", form.btnStartStopSvc.Text)
    End Sub

    <Fact>
    Public Sub StartStatusTellsAStoppedServiceFromAMissingOne()
        ' Listed but not started gives "stopped"; with the list deleted, the same load reports the
        ' service missing and offers to start it.
        WriteLines(ServicesFile, "nwmedia")
        LoadBehindSignIn(form)
        Assert.Contains(" - Service stopped", Shown(form))

        WriteLines(ServicesFile)
        LoadBehindSignIn(form)
        Assert.Contains(" - Service is NOT Installed", Shown(form))
        Assert.Equal("Start svc", form.btnStartStopSvc.Text)
    End Sub
End Class
