' Stand-in for WMI: GetObject("winmgmts:") answers Win32_Service queries from the stand-in services
' list (see StandInFiles). Being in the global namespace, this GetObject is found before
' Microsoft.VisualBasic.Interaction.GetObject; every other call hands on to that one.
Imports System.IO
Imports System.Text.RegularExpressions

Public Module Wmi
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName = "winmgmts:" AndAlso [Class] Is Nothing Then Return New WmiServices()
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module

Public Class WmiServices
    Public Function ExecQuery(ByVal wql As String) As IEnumerable(Of WmiService)
        Dim query As Match = Regex.Match(wql, "^Select Name from Win32_Service where Name = '([^']*)'$", RegexOptions.IgnoreCase)
        If Not query.Success Then Throw New NotSupportedException(wql)
        Dim name As String = query.Groups(1).Value
        If File.Exists(ServicesFile) AndAlso IsServiceListed(name) Then Return {New WmiService(name)}
        Return New WmiService() {}
    End Function
End Class

Public Class WmiService
    Public ReadOnly Property Name As String

    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub
End Class
