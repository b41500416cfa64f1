' Stand-in for the driver connector VXDCONNECTORLPLib.Connector (a device: a plain stand-in). The
' driver is alive while a process named nwmedia runs; it holds allow-all and the debug flag.
Namespace VXDCONNECTORLPLib

    Public Class Connector
        Private allowAll As Boolean
        Private debugMode As Integer

        Public Sub Action(ByVal code As Integer, ByRef p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer)
            Select Case code
                Case 124 ' check alive
                    If IsProcessRunning("nwmedia") Then p1 = 770
                Case 104 ' allow all
                    allowAll = True
                Case 102 ' remove all
                    allowAll = False
                Case 103 ' debug mode
                    debugMode = p1
                Case 145 ' check status: from the right, allow-all, block-all, active list,
                    ' filtering level, debug, href filtering, filtering mode
                    p1 = If(allowAll, 1, 0) + If(debugMode <> 0, 10000, 0)
            End Select
        End Sub
    End Class

End Namespace
