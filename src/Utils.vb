Module Utils
	Public Structure FILEINFO
		Public ProductVersion As String
	End Structure

	' Fills info from the file's version resource; a missing file leaves it empty.
	Public Sub GetFileVersionInformation(ByVal pFileName As String, ByRef info As FILEINFO)
		info = New FILEINFO()
		If File.Exists(pFileName) Then info.ProductVersion = FileVersionInfo.GetVersionInfo(pFileName).ProductVersion
	End Sub
End Module
