''' <summary>
''' Contract for copying CarrierOption items into an array from arrayIndex.
''' </summary>
Public Interface ICarrierOptionInterface
    Sub CopyTo(ByVal array() As CarrierOption, ByVal arrayIndex As Integer)
End Interface
