' Stand-in for REGISTERLSPCOMLib (the LSP registration library): the Winsock catalog is the file
' winsock.catalog in the working folder, one "protocol name,dll" a line.

Namespace REGISTERLSPCOMLib
	Public Interface RegisterLSP
		Function GetInstalledLSP() As String
	End Interface

	Public Class RegisterLSPClass
		Implements RegisterLSP

		' The installed entries as "name,dll,name,dll,...".
		Public Function GetInstalledLSP() As String Implements RegisterLSP.GetInstalledLSP
			Return String.Join(",", File.ReadAllLines("winsock.catalog"))
		End Function
	End Class
End Namespace
