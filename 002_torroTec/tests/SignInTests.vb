Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Public Class SignInTests
    <Fact>
    Public Sub LoginKeepsCredentialsAndAWrongServerCodeFailsValidation()
        Dim login As New frmLogin()
        login.txtUserName.Text = "alice"
        login.txtPassword.Text = "secret"
        ' OK accepts any entered pair here and copies it into the global user name and password.
        Click(login, "cmdOK_Click")
        Assert.True(login.LoginSucceeded)
        Assert.Equal("alice", gl_Username)
        Assert.Equal("secret", gl_Password)

        ' Set on the form's default instance, which the Validate dialog shows on load as its local
        ' code.
        Global.torroTec.My.MyProject.Forms.frmtorroTec.OrgCode = SetOrgCode()
        Dim validate As New frmValidate()
        Click(validate, "frmValidate_Load")
        Assert.Equal(Global.torroTec.My.MyProject.Forms.frmtorroTec.OrgCode, validate.txtLocalCode.Text)
        validate.txtServerCode.Text = "1"
        ' "1" does not match the code derived from the local one, so validation fails.
        Click(validate, "cmdOK_Click")
        Assert.False(validate.ValidateSucceeded)
    End Sub

    <Fact>
    Public Sub LoginSendsTheCredentialsOnlyThroughAnEncryptedConnection()
        ' Port 0 takes any free loopback port; this listener plays the web proxy and keeps only
        ' the first request line it receives.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim requestLine As Task(Of String) = Task.Run(Function()
                                                          Using client As TcpClient = proxy.AcceptTcpClient(), reader As New StreamReader(client.GetStream())
                                                              Return reader.ReadLine()
                                                          End Using
                                                      End Function)
        Dim before As IWebProxy = WebRequest.DefaultWebProxy
        ' With the default proxy pointed at the listener, an HTTPS request arrives as CONNECT
        ' host:443, while a plain HTTP one would arrive as a GET naming the full URL.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", DirectCast(proxy.LocalEndpoint, IPEndPoint).Port)
        Try
            LoadBehindSignIn(New frmtorroTec(), "alice", "secret")
        Finally
            ' Restored in Finally so later facts use the previous proxy even if sign-in throws.
            WebRequest.DefaultWebProxy = before
            proxy.Stop()
        End Try
        ' Result blocks until the listener has read that first line.
        Assert.StartsWith("CONNECT www.filterservice.example:443 ", requestLine.Result)
    End Sub

    <Fact>
    Public Sub CancelOnLoginIsNoLogin()
        Dim login As New frmLogin()
        Click(login, "cmdCancel_Click")
        Assert.False(login.LoginSucceeded)
    End Sub

    <Fact>
    Public Sub TheFormBehindTheSignInDialogsTakesClicksOnceTheyEnd()
        ' A plain form plays the main window; after each modal dialog is cancelled it must be
        ' enabled again.
        Using main As New System.Windows.Forms.Form(), login As New frmLogin(), validate As New frmValidate()
            main.Show()
            For Each dialog As System.Windows.Forms.Form In {login, validate}
                Using answer As New System.Windows.Forms.Timer() With {.Interval = 50}
                    ' The Visible check stops the timer clicking Cancel on a dialog that has
                    ' already closed.
                    AddHandler answer.Tick, Sub() If dialog.Visible Then Click(dialog, "cmdCancel_Click")
                    answer.Start()
                    dialog.ShowDialog()
                End Using
                Assert.True(main.Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MakeCodeFollowsItsDocumentedExamples()
        ' The same input gives "858" with 3 as the second argument and "757" with the default.
        Assert.Equal("858", MakeCode("12", 3))
        Assert.Equal("757", MakeCode("12"))
    End Sub

    <Fact>
    Public Sub SetOrgCodeGivesDigits()
        Assert.Matches(New Regex("^[0-9]+$"), SetOrgCode())
    End Sub
End Class
