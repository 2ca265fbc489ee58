<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogin
	Inherits System.Windows.Forms.Form
	Public lblUserName As System.Windows.Forms.Label
	Public lblPassword As System.Windows.Forms.Label
	Public WithEvents txtUserName As System.Windows.Forms.TextBox
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblUserName = New System.Windows.Forms.Label With {.Text = "User Name:", .Location = New Point(12, 15), .AutoSize = True}
		Me.lblPassword = New System.Windows.Forms.Label With {.Text = "Password:", .Location = New Point(12, 45), .AutoSize = True}
		Me.txtUserName = New System.Windows.Forms.TextBox With {.Name = "txtUserName", .Location = New Point(100, 12), .Size = New Size(160, 20)}
		Me.txtPassword = New System.Windows.Forms.TextBox With {.Name = "txtPassword", .Location = New Point(100, 42), .Size = New Size(160, 20), .PasswordChar = "*"c}
		Me.cmdOK = New System.Windows.Forms.Button With {.Name = "cmdOK", .Text = "OK", .Location = New Point(100, 75), .Size = New Size(75, 25)}
		Me.cmdCancel = New System.Windows.Forms.Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(185, 75), .Size = New Size(75, 25)}
		Me.Text = "Login"
		Me.Name = "frmLogin"
		Me.ClientSize = New Size(275, 110)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.Controls.AddRange(New System.Windows.Forms.Control() {lblUserName, lblPassword, txtUserName, txtPassword, cmdOK, cmdCancel})
	End Sub
End Class
