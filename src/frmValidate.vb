Option Strict Off
Option Explicit On
Friend Class frmValidate
	Public ValidateSucceeded As Boolean

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' The empty check matters because a missing orgcode reads as "", so an empty entry would
		' otherwise match; And evaluates both sides, so the INI is consulted even then.
		ValidateSucceeded = txtCode.Text <> "" And txtCode.Text = SetOrgCode()
		Me.Close()
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		ValidateSucceeded = False
		Me.Close()
	End Sub
End Class
