Imports System.Drawing
Imports System.Threading

Public Class SplashScreen
	Implements IDisposable

	''' <summary>
	''' Starts a separate thread that creates and shows the splash form modally, so the caller's
	''' thread continues while the splash is visible.
	''' </summary>
	Public Sub New(ByVal rt As Rectangle)
		_rt = rt
		_splashThread = New Thread(New ThreadStart(AddressOf Show))
		_splashThread.Start()
	End Sub

	Private _rt As Rectangle
	Private _splashForm As Splash
	Private _splashThread As Thread
	Private ReadOnly _lock As New Object
	Private _closeRequested As Boolean

	Public Sub Show()
		Dim form As Splash
		SyncLock _lock
			form = New Splash(_rt)
			_splashForm = form
			AddHandler _splashForm.Closed, AddressOf Splash_Closed
			' Checking the flag under the lock covers a Close call that arrived before the form
			' existed.
			If _closeRequested Then form.HideSplash = True
		End SyncLock
		form.ShowDialog()
		form.Dispose()
	End Sub

	''' <summary>
	''' May run on any thread. It sets the flag and HideSplash under the same lock as Show, so a
	''' close request is never lost.
	''' </summary>
	Public Sub Close()
		SyncLock _lock
			_closeRequested = True
			If Not _splashForm Is Nothing Then _splashForm.HideSplash = True
		End SyncLock
	End Sub

	Private Sub Splash_Closed(ByVal sender As Object, ByVal e As EventArgs)
		If sender Is _splashForm Then
			RemoveHandler _splashForm.Closed, AddressOf Splash_Closed
		End If
	End Sub

	Public Sub Dispose() Implements System.IDisposable.Dispose
		If Not _splashForm Is Nothing Then
			Close()
			_splashForm = Nothing
		End If
	End Sub
End Class
