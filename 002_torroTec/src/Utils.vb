' Gathers Win32 declarations, structures and constants together with helpers that start a process,
' read a file's product version, build Windows, system and special-folder paths, detect a 64-bit
' OS and derive a numeric code from a drive serial number and the clock. Most helpers catch their
' own errors and signal failure through a return value such as False, "" or "Error", leaving the
' message in the shared LastError string. GetSysDir, GetSysDir64 and GetWindowsDir each read the
' machine-level windir variable, and Is64BitOS builds on GetWindowsDir. SetOrgCode passes its sum
' to MakeCode, and GetSpecialFolderByCLSID passes the raw API buffer through Clean.
Option Explicit On 
Module Utils
    ' for 32 bit processor
    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    ''' <summary>
    ''' Handles and pointers come back as Integer, and the STARTUPINFO passed in needs cb set to its
    ''' structure size before the call, as the Win32 API requires.
    ''' </summary>
    Public Declare Function CreateProcess Lib "kernel32" Alias "CreateProcessA" (ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByRef lpProcessAttributes As SECURITY_ATTRIBUTES, ByRef lpThreadAttributes As SECURITY_ATTRIBUTES, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByRef lpEnvironment As Object, ByVal lpCurrentDirectory As String, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Integer
    Public Declare Function TerminateProcess Lib "kernel32" (ByVal hProcess As Integer, ByVal uExitCode As Integer) As Integer
    ''' <summary>
    ''' CSIDL value for the all-users application data folder, suitable as the argument to
    ''' GetSpecialFolderByCLSID.
    ''' </summary>
    Public Const CSIDL_COMMON_APPDATA = (&H23)
    Public Const NWMEDIA_SERVICE As String = "nwmedia"

    ''' <summary>
    ''' The ByVal String buffer is marshalled as ANSI and copied back after the call, so the caller
    ''' has to pass a string already padded to at least MAX_PATH characters.
    ''' </summary>
    Private Declare Function SHELL32_GetFolderPath Lib "shell32.dll" Alias "SHGetFolderPathA" _
(ByVal hwndOwner As Integer, _
     ByVal nFolder As Integer, _
     ByVal hToken As Integer, _
     ByVal dwFlags As Integer, _
     ByVal lpszPath As String) As Integer

    ''' <summary>
    ''' nSize is in/out: it carries the buffer length in and the length written back out.
    ''' </summary>
    Public Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer
    Public Declare Sub ExitProcess Lib "kernel32" (ByVal uExitCode As Integer)

    Public Declare Function GetFileVersionInfo Lib "version.dll" Alias "GetFileVersionInfoA" (ByVal lptstrFilename As String, ByVal dwHandle As Integer, ByVal dwLen As Integer, ByRef lpData As Object) As Integer
    Public Declare Function GetFileVersionInfoSize Lib "version.dll" Alias "GetFileVersionInfoSizeA" (ByVal lptstrFilename As String, ByRef lpdwHandle As Integer) As Integer

    Public Structure FILEINFO
        Public CompanyName As String
        Public FileDescription As String
        Public FileVersion As String
        Public InternalName As String
        Public LegalCopyright As String
        Public OriginalFileName As String
        Public ProductName As String
        Public ProductVersion As String
    End Structure
    Declare Function GetVersion Lib "kernel32" Alias "GetVersion" () As Integer
    Declare Sub MoveMemory Lib "kernel32" Alias "RtlMoveMemory" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef dest As String, ByVal Source As Integer, ByVal Length As Integer)
    Declare Function lstrcpy Lib "kernel32" Alias "lstrcpyA" (ByVal lpString As String, ByVal lpString2 As Integer) As Integer
    ''' <summary>
    ''' pBlock must hold the block filled by GetFileVersionInfo; lplpBuffer receives a pointer into
    ''' it, which MoveMemory or lstrcpy can then copy into a string.
    ''' </summary>
    Declare Function VerQueryValue Lib "Version.dll" Alias "VerQueryValueA" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef pBlock As String, ByVal lpSubBlock As String, ByRef lplpBuffer As Integer, ByRef puLen As Integer) As Integer
    Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Destination As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Source As String, ByVal Length As Integer)
    Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
    Declare Function SetCurrentDirectory Lib "kernel32" Alias "SetCurrentDirectoryA" (ByVal lpPathName As String) As Integer
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Declare Function WinExec Lib "kernel32" (ByVal lpCmdLine As String, ByVal nCmdShow As Integer) As Integer
    ''' <summary>
    ''' Module-wide OSVERSIONINFO meant for GetVersionEx; its dwOSVersionInfoSize has to be set to
    ''' the structure size before that call.
    ''' </summary>
    Public OS As OSVERSIONINFO
    Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Declare Function GetKeyboardLayout Lib "user32" (ByVal dwLayout As Integer) As Integer
    Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Declare Function GetInstalledLSPs Lib "InstallDLL2.dll" (ByVal pData As String, ByVal iDatasize As Short) As Short
    ''' <summary>
    ''' Created on first access to the module, so any use of Utils instantiates this COM object, and
    ''' a failure to create it makes that first access fail.
    ''' </summary>
    Public ovxdLP As New VXDCONNECTORLPLib.Connector


    '++++++++++++++++++++++++++++++++++++++++++++++++++
    'Return Values
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Enum VersionReturnValue
        ''' <summary>
        ''' Numbering starts at 1, so an unset value of 0 matches neither member.
        ''' </summary>
        eOK = 1
        eNoVersion = 2
    End Enum


    ''' <summary>
    ''' The codes run in sequence from 100 to 145; IO_CONTROL_CYDETO_CHECKALIVE fills slot 124 in
    ''' hex, and it and IO_CONTROL_CYDETO_CHECKSTATUS carry no As Short, so they are typed Integer.
    ''' </summary>
    Public Const IO_CONTROL_CODE_ADD_IPADDR As Short = 100
    Public Const IO_CONTROL_CODE_REMOVE As Short = 101
    Public Const IO_CONTROL_CODE_REMOVE_ALL As Short = 102
    Public Const IO_CONTROL_CODE_DEBUG_MODE As Short = 103
    Public Const IO_CONTROL_CODE_ALLOW_ALL As Short = 104
    Public Const IO_CONTROL_CODE_LIST_ALL As Short = 105
    Public Const IO_CONTROL_SET_PROXY As Short = 106
    Public Const IO_CONTROL_ADD_PROTOCOL_AND_PORT As Short = 107
    Public Const IO_CONTROL_HEARTBIT As Short = 108
    Public Const IO_CONTROL_ADD_URL As Short = 109
    Public Const IO_CONTROL_FILTER_BY As Short = 110
    Public Const IO_CONTROL_ENABLE_URL As Short = 111
    Public Const IO_CONTROL_DISABLE_URL As Short = 112
    Public Const IO_CONTROL_BLOCK_DRIVER As Short = 113
    Public Const IO_CONTROL_SET_ACTIVE_LIST As Short = 114
    Public Const IO_CONTROL_REPLACE_MODE As Short = 115
    Public Const IO_CONTROL_REMOVE_PROTOCOL_AND_PORT As Short = 116
    Public Const IO_CONTROL_ADD_REG_PORT As Short = 117
    Public Const IO_CONTROL_ADD_REG_IP As Short = 118
    Public Const IO_CONTROL_CLEAN_REG_IP As Short = 119
    Public Const IO_CONTROL_CLEAN_REG_PORT As Short = 120
    Public Const IO_CONTROL_CYDETO_SHUTDOWN As Short = 121
    Public Const IO_CONTROL_CODE_SEND_MSG As Short = 122
    Public Const IO_CONTROL_ALLOW_ALL_AND_REPORT As Short = 123
    Public Const IO_CONTROL_CYDETO_CHECKALIVE = &H7C
    Public Const IO_CONTROL_ENUMERATE_ADAPTERS As Short = 125
    Public Const IO_CONTROL_SAFELINE_SIGNATURE As Short = 126
    Public Const IO_CONTROL_REPORT_VISITED_SITES As Short = 127
    Public Const IO_CONTROL_SET_USERID As Short = 128
    Public Const IO_CONTROL_DRIVER_INITIALIZED As Short = 129
    Public Const IO_CONTROL_UNBLOCK_DRIVER As Short = 130
    Public Const IO_CONTROL_REPORT_ONLY As Short = 131
    Public Const IO_CONTROL_BLOCK_OFFENDING_PAGE As Short = 132
    Public Const IO_CONTROL_BLOCK_OFFENDING_BLOC As Short = 133
    Public Const IO_CONTROL_INIT As Short = 134
    Public Const IO_CONTROL_DELETE_INFO_DLL As Short = 135
    Public Const IO_CONTROL_SHOW_QUEUE As Short = 136
    Public Const IO_CONTROL_LIST_URL_FROM_LSP As Short = 137
    Public Const IO_CONTROL_CONTENT_FILTERING_LEVEL As Short = 138
    Public Const IO_CONTROL_CONTENT_FILTERING As Short = 139
    Public Const IO_CONTROL_BLOCK_MMS As Short = 140
    Public Const IO_CONTROL_HREF_FILTERING As Short = 141
    Public Const IO_CONTROL_SET_GLOBAL_KEY As Short = 142
    Public Const IO_CONTROL_CHECK_GLOBAL_KEY As Short = 143
    Public Const IO_CONTROL_WRITE_BLOCKED_ADDRESSES As Short = 144
    Public Const IO_CONTROL_CYDETO_CHECKSTATUS = 145

    Public Const CHECK_ALIVE As Short = 770

    Public Const TH32CS_SNAPPROCESS As Integer = &H2

    Public Const sProcessName As String = NWMEDIA_SERVICE

    Public Const STARTF_USESHOWWINDOW = &H1
    Public Const SW_SHOWNORMAL As Short = 1

    Public Const NORMAL_PRIORITY_CLASS = &H20

    ''' <summary>
    ''' Windows 95, 98 and Me share major 4 and differ only by minor 0, 10 and 90; NT 4.0 is also
    ''' 4.0, the same pair as 95, so the platform id is needed to tell them apart.
    ''' </summary>
    Public Const Windows_95_MAJ As Short = 4
    Public Const Windows_98_MAJ As Short = 4
    Public Const Windows_Me_MAJ As Short = 4
    Public Const Windows_9x_Me_MAJ As Short = 4
    Public Const Windows_NT_3_51_MAJ As Short = 3
    Public Const Windows_NT_4_0_MAJ As Short = 4
    Public Const Windows_2000_MAJ As Short = 5
    Public Const Windows_XP_MAJ As Short = 5

    Public Const Windows_95_MIN As Short = 0
    Public Const Windows_98_MIN As Short = 10
    Public Const Windows_Me_MIN As Short = 90
    Public Const Windows_NT_3_51_MIN As Short = 51
    Public Const Windows_NT_4_0_MIN As Short = 0
    Public Const Windows_2000_MIN As Short = 0
    Public Const Windows_XP_MIN As Short = 1

    Public Const VFT2_UNKNOWN = &H0
    Public Const VOS_DOS_WINDOWS16 = &H10001
    Public Const VOS_DOS_WINDOWS32 = &H10004
    Public Const VOS_NT = &H40000
    Public Const VOS_NT_WINDOWS32 = &H40004
    Public Const VOS_OS216 = &H20000
    Public Const VOS_OS216_PM16 = &H20002
    Public Const VOS_OS232 = &H30000
    Public Const VOS_OS232_PM32 = &H30003
    Public Const VOS_UNKNOWN = &H0
    Public Const VFT_APP = &H1
    Public Const VFT_DLL = &H2
    Public Const VFT_DRV = &H3
    Public Const VFT_FONT = &H4
    Public Const VFT_STATIC_LIB = &H7
    Public Const VFT_UNKNOWN = &H0
    Public Const VFT_VXD = &H5

    Public Const VFT2_DRV_COMM = &HA
    Public Const VFT2_DRV_DISPLAY = &H4
    Public Const VFT2_DRV_INPUTMETHOD = &HB
    Public Const VFT2_DRV_INSTALLABLE = &H8
    Public Const VFT2_DRV_KEYBOARD = &H2
    Public Const VFT2_DRV_LANGUAGE = &H3
    Public Const VFT2_DRV_MOUSE = &H5
    Public Const VFT2_DRV_NETWORK = &H6
    Public Const VFT2_DRV_PRINTER = &H1
    Public Const VFT2_DRV_SOUND = &H9
    Public Const VFT2_DRV_SYSTEM = &H7
    Public Const VFT2_FONT_RASTER = &H1
    Public Const VFT2_FONT_TRUETYPE = &H3
    Public Const VFT2_FONT_VECTOR = &H2
    Public Const VS_FF_DEBUG = &H1
    Public Const VS_FF_INFOINFERRED = &H10
    Public Const VS_FF_PATCHED = &H4
    Public Const VS_FF_PRERELEASE = &H2
    Public Const VS_FF_PublicBUILD = &H8
    Public Const VS_FF_PRIVATEBUILD As Short = &H8
    Public Const VS_FF_SPECIALBUILD = &H20
    Public Const VS_FFI_FILEFLAGSMASK = &H3F
    Public Const VS_FFI_SIGNATURE = &HFEEF04BD
    Public Const VS_FFI_STRUCVERSION = &H10000

    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Const SW_NORMAL As Short = 1
    Public Const SW_HIDE As Short = 0
    Public Const SW_MAXIMIZE As Short = 3
    Public Const SW_RESTORE As Short = 9

    Public Const HWND_TOP As Short = 0
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const SWP_NOMOVE = &H2
    Public Const SWP_NOSIZE = &H1

    Public Structure STARTUPINFO
        Dim cb As Integer
        Dim lpReserved As String
        Dim lpDesktop As String
        Dim lpTitle As String
        Dim dwX As Integer
        Dim dwY As Integer
        Dim dwXSize As Integer
        Dim dwYSize As Integer
        Dim dwXCountChars As Integer
        Dim dwYCountChars As Integer
        Dim dwFillAttribute As Integer
        Dim dwFlags As Integer
        Dim wShowWindow As Short
        Dim cbReserved2 As Short
        Dim lpReserved2 As Integer
        Dim hStdInput As Integer
        Dim hStdOutput As Integer
        Dim hStdError As Integer
    End Structure
    Public Structure PROCESS_INFORMATION
        Dim hProcess As Integer
        Dim hThread As Integer
        Dim dwProcessId As Integer
        Dim dwThreadId As Integer
    End Structure
    ''' <summary>
    ''' bInheritHandle is a Boolean, which .NET marshals as a 4-byte Win32 BOOL inside a structure.
    ''' </summary>
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Boolean
    End Structure
    Public gl_Username As String
    Public gl_Password As String

    Public Structure VS_FIXEDFILEINFO
        Dim dwSignature As Integer
        Dim dwStrucVersion As Integer
        Dim dwFileVersionMS As Integer
        Dim dwFileVersionLS As Integer
        Dim dwProductVersionMS As Integer
        Dim dwProductVersionLS As Integer
        Dim dwFileFlagsMask As Integer
        Dim dwFileFlags As Integer
        Dim dwFileOS As Integer
        Dim dwFileType As Integer
        Dim dwFileSubtype As Integer
        Dim dwFileDateMS As Integer
        Dim dwFileDateLS As Integer
    End Structure

    Public Structure VersionInformationType
        Dim FileFlags As String
        Dim StructureVersion As String
        Dim FileVersion As String
        Dim ProductVersion As String
        Dim TargetOperatingSystem As String
        Dim FileType As String
        Dim FileSubtype As String
    End Structure

    ''' <summary>
    ''' Mode and format values used with the Scripting FileSystemObject text-file methods.
    ''' </summary>
    Public Const ForReading As Short = 1, ForWriting As Short = 2, ForAppending As Short = 8
    Public Const TristateUseDefault As Short = -2
    ''' <summary>
    ''' The helpers here write it only on failure and never reset it, so it should be read right
    ''' after a failed call, before it can go stale.
    ''' </summary>
    Public LastError As String

    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        ''' <summary>
        ''' The fixed 128-element array matches the inline service-pack buffer that the ANSI
        ''' GetVersionExA fills.
        ''' </summary>
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=128)> Public szCSDVersion() As Char
    End Structure

    ''' <summary>
    ''' TheCmd is run with TheArgs, which may be empty, whenever TheCmd is non-empty. Otherwise
    ''' strCmd is run as a file name with no arguments. Returns True once the process has started,
    ''' even if the wait times out. A failure to start returns False and sets LastError.
    ''' </summary>
    Public Function DoProcess(ByRef strCmd As String, ByRef ShowWindow As System.Diagnostics.ProcessWindowStyle, ByVal valWait_msec As Long, Optional ByVal TheCmd As String = "", Optional ByVal TheArgs As String = "") As Boolean
        ' Any exception from Start, for example a missing file, jumps to ProcessError.
        On Error GoTo ProcessError
        Dim oProcess As New System.Diagnostics.Process()
        Dim strFileName As String

        DoProcess = False
        strFileName = strCmd

        ' A non-empty TheCmd takes precedence, and strCmd is then ignored entirely.
        If TheCmd <> "" Then
            oProcess.StartInfo.FileName = TheCmd
            oProcess.StartInfo.Arguments = TheArgs
        Else
            oProcess.StartInfo.FileName = strCmd
            oProcess.StartInfo.Arguments = ""
        End If

        oProcess.StartInfo.WindowStyle = ShowWindow
        oProcess.Start()

        ' WaitForExit's result is discarded, and a wait of zero or less returns right after
        ' starting.
        If valWait_msec > 0 Then oProcess.WaitForExit(valWait_msec)

        ' Close only frees this Process object's resources; the started program keeps running.
        oProcess.Close()

        DoProcess = True
ProcessEnd:
        Exit Function

ProcessError:
        ' Err.Description holds the message of the exception that was caught.
        LastError = Err.Description
        DoProcess = False
        Resume ProcessEnd
    End Function

    Public Function GetFileVersionInformation(ByRef pstrFileName As String) As String

        'This function uses the FileVersionInfo object in the
        'Net Framework to determine file version information.

        Try
            'Get your info with one simple line of code
            Dim oFvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(pstrFileName)
            'Save the version info as a string
            GetFileVersionInformation = oFvi.ProductVersion
        Catch
            ' A missing or unreadable file ends up here, and callers receive the literal "Error"
            ' instead of a version string.
            LastError = Err.Description
            GetFileVersionInformation = "Error"
        End Try
    End Function

    Public Function GetSysDir() As String

        Try
            ' Machine scope reads the system-wide setting rather than this process's environment;
            ' if windir is absent there, the Nothing concatenates as empty and the result is just
            ' "\System32".
            Return (Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + "\System32")
        Catch ex As Exception
            GetSysDir = ""
            LastError = Err.Description
        End Try

    End Function
    Public Function GetSysDir64() As String

        Try
            ' Only the path is built; nothing checks that the folder exists.
            Return (Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + "\SysWow64")
        Catch ex As Exception
            GetSysDir64 = ""
            LastError = Err.Description
        End Try

    End Function

    Public Function Clean(ByRef strText As String) As String

        On Error GoTo ErrHnd
        Dim tmps As Short, nulIndex As Object, I As Short
        ' nulIndex is the 1-based position of the first NUL, or 0 when there is none.
        nulIndex = InStr(1, strText, Chr(0))
        ' Everything from the NUL to the end becomes spaces, so "C:\Data" & Chr(0) & "xyz" turns
        ' into "C:\Data" followed by four spaces before the Trim.
        If nulIndex > 0 Then
            tmps = nulIndex
            ' The counters are Short, so a NUL in a string longer than 32767 characters overflows;
            ' ErrHnd then exits and the function returns Nothing.
            For I = tmps To Len(strText)
                Mid(strText, I, 1) = " "
            Next I
        End If
        'remove all spaces
        strText = Trim(strText)
        ' strText is ByRef, so the caller's variable is rewritten as well.
        Clean = strText
ErrExit:
        Exit Function
ErrHnd:
        Resume ErrExit
    End Function

    Public Function SetOrgCode() As String

        Dim Tm As Integer
        Dim SysDir As String
        ' ToOADate counts days with a fraction, so multiplying by 10000 makes Tm step once every
        ' 8.64 seconds and the result differ between calls.
        Tm = 10000 * Now.ToOADate
        SysDir = My.Application.Info.DirectoryPath
        Dim fso0 As Object, d As Object, s As String, Code As String
        ' Late-bound Scripting FileSystemObject, used to reach the drive that holds the
        ' application folder.
        fso0 = CreateObject("Scripting.FileSystemObject")
        With fso0
            d = .GetDrive(.GetDriveName(.GetAbsolutePathName(SysDir)))
        End With

        Select Case d.DriveType
            Case 0
                Code = "Unknown"
            Case 1
                Code = "Removable"
            Case 2
                Code = "Fixed"
            Case 3
                Code = "Network"
            Case 4
                Code = "CD-ROM"
            Case 5
                Code = "RAM Disk"
        End Select

        ' The drive's serial number is the only machine-specific input to the code.
        s = CStr(d.SerialNumber)
        ' With a String plus an Integer, VB adds numerically and stores the sum back as text, e.g.
        ' s = "1000" and Tm = 5 give "180230".
        s = s + 179225 + Tm
        SetOrgCode = MakeCode(s, 3)
    End Function


    ''' <summary>
    ''' A non-numeric s makes CDbl throw, and with no handler here the error goes back to the
    ''' caller.
    ''' </summary>
    Public Function MakeCode(ByRef s As String, Optional ByVal Version As Short = 2) As String

        Dim I As Short, X As Short, Y As Short, XX As Short, Z As Short, ZZ As Short
        Dim StartAdd As Short
        Dim S2 As String
        ' Version 3 shifts odd positions by 66 instead of 65, so the same input gives a different
        ' code.
        StartAdd = 65
        If Version = 3 Then StartAdd = 66
        MakeCode = ""
        ' Str gives a positive number a leading space, so "12" becomes " 12" and S2 is three
        ' characters long.
        S2 = Space(Len(Str(CDbl(s))))
        For I = 1 To Len(Str(CDbl(s)))
            ' Even positions are shifted by 1 and odd positions by StartAdd.
            If 2 * Int(I / 2) = I Then
                Mid(S2, I, 1) = Chr(Asc(Mid(Str(CDbl(s)), I, 1)) + 1)
            Else
                Mid(S2, I, 1) = Chr(Asc(Mid(Str(CDbl(s)), I, 1)) + StartAdd)
            End If
        Next I
        For I = 1 To Len(S2)
            ' Each shifted character code has its digits summed twice; for the characters Str
            ' produces, this always yields a single digit, so the code has as many digits as the
            ' padded string has characters.
            X = Asc(Mid(S2, I, 1))
            XX = 0
            For Z = 1 To Len(CStr(X))
                XX = XX + Val(Mid(CStr(X), Z, 1))
            Next Z
            Y = 0
            For ZZ = 1 To Len(CStr(XX))
                Y = Y + Val(Mid(CStr(XX), ZZ, 1))
            Next ZZ
            ' Worked example, s = "12", Version 2: codes 97, 50 and 115 give 16 then 7, 5 then 5,
            ' and 7, so the result is "757"; Version 3 gives "858".
            MakeCode = MakeCode & Y
        Next I
    End Function

    Public Function Is64BitOS() As Boolean
        Dim SysWow As String

        Try
            SysWow = GetWindowsDir() + "\SysWow64"
            ' Or evaluates both sides: a 64-bit process is enough, and a 32-bit process on a
            ' 64-bit OS is detected through SysWow64 existing.
            If IntPtr.Size = 8 Or System.IO.Directory.Exists(SysWow) Then
                Return True
            ElseIf IntPtr.Size = 4 Then
                Return False
            End If

        Catch ex As Exception
            ' Any failure counts as not 64-bit.
            Return False
        End Try
    End Function

    Public Function GetWindowsDir() As String

        Try
            ' Is64BitOS builds on this value; an absent machine-level windir makes it Nothing.
            Return (Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine))
        Catch ex As Exception
            GetWindowsDir = ""
            LastError = Err.Description
        End Try

    End Function
    Public Function GetSpecialFolderByCLSID(ByVal lngCSIDL As Long) As String

        ' objective: retrieve name of special folder
        ' parameters: lngCSIDL: [in] CSIDL of desired special folder.
        ' return value: string containing path of desired special folder.
        Try
            Const MAX_PATH As Integer = 260
            Dim strPath As String
            Dim lngRetVal As Integer
            ' The API requires a buffer of at least MAX_PATH characters, so it is pre-filled with
            ' spaces for the call to write into.
            strPath = Space(MAX_PATH)
            ' Flags 0 asks for the folder's current path, hToken 0 means the current user, and the
            ' API's return code is not checked.
            lngRetVal = SHELL32_GetFolderPath(0, lngCSIDL, 0, 0, strPath)
            ' The buffer still holds the NUL terminator and the unused padding: Clean cuts them off.
            GetSpecialFolderByCLSID = Clean(strPath)
        Catch
            ' Any exception, including a CSIDL too large for the Integer parameter, gives an empty
            ' string without setting LastError.
            GetSpecialFolderByCLSID = ""
        End Try

    End Function

End Module
