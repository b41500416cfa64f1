Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports PCProxyLib
Imports REGISTERLSPCOMLib
Imports AxInetCtlsObjects
Partial Friend Class frmtorroTec
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A Windows Forms diagnostic panel for a filtering module, with buttons that write timestamped
    ''' lines into the lstResults list. Load runs the login and validation dialogs and then enables
    ''' or disables buttons to match. It also probes the running module and sets each toggle
    ''' button's caption. After that, several buttons (open/close, remove/restore, register LSP,
    ''' start/stop service) treat their own caption as the only record of the current state. Each
    ''' button flips its caption as it acts. Settings are read and written through DataController
    ''' objects, and LoadINIFile reloads them after each change.
    ''' </summary>
    Public System_Directory As String
    Public ServiceIsRunning As Boolean
    Public Nodll As Boolean
    Public LoginValidated As Boolean
    ''' <summary>
    ''' Holds the ctrlInet control once DoLogin has run.
    ''' </summary>
    Public TheInet As AxInet
    Public OrgCode As String
    Private Sub btnOpendll_Click()

        If btnOpenClosedll.Text = "Open dll" Then
            ovxdLP.Action(IO_CONTROL_CODE_ALLOW_ALL, 256, 256, 256, 256, 256, 255)
            btnOpenClosedll.PerformClick()
        Else
            ovxdLP.Action(IO_CONTROL_CODE_REMOVE_ALL, 256, 256, 256, 256, 256, 255)
            btnOpenClosedll.PerformClick()
        End If
    End Sub
    Private Sub btnCleanWinsock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCleanWinsock.Click
        On Error GoTo ErrHandler
        ' Runs the installer with the same fixed switch that the "Unreg LSP" branch of
        ' btnRegLSP_Click uses, so the LSP is removed before the reset. The x64 copy is run as
        ' well on 64-bit systems.
        DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp.exe", "/uni_uEUm179225")
        If Is64BitOS() = True Then
            DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp_x64.exe", "/uni_uEUm179225")
        End If
        ' The well-known "netsh winsock reset" rebuilds the Winsock catalog, so this step comes
        ' after the installers have run. Any error shows a message box instead of a list entry.
        DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\netsh.exe", "winsock reset")
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox(Err.Description)
        Resume ExitHandler
    End Sub
    Private Sub btnClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClear.Click
        lstResults.Items.Clear()
    End Sub
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        End
    End Sub
    Private Sub btnLoadINI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLoadINI.Click
        LoadINIFile()
    End Sub
    ''' <summary>
    ''' Lists the installed LSP chains and flags those that don't carry the module's marker.
    ''' GetInstalledLSP returns one comma-separated string in which an entry naming a chain (it
    ''' contains " over ") is followed by its paired value.
    ''' </summary>
    Private Sub btnLSP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLSP.Click

        Dim l As Short
        Dim Installed_Counter As Integer
        Dim NotInstalled_Counter As Integer
        Dim allstats As String

        Dim Lsp1 As REGISTERLSPCOMLib.RegisterLSP
        Lsp1 = New REGISTERLSPCOMLib.RegisterLSP
        Dim arr As String()

        NotInstalled_Counter = 0
        Installed_Counter = 0

        Try

            allstats = Lsp1.GetInstalledLSP()

            arr = Split(allstats, ",")
            ' The loop stops one short of UBound so that arr(l + 1) always exists. For "A over
            ' TCP,1,B over UDP,2" UBound is 3, l runs 0 to 2, and the pairs at 0 and 2 are listed.
            For l = 0 To UBound(arr) - 1
                If InStr(LCase(arr(l)), " over ") > 0 Then

                    lstResults.Items.Add(arr(l) & " : " & arr(l + 1))
                    ' InStr returns 0 when the marker is absent, so such a chain counts as
                    ' foreign. With no chains at all, both counters stay 0 and only "LSP not
                    ' installed" is reported.
                    If InStr(LCase(arr(l)), "tornelia ") <= 0 Then
                        NotInstalled_Counter = NotInstalled_Counter + 1
                    Else
                        Installed_Counter = Installed_Counter + 1
                    End If

                End If
            Next

            If Installed_Counter = 0 Then lstResults.Items.Add("LSP not installed")
            If NotInstalled_Counter > 0 Then lstResults.Items.Add("suspect LSP conflict")

        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)
        End Try

    End Sub


    Private Sub btnReinstall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReinstall.Click

        DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp.exe", "")
        If Is64BitOS() = True Then
            DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp_x64.exe", "")
        End If


    End Sub
    ''' <summary>
    ''' Toggles the dlltoload setting, using the button caption as the current state. The caption
    ''' flips before anything is saved.
    ''' </summary>
    Private Sub btnRemovedll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRemovedll.Click
        Dim removed As Boolean
        Dim outcome As String
        Dim dc, dc1 As DataController
        Dim dt As PCProxyLib.DataTable
        Dim err As String
        Try

            If btnRemovedll.Text = "Remove dll" Then
                btnRemovedll.Text = "Restore dll"
                outcome = "removed"
                removed = True
            Else
                btnRemovedll.Text = "Remove dll"
                outcome = "restored"
                removed = False
            End If

            dc = GetDataController()
            dt = dc.GetTable(_Tables.Table_Dlltoload)
            ' Removing writes an empty string to dlltoload, and restoring writes the fixed
            ' system32 path back. The Load handler reads an empty value as "dll not present".
            If removed Then
                dt.AddStringIdx("dlltoload", "")
            Else
                dt.AddStringIdx("dlltoload", "%windir%\system32\nwmedia.dll")
            End If
            dt.Commit()
            ' The change is committed on the table and then saved through a fresh controller; an
            ' empty return string means success. LoadINIFile runs afterwards whether or not the
            ' save succeeded.
            dc1 = GetDataController()
            err = dc1.Save()
            If err <> "" Then
                lstResults.Items.Add(Now() & " - Error saving: " & err)
            Else
                lstResults.Items.Add(Now() & " - dll " & outcome)
            End If
            LoadINIFile()

        Catch ex As Exception

            lstResults.Items.Add(Now() & " - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Dumps every list line into a text file under a subfolder of the common application data
    ''' folder. FileMode.Create overwrites any earlier report. If the folder doesn't exist, the
    ''' error is appended to the list instead.
    ''' </summary>
    Private Sub btnReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReport.Click
        On Error GoTo ErrHandler
        Dim i As Short
        Dim OutLocalFolder As String
        OutLocalFolder = GetSpecialFolderByCLSID(CSIDL_COMMON_APPDATA) + "\cydeTo"

        Dim OUTFile = OutLocalFolder + "\_OutError.txt"
        Dim myFileH As New FileStream(OUTFile, FileMode.Create, FileAccess.Write)
        Dim myFileW As New StreamWriter(myFileH)

        For i = 0 To lstResults.Items.Count - 1
            myFileW.WriteLine(VB6.GetItemString(lstResults, i))
        Next
        ' Closing the writer also closes the FileStream beneath it.
        myFileW.Close()
