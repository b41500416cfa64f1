Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' The tests share the stand-in files (/System32, the INI file), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user would, without showing them: a click runs the form's own private
''' handler. Sets up the stand-in files a test reads.
''' </summary>
Friend Module FormDriver
    Friend Const IniFile As String = "/nwmedia.ini"
    Friend Const DatFile As String = "/nwmedia.dat"
    Friend Const ServicesFile As String = "/System32/services.txt"
    Friend Const CatalogFile As String = "/System32/winsock_catalog.txt"

    Friend Sub Click(ByVal form As Form, ByVal handler As String)
        form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(Object), GetType(EventArgs)}, Nothing).Invoke(form, {form, EventArgs.Empty})
    End Sub

    Friend Function Shown(ByVal form As frmtorroTec) As String
        Return String.Join(vbLf, form.lstResults.Items.Cast(Of Object))
    End Function

    ''' <summary>Writes the file with these lines, or deletes it when there are none.</summary>
    Friend Sub WriteLines(ByVal path As String, ParamArray lines As String())
        If lines.Length = 0 Then File.Delete(path) Else File.WriteAllLines(path, lines)
    End Sub

    ''' <summary>Runs the stand-in sc, as the program does, to start or stop a service.</summary>
    Friend Sub Sc(ByVal command As String)
        Process.Start(New ProcessStartInfo("sc", command) With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
    End Sub

    ''' <summary>
    ''' Runs the main form's Load behind the sign-in: the Login dialog is cancelled, or sent with the
    ''' user and password given, and the Validate dialog is taken as passed, with no code entered; any
    ''' message box is closed.
    ''' </summary>
    Friend Sub LoadBehindSignIn(ByVal form As frmtorroTec, Optional ByVal user As String = Nothing, Optional ByVal password As String = Nothing)
        Using answer As New Timer() With {.Interval = 50}
            AddHandler answer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If TypeOf open Is frmLogin AndAlso user IsNot Nothing Then
                                                DirectCast(open, frmLogin).txtUserName.Text = user
                                                DirectCast(open, frmLogin).txtPassword.Text = password
                                                Click(open, "cmdOK_Click")
                                            ElseIf TypeOf open Is frmLogin Then
                                                Click(open, "cmdCancel_Click")
                                            ElseIf TypeOf open Is frmValidate Then
                                                DirectCast(open, frmValidate).ValidateSucceeded = True
                                                open.Close()
                                            ElseIf open IsNot form Then
                                                open.Close()
                                            End If
                                        Next
                                    End Sub
            answer.Start()
            Click(form, "frmtorroTec_Load")
        End Using
    End Sub
End Module
