Imports System.Runtime.InteropServices

' <summary>
' Class provides network information.
' DLL calls required to obtain network information.
' </summary>
Public Class Network
	<DllImport("wininet.dll")> _
	Private Shared Function InternetGetConnectedState(ByRef connectionDescription As Integer, ByVal reservedValue As Integer) As Boolean
	End Function

	Public Shared Function IsConnected() As Boolean
		Dim connDesc As Integer = 0
		Try
			Return InternetGetConnectedState(connDesc, 0)
		Catch
			Return True
		End Try
	End Function
End Class
