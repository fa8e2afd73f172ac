' Declares typed CopyTo contracts for the same three element types. Following the
' ICollection.CopyTo pattern, each copies a collection's items into the given array, beginning at
' arrayIndex.
Imports System
#Region "Collection Interfaces"
Public Interface ICarrierSettingsInterface
    Sub CopyTo(ByVal array() As CarrierSettings, ByVal arrayIndex As Integer)
End Interface
Public Interface IStringInterface
    Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer)
End Interface
Public Interface IShipmentMethodTranslationInterface
    Sub CopyTo(ByVal array() As ShipmentMethodTranslation, ByVal arrayIndex As Integer)
End Interface
#End Region
