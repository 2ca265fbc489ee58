' Stand-in for the Internet Transfer ActiveX control (AxInetCtlsObjects.AxInet, InetCtlsObjects):
' OpenURL does a real HTTP GET through System.Net.WebClient and gives the body as a String.

Namespace InetCtlsObjects
	Public Enum DataTypeConstants
		icString = 0
	End Enum
End Namespace

Namespace AxInetCtlsObjects
	Public Class AxInet
		Inherits Control
		Implements ComponentModel.ISupportInitialize

		Public Property OcxState As AxHost.State

		Public Function OpenURL(ByVal url As String, ByVal dataType As InetCtlsObjects.DataTypeConstants) As Object
			Using client As New Net.WebClient()
				Return client.DownloadString(url)
			End Using
		End Function

		Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
		End Sub
	End Class
End Namespace
