Imports System.IO

Public Class LspTests
    Implements IDisposable

    ''' <summary>
    ''' Catalog lines are "name,id"; Base is the plain TCP/IP provider, and Other is a layered entry
    ''' that does not start with the product prefix.
    ''' </summary>
    Private Const Base As String = "MSAFD Tcpip [TCP/IP],1001"
    Private Const Other As String = "Other LSP over [MSAFD Tcpip [TCP/IP]],3001"
    Private ReadOnly form As New frmtorroTec()

    Public Sub Dispose() Implements IDisposable.Dispose
        WriteLines(CatalogFile)
    End Sub

    ''' <summary>
    ''' Product entries are the catalog lines starting "Tornelia ", both the plain and the x64 ones.
    ''' </summary>
    Private Function ProductEntries() As String()
        Return File.ReadAllLines(CatalogFile).Where(Function(line) line.StartsWith("Tornelia ")).ToArray()
    End Function

    <Fact>
    Public Sub DoProcessRunsTheCommandWithOrWithoutArguments()
        Dim marker As String = Path.Combine(Path.GetTempPath(), "doprocess-" & Guid.NewGuid().ToString("N"))
        ' touch creating the marker shows the arguments reach the command; with no command at all,
        ' DoProcess returns False.
        Assert.True(DoProcess("", ProcessWindowStyle.Normal, 30000, "touch", marker))
        Assert.True(File.Exists(marker))
        File.Delete(marker)
        Assert.True(DoProcess("", ProcessWindowStyle.Normal, 30000, "true", ""))
        Assert.True(DoProcess("true", ProcessWindowStyle.Normal, 30000))
        Assert.False(DoProcess("", ProcessWindowStyle.Normal, 30000))
    End Sub

    <Fact>
    Public Sub ListLspsShowsLayeredEntriesAndConflicts()
        ' Only the layered entry is listed, as "name : id" ("…,2001" gives "… : 2001"); the base
        ' line is left out.
        WriteLines(CatalogFile, Base, "Tornelia LSP over [MSAFD Tcpip [TCP/IP]],2001")
        Click(form, "btnLSP_Click")
        Assert.Equal(New String() {"Tornelia LSP over [MSAFD Tcpip [TCP/IP]] : 2001"}, form.lstResults.Items.Cast(Of String).ToArray())

        form.lstResults.Items.Clear()
        WriteLines(CatalogFile, Base, Other)
        Click(form, "btnLSP_Click")
        ' With only another vendor's layer, the list adds that the product LSP is missing and
        ' suspects a conflict.
        Assert.Equal(New String() {"Other LSP over [MSAFD Tcpip [TCP/IP]] : 3001", "LSP not installed", "suspect LSP conflict"}, form.lstResults.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub RegLspAndRegLsp64RemoveAndAddTheProductEntries()
        ' Reinstall first, so both sets of entries exist. Each Reg button removes its set when
        ' registered and adds it back otherwise, its caption then offering the opposite action.
        Click(form, "btnReinstall_Click")
        Click(form, "btnRegLSP_Click")
        Assert.Equal("Reg LSP", form.btnRegLSP.Text)
        Assert.All(ProductEntries(), Sub(entry) Assert.Contains(" x64 over ", entry))
        Click(form, "btnRegLSP64_Click")
        Assert.Equal("Reg LSP64", form.btnRegLSP64.Text)
        Assert.Empty(ProductEntries())

        Click(form, "btnRegLSP_Click")
        Assert.Equal("Unreg LSP", form.btnRegLSP.Text)
        Assert.All(ProductEntries(), Sub(entry) Assert.DoesNotContain(" x64 ", entry))
        Click(form, "btnRegLSP64_Click")
        Assert.Equal("Unreg LSP64", form.btnRegLSP64.Text)
        ' Both sets back: two plain entries plus two x64 entries.
        Assert.Equal(4, ProductEntries().Length)
    End Sub

    <Fact>
    Public Sub ResetWinsockClearsEveryLayeredEntry()
        WriteLines(CatalogFile, Base, Other)
        Click(form, "btnReinstall_Click")
        ' Reset removes every layered entry, the other vendor's included, leaving only the base
        ' provider.
        Click(form, "btnCleanWinsock_Click")
        Assert.Equal(New String() {Base}, File.ReadAllLines(CatalogFile))
    End Sub

    <Fact>
    Public Sub ReinstallAddsTheProductEntriesAgain()
        ' Starting from the base provider alone, Reinstall adds two plain and two x64 product
        ' entries.
        WriteLines(CatalogFile, Base)
        Click(form, "btnReinstall_Click")
        Assert.Equal(2, ProductEntries().Count(Function(entry) entry.StartsWith("Tornelia LSP over ")))
        Assert.Equal(2, ProductEntries().Count(Function(entry) entry.StartsWith("Tornelia LSP x64 over ")))
    End Sub
End Class
