Imports System.IO

Public Class ListTests
    Private ReadOnly form As New frmtorroTec()

    <Fact>
    Public Sub ReportWritesTheListToTheCommonAppDataFolder()
        ' A fresh folder under the temp path stands in for ProgramData; the report writes to its
        ' cydeTo subfolder, and the environment change holds for the whole process.
        Dim programData As String = Path.Combine(Path.GetTempPath(), "programdata-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(programData, "cydeTo"))
        Environment.SetEnvironmentVariable("ProgramData", programData)
        form.lstResults.Items.AddRange(New String() {"first line", "second line"})
        Click(form, "btnReport_Click")
        ' One file line per list item, in list order.
        Assert.Equal(New String() {"first line", "second line"}, File.ReadAllLines(Path.Combine(programData, "cydeTo", "_OutError.txt")))
        Directory.Delete(programData, True)
    End Sub

    <Fact>
    Public Sub VersionsListsTheProductVersionOfEachFile()
        Dim versioned As String = GetType(FactAttribute).Assembly.Location
        ' The xUnit assembly is copied in because it carries a known product version; no
        ' cydeTo.exe is present, so that row reads Error.
        File.Copy(versioned, "/System32/nwmedia.dll", True)
        LoadBehindSignIn(form)
        Click(form, "btnVersions_Click")
        File.Delete("/System32/nwmedia.dll")
        Assert.Contains(" - cydeTo.exe: Error", Shown(form))
        ' Shown joins rows with vbLf, so the trailing vbLf proves the version ends its row.
        Assert.Contains(" - nwmedia.dll: " & FileVersionInfo.GetVersionInfo(versioned).ProductVersion & vbLf, Shown(form))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheList()
        form.lstResults.Items.Add("a line")
        Click(form, "btnClear_Click")
        Assert.Empty(form.lstResults.Items)
    End Sub

    <Fact>
    Public Sub CleanCutsAtTheFirstNulAndTrims()
        ' "  C:\Data" & Chr(0) & "rest   " keeps only what comes before the NUL, trimmed:
        ' "C:\Data".
        Assert.Equal("C:\Data", Clean("  C:\Data" & Chr(0) & "rest   "))
        Assert.Equal("a b", Clean(" a b "))
    End Sub
End Class
