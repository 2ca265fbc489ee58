' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library), GetItemString only.

Namespace Microsoft.VisualBasic.Compatibility.VB6
	Public Module Support
		Public Function GetItemString(ByVal listBox As ListBox, ByVal index As Integer) As String
			Return listBox.GetItemText(listBox.Items(index))
		End Function
	End Module
End Namespace
