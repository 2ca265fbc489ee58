' Stand-in for WMI (GetObject("winmgmts:")), bound before Microsoft.VisualBasic's GetObject: a service
' is installed when <name>.service exists in the working folder.

Public Module Wmi
	Public Function GetObject(ByVal PathName As String) As Object
		Return New WmiServices()
	End Function
End Module

Public Class WmiServices
	' Answers the installed services whose name stands in the query's quotes.
	Public Function ExecQuery(ByVal query As String) As Object
		Dim found As New List(Of WmiService)
		Dim name As String = query.Substring(query.IndexOf("'") + 1, query.LastIndexOf("'") - query.IndexOf("'") - 1)
		name = name.Replace("\'", "'").Replace("\\", "\")
		If File.Exists(name & ".service") Then found.Add(New WmiService With {.Name = name})
		Return found
	End Function
End Class

Public Class WmiService
	Public Name As String
End Class
