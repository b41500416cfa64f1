Option Explicit On
Module Program

    ''' <summary>
    ''' The number of running processes named sProcessName, the filtering service's process.
    ''' </summary>
    Public Function IsModuleRunning() As Integer
        Return Process.GetProcessesByName(sProcessName).Length
    End Function

    Public Function GetDataController() As DataController
        Return CreateObject("PCProxy.DataController")
    End Function

    Public Function GetWatchDog() As WatchDog
        Return CreateObject("PCProxy.WatchDog")
    End Function

End Module
