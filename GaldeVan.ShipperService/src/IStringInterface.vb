''' <summary>
''' Copies String items into an array, starting at the given index.
''' </summary>
Public Interface IStringInterface
	Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer)
End Interface
