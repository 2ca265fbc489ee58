<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmtorroTec
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Form_Terminate()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents btnService_x0ltsrv As System.Windows.Forms.Button
	Public WithEvents btnLoadINI As System.Windows.Forms.Button
	Public WithEvents btnClose As System.Windows.Forms.Button
	Public WithEvents btnStartStopSvc As System.Windows.Forms.Button
	Public WithEvents btnReport As System.Windows.Forms.Button
	Public WithEvents btnReinstall As System.Windows.Forms.Button
	Public WithEvents btnCleanWinsock As System.Windows.Forms.Button
	Public WithEvents btnClear As System.Windows.Forms.Button
	Public WithEvents btnRegLSP As System.Windows.Forms.Button
	Public WithEvents ctrlInet As AxInetCtlsObjects.AxInet
	Public WithEvents btnLSP As System.Windows.Forms.Button
	Public WithEvents btnVersions As System.Windows.Forms.Button
	Public WithEvents btnRemovedll As System.Windows.Forms.Button
	Public WithEvents btnCheckdll As System.Windows.Forms.Button
	Public WithEvents btnService As System.Windows.Forms.Button
	Public WithEvents btnOpenClosedll As System.Windows.Forms.Button
	Public WithEvents lstResults As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmtorroTec))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.btnService_x0ltsrv = New System.Windows.Forms.Button
		Me.btnLoadINI = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.btnStartStopSvc = New System.Windows.Forms.Button
		Me.btnReport = New System.Windows.Forms.Button
		Me.btnReinstall = New System.Windows.Forms.Button
		Me.btnCleanWinsock = New System.Windows.Forms.Button
		Me.btnClear = New System.Windows.Forms.Button
		Me.btnRegLSP = New System.Windows.Forms.Button
		Me.ctrlInet = New AxInetCtlsObjects.AxInet
		Me.btnLSP = New System.Windows.Forms.Button
		Me.btnVersions = New System.Windows.Forms.Button
		Me.btnRemovedll = New System.Windows.Forms.Button
		Me.btnCheckdll = New System.Windows.Forms.Button
		Me.btnService = New System.Windows.Forms.Button
		Me.btnOpenClosedll = New System.Windows.Forms.Button
		Me.lstResults = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ctrlInet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "cydeTo Monitor"
		Me.ClientSize = New System.Drawing.Size(578, 609)
		Me.Location = New System.Drawing.Point(5, 38)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmtorroTec"
		Me.btnService_x0ltsrv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnService_x0ltsrv.Text = "Stop Sec.Service"
		Me.btnService_x0ltsrv.Size = New System.Drawing.Size(102, 32)
		Me.btnService_x0ltsrv.Location = New System.Drawing.Point(350, 90)
		Me.btnService_x0ltsrv.TabIndex = 15
		Me.btnService_x0ltsrv.BackColor = System.Drawing.SystemColors.Control
		Me.btnService_x0ltsrv.CausesValidation = True
		Me.btnService_x0ltsrv.Enabled = True
		Me.btnService_x0ltsrv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnService_x0ltsrv.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnService_x0ltsrv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnService_x0ltsrv.TabStop = True
		Me.btnService_x0ltsrv.Name = "btnService_x0ltsrv"
		Me.btnLoadINI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnLoadINI.Text = "Load INI"
		Me.btnLoadINI.Size = New System.Drawing.Size(102, 32)
		Me.btnLoadINI.Location = New System.Drawing.Point(240, 90)
		Me.btnLoadINI.TabIndex = 14
		Me.btnLoadINI.BackColor = System.Drawing.SystemColors.Control
		Me.btnLoadINI.CausesValidation = True
		Me.btnLoadINI.Enabled = True
		Me.btnLoadINI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnLoadINI.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnLoadINI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnLoadINI.TabStop = True
		Me.btnLoadINI.Name = "btnLoadINI"
		Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnClose.Text = "Close"
		Me.btnClose.Size = New System.Drawing.Size(101, 31)
		Me.btnClose.Location = New System.Drawing.Point(239, 560)
		Me.btnClose.TabIndex = 13
		Me.btnClose.BackColor = System.Drawing.SystemColors.Control
		Me.btnClose.CausesValidation = True
		Me.btnClose.Enabled = True
		Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnClose.TabStop = True
		Me.btnClose.Name = "btnClose"
		Me.btnStartStopSvc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnStartStopSvc.Text = "Start svc"
		Me.btnStartStopSvc.Size = New System.Drawing.Size(102, 32)
		Me.btnStartStopSvc.Location = New System.Drawing.Point(460, 50)
		Me.btnStartStopSvc.TabIndex = 12
		Me.btnStartStopSvc.BackColor = System.Drawing.SystemColors.Control
		Me.btnStartStopSvc.CausesValidation = True
		Me.btnStartStopSvc.Enabled = True
		Me.btnStartStopSvc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnStartStopSvc.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnStartStopSvc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnStartStopSvc.TabStop = True
		Me.btnStartStopSvc.Name = "btnStartStopSvc"
		Me.btnReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnReport.Text = "Report"
		Me.btnReport.Size = New System.Drawing.Size(102, 32)
		Me.btnReport.Location = New System.Drawing.Point(130, 90)
		Me.btnReport.TabIndex = 11
		Me.btnReport.BackColor = System.Drawing.SystemColors.Control
		Me.btnReport.CausesValidation = True
		Me.btnReport.Enabled = True
		Me.btnReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnReport.TabStop = True
		Me.btnReport.Name = "btnReport"
		Me.btnReinstall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnReinstall.Text = "Reinstall"
		Me.btnReinstall.Size = New System.Drawing.Size(102, 32)
		Me.btnReinstall.Location = New System.Drawing.Point(350, 50)
		Me.btnReinstall.TabIndex = 10
		Me.btnReinstall.BackColor = System.Drawing.SystemColors.Control
		Me.btnReinstall.CausesValidation = True
		Me.btnReinstall.Enabled = True
		Me.btnReinstall.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnReinstall.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnReinstall.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnReinstall.TabStop = True
		Me.btnReinstall.Name = "btnReinstall"
		Me.btnCleanWinsock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnCleanWinsock.Text = "Reset Winsock"
		Me.btnCleanWinsock.Size = New System.Drawing.Size(102, 32)
		Me.btnCleanWinsock.Location = New System.Drawing.Point(240, 50)
		Me.btnCleanWinsock.TabIndex = 9
		Me.btnCleanWinsock.BackColor = System.Drawing.SystemColors.Control
		Me.btnCleanWinsock.CausesValidation = True
		Me.btnCleanWinsock.Enabled = True
		Me.btnCleanWinsock.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCleanWinsock.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCleanWinsock.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCleanWinsock.TabStop = True
		Me.btnCleanWinsock.Name = "btnCleanWinsock"
		Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnClear.Text = "Clear"
		Me.btnClear.Size = New System.Drawing.Size(102, 32)
		Me.btnClear.Location = New System.Drawing.Point(20, 90)
		Me.btnClear.TabIndex = 8
		Me.btnClear.BackColor = System.Drawing.SystemColors.Control
		Me.btnClear.CausesValidation = True
		Me.btnClear.Enabled = True
		Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnClear.TabStop = True
		Me.btnClear.Name = "btnClear"
		Me.btnRegLSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnRegLSP.Text = "Unreg LSP"
		Me.btnRegLSP.Size = New System.Drawing.Size(102, 32)
		Me.btnRegLSP.Location = New System.Drawing.Point(130, 50)
		Me.btnRegLSP.TabIndex = 7
		Me.btnRegLSP.BackColor = System.Drawing.SystemColors.Control
		Me.btnRegLSP.CausesValidation = True
		Me.btnRegLSP.Enabled = True
		Me.btnRegLSP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRegLSP.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnRegLSP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRegLSP.TabStop = True
		Me.btnRegLSP.Name = "btnRegLSP"
		Me.ctrlInet.OcxState = CType(resources.GetObject("ctrlInet.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ctrlInet.Location = New System.Drawing.Point(490, 80)
		Me.ctrlInet.Name = "ctrlInet"
		Me.btnLSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnLSP.Text = "List LSPs"
		Me.btnLSP.Size = New System.Drawing.Size(102, 32)
		Me.btnLSP.Location = New System.Drawing.Point(20, 50)
		Me.btnLSP.TabIndex = 6
		Me.btnLSP.BackColor = System.Drawing.SystemColors.Control
		Me.btnLSP.CausesValidation = True
		Me.btnLSP.Enabled = True
		Me.btnLSP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnLSP.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnLSP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnLSP.TabStop = True
		Me.btnLSP.Name = "btnLSP"
		Me.btnVersions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnVersions.Text = "Versions"
		Me.btnVersions.Size = New System.Drawing.Size(102, 32)
		Me.btnVersions.Location = New System.Drawing.Point(460, 10)
		Me.btnVersions.TabIndex = 5
		Me.btnVersions.BackColor = System.Drawing.SystemColors.Control
		Me.btnVersions.CausesValidation = True
		Me.btnVersions.Enabled = True
		Me.btnVersions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnVersions.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnVersions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnVersions.TabStop = True
		Me.btnVersions.Name = "btnVersions"
		Me.btnRemovedll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnRemovedll.Text = "Remove dll"
		Me.btnRemovedll.Size = New System.Drawing.Size(102, 32)
		Me.btnRemovedll.Location = New System.Drawing.Point(350, 10)
		Me.btnRemovedll.TabIndex = 4
		Me.btnRemovedll.BackColor = System.Drawing.SystemColors.Control
		Me.btnRemovedll.CausesValidation = True
		Me.btnRemovedll.Enabled = True
		Me.btnRemovedll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRemovedll.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnRemovedll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRemovedll.TabStop = True
		Me.btnRemovedll.Name = "btnRemovedll"
		Me.btnCheckdll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnCheckdll.Text = "Check dll"
		Me.btnCheckdll.Size = New System.Drawing.Size(102, 32)
		Me.btnCheckdll.Location = New System.Drawing.Point(20, 10)
		Me.btnCheckdll.TabIndex = 3
		Me.btnCheckdll.BackColor = System.Drawing.SystemColors.Control
		Me.btnCheckdll.CausesValidation = True
		Me.btnCheckdll.Enabled = True
		Me.btnCheckdll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCheckdll.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCheckdll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCheckdll.TabStop = True
		Me.btnCheckdll.Name = "btnCheckdll"
		Me.btnService.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnService.Text = "Service"
		Me.btnService.Size = New System.Drawing.Size(102, 32)
		Me.btnService.Location = New System.Drawing.Point(130, 10)
		Me.btnService.TabIndex = 2
		Me.btnService.BackColor = System.Drawing.SystemColors.Control
		Me.btnService.CausesValidation = True
		Me.btnService.Enabled = True
		Me.btnService.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnService.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnService.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnService.TabStop = True
		Me.btnService.Name = "btnService"
		Me.btnOpenClosedll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.btnOpenClosedll.Text = "Open dll"
		Me.btnOpenClosedll.Size = New System.Drawing.Size(102, 32)
		Me.btnOpenClosedll.Location = New System.Drawing.Point(240, 10)
		Me.btnOpenClosedll.TabIndex = 1
		Me.btnOpenClosedll.BackColor = System.Drawing.SystemColors.Control
		Me.btnOpenClosedll.CausesValidation = True
		Me.btnOpenClosedll.Enabled = True
		Me.btnOpenClosedll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOpenClosedll.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOpenClosedll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOpenClosedll.TabStop = True
		Me.btnOpenClosedll.Name = "btnOpenClosedll"
		Me.lstResults.Size = New System.Drawing.Size(542, 408)
		Me.lstResults.Location = New System.Drawing.Point(20, 130)
		Me.lstResults.TabIndex = 0
		Me.lstResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lstResults.BackColor = System.Drawing.SystemColors.Window
		Me.lstResults.CausesValidation = True
		Me.lstResults.Enabled = True
		Me.lstResults.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstResults.IntegralHeight = True
		Me.lstResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstResults.SelectionMode = System.Windows.Forms.SelectionMode.One
		Me.lstResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstResults.Sorted = False
		Me.lstResults.TabStop = True
		Me.lstResults.Visible = True
		Me.lstResults.MultiColumn = False
		Me.lstResults.Name = "lstResults"
		Me.Controls.Add(btnService_x0ltsrv)
		Me.Controls.Add(btnLoadINI)
		Me.Controls.Add(btnClose)
		Me.Controls.Add(btnStartStopSvc)
		Me.Controls.Add(btnReport)
		Me.Controls.Add(btnReinstall)
		Me.Controls.Add(btnCleanWinsock)
		Me.Controls.Add(btnClear)
		Me.Controls.Add(btnRegLSP)
		Me.Controls.Add(ctrlInet)
		Me.Controls.Add(btnLSP)
		Me.Controls.Add(btnVersions)
		Me.Controls.Add(btnRemovedll)
		Me.Controls.Add(btnCheckdll)
		Me.Controls.Add(btnService)
		Me.Controls.Add(btnOpenClosedll)
		Me.Controls.Add(lstResults)
		CType(Me.ctrlInet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
