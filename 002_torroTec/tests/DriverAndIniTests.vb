Imports System.IO

''' <summary>
''' xUnit makes a new instance, and so a new form, for each fact, so the constructor's setup and
''' Dispose's cleanup wrap every test in this class.
''' </summary>
Public Class DriverAndIniTests
    Implements IDisposable

    Private ReadOnly form As New frmtorroTec()

    Public Sub New()
        ' Both names are listed: nwmedia for the filtering service and nwmediawd, the name
        ' WatchDog.GetServiceStatus looks up, so the watchdog counts as installed but, with no
        ' such process started, not running.
        WriteLines(ServicesFile, "nwmedia", "nwmediawd")
        ' With no lines WriteLines deletes the file, so no .dat file left by another fact is
        ' present when the INI is loaded below.
        WriteLines(DatFile)
        WriteLines(IniFile, "[Table_Dlltoload]", "dlltoload=C:\Windows\system32\nwmedia.dll")
        Click(form, "btnLoadINI_Click")
        ' Loading the INI adds lines to the list, so it is cleared here to leave each fact only
        ' the lines its own clicks produce.
        form.lstResults.Items.Clear()
        ' Started last, after the INI is loaded: Connector answers the alive check with 770 only
        ' while a process named nwmedia runs.
        Sc("start nwmedia")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the process before deleting the files; the tests share these files and run one at
        ' a time.
        Sc("stop nwmedia")
        WriteLines(ServicesFile)
        WriteLines(IniFile)
    End Sub

    <Fact>
    Public Sub StartStatusListsTheDllAndThatItIsAlive()
        ' No user is given, so the login dialog is cancelled; the start-up status still lists the
        ' dll from the INI and that it is alive.
        LoadBehindSignIn(form)
        Assert.Contains(" - C:\Windows\system32\nwmedia.dll", Shown(form))
        Assert.Contains(" - dll is Alive", Shown(form))
        Assert.Equal("Stop svc", form.btnStartStopSvc.Text)

        ' An empty dlltoload value, once reloaded, makes the next Load set Nodll and offer to
        ' restore the dll.
        WriteLines(IniFile, "[Table_Dlltoload]", "dlltoload=")
        Click(form, "btnLoadINI_Click")
        LoadBehindSignIn(form)
        Assert.True(form.Nodll)
        Assert.Equal("Restore dll", form.btnRemovedll.Text)
    End Sub

    <Fact>
    Public Sub CheckDllListsWatchdogDllAndStatus()
        ' WD is installed but not running because only nwmedia was started; allow-all and
        ' block-all read 0 because nothing in this fact has switched them on.
        Click(form, "btnCheckdll_Click")
        Dim shownLines As String = Shown(form)
        Assert.Contains(" - WD installed", shownLines)
        Assert.Contains(" - WD is not running", shownLines)
        Assert.Contains(" - C:\Windows\system32\nwmedia.dll", shownLines)
        Assert.Contains(" - dll is Alive", shownLines)
        Assert.Contains(" - Allow All 0", shownLines)
        Assert.Contains(" - Block All 0", shownLines)

        ' With the process stopped and the list deleted, the same check reports neither the
        ' watchdog nor a responding dll.
        Sc("stop nwmedia")
        WriteLines(ServicesFile)
        form.lstResults.Items.Clear()
        Click(form, "btnCheckdll_Click")
        Assert.Contains(" - no WD installed", Shown(form))
        Assert.Contains(" - dll not responding", Shown(form))
    End Sub

    <Fact>
    Public Sub OpenAndBlockDllToggleAllowAll()
        ' The button toggles: the first click opens the dll (allow-all becomes 1), the second
        ' blocks it again (back to 0).
        Click(form, "btnOpenClosedll_Click")
        Assert.Equal("Block dll", form.btnOpenClosedll.Text)
        Click(form, "btnCheckdll_Click")
        Assert.Contains(" - Allow All 1", Shown(form))

        form.lstResults.Items.Clear()
        Click(form, "btnOpenClosedll_Click")
        Assert.Equal("Open dll", form.btnOpenClosedll.Text)
        Click(form, "btnCheckdll_Click")
        Assert.Contains(" - Allow All 0", Shown(form))
    End Sub

    <Fact>
    Public Sub RemoveAndRestoreDllRewriteTheIniEntry()
        ' Remove empties the INI entry and reloads. Restore then writes
        ' C:\Windows\system32\nwmedia.dll back as %windir%\system32\nwmedia.dll.
        Click(form, "btnRemovedll_Click")
        Assert.Contains("dlltoload=", File.ReadAllLines(IniFile))
        Assert.Contains(" - dll removed", Shown(form))
        Assert.Contains(" - INI file reloaded ", Shown(form))
        Assert.Equal("Restore dll", form.btnRemovedll.Text)

        Click(form, "btnRemovedll_Click")
        Assert.Contains("dlltoload=%windir%\system32\nwmedia.dll", File.ReadAllLines(IniFile))
        Assert.Contains(" - dll restored", Shown(form))
        Assert.Equal("Remove dll", form.btnRemovedll.Text)
    End Sub

    <Fact>
    Public Sub LoadIniCopiesTheDatFileAndReloads()
        ' Loading copies the .dat entries into use: the check then shows the D:\ path. The .dat
        ' file is deleted at once so the second load finds none.
        WriteLines(DatFile, "[Table_Dlltoload]", "dlltoload=D:\nwmedia.dll")
        Click(form, "btnLoadINI_Click")
        WriteLines(DatFile)
        Assert.Contains(" - INI file reloaded ", Shown(form))
        Click(form, "btnCheckdll_Click")
        Assert.Contains(" - D:\nwmedia.dll", Shown(form))

        ' With neither file present, the load reports an error instead of a reload.
        WriteLines(IniFile)
        Click(form, "btnLoadINI_Click")
        Assert.Contains(" - Error loading: ", Shown(form))
    End Sub
End Class
