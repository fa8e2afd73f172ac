Partial Public Class Options
    Inherits System.Windows.Forms.Form

    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents StoreList As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents StoresGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents StoresGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents AcceptAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CancelAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents help As System.Windows.Forms.HelpProvider
    Friend WithEvents OfflineAdvancedGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents OfflineAdvancedGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents OfflineLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents ShowInkButtons As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ink As Infragistics.Win.Ink.UltraInkProvider
    Friend WithEvents StoreListSplitter As GaldeVan.Shipper.MySplitter
    Friend WithEvents CarriersListPanel As System.Windows.Forms.Panel
    Friend WithEvents CarriersList As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents CarriersListSplitter As GaldeVan.Shipper.MySplitter
    Friend WithEvents ApplicationDataLocationsGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PrivateApplicationDataPath As System.Windows.Forms.LinkLabel
    Friend WithEvents SharedApplicationDataPath As System.Windows.Forms.LinkLabel
    Friend WithEvents ApplicationDataLocationsGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents DisplayErrorsAsToast As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents TestStore As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ChangeStore As System.Windows.Forms.LinkLabel
    Friend WithEvents CarrierOptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents CarrierOptionDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents CarrierOptionDescriptionLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CarrierOptions As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents CarrierOptionsSplitter As GaldeVan.Shipper.MySplitter
    Friend WithEvents ElectronicScaleInUse As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents EnableCarrierPanel As System.Windows.Forms.Panel
    Friend WithEvents EnableCarrier As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ApplicationDataRefreshGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents RefreshAutomatically As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
