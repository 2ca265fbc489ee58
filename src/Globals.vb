Module Globals
	Public gl_Username As String
	Public gl_Password As String
	Public ovxdLP As New VxdConnectorLP()
	Private theDataController As PCProxyLib.DataController

	' The program's one DataController, loaded from the INI the first time it is asked for.
	Public Function GetDataController() As PCProxyLib.DataController
		If theDataController Is Nothing Then
			theDataController = New PCProxyLib.DataController()
			theDataController.Load()
		End If
		Return theDataController
	End Function

	' This installation's organisation code: orgcode in the INI's PROGRAM table.
	Public Function SetOrgCode() As String
		Return GetDataController().GetTable(PCProxyLib._Tables.PROGRAM).GetString("orgcode")
	End Function

	Public Function GetSysDir() As String
		Return Environment.SystemDirectory
	End Function

	' Starts exe with args in workDir ("" is the current folder) and waits up to timeoutMs.
	Public Sub DoProcess(ByVal workDir As String, ByVal windowStyle As ProcessWindowStyle, ByVal timeoutMs As Integer, ByVal exe As String, ByVal args As String)
		Dim info As New ProcessStartInfo(exe, args)
		info.WorkingDirectory = workDir
		info.WindowStyle = windowStyle
		Using proc As Process = Process.Start(info)
			proc.WaitForExit(timeoutMs)
		End Using
	End Sub
End Module