ExitHandler:
        myFileH = Nothing 'Release .Net resources
        myFileW = Nothing
        Exit Sub
ErrHandler:
        lstResults.Items.Add(Now() & " - " & Err.Description)
        Resume ExitHandler
    End Sub
    ''' <summary>
    ''' Runs a three-way check: service not installed (disables the module buttons), installed but
    ''' stopped (offers to start it), or running.
    ''' </summary>
    Private Sub btnService_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnService.Click
        Try
            If CheckService(NWMEDIA_SERVICE) Then
                If IsModuleRunning() <= 0 Then
                    If MsgBox("Service is stopped, do you want to start it?", MsgBoxStyle.YesNo, "cydeTo Monitor") = MsgBoxResult.Yes Then
                        StartService()
                        ' IsModuleRunning is tested again after the start so that the caption
                        ' reflects the real result rather than the user's choice. Any nonzero
                        ' result counts as running here.
                        If IsModuleRunning() Then
                            btnStartStopSvc.Text = "Stop svc"
                        Else
                            btnStartStopSvc.Text = "Start svc"
                        End If
                    End If
                Else
                    lstResults.Items.Add(Now() & " - Service is Running")
                    EnableButtons()
                End If
            Else
                lstResults.Items.Add(Now() & " - Service is NOT Installed")
                DisableButtons()
            End If
        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when WMI returns a service whose name matches case-insensitively. It stays
    ''' False when nothing matches or when the query throws, and in that case the error is logged to
    ''' the list.
    ''' </summary>
    Private Function CheckService(ByVal ServiceName As String) As Boolean

        Try
            Dim objWMIConn As Object
            Dim col As Object
            Dim item As Object

            objWMIConn = GetObject("winmgmts:")
            col = objWMIConn.ExecQuery("Select Name from Win32_Service where Name = '" & ServiceName & "'") 'Services

            For Each item In col
                If LCase(item.Name) = LCase(ServiceName) Then CheckService = True
            Next

            col = Nothing
        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reports watchdog status, the configured dll name, liveness, and then the status word decoded
    ''' digit by digit.
    ''' </summary>
    Private Sub btnCheckdll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCheckdll.Click
        On Error GoTo ErrHandler
        Dim i As Short
        Dim statusDigits As String
        Dim RecvBuff As Integer
        Dim dc, dc1 As DataController
        Dim IsRedirector As Integer
        Dim dt As PCProxyLib.DataTable

        WD_QueryStatus()
        dc = GetDataController()
        ' IsRedirector's result is stored but not reported.
        IsRedirector = dc.IsRedirector()
        dc1 = GetDataController()
        dt = dc1.GetTable(_Tables.Table_Dlltoload)
        Dim dll_name As String = dt.GetString("dlltoload")
        If dll_name <> "" Then
            lstResults.Items.Add(Now() & " - " & dll_name)
        End If
        ' RecvBuff starts at 0 and is read back after the call. Only the exact CHECK_ALIVE value
        ' counts as alive.
        ovxdLP.Action(IO_CONTROL_CYDETO_CHECKALIVE, RecvBuff, 0, 0, 0, 0, 0)
        If RecvBuff = CHECK_ALIVE Then
            lstResults.Items.Add(Now() & " - dll is Alive")

            RecvBuff = 0
            ovxdLP.Action(IO_CONTROL_CYDETO_CHECKSTATUS, RecvBuff, 0, 0, 0, 0, 0)
            ' A "0" is prefixed so the string always has at least two characters, and Allow All
            ' and Block All are therefore always reported. Digits are read from the right: units
            ' give Allow All, tens give Block All, and so on for up to seven flags.
            statusDigits = "0" & CStr(RecvBuff)

            ' For example, RecvBuff 1021 gives "01021" (length 5). That yields Allow All 1, Block
            ' All 2, Active List 0, Filtering level 1, Debug Mode 0, and then i reaches 0, so the
            ' last two flags are skipped.
            i = Len(statusDigits)
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Allow All " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Block All " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Active List " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Filtering level " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Debug Mode " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - href filtering " & Mid(statusDigits, i, 1))
            End If
            i = i - 1
            If i > 0 Then
                lstResults.Items.Add(Now() & " - Filtering mode " & Mid(statusDigits, i, 1))
            End If
        Else
            lstResults.Items.Add(Now() & " - dll not responding")
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        lstResults.Items.Add(Now() & " - " & Err.Description)
        Resume ExitHandler
    End Sub
    ''' <summary>
    ''' The caption records the state: "Open dll" sends the allow-all control code and the next
    ''' click sends remove-all. The two codes take the same fixed argument set.
    ''' </summary>
    Private Sub btnOpenClosedll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOpenClosedll.Click
        If btnOpenClosedll.Text = "Open dll" Then
            ovxdLP.Action(IO_CONTROL_CODE_ALLOW_ALL, 256, 256, 256, 256, 256, 255)
            btnOpenClosedll.Text = "Block dll"
        Else
            ovxdLP.Action(IO_CONTROL_CODE_REMOVE_ALL, 256, 256, 256, 256, 256, 255)
            btnOpenClosedll.Text = "Open dll"
        End If
    End Sub
    Private Sub frmtorroTec_Disposed()

        ovxdLP.Action(IO_CONTROL_CODE_DEBUG_MODE, 0, 0, 0, 0, 0, 0)

    End Sub
    Private Sub frmtorroTec_Load()

        ovxdLP.Action(IO_CONTROL_CODE_DEBUG_MODE, 1, 1, 1, 1, 1, 1)

    End Sub
    Private Sub StartService()
        DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "start nwmedia")
    End Sub
    Private Sub StopService()
        DoProcess("", ProcessWindowStyle.Normal, 30000, "sc", "stop nwmedia")
    End Sub
    Private Sub DisableButtons()
        btnCheckdll.Enabled = False
        btnOpenClosedll.Enabled = False
        btnRemovedll.Enabled = False
    End Sub
    Private Sub EnableButtons()
        btnCheckdll.Enabled = True
        btnOpenClosedll.Enabled = True
        btnRemovedll.Enabled = True
    End Sub
    Private Sub btnStartStopSvc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStartStopSvc.Click
        If btnStartStopSvc.Text = "Start svc" Then
            StartService()
            btnStartStopSvc.Text = "Stop svc"
        Else
            StopService()
            btnStartStopSvc.Text = "Start svc"
        End If
    End Sub
    Private Sub btnVersions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnVersions.Click

        Dim FileName As String

        FileName = "C:\Program Files\Tornelia\cydeTo\cydeTo.exe"
        lstResults.Items.Add(Now() & " - cydeTo.exe: " & GetFileVersionInformation(FileName))
        FileName = System_Directory & "\nwmedia.dll"
        GetFileVersionInformation(FileName)
        lstResults.Items.Add(Now() & " - nwmedia.dll: " & GetFileVersionInformation(FileName))
        FileName = "C:\Program Files\Tornelia\cydeTo\VxdConnectorLP.dll"
        GetFileVersionInformation(FileName)
        lstResults.Items.Add(Now() & " - VxdConnectorLP.dll: " & GetFileVersionInformation(FileName))
        FileName = System_Directory & "\intvlp.exe"
        GetFileVersionInformation(FileName)
        lstResults.Items.Add(Now() & " - intvlp.exe: " & GetFileVersionInformation(FileName))

    End Sub
    ''' <summary>
    ''' On disposal, debug mode is turned off and remove-all is sent before End terminates the
    ''' process. The module is therefore not left in allow-all mode when the panel closes.
    ''' </summary>
    Private Sub frmtorroTec_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        ovxdLP.Action(IO_CONTROL_CODE_DEBUG_MODE, 0, 0, 0, 0, 0, 0)
        ovxdLP.Action(IO_CONTROL_CODE_REMOVE_ALL, 256, 256, 256, 256, 256, 255)

        End

    End Sub


    ''' <summary>
    ''' Login and validation run first, because the enable state of the module buttons depends on
    ''' frmValidate.ValidateSucceeded.
    ''' </summary>
    Private Sub frmtorroTec_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            Is64BitOS()

            DoLogin()

            If frmValidate.ValidateSucceeded = False Then
                btnOpenClosedll.Enabled = False
                btnRemovedll.Enabled = False
                btnRegLSP.Enabled = False
            Else
                btnOpenClosedll.Enabled = True
                btnRemovedll.Enabled = True
                btnRegLSP.Enabled = True
            End If

            ' The 64-bit register button is only usable on a 64-bit OS.
            If Is64BitOS() = True Then
                btnRegLSP64.Enabled = True
            Else
                btnRegLSP64.Enabled = False
            End If

            ' System_Directory is filled here, and btnVersions_Click relies on it later.
            System_Directory = GetSysDir()
            If IsModuleRunning() > 0 Then

                Dim dc, dc1 As DataController
                Dim dll_name As String
                Dim dt As PCProxyLib.DataTable
                dc = GetDataController()
                dc1 = GetDataController()
                dt = dc1.GetTable(_Tables.Table_Dlltoload)
                dll_name = dt.GetString("dlltoload")

                ' An empty dlltoload sets Nodll and pre-flips the remove button to "Restore dll",
                ' so that the first click writes the path back.
                If dll_name = "" Then
                    MsgBox("dll not present in INI file", MsgBoxStyle.Critical, "cydeTo Monitor")
                    Nodll = True
                    btnRemovedll.Text = "Restore dll"
                Else
                    lstResults.Items.Add(Now() & " - " & dll_name)
                    Nodll = False

                End If
                Dim RecvBuff As Integer
                ' If the module answers the liveness check, debug mode is switched on. The
                ' Disposed handler switches it off again.
                ovxdLP.Action(IO_CONTROL_CYDETO_CHECKALIVE, RecvBuff, 0, 0, 0, 0, 0)
                If RecvBuff = CHECK_ALIVE Then
                    lstResults.Items.Add(Now() & " - dll is Alive")
                    ovxdLP.Action(IO_CONTROL_CODE_DEBUG_MODE, 1, 1, 1, 1, 1, 1)
                Else
                    lstResults.Items.Add(Now() & " - dll does not respond")
                End If
            Else
                ' Separates "installed but stopped", where the buttons stay enabled so the user
                ' can start it, from "not installed", where the module buttons are disabled.
                If CheckService(NWMEDIA_SERVICE) Then
                    lstResults.Items.Add(Now() & " - Service stopped")
                Else
                    lstResults.Items.Add(Now() & " - Service is NOT Installed")
                    DisableButtons()
                End If

            End If

            ' The start/stop caption is set from the actual module state, because
            ' btnStartStopSvc_Click decides only from its caption.
            If IsModuleRunning() Then
                btnStartStopSvc.Text = "Stop svc"
            Else
                btnStartStopSvc.Text = "Start svc"
            End If

            ' Enabled is set before Interval.
            Timer.Enabled = True
            Timer.Interval = 360000

        Catch
            lstResults.Items.Add(Now() & " - " & Err.Description)
        End Try


    End Sub
    ''' <summary>
    ''' Shows the login dialog and then the validation dialog. A failed validation shows "Wrong
    ''' Code" and ends the application, so Load only continues past this call in other cases.
    ''' </summary>
    Public Function DoLogin() As Boolean
        Dim xml As String

        On Error GoTo ErrHandler
        OrgCode = SetOrgCode()
        TheInet = ctrlInet

        frmLogin.ShowDialog()
        If frmLogin.LoginSucceeded = True Then

            ' The username and password are escaped with Uri.EscapeDataString; OrgCode is appended
            ' unescaped.
            xml = ctrlInet.OpenURL("https://www.filterservice.example/ValidateUser.aspx?u=" & Uri.EscapeDataString(gl_Username) & "&p=" & Uri.EscapeDataString(gl_Password) & "&c=" & OrgCode, 0)
        End If
ExitHandler:

        ' Login errors resume at ExitHandler, so the validation dialog is still shown even if the
        ' login request fails. An error from here on makes DoLogin return False.
        On Error GoTo ErrHandler1

        frmValidate.ShowDialog()
        If frmValidate.ValidateSucceeded = False Then
            MsgBox("Wrong Code")
            End
        Else
            Exit Function

        End If

ExitHandler1:
        Exit Function
ErrHandler1:
        DoLogin = False
        Resume ExitHandler1

ErrHandler:
        Resume ExitHandler

    End Function
    Private Sub Form_Terminate()

        ovxdLP.Action(IO_CONTROL_CODE_DEBUG_MODE, 0, 0, 0, 0, 0, 0)
        ovxdLP.Action(IO_CONTROL_CODE_REMOVE_ALL, 256, 256, 256, 256, 256, 255)

        End

    End Sub
    ''' <summary>
    ''' When the .dat file exists, it is copied over the .ini file in the system directory,
    ''' replacing any existing copy. The controller then reloads, and an empty return string means
    ''' success.
    ''' </summary>
    Private Sub LoadINIFile()
        Dim rc As String
        Try
            Dim dc1 As DataController
            Dim datFile, iniFile As String
            dc1 = GetDataController()
            datFile = "nwmedia.dat"
            iniFile = "nwmedia.ini"

            datFile = System.Environment.SystemDirectory & "\" & datFile
            iniFile = System.Environment.SystemDirectory & "\" & iniFile
            If System.IO.File.Exists(datFile) Then
                System.IO.File.Copy(datFile, iniFile, True)
            End If

            rc = dc1.Load()
            If rc <> "" Then
                lstResults.Items.Add(Now() & " - Error loading: " & rc)
            Else
                lstResults.Items.Add(Now() & " - INI file reloaded ")
            End If

        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Logs the watchdog's install and run state from the two values that GetServiceStatus fills.
    ''' </summary>
    Sub WD_QueryStatus()

        Dim pStartState As Long
        Dim pCurrentState As Long
        Dim wd As WatchDog
        wd = GetWatchDog()
        Dim IsWDInstalled As Integer
        IsWDInstalled = wd.GetServiceStatus(pStartState, pCurrentState)
        ' A return of 0 stops here with a single "no WD installed" line. Otherwise a start state
        ' of 1 is reported as installed and a current state of 1 as running.
        If IsWDInstalled = 0 Then
            lstResults.Items.Add(Now() & " - no WD installed")
            Exit Sub
        End If

        If pStartState = 1 Then
            lstResults.Items.Add(Now() & " - WD installed")
        Else
            lstResults.Items.Add(Now() & " - no WD installed")
        End If
        If pCurrentState = 1 Then
            lstResults.Items.Add(Now() & " - WD is running")
        Else
            lstResults.Items.Add(Now() & " - WD is not running")
        End If


    End Sub




    ''' <summary>
    ''' The caption is the only record of registration state. "Unreg LSP" runs the installer with
    ''' the fixed switch, and the other caption runs it with no arguments, the same call
    ''' btnReinstall makes. Errors from DoProcess are logged to the list.
    ''' </summary>
    Private Sub btnRegLSP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRegLSP.Click
        Try
            If btnRegLSP.Text = "Unreg LSP" Then
                btnRegLSP.Text = "Reg LSP"

                DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp.exe", "/uni_uEUm179225")

            Else
                btnRegLSP.Text = "Unreg LSP"

                DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp.exe", "")
            End If


        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' This mirrors btnRegLSP_Click for the x64 installer. Load enables the button only on a 64-bit
    ''' OS.
    ''' </summary>
    Private Sub btnRegLSP64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegLSP64.Click
        Try
            If btnRegLSP64.Text = "Unreg LSP64" Then
                btnRegLSP64.Text = "Reg LSP64"

                DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp_x64.exe", "/uni_uEUm179225")

            Else
                btnRegLSP64.Text = "Unreg LSP64"

                DoProcess("", ProcessWindowStyle.Normal, 30000, GetSysDir() + "\intvlp_x64.exe", "")
            End If


        Catch ex As Exception
            lstResults.Items.Add(Now() & " - " & ex.Message)

        End Try
    End Sub
End Class
