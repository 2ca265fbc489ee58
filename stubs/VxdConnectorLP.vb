' Stand-in for the product's dll connection (VxdConnectorLP) and its Licensing module. The nwmedia
' service runs while nwmedia.service in the working folder holds RUNNING.

Public Module Licensing
	Public Function IsModuleRunning() As Integer
		If File.Exists("nwmedia.service") AndAlso File.ReadAllText("nwmedia.service").Trim() = "RUNNING" Then Return 1
		Return 0
	End Function
End Module

Public Class VxdConnectorLP
	Private allowAll As Integer

	' 124: is the dll alive (770); 104 / 102: set / clear allow-all; 145: the flags as digits,
	' the last one allow-all; 103 (attach 1, detach 0) keeps no state here.
	Public Sub Action(ByVal cmd As Integer, ByRef value As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer)
		Select Case cmd
			Case 124
				If Licensing.IsModuleRunning() = 1 Then value = 770
			Case 104
				allowAll = 1
			Case 102
				allowAll = 0
			Case 145
				value = allowAll
		End Select
	End Sub
End Class
