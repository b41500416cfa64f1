' The stand-in Windows folder and the data files the stand-ins keep there (see README).
Imports System.IO

Friend Module StandInFiles
    Friend Const SystemFolder As String = "/System32/"
    ' One installed service name a line.
    Friend Const ServicesFile As String = SystemFolder & "services.txt"
    ' The Winsock catalog: one entry a line, "name,id".
    Friend Const CatalogFile As String = SystemFolder & "winsock_catalog.txt"

    Friend Function IsServiceListed(ByVal name As String) As Boolean
        For Each line As String In File.ReadAllLines(ServicesFile)
            If String.Equals(line.Trim(), name, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Friend Function IsProcessRunning(ByVal name As String) As Boolean
        Return Process.GetProcessesByName(name).Length > 0
    End Function
End Module
