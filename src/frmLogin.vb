Option Strict Off
Option Explicit On
Friend Class frmLogin
	Public LoginSucceeded As Boolean

	''' <summary>
	''' Copies the typed name and password into the shared gl_Username and gl_Password before
	''' closing, where they outlive this dialog; LoginSucceeded tells OK from Cancel.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		gl_Username = txtUserName.Text
		gl_Password = txtPassword.Text
		LoginSucceeded = True
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		LoginSucceeded = False
		Me.Close()
	End Sub
End Class
