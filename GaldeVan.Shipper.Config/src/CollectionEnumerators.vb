' Declares typed enumerator contracts for carrier settings, strings and shipment method
' translations. Each follows the IEnumerator pattern: MoveNext advances and reports whether an
' item exists, Current reads that item, and Reset rewinds.
Imports System
#Region "Collection Enumerators"
Public Interface ICarrierSettingsEnumerator
    ReadOnly Property Current As CarrierSettings
    Function MoveNext() As Boolean
    Sub Reset()
End Interface
Public Interface IStringEnumerator
    ReadOnly Property Current As String
    Function MoveNext() As Boolean
    Sub Reset()
End Interface
Public Interface IShipmentMethodTranslationEnumerator
    ReadOnly Property Current As ShipmentMethodTranslation
    Function MoveNext() As Boolean
    Sub Reset()
End Interface
#End Region
