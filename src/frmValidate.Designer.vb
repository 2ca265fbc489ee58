<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmValidate
	Inherits System.Windows.Forms.Form
	Public lblCode As System.Windows.Forms.Label
	Public WithEvents txtCode As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblCode = New System.Windows.Forms.Label With {.Text = "Code:", .Location = New Point(12, 15), .AutoSize = True}
		Me.txtCode = New System.Windows.Forms.TextBox With {.Name = "txtCode", .Location = New Point(100, 12), .Size = New Size(160, 20)}
		Me.cmdOK = New System.Windows.Forms.Button With {.Name = "cmdOK", .Text = "OK", .Location = New Point(100, 45), .Size = New Size(75, 25)}
		Me.cmdCancel = New System.Windows.Forms.Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(185, 45), .Size = New Size(75, 25)}
		Me.Text = "Validate"
		Me.Name = "frmValidate"
		Me.ClientSize = New Size(275, 80)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.Controls.AddRange(New System.Windows.Forms.Control() {lblCode, txtCode, cmdOK, cmdCancel})
	End Sub
End Class
