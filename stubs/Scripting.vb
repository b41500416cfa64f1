' Stand-in for Scripting.FileSystemObject: paths and drives of this machine through System.IO.
Imports System.IO

Namespace Scripting

    Public Class FileSystemObject
        Public Function GetAbsolutePathName(ByVal path As String) As String
            Return System.IO.Path.GetFullPath(path)
        End Function

        Public Function GetDriveName(ByVal path As String) As String
            Return System.IO.Path.GetPathRoot(path)
        End Function

        Public Function GetDrive(ByVal name As String) As Drive
            Return New Drive(New DriveInfo(name))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly info As DriveInfo

        Public Sub New(ByVal info As DriveInfo)
            Me.info = info
        End Sub

        ' The FileSystemObject numbering: 0 unknown, 1 removable, 2 fixed, 3 network, 4 CD-ROM,
        ' 5 RAM disk.
        Public ReadOnly Property DriveType As Integer
            Get
                Select Case info.DriveType
                    Case IO.DriveType.Removable : Return 1
                    Case IO.DriveType.Fixed : Return 2
                    Case IO.DriveType.Network : Return 3
                    Case IO.DriveType.CDRom : Return 4
                    Case IO.DriveType.Ram : Return 5
                    Case Else : Return 0
                End Select
            End Get
        End Property

        ' This machine's drives have no volume serial number: the size the volume was made with
        ' stands in for it, fixed for the drive like a serial number.
        Public ReadOnly Property SerialNumber As Integer
            Get
                Return CInt((info.TotalSize \ 1024) Mod Integer.MaxValue)
            End Get
        End Property
    End Class

End Namespace
