' Defines a settings dialog as a Windows Forms form that also implements IObserver. Its
' designer-declared controls group store details, send/receive and sync options, offline data
' removal and carrier option values into tab pages. The constructor builds those controls and then
' sets the caption, and Dispose releases the designer's component container before the base form
' cleans up. The private _config field holds a ShipperConfiguration and starts as Nothing.
Imports Infragistics.Excel
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinTabControl

Imports System.Web.Services.Protocols

Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess

Partial Public Class Options
    Inherits System.Windows.Forms.Form
    Implements IObserver

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Sets up the form's controls and caption, in that order.
    ''' </summary>
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent adds controls to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Set the title bar based on the application.
        Me.Text = Application.ProductName + " Options"
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing True), not
        ' when called from finalization.
        If disposing Then
            ' The container can be Nothing when the designer created no components needing it, so
            ' it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' An ErrorProvider shows an icon with a message beside a control when an error string is set
    ''' for it.
    ''' </summary>
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    ''' <summary>
    ''' The tab control holds the four page controls below: stores, send/receive, offline data and
    ''' carrier options.
    ''' </summary>
    Friend WithEvents StoreOptionTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents StoresTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SendReceiveTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents OfflineDataTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents CarrierOptionsTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents CarrierOptionValues As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents CarriersGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents SendReceiveGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SyncInterval As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents WorkOnline As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents DisplayNewDataNotification As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents SendReceiveGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DeleteOfflineData As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StoreName As GaldeVan.Shipper.StoreNameControl
    Friend WithEvents ServicePassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ServiceUsername As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ServiceSerialNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ServicePath As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ConfigurationPage As System.Windows.Forms.LinkLabel
    Friend WithEvents StoreListPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The toolbar manager docks its toolbars into StoreListPanel through the dock-area fields that
    ''' follow.
    ''' </summary>
    Friend WithEvents StoresToolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
#End Region

    ''' <summary>
    ''' Starts as Nothing, so any member that reads it must handle the unassigned case.
    ''' </summary>
    Private _config As ShipperConfiguration = Nothing
#Region " Windows Form Designer generated code "

    '
    ' CarrierOptionsSplitter
    ' 

    '
    ' CarriersListSplitter
    ' 

#End Region

End Class
