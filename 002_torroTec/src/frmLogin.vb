Option Strict Off
Option Explicit On
Friend Class frmLogin
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Defaults to False, so a caller reading it after the form closes sees a failed login unless
	''' OK was pressed.
	''' </summary>
	Public LoginSucceeded As Boolean

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        LoginSucceeded = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Copies the typed credentials into the shared gl_ variables unchecked; any verification
        ' is left to the code that reads them after the form closes.
        gl_Username = txtUserName.Text
        gl_Password = txtPassword.Text
        LoginSucceeded = True
        Me.Close()
    End Sub
End Class
