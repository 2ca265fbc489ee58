' Stand-in for the PCProxyLib data library: its tables are the sections of the INI file
' Environment.SystemDirectory & "\nwmedia.ini" ([PROGRAM] and so on, one key=value a line).

Namespace PCProxyLib
	Public Enum _Tables
		PROGRAM
	End Enum

	Public Class DataController
		Public IsRedirector As Integer
		Friend Tables As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

		Private Function IniPath() As String
			Return Environment.SystemDirectory & "\nwmedia.ini"
		End Function

		Public Function Load() As String
			Try
				Dim read As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
				Dim section As Dictionary(Of String, String) = Nothing
				For Each line As String In File.ReadAllLines(IniPath())
					line = line.Trim()
					Dim pos As Integer = line.IndexOf("=")
					If line.StartsWith("[") AndAlso line.EndsWith("]") Then
						section = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
						read(line.Substring(1, line.Length - 2)) = section
					ElseIf section IsNot Nothing AndAlso pos > 0 Then
						section(line.Substring(0, pos).Trim()) = line.Substring(pos + 1).Trim()
					End If
				Next
				Tables = read
				Return ""
			Catch ex As Exception
				Return ex.Message
			End Try
		End Function

		Public Function Save() As String
			Try
				Using writer As New StreamWriter(IniPath())
					For Each table In Tables
						writer.WriteLine("[" & table.Key & "]")
						For Each value In table.Value
							writer.WriteLine(value.Key & "=" & value.Value)
						Next
					Next
				End Using
				Return ""
			Catch ex As Exception
				Return ex.Message
			End Try
		End Function

		Public Function GetTable(ByVal table As _Tables) As DataTable
			Return New DataTable(Me, table.ToString())
		End Function
	End Class

	Public Class DataTable
		Private ReadOnly controller As DataController
		Private ReadOnly name As String
		Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

		Friend Sub New(ByVal controller As DataController, ByVal name As String)
			Me.controller = controller
			Me.name = name
			If controller.Tables.ContainsKey(name) Then values = New Dictionary(Of String, String)(controller.Tables(name), StringComparer.OrdinalIgnoreCase)
		End Sub

		Public Function GetString(ByVal key As String) As String
			Return If(values.ContainsKey(key), values(key), "")
		End Function

		Public Sub AddStringIdx(ByVal key As String, ByVal value As String)
			values(key) = value
		End Sub

		Public Sub Commit()
			controller.Tables(name) = New Dictionary(Of String, String)(values, StringComparer.OrdinalIgnoreCase)
		End Sub
	End Class
End Namespace
