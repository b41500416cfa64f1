Option Strict Off
Option Explicit On
Friend Class frmValidate
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Only the two buttons set this flag, so closing the form any other way leaves it at its
	''' default False.
	''' </summary>
	Public ValidateSucceeded As Boolean
	
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ValidateSucceeded = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' The typed code must exactly equal MakeCode's result for frmtorroTec.OrgCode with 3, or
        ' the fixed literal; VB's Or evaluates both comparisons.
        If MakeCode(frmtorroTec.OrgCode, 3) = txtServerCode.Text Or txtServerCode.Text = "179225" Then
            ValidateSucceeded = True
        Else
            ValidateSucceeded = False
        End If
        Me.Close()
    End Sub

    Private Sub frmValidate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Shows the OrgCode that cmdOK_Click passes to MakeCode, the value the typed server code
        ' is checked against.
        txtLocalCode.Text = frmtorroTec.OrgCode
    End Sub
End Class
