' Stand-in for the PCProxy COM server (DataController, DataTable, WatchDog). The tables are shared
' by every controller of the process and kept in the INI file the program reloads,
' Environment.SystemDirectory & "\nwmedia.ini": one [section] per _Tables member, index=value lines.
Imports System.IO
Imports System.Runtime.InteropServices
Imports PCProxyLib

Namespace PCProxy

    <ProgId("PCProxy.DataController")>
    Public Class DataController
        Implements PCProxyLib.DataController

        Private Shared ReadOnly IniFile As String = Environment.SystemDirectory & "\nwmedia.ini"
        Private Shared ReadOnly store As New Dictionary(Of String, Dictionary(Of String, String))
        Private Shared loaded As Boolean

        Public Sub New()
            SyncLock store
                If Not loaded Then
                    loaded = True
                    Load()
                End If
            End SyncLock
        End Sub

        Friend Shared Function Table(ByVal name As String) As Dictionary(Of String, String)
            SyncLock store
                If Not store.ContainsKey(name) Then store(name) = New Dictionary(Of String, String)
                Return store(name)
            End SyncLock
        End Function

        Public Function GetTable(ByVal aTableType As _Tables) As PCProxyLib.DataTable Implements IDataController.GetTable
            Return New DataTable(aTableType.ToString())
        End Function

        Public Function Load() As String Implements IDataController.Load
            Try
                Dim lines As String() = File.ReadAllLines(IniFile)
                SyncLock store
                    store.Clear()
                    Dim section As Dictionary(Of String, String) = Nothing
                    For Each line As String In lines
                        line = line.Trim()
                        If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                            section = Table(line.Substring(1, line.Length - 2))
                        ElseIf section IsNot Nothing AndAlso line.Contains("=") Then
                            Dim eq As Integer = line.IndexOf("="c)
                            section(line.Substring(0, eq)) = line.Substring(eq + 1)
                        End If
                    Next
                End SyncLock
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Public Function Save() As String Implements IDataController.Save
            Try
                Using writer As New StreamWriter(IniFile)
                    SyncLock store
                        For Each section In store
                            writer.WriteLine("[" & section.Key & "]")
                            For Each entry In section.Value
                                writer.WriteLine(entry.Key & "=" & entry.Value)
                            Next
                        Next
                    End SyncLock
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ' The stand-in is no redirector.
        Public Function IsRedirector() As Integer Implements IDataController.IsRedirector
            Return 0
        End Function
    End Class

    Public Class DataTable
        Implements PCProxyLib.DataTable

        Private ReadOnly name As String
        Private ReadOnly staged As New Dictionary(Of String, String)

        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Public Sub AddStringIdx(ByVal bIndex As String, ByVal bStr As String) Implements IDataTable.AddStringIdx
            staged(bIndex) = bStr
        End Sub

        Public Sub Commit() Implements IDataTable.Commit
            Dim target As Dictionary(Of String, String) = DataController.Table(name)
            SyncLock target
                For Each entry In staged
                    target(entry.Key) = entry.Value
                Next
            End SyncLock
            staged.Clear()
        End Sub

        Public Function GetString(ByVal bString As String) As String Implements IDataTable.GetString
            Dim value As String = Nothing
            DataController.Table(name).TryGetValue(bString, value)
            Return If(value, "")
        End Function
    End Class

    <ProgId("PCProxy.WatchDog")>
    Public Class WatchDog
        Implements PCProxyLib.WatchDog

        ' The watchdog service's name in the stand-in services list and process table.
        Public Const ServiceName As String = "nwmediawd"

        Public Function GetServiceStatus(ByRef pStartState As Integer, ByRef pCurrentState As Integer) As Integer Implements PCProxyLib.WatchDog.GetServiceStatus
            Dim listed As Boolean
            Try
                listed = IsServiceListed(ServiceName)
            Catch ex As IOException
                Return 0
            End Try
            pStartState = If(listed, 1, 0)
            pCurrentState = If(IsProcessRunning(ServiceName), 1, 0)
            Return 1
        End Function
    End Class

End Namespace
