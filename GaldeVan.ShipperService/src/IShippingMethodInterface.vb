''' <summary>
''' Copies ShippingMethod items into an array, starting at the given index.
''' </summary>
Public Interface IShippingMethodInterface
	Sub CopyTo(ByVal array() As ShippingMethod, ByVal arrayIndex As Integer)
End Interface
