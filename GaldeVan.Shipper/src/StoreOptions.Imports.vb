Imports System.Windows.Forms
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess.Depot
Imports GaldeVan.Shipper.Config.Sections
Imports GaldeVan.Shipper.Config
Imports Infragistics.Win.Ink

Partial Public Class StoreOptions
    Inherits System.Windows.Forms.Form

End Class
