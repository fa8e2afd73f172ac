Imports System.Drawing
Imports System.Threading

Public Class SplashScreen
	Implements IDisposable

	Public Sub New(ByVal rt As Rectangle)
		_rt = rt
		_splashThread = New Thread(New ThreadStart(AddressOf Show))
		_splashThread.Start()
	End Sub

	Private _rt As Rectangle
	Private _splashForm As Splash
	Private _splashThread As Thread

	Public Sub Show()
		_splashForm = New Splash(_rt)
		AddHandler _splashForm.Closed, AddressOf Splash_Closed
		_splashForm.ShowDialog()
	End Sub

	Public Sub Close()
		_splashForm.HideSplash = True
	End Sub

	Private Sub Splash_Closed(ByVal sender As Object, ByVal e As EventArgs)
		If sender Is _splashForm Then
			RemoveHandler _splashForm.Closed, AddressOf Splash_Closed
		End If
	End Sub

	Public Sub Dispose() Implements System.IDisposable.Dispose
		If Not _splashForm Is Nothing Then
			_splashForm.Dispose()
			_splashForm = Nothing
		End If
	End Sub
End Class
