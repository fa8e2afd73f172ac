' A sorted collection of shipper dataset shipment rows keyed by string, with no added members.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System.Collections.Generic

Namespace Global.GaldeVan.ShipperService.Bvc5
Public Class ShipmentList
    Inherits SortedList(Of String, ShipperDataset.ShipmentsRow)

End Class
End Namespace
