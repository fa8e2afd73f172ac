' Holds the state and child controls of a Windows Forms dialog for one store's settings, built
' from Infragistics tab pages, group boxes, editors, combos, grids and layout managers. The
' constructor is private, so the form can be created only from inside the class. It runs field
' initializers (which load a delete icon from an embedded resource), then InitializeComponent, and
' then fills _methods from GetMethodsTable. Private fields carry the form's state between members:
' a new flag, a valid flag, the store and configuration objects, and the methods table. Dispose
' releases the designer's component container before handing off to the base form.
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Data.SqlClient
Imports GaldeVan.Shipper.Data
Imports GaldeVan.Shipper.Config
Imports Infragistics.Win.UltraWinGrid

Partial Public Class StoreOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both flags start False on every newly constructed form, because no member here sets them.
    ''' </summary>
    Private _isNew As Boolean = False
    Private _isValid As Boolean = False
    ''' <summary>
    ''' Starts as Nothing, so any member that reads it before it is assigned gets a null reference,
    ''' not an empty store.
    ''' </summary>
    Private _store As StoreConfig = Nothing
    ''' <summary>
    ''' Assigned once in the constructor, after InitializeComponent has already run.
    ''' </summary>
    Private _methods As DataTable
    ''' <summary>
    ''' Has no initializer, so it is Nothing until something assigns it.
    ''' </summary>
    Private _config As ShipperConfiguration
    ''' <summary>
    ''' VB runs this initializer inside the constructor, after MyBase.New and before
    ''' InitializeComponent. The resource name is built from the runtime type's namespace plus
    ''' ".delete2.png". Renaming the embedded file, or moving or subclassing the form into another
    ''' namespace, changes the name looked up. GetManifestResourceStream then returns Nothing, and
    ''' the Bitmap constructor throws while the form is being built. The False argument turns off
    ''' ICM colour correction.
    ''' </summary>
    Private _deleteImage As System.Drawing.Bitmap = New System.Drawing.Bitmap(System.Reflection. _
            Assembly.GetExecutingAssembly().GetManifestResourceStream(Me.GetType().Namespace & _
            ".delete2.png"), False)

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Being Private, this is the only constructor declared here, and no code outside the class can
    ''' call it.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs last, so the designer controls already exist when GetMethodsTable is called. An
        ' exception from it escapes the constructor, and no form is returned.
        _methods = GetMethodsTable()
        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False when called from finalization.
        ' In the finalization case, other managed objects such as the container must not be
        ' touched.
        If disposing Then
            ' The container is created only when the designer adds components that need it, so it
            ' can be Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly. WithEvents lets Handles
    ''' clauses bind to their events, and assigning a new object to a field moves those handlers to
    ''' it. Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ServiceAssignmentsGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents ServiceUsername As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ServiceAssignmentsGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ShipmentStyle As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ServiceSerialNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents DefaultServiceLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ServicePath As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ShipmentStyleLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ServicePassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' Typed as StoreNameControl rather than a library editor, so its behaviour comes from that
    ''' class.
    ''' </summary>
    Friend WithEvents StoreName As StoreNameControl
    Friend WithEvents DefaultService As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents PaymentStatusGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents IncludeInSendReceiveAll As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents NameGroup As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' A standard CheckedListBox rather than an Infragistics editor, so it exposes the
    ''' checked-items API of System.Windows.Forms.
    ''' </summary>
    Friend WithEvents IncludeDropShippers As System.Windows.Forms.CheckedListBox
    Friend WithEvents DefaultCarrierLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents NameGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents IncludeDropShipments As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents IncludeDirectShipments As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents RefreshDropShippers As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' An option set holds one selected item among several, unlike the check editors, which toggle
    ''' independently.
    ''' </summary>
    Friend WithEvents IncludeAllDropShipments As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents DefaultCarrier As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents HttpUsername As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents TestService As Infragistics.Win.Misc.UltraButton
    Friend WithEvents HttpUseCredentials As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ServiceAssignmentOptionsLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents ServiceAssignmentOptionsGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents AdvancedFilteringGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents FilteringGroupLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents HttpAuthenticationLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents ServiceConnectionLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents UpdateGroupLayoutManager1 As Infragistics.Win.Misc.UltraFlowLayoutManager
    Friend WithEvents UpdateGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents HttpProxyUseCredentials As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ProcessGroupLayoutManager1 As Infragistics.Win.Misc.UltraFlowLayoutManager
    Friend WithEvents ProcessGroup As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' An UltraGrid, unlike the combos above, which show a grid only in their dropdown.
    ''' </summary>
    Friend WithEvents MethodMappings As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents QueueAllMethods As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents HttpProxyUsername As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HttpAuthenticationGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ServiceConnectionGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UpdateTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ProcessTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents MethodTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents PrepareTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents HttpProxyPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents SendReceiveTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents HttpPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ProxyServerAuthenticationGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents AdvancedFilteringGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents DefaultResidentialFlag As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents FilteringGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ProxyServerAuthenticationGroupLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents GeneralSendReceiveLayoutManager1 As Infragistics.Win.Misc.UltraFlowLayoutManager
    Friend WithEvents GeneralSendReceiveGroup As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ApplyStyleToShipments As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents QueuePaidOrders As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents QueuePendingOrders As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ConfigurationPage As System.Windows.Forms.LinkLabel
    Friend WithEvents QueuePaidBackorders As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AcceptAction As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' Unlike the controls, these are components with no surface of their own. They attach help
    ''' text, tooltips, ink input or error icons to other controls.
    ''' </summary>
    Friend WithEvents help As System.Windows.Forms.HelpProvider
    Friend WithEvents tip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    ''' <summary>
    ''' UltraDataSource objects hold bands and rows in memory and can be bound to the grid-based
    ''' combos.
    ''' </summary>
    Friend WithEvents Carriers As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents Services As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents CancelAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ink As Infragistics.Win.Ink.UltraInkProvider
    ''' <summary>
    ''' An ErrorProvider shows a blinking icon and message next to a control once an error string is
    ''' set for that control.
    ''' </summary>
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents UpdateCustomerAddress As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents SendCustomerEmail As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents NotifyRecipient As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents QueuePendingBackorders As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents InsureShipment As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ShowInkButtons As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents MethodList As Infragistics.Win.UltraWinGrid.UltraCombo
    ''' <summary>
    ''' Controls placed on the shared controls page appear on every tab of the tab control, not just
    ''' one.
    ''' </summary>
    Friend WithEvents Details As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Settings As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents SettingsPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' Last of the designer-declared controls; the region holds only field declarations and the
    ''' constructor and Dispose above.
    ''' </summary>
    Friend WithEvents PaymentStatusGroup As Infragistics.Win.Misc.UltraGroupBox
#End Region

End Class
