' Stand-in for the Inet ActiveX control (AxInetCtlsObjects.AxInet): OpenURL does a real HTTP GET
' through the default proxy (http_proxy) and returns the body. The control keeps no state.
Imports System.ComponentModel
Imports System.Net
Imports System.Windows.Forms

Namespace AxInetCtlsObjects

    Public Class AxInet
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Function OpenURL(ByVal url As String, ByVal dataType As Integer) As String
            Using client As New WebClient()
                Return client.DownloadString(url)
            End Using
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
