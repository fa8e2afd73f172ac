''' <summary>
''' Carries a status message stamped with the UTC time of construction; the private parameterless
''' constructor makes every instance supply a message.
''' </summary>
Public Class StatusMessageChangedEventArgs
	Inherits EventArgs

	Private _message As String
	Public ReadOnly Property Message() As String
		Get
			Return _message
		End Get
	End Property

	Private _timestamp As DateTime
	Public ReadOnly Property Timestamp() As DateTime
		Get
			Return _timestamp
		End Get
	End Property

	Private Sub New()
	End Sub

	Public Sub New(ByVal message As String)
		_message = message
		_timestamp = DateTime.UtcNow
	End Sub
End Class
