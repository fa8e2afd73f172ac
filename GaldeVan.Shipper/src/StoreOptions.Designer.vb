Partial Public Class StoreOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint14 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint13 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint12 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint24 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint23 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint25 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint26 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint27 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint28 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint29 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to display the Shipper Service Configuration Page", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim GridBagConstraint15 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint17 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Enter the unique name for this store", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim GridBagConstraint16 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click on this link to retrieve a complete list of shippers from the store", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim GridBagConstraint10 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint11 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint33 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim GridBagConstraint47 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint34 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint57 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo14 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to verify the XSLT Url by loading the stylesheet in an external browser", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim GridBagConstraint46 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Code")
        Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Code")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint35 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Guid")
        Dim GridBagConstraint18 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Guid")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint36 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint37 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim GridBagConstraint19 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint20 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint21 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint22 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint30 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint31 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint32 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraTab28 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab29 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab30 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab31 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab32 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab33 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StoreOptions))
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to test the current settings", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Me.SettingsPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ProxyServerAuthenticationGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.HttpProxyPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.HttpProxyUsername = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.HttpProxyUseCredentials = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.HttpAuthenticationGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.HttpPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.HttpUsername = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label8 = New System.Windows.Forms.Label
        Me.HttpUseCredentials = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ServiceConnectionGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.ServicePassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label9 = New System.Windows.Forms.Label
        Me.ServiceUsername = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label4 = New System.Windows.Forms.Label
        Me.ServiceSerialNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.ServicePath = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ConfigurationPage = New System.Windows.Forms.LinkLabel
        Me.NameGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.StoreName = New StoreNameControl
        Me.SendReceiveTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.FilteringGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.RefreshDropShippers = New System.Windows.Forms.LinkLabel
        Me.IncludeDirectShipments = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.IncludeDropShipments = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.IncludeAllDropShipments = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.IncludeDropShippers = New System.Windows.Forms.CheckedListBox
        Me.AdvancedFilteringGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.ApplyStyleToShipments = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ShipmentStyleLabel = New System.Windows.Forms.LinkLabel
        Me.ShipmentStyle = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.GeneralSendReceiveGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.IncludeInSendReceiveAll = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.PrepareTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ServiceAssignmentOptionsGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.DefaultService = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.Services = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.DefaultServiceLabel = New Infragistics.Win.Misc.UltraLabel
        Me.DefaultCarrier = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.Carriers = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.DefaultCarrierLabel = New Infragistics.Win.Misc.UltraLabel
        Me.QueueAllMethods = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PaymentStatusGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.QueuePaidOrders = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.QueuePendingOrders = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.QueuePaidBackorders = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.QueuePendingBackorders = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.MethodTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ServiceAssignmentsGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.MethodList = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.MethodMappings = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ProcessTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ProcessGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.DefaultResidentialFlag = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.NotifyRecipient = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.InsureShipment = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UpdateTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UpdateGroup = New Infragistics.Win.Misc.UltraGroupBox
        Me.UpdateCustomerAddress = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.SendCustomerEmail = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Settings = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.Details = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.CancelAction = New Infragistics.Win.Misc.UltraButton
        Me.AcceptAction = New Infragistics.Win.Misc.UltraButton
        Me.ep = New System.Windows.Forms.ErrorProvider
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.TestService = New Infragistics.Win.Misc.UltraButton
        Me.GeneralSendReceiveLayoutManager1 = New Infragistics.Win.Misc.UltraFlowLayoutManager(Me.components)
        Me.help = New System.Windows.Forms.HelpProvider
        Me.ProcessGroupLayoutManager1 = New Infragistics.Win.Misc.UltraFlowLayoutManager(Me.components)
        Me.UpdateGroupLayoutManager1 = New Infragistics.Win.Misc.UltraFlowLayoutManager(Me.components)
        Me.ServiceConnectionLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.HttpAuthenticationLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.FilteringGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.AdvancedFilteringGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.ServiceAssignmentOptionsLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.ServiceAssignmentsGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.PaymentStatusGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.NameGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.ShowInkButtons = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ink = New Infragistics.Win.Ink.UltraInkProvider(Me.components)
        Me.ProxyServerAuthenticationGroupLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.SettingsPage.SuspendLayout()
        CType(Me.ProxyServerAuthenticationGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProxyServerAuthenticationGroup.SuspendLayout()
        CType(Me.HttpProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HttpProxyUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HttpAuthenticationGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HttpAuthenticationGroup.SuspendLayout()
        CType(Me.HttpPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HttpUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceConnectionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServiceConnectionGroup.SuspendLayout()
        CType(Me.ServicePassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceSerialNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServicePath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NameGroup.SuspendLayout()
        CType(Me.StoreName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SendReceiveTabPageControl4.SuspendLayout()
        CType(Me.FilteringGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilteringGroup.SuspendLayout()
        CType(Me.IncludeAllDropShipments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvancedFilteringGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancedFilteringGroup.SuspendLayout()
        CType(Me.ShipmentStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSendReceiveGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralSendReceiveGroup.SuspendLayout()
        Me.PrepareTabPageControl2.SuspendLayout()
        CType(Me.ServiceAssignmentOptionsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServiceAssignmentOptionsGroup.SuspendLayout()
        CType(Me.DefaultService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Services, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultCarrier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Carriers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QueueAllMethods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentStatusGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentStatusGroup.SuspendLayout()
        Me.MethodTabPageControl3.SuspendLayout()
        CType(Me.ServiceAssignmentsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServiceAssignmentsGroup.SuspendLayout()
        CType(Me.MethodList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MethodMappings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProcessTabPageControl6.SuspendLayout()
        CType(Me.ProcessGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProcessGroup.SuspendLayout()
        Me.UpdateTabPageControl5.SuspendLayout()
        CType(Me.UpdateGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UpdateGroup.SuspendLayout()
        CType(Me.Settings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Settings.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSendReceiveLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdateGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceConnectionLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HttpAuthenticationLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilteringGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvancedFilteringGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceAssignmentOptionsLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceAssignmentsGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentStatusGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyServerAuthenticationGroupLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SettingsPage
        '
        Me.SettingsPage.Controls.Add(Me.ProxyServerAuthenticationGroup)
        Me.SettingsPage.Controls.Add(Me.HttpAuthenticationGroup)
        Me.SettingsPage.Controls.Add(Me.ServiceConnectionGroup)
        Me.SettingsPage.Controls.Add(Me.NameGroup)
        Me.SettingsPage.DockPadding.All = 10
        Me.SettingsPage.Location = New System.Drawing.Point(1, 43)
        Me.SettingsPage.Name = "SettingsPage"
        Me.SettingsPage.Size = New System.Drawing.Size(522, 326)
        '
        'ProxyServerAuthenticationGroup
        '
        Me.ProxyServerAuthenticationGroup.BackColor = System.Drawing.Color.Transparent
        Me.ProxyServerAuthenticationGroup.Controls.Add(Me.HttpProxyPassword)
        Me.ProxyServerAuthenticationGroup.Controls.Add(Me.Label3)
        Me.ProxyServerAuthenticationGroup.Controls.Add(Me.HttpProxyUsername)
        Me.ProxyServerAuthenticationGroup.Controls.Add(Me.Label5)
        Me.ProxyServerAuthenticationGroup.Controls.Add(Me.HttpProxyUseCredentials)
        Me.ProxyServerAuthenticationGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProxyServerAuthenticationGroup.Location = New System.Drawing.Point(10, 240)
        Me.ProxyServerAuthenticationGroup.Name = "ProxyServerAuthenticationGroup"
        Me.ProxyServerAuthenticationGroup.Size = New System.Drawing.Size(502, 76)
        Me.ProxyServerAuthenticationGroup.SupportThemes = False
        Me.ProxyServerAuthenticationGroup.TabIndex = 4
        Me.ProxyServerAuthenticationGroup.Text = "Web Proxy Server Authentication"
        '
        'HttpProxyPassword
        '
        Me.HttpProxyPassword.AutoSize = False
        GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint3.Insets.Bottom = 5
        GridBagConstraint3.OriginX = 3
        GridBagConstraint3.OriginY = 0
        Me.ProxyServerAuthenticationGroupLayoutManager.SetGridBagConstraint(Me.HttpProxyPassword, GridBagConstraint3)
        Me.help.SetHelpString(Me.HttpProxyPassword, "If you use an HTTP proxy server and the proxy server requires authentication, enter" & _
                " the proxy server password here")
        Me.HttpProxyPassword.Location = New System.Drawing.Point(364, 22)
        Me.HttpProxyPassword.Name = "HttpProxyPassword"
        Me.HttpProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.help.SetShowHelp(Me.HttpProxyPassword, True)
        Me.HttpProxyPassword.Size = New System.Drawing.Size(125, 22)
        Me.HttpProxyPassword.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint2.Insets.Bottom = 5
        GridBagConstraint2.Insets.Right = 5
        GridBagConstraint2.OriginX = 2
        GridBagConstraint2.OriginY = 0
        Me.ProxyServerAuthenticationGroupLayoutManager.SetGridBagConstraint(Me.Label3, GridBagConstraint2)
        Me.Label3.Location = New System.Drawing.Point(301, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 17)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HttpProxyUsername
        '
        Me.HttpProxyUsername.AutoSize = False
        GridBagConstraint7.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint7.Insets.Bottom = 5
        GridBagConstraint7.Insets.Right = 5
        GridBagConstraint7.OriginX = 1
        GridBagConstraint7.OriginY = 0
        GridBagConstraint7.WeightX = 10.0!
        Me.ProxyServerAuthenticationGroupLayoutManager.SetGridBagConstraint(Me.HttpProxyUsername, GridBagConstraint7)
        Me.help.SetHelpString(Me.HttpProxyUsername, "If you use an HTTP proxy server and the proxy server requires authentication, enter" & _
                " the proxy server user name here")
        Me.HttpProxyUsername.Location = New System.Drawing.Point(132, 22)
        Me.HttpProxyUsername.Name = "HttpProxyUsername"
        Me.ProxyServerAuthenticationGroupLayoutManager.SetPreferredSize(Me.HttpProxyUsername, New System.Drawing.Size(164, 22))
        Me.help.SetShowHelp(Me.HttpProxyUsername, True)
        Me.HttpProxyUsername.Size = New System.Drawing.Size(164, 22)
        Me.HttpProxyUsername.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint5.Insets.Bottom = 5
        GridBagConstraint5.Insets.Right = 5
        GridBagConstraint5.OriginX = 0
        GridBagConstraint5.OriginY = 0
        Me.ProxyServerAuthenticationGroupLayoutManager.SetGridBagConstraint(Me.Label5, GridBagConstraint5)
        Me.Label5.Location = New System.Drawing.Point(13, 24)
        Me.Label5.Name = "Label5"
        Me.ProxyServerAuthenticationGroupLayoutManager.SetPreferredSize(Me.Label5, New System.Drawing.Size(114, 17))
        Me.Label5.Size = New System.Drawing.Size(98, 17)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "Proxy Username"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HttpProxyUseCredentials
        '
        Me.HttpProxyUseCredentials.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint4.OriginX = 1
        GridBagConstraint4.OriginY = 1
        GridBagConstraint4.SpanX = 3
        GridBagConstraint4.WeightY = 10.0!
        Me.ProxyServerAuthenticationGroupLayoutManager.SetGridBagConstraint(Me.HttpProxyUseCredentials, GridBagConstraint4)
        Me.help.SetHelpString(Me.HttpProxyUseCredentials, "Use this option if your Windows username and password match your proxy server usern" & _
                "ame and password exactly")
        Me.HttpProxyUseCredentials.Location = New System.Drawing.Point(132, 49)
        Me.HttpProxyUseCredentials.Name = "HttpProxyUseCredentials"
        Me.help.SetShowHelp(Me.HttpProxyUseCredentials, True)
        Me.HttpProxyUseCredentials.Size = New System.Drawing.Size(356, 18)
        Me.HttpProxyUseCredentials.TabIndex = 3
        Me.HttpProxyUseCredentials.Text = "Use Windows Integrated Security"
        '
        'HttpAuthenticationGroup
        '
        Me.HttpAuthenticationGroup.BackColor = System.Drawing.Color.Transparent
        Me.HttpAuthenticationGroup.Controls.Add(Me.HttpPassword)
        Me.HttpAuthenticationGroup.Controls.Add(Me.Label7)
        Me.HttpAuthenticationGroup.Controls.Add(Me.HttpUsername)
        Me.HttpAuthenticationGroup.Controls.Add(Me.Label8)
        Me.HttpAuthenticationGroup.Controls.Add(Me.HttpUseCredentials)
        Me.HttpAuthenticationGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.HttpAuthenticationGroup.Location = New System.Drawing.Point(10, 168)
        Me.HttpAuthenticationGroup.Name = "HttpAuthenticationGroup"
        Me.HttpAuthenticationGroup.Size = New System.Drawing.Size(502, 72)
        Me.HttpAuthenticationGroup.SupportThemes = False
        Me.HttpAuthenticationGroup.TabIndex = 3
        Me.HttpAuthenticationGroup.Text = "Web Server Authentication"
        '
        'HttpPassword
        '
        Me.HttpPassword.AutoSize = False
        GridBagConstraint8.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint8.Insets.Bottom = 5
        GridBagConstraint8.OriginX = 3
        GridBagConstraint8.OriginY = 0
        Me.HttpAuthenticationLayoutManager1.SetGridBagConstraint(Me.HttpPassword, GridBagConstraint8)
        Me.help.SetHelpString(Me.HttpPassword, "Enter the password for the user that is authorized by the web server to access t" & _
                "he Shipper Service directory. Contact your web server administrator to add or re" & _
                "move HTTP authentication.")
        Me.HttpPassword.Location = New System.Drawing.Point(364, 22)
        Me.HttpPassword.Name = "HttpPassword"
        Me.HttpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.help.SetShowHelp(Me.HttpPassword, True)
        Me.HttpPassword.Size = New System.Drawing.Size(125, 22)
        Me.HttpPassword.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint9.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint9.Insets.Bottom = 5
        GridBagConstraint9.Insets.Right = 5
        GridBagConstraint9.OriginX = 2
        GridBagConstraint9.OriginY = 0
        Me.HttpAuthenticationLayoutManager1.SetGridBagConstraint(Me.Label7, GridBagConstraint9)
        Me.Label7.Location = New System.Drawing.Point(301, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 17)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "Password"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HttpUsername
        '
        Me.HttpUsername.AutoSize = False
        GridBagConstraint14.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint14.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint14.Insets.Bottom = 5
        GridBagConstraint14.Insets.Right = 5
        GridBagConstraint14.OriginX = 1
        GridBagConstraint14.OriginY = 0
        GridBagConstraint14.WeightX = 10.0!
        Me.HttpAuthenticationLayoutManager1.SetGridBagConstraint(Me.HttpUsername, GridBagConstraint14)
        Me.help.SetHelpString(Me.HttpUsername, "Enter a username that is authorized by the web server to access the Shipper Serv" & _
                "ice directory. Contact your web server administrator to add or remove HTTP authe" & _
                "ntication.")
        Me.HttpUsername.Location = New System.Drawing.Point(132, 22)
        Me.HttpUsername.Name = "HttpUsername"
        Me.HttpAuthenticationLayoutManager1.SetPreferredSize(Me.HttpUsername, New System.Drawing.Size(164, 22))
        Me.help.SetShowHelp(Me.HttpUsername, True)
        Me.HttpUsername.Size = New System.Drawing.Size(164, 22)
        Me.HttpUsername.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint13.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint13.Insets.Bottom = 5
        GridBagConstraint13.Insets.Right = 5
        GridBagConstraint13.OriginX = 0
        GridBagConstraint13.OriginY = 0
        Me.HttpAuthenticationLayoutManager1.SetGridBagConstraint(Me.Label8, GridBagConstraint13)
        Me.Label8.Location = New System.Drawing.Point(13, 24)
        Me.Label8.Name = "Label8"
        Me.HttpAuthenticationLayoutManager1.SetPreferredSize(Me.Label8, New System.Drawing.Size(114, 17))
        Me.Label8.Size = New System.Drawing.Size(95, 17)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "HTTP Username"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HttpUseCredentials
        '
        Me.HttpUseCredentials.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint12.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint12.OriginX = 1
        GridBagConstraint12.OriginY = 1
        GridBagConstraint12.SpanX = 3
        GridBagConstraint12.WeightY = 10.0!
        Me.HttpAuthenticationLayoutManager1.SetGridBagConstraint(Me.HttpUseCredentials, GridBagConstraint12)
        Me.help.SetHelpString(Me.HttpUseCredentials, "Use this option if your Windows username and password match the server username an" & _
                "d password exactly")
        Me.HttpUseCredentials.Location = New System.Drawing.Point(132, 49)
        Me.HttpUseCredentials.Name = "HttpUseCredentials"
        Me.help.SetShowHelp(Me.HttpUseCredentials, True)
        Me.HttpUseCredentials.Size = New System.Drawing.Size(354, 18)
        Me.HttpUseCredentials.TabIndex = 3
        Me.HttpUseCredentials.Text = "Use Windows Integrated Security"
        '
        'ServiceConnectionGroup
        '
        Me.ServiceConnectionGroup.BackColor = System.Drawing.Color.Transparent
        Me.ServiceConnectionGroup.Controls.Add(Me.ServicePassword)
        Me.ServiceConnectionGroup.Controls.Add(Me.Label9)
        Me.ServiceConnectionGroup.Controls.Add(Me.ServiceUsername)
        Me.ServiceConnectionGroup.Controls.Add(Me.Label4)
        Me.ServiceConnectionGroup.Controls.Add(Me.ServiceSerialNumber)
        Me.ServiceConnectionGroup.Controls.Add(Me.Label2)
        Me.ServiceConnectionGroup.Controls.Add(Me.ServicePath)
        Me.ServiceConnectionGroup.Controls.Add(Me.ConfigurationPage)
        Me.ServiceConnectionGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ServiceConnectionGroup.Location = New System.Drawing.Point(10, 61)
        Me.ServiceConnectionGroup.Name = "ServiceConnectionGroup"
        Me.ServiceConnectionGroup.Size = New System.Drawing.Size(502, 107)
        Me.ServiceConnectionGroup.SupportThemes = False
        Me.ServiceConnectionGroup.TabIndex = 2
        Me.ServiceConnectionGroup.Text = "Shipper Service Connection"
        '
        'ServicePassword
        '
        Me.ServicePassword.AutoSize = False
        GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint6.OriginX = 3
        GridBagConstraint6.OriginY = 2
        GridBagConstraint6.WeightY = 10.0!
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.ServicePassword, GridBagConstraint6)
        Me.help.SetHelpString(Me.ServicePassword, "Enter the password for a user that is authorized to use Shipper Service. Use the " & _
                "Shipper Service Configuration Page to add and remove authorized users.")
        Me.ServicePassword.Location = New System.Drawing.Point(364, 76)
        Me.ServicePassword.Name = "ServicePassword"
        Me.ServicePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.help.SetShowHelp(Me.ServicePassword, True)
        Me.ServicePassword.Size = New System.Drawing.Size(125, 22)
        Me.ServicePassword.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint24.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint24.Insets.Right = 5
        GridBagConstraint24.OriginX = 2
        GridBagConstraint24.OriginY = 2
        GridBagConstraint24.WeightY = 10.0!
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.Label9, GridBagConstraint24)
        Me.Label9.Location = New System.Drawing.Point(301, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 17)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "Password"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ServiceUsername
        '
        Me.ServiceUsername.AutoSize = False
        GridBagConstraint23.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint23.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint23.Insets.Right = 5
        GridBagConstraint23.OriginX = 1
        GridBagConstraint23.OriginY = 2
        GridBagConstraint23.WeightX = 10.0!
        GridBagConstraint23.WeightY = 10.0!
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.ServiceUsername, GridBagConstraint23)
        Me.help.SetHelpString(Me.ServiceUsername, "Enter a username that is authorized to use Shipper Service. Use the Shipper Servi" & _
                "ce Configuration Page to add and remove authorized users.")
        Me.ServiceUsername.Location = New System.Drawing.Point(132, 76)
        Me.ServiceUsername.Name = "ServiceUsername"
        Me.ServiceConnectionLayoutManager1.SetPreferredSize(Me.ServiceUsername, New System.Drawing.Size(164, 22))
        Me.help.SetShowHelp(Me.ServiceUsername, True)
        Me.ServiceUsername.Size = New System.Drawing.Size(164, 22)
        Me.ServiceUsername.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint25.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint25.Insets.Right = 5
        GridBagConstraint25.OriginX = 0
        GridBagConstraint25.OriginY = 2
        GridBagConstraint25.WeightY = 10.0!
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.Label4, GridBagConstraint25)
        Me.Label4.Location = New System.Drawing.Point(13, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 17)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Username"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ServiceSerialNumber
        '
        Appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord
        Me.ServiceSerialNumber.Appearance = Appearance17
        Me.ServiceSerialNumber.AutoSize = False
        Me.ServiceSerialNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        GridBagConstraint26.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint26.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint26.Insets.Bottom = 5
        GridBagConstraint26.OriginX = 1
        GridBagConstraint26.OriginY = 1
        GridBagConstraint26.SpanX = 3
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.ServiceSerialNumber, GridBagConstraint26)
        Me.help.SetHelpString(Me.ServiceSerialNumber, "Enter the serial number that is displayed near the top of the Shipper Service Conf" & _
                "iguration Page. See the Shipper Service documentation for more help.")
        Me.ServiceSerialNumber.Location = New System.Drawing.Point(132, 49)
        Me.ServiceSerialNumber.Name = "ServiceSerialNumber"
        Me.ServiceConnectionLayoutManager1.SetPreferredSize(Me.ServiceSerialNumber, New System.Drawing.Size(204, 22))
        Me.help.SetShowHelp(Me.ServiceSerialNumber, True)
        Me.ServiceSerialNumber.Size = New System.Drawing.Size(357, 22)
        Me.ServiceSerialNumber.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint27.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint27.Insets.Bottom = 5
        GridBagConstraint27.Insets.Right = 5
        GridBagConstraint27.OriginX = 0
        GridBagConstraint27.OriginY = 1
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.Label2, GridBagConstraint27)
        Me.Label2.Location = New System.Drawing.Point(13, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 17)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Serial Number"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ServicePath
        '
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord
        Me.ServicePath.Appearance = Appearance11
        Me.ServicePath.AutoSize = False
        GridBagConstraint28.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint28.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint28.Insets.Bottom = 5
        GridBagConstraint28.OriginX = 1
        GridBagConstraint28.OriginY = 0
        GridBagConstraint28.SpanX = 3
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.ServicePath, GridBagConstraint28)
        Me.help.SetHelpString(Me.ServicePath, "Enter the full web address (URL) to the Shipper Service directory. For example, h" & _
                "ttp://www.mystore.com/services/.")
        Me.ServicePath.Location = New System.Drawing.Point(132, 22)
        Me.ServicePath.Name = "ServicePath"
        Me.ServiceConnectionLayoutManager1.SetPreferredSize(Me.ServicePath, New System.Drawing.Size(346, 22))
        Me.help.SetShowHelp(Me.ServicePath, True)
        Me.ServicePath.Size = New System.Drawing.Size(357, 22)
        Me.ServicePath.TabIndex = 2
        '
        'ConfigurationPage
        '
        Me.ConfigurationPage.AutoSize = True
        Me.ConfigurationPage.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint29.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint29.Insets.Bottom = 5
        GridBagConstraint29.Insets.Right = 5
        GridBagConstraint29.OriginX = 0
        GridBagConstraint29.OriginY = 0
        Me.ServiceConnectionLayoutManager1.SetGridBagConstraint(Me.ConfigurationPage, GridBagConstraint29)
        Me.help.SetHelpString(Me.ConfigurationPage, "Click here to launch the Shipper Service Configuration Page in an external browser" & _
                ". This link is only active after you have entered the Shipper Service Url.")
        Me.ConfigurationPage.Location = New System.Drawing.Point(13, 24)
        Me.ServiceConnectionLayoutManager1.SetMinimumSize(Me.ConfigurationPage, New System.Drawing.Size(114, 0))
        Me.ConfigurationPage.Name = "ConfigurationPage"
        Me.help.SetShowHelp(Me.ConfigurationPage, True)
        Me.ConfigurationPage.Size = New System.Drawing.Size(114, 17)
        Me.ConfigurationPage.TabIndex = 1
        Me.ConfigurationPage.TabStop = True
        Me.ConfigurationPage.Text = "Shipper Service Url"
        Me.ConfigurationPage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        UltraToolTipInfo3.ToolTipText = "Click to display the Shipper Service Configuration Page"
        Me.tip.SetUltraToolTip(Me.ConfigurationPage, UltraToolTipInfo3)
        '
        'NameGroup
        '
        Me.NameGroup.BackColor = System.Drawing.Color.Transparent
        Me.NameGroup.Controls.Add(Me.Label1)
        Me.NameGroup.Controls.Add(Me.StoreName)
        Me.NameGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.NameGroup.Location = New System.Drawing.Point(10, 10)
        Me.NameGroup.Name = "NameGroup"
        Me.NameGroup.Size = New System.Drawing.Size(502, 51)
        Me.NameGroup.SupportThemes = False
        Me.NameGroup.TabIndex = 1
        Me.NameGroup.Text = "General"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint15.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint15.Insets.Right = 5
        Me.NameGroupLayoutManager1.SetGridBagConstraint(Me.Label1, GridBagConstraint15)
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.NameGroupLayoutManager1.SetMinimumSize(Me.Label1, New System.Drawing.Size(114, 0))
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 22)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StoreName
        '
        GridBagConstraint17.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint17.WeightX = 10.0!
        Me.NameGroupLayoutManager1.SetGridBagConstraint(Me.StoreName, GridBagConstraint17)
        Me.help.SetHelpString(Me.StoreName, "Enter any unique name you like for your store. The name will appear within Shippe" & _
                "r and may appear on the shipping label.")
        Me.StoreName.Location = New System.Drawing.Point(132, 19)
        Me.StoreName.Name = "StoreName"
        Me.help.SetShowHelp(Me.StoreName, True)
        Me.StoreName.Size = New System.Drawing.Size(164, 22)
        Me.StoreName.TabIndex = 1
        UltraToolTipInfo2.ToolTipText = "Enter the unique name for this store"
        Me.tip.SetUltraToolTip(Me.StoreName, UltraToolTipInfo2)
        '
        'SendReceiveTabPageControl4
        '
        Me.SendReceiveTabPageControl4.Controls.Add(Me.FilteringGroup)
        Me.SendReceiveTabPageControl4.Controls.Add(Me.AdvancedFilteringGroup)
        Me.SendReceiveTabPageControl4.Controls.Add(Me.GeneralSendReceiveGroup)
        Me.SendReceiveTabPageControl4.DockPadding.All = 10
        Me.SendReceiveTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.SendReceiveTabPageControl4.Name = "SendReceiveTabPageControl4"
        Me.SendReceiveTabPageControl4.Size = New System.Drawing.Size(522, 338)
        '
        'FilteringGroup
        '
        Me.FilteringGroup.BackColor = System.Drawing.Color.Transparent
        Me.FilteringGroup.Controls.Add(Me.RefreshDropShippers)
        Me.FilteringGroup.Controls.Add(Me.IncludeDirectShipments)
        Me.FilteringGroup.Controls.Add(Me.IncludeDropShipments)
        Me.FilteringGroup.Controls.Add(Me.IncludeAllDropShipments)
        Me.FilteringGroup.Controls.Add(Me.IncludeDropShippers)
        Me.FilteringGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilteringGroup.Location = New System.Drawing.Point(10, 64)
        Me.FilteringGroup.Name = "FilteringGroup"
        Me.FilteringGroup.Size = New System.Drawing.Size(502, 186)
        Me.FilteringGroup.SupportThemes = False
        Me.FilteringGroup.TabIndex = 80
        Me.FilteringGroup.Text = "Filtering Options"
        '
        'RefreshDropShippers
        '
        Me.RefreshDropShippers.AutoSize = True
        GridBagConstraint16.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint16.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint16.OriginX = 0
        GridBagConstraint16.OriginY = 4
        GridBagConstraint16.SpanX = 2
        Me.FilteringGroupLayoutManager1.SetGridBagConstraint(Me.RefreshDropShippers, GridBagConstraint16)
        Me.RefreshDropShippers.Location = New System.Drawing.Point(13, 156)
        Me.RefreshDropShippers.Name = "RefreshDropShippers"
        Me.FilteringGroupLayoutManager1.SetPreferredSize(Me.RefreshDropShippers, New System.Drawing.Size(65, 17))
        Me.RefreshDropShippers.Size = New System.Drawing.Size(157, 17)
        Me.RefreshDropShippers.TabIndex = 6
        Me.RefreshDropShippers.TabStop = True
        Me.RefreshDropShippers.Text = "Refresh the list of shippers"
        UltraToolTipInfo1.ToolTipText = "Click on this link to retrieve a complete list of shippers from the store"
        Me.tip.SetUltraToolTip(Me.RefreshDropShippers, UltraToolTipInfo1)
        '
        'IncludeDirectShipments
        '
        Me.IncludeDirectShipments.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint10.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint10.Insets.Bottom = 5
        GridBagConstraint10.Insets.Right = 5
        GridBagConstraint10.OriginX = 0
        GridBagConstraint10.OriginY = 0
        Me.FilteringGroupLayoutManager1.SetGridBagConstraint(Me.IncludeDirectShipments, GridBagConstraint10)
        Me.help.SetHelpString(Me.IncludeDirectShipments, "Select this option if you want to download shipments that are not drop shipments.")
        Me.IncludeDirectShipments.Location = New System.Drawing.Point(13, 22)
        Me.IncludeDirectShipments.Name = "IncludeDirectShipments"
        Me.help.SetShowHelp(Me.IncludeDirectShipments, True)
        Me.IncludeDirectShipments.Size = New System.Drawing.Size(174, 20)
        Me.IncludeDirectShipments.TabIndex = 2
        Me.IncludeDirectShipments.Text = "Include direct shipments"
        '
        'IncludeDropShipments
        '
        Me.IncludeDropShipments.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint11.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint11.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint11.Insets.Bottom = 5
        GridBagConstraint11.Insets.Right = 5
        GridBagConstraint11.OriginX = 1
        GridBagConstraint11.OriginY = 0
        GridBagConstraint11.WeightX = 10.0!
        Me.FilteringGroupLayoutManager1.SetGridBagConstraint(Me.IncludeDropShipments, GridBagConstraint11)
        Me.help.SetHelpString(Me.IncludeDropShipments, "Select this option if you want to download drop shipments.")
        Me.IncludeDropShipments.Location = New System.Drawing.Point(192, 22)
        Me.IncludeDropShipments.Name = "IncludeDropShipments"
        Me.FilteringGroupLayoutManager1.SetPreferredSize(Me.IncludeDropShipments, New System.Drawing.Size(163, 20))
        Me.help.SetShowHelp(Me.IncludeDropShipments, True)
        Me.IncludeDropShipments.Size = New System.Drawing.Size(292, 20)
        Me.IncludeDropShipments.TabIndex = 3
        Me.IncludeDropShipments.Text = "Include drop shipments"
        '
        'IncludeAllDropShipments
        '
        Me.IncludeAllDropShipments.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.IncludeAllDropShipments.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        GridBagConstraint33.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint33.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint33.Insets.Bottom = 5
        GridBagConstraint33.Insets.Right = 5
        GridBagConstraint33.OriginX = 0
        GridBagConstraint33.OriginY = 2
        GridBagConstraint33.SpanX = 2
        Me.FilteringGroupLayoutManager1.SetGridBagConstraint(Me.IncludeAllDropShipments, GridBagConstraint33)
        Me.help.SetHelpString(Me.IncludeAllDropShipments, "Select ""Include all drop shipments"" if you want to download all drop shipments, reg" & _
                "ardless of the drop shipper (this is the default). Select ""Include drop shipmen" & _
                "ts from shippers"" if you only want to download drop shipments for specific shipp" & _
                "ers, and then select the specific shippers.")
        Me.IncludeAllDropShipments.ItemAppearance = Appearance13
        ValueListItem1.DataValue = True
        ValueListItem1.DisplayText = "Include all drop shipments"
        ValueListItem2.DataValue = False
        ValueListItem2.DisplayText = "Include drop shipments for specific shippers"
        Me.IncludeAllDropShipments.Items.Add(ValueListItem1)
        Me.IncludeAllDropShipments.Items.Add(ValueListItem2)
        Me.IncludeAllDropShipments.ItemSpacingVertical = 4
        Me.IncludeAllDropShipments.Location = New System.Drawing.Point(13, 47)
        Me.IncludeAllDropShipments.Name = "IncludeAllDropShipments"
        Me.FilteringGroupLayoutManager1.SetPreferredSize(Me.IncludeAllDropShipments, New System.Drawing.Size(462, 19))
        Me.help.SetShowHelp(Me.IncludeAllDropShipments, True)
        Me.IncludeAllDropShipments.Size = New System.Drawing.Size(471, 19)
        Me.IncludeAllDropShipments.TabIndex = 4
        Me.IncludeAllDropShipments.TextIndentation = 2
        '
        'IncludeDropShippers
        '
        Me.IncludeDropShippers.BackColor = System.Drawing.SystemColors.Window
        Me.IncludeDropShippers.CheckOnClick = True
        Me.IncludeDropShippers.Enabled = False
        GridBagConstraint47.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint47.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint47.OriginX = 0
        GridBagConstraint47.OriginY = 3
        GridBagConstraint47.SpanX = 2
        GridBagConstraint47.WeightY = 15.0!
        Me.FilteringGroupLayoutManager1.SetGridBagConstraint(Me.IncludeDropShippers, GridBagConstraint47)
        Me.help.SetHelpString(Me.IncludeDropShippers, "Select the specific shippers of drop shipments that you want to download.")
        Me.IncludeDropShippers.Location = New System.Drawing.Point(13, 71)
        Me.IncludeDropShippers.Name = "IncludeDropShippers"
        Me.FilteringGroupLayoutManager1.SetPreferredSize(Me.IncludeDropShippers, New System.Drawing.Size(462, 36))
        Me.help.SetShowHelp(Me.IncludeDropShippers, True)
        Me.IncludeDropShippers.Size = New System.Drawing.Size(476, 84)
        Me.IncludeDropShippers.TabIndex = 5
        Me.IncludeDropShippers.ThreeDCheckBoxes = True
        '
        'AdvancedFilteringGroup
        '
        Me.AdvancedFilteringGroup.BackColor = System.Drawing.Color.Transparent
        Me.AdvancedFilteringGroup.Controls.Add(Me.ApplyStyleToShipments)
        Me.AdvancedFilteringGroup.Controls.Add(Me.ShipmentStyleLabel)
        Me.AdvancedFilteringGroup.Controls.Add(Me.ShipmentStyle)
        Me.AdvancedFilteringGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AdvancedFilteringGroup.Location = New System.Drawing.Point(10, 250)
        Me.AdvancedFilteringGroup.Name = "AdvancedFilteringGroup"
        Me.AdvancedFilteringGroup.Size = New System.Drawing.Size(502, 78)
        Me.AdvancedFilteringGroup.SupportThemes = False
        Me.AdvancedFilteringGroup.TabIndex = 81
        Me.AdvancedFilteringGroup.Text = "Advanced Filtering Options"
        '
        'ApplyStyleToShipments
        '
        Me.ApplyStyleToShipments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ApplyStyleToShipments.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint34.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint34.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint34.Insets.Bottom = 5
        GridBagConstraint34.Insets.Right = 5
        GridBagConstraint34.OriginX = 0
        GridBagConstraint34.OriginY = 0
        GridBagConstraint34.SpanX = 2
        Me.AdvancedFilteringGroupLayoutManager1.SetGridBagConstraint(Me.ApplyStyleToShipments, GridBagConstraint34)
        Me.help.SetHelpString(Me.ApplyStyleToShipments, "Select this option if you want to apply an XSLT stylesheet to the shipments before" & _
                " they are downloaded. The stylesheet can be used to filter or alter the shipment" & _
                " information.")
        Me.ApplyStyleToShipments.Location = New System.Drawing.Point(13, 22)
        Me.ApplyStyleToShipments.Name = "ApplyStyleToShipments"
        Me.AdvancedFilteringGroupLayoutManager1.SetPreferredSize(Me.ApplyStyleToShipments, New System.Drawing.Size(299, 20))
        Me.help.SetShowHelp(Me.ApplyStyleToShipments, True)
        Me.ApplyStyleToShipments.Size = New System.Drawing.Size(476, 20)
        Me.ApplyStyleToShipments.TabIndex = 6
        Me.ApplyStyleToShipments.Text = "Apply an advanced filter to shipments from this store"
        '
        'ShipmentStyleLabel
        '
        Me.ShipmentStyleLabel.AutoSize = True
        Me.ShipmentStyleLabel.Enabled = False
        GridBagConstraint57.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint57.Insets.Right = 5
        GridBagConstraint57.OriginX = 0
        GridBagConstraint57.OriginY = 1
        Me.AdvancedFilteringGroupLayoutManager1.SetGridBagConstraint(Me.ShipmentStyleLabel, GridBagConstraint57)
        Me.ShipmentStyleLabel.Location = New System.Drawing.Point(13, 50)
        Me.AdvancedFilteringGroupLayoutManager1.SetMinimumSize(Me.ShipmentStyleLabel, New System.Drawing.Size(55, 0))
        Me.ShipmentStyleLabel.Name = "ShipmentStyleLabel"
        Me.ShipmentStyleLabel.Size = New System.Drawing.Size(59, 17)
        Me.ShipmentStyleLabel.TabIndex = 8
        Me.ShipmentStyleLabel.TabStop = True
        Me.ShipmentStyleLabel.Text = "Filter URL"
        UltraToolTipInfo14.ToolTipText = "Click to verify the XSLT Url by loading the stylesheet in an external browser"
        Me.tip.SetUltraToolTip(Me.ShipmentStyleLabel, UltraToolTipInfo14)
        '
        'ShipmentStyle
        '
        Me.ShipmentStyle.Enabled = False
        GridBagConstraint46.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint46.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint46.Insets.Right = 5
        GridBagConstraint46.OriginX = 1
        GridBagConstraint46.OriginY = 1
        Me.AdvancedFilteringGroupLayoutManager1.SetGridBagConstraint(Me.ShipmentStyle, GridBagConstraint46)
        Me.help.SetHelpString(Me.ShipmentStyle, "Enter the full web address to the XSLT stylesheet that you want to apply to the s" & _
                "hipments before they are downloaded. The stylesheet can be stored on any server " & _
                "that is accessible from the web server running Shipper Service.")
        Me.ShipmentStyle.Location = New System.Drawing.Point(85, 47)
        Me.ShipmentStyle.Name = "ShipmentStyle"
        Me.AdvancedFilteringGroupLayoutManager1.SetPreferredSize(Me.ShipmentStyle, New System.Drawing.Size(357, 22))
        Me.help.SetShowHelp(Me.ShipmentStyle, True)
        Me.ShipmentStyle.Size = New System.Drawing.Size(404, 22)
        Me.ShipmentStyle.TabIndex = 7
        '
        'GeneralSendReceiveGroup
        '
        Me.GeneralSendReceiveGroup.BackColor = System.Drawing.Color.Transparent
        Me.GeneralSendReceiveGroup.Controls.Add(Me.IncludeInSendReceiveAll)
        Me.GeneralSendReceiveGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.GeneralSendReceiveGroup.Location = New System.Drawing.Point(10, 10)
        Me.GeneralSendReceiveGroup.Name = "GeneralSendReceiveGroup"
        Me.GeneralSendReceiveGroup.Size = New System.Drawing.Size(502, 54)
        Me.GeneralSendReceiveGroup.SupportThemes = False
        Me.GeneralSendReceiveGroup.TabIndex = 79
        Me.GeneralSendReceiveGroup.Text = "General Options"
        '
        'IncludeInSendReceiveAll
        '
        Me.IncludeInSendReceiveAll.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.IncludeInSendReceiveAll, "Select this option if you want to send and receive shipments with this store when " & _
                "you select ""Send/Receive All"".")
        Me.IncludeInSendReceiveAll.Location = New System.Drawing.Point(13, 22)
        Me.IncludeInSendReceiveAll.Name = "IncludeInSendReceiveAll"
        Me.help.SetShowHelp(Me.IncludeInSendReceiveAll, True)
        Me.IncludeInSendReceiveAll.Size = New System.Drawing.Size(252, 20)
        Me.IncludeInSendReceiveAll.TabIndex = 1
        Me.IncludeInSendReceiveAll.Text = "Include this store in ""Send/Receive All""."
        '
        'PrepareTabPageControl2
        '
        Me.PrepareTabPageControl2.Controls.Add(Me.ServiceAssignmentOptionsGroup)
        Me.PrepareTabPageControl2.Controls.Add(Me.PaymentStatusGroup)
        Me.PrepareTabPageControl2.DockPadding.All = 10
        Me.PrepareTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.PrepareTabPageControl2.Name = "PrepareTabPageControl2"
        Me.PrepareTabPageControl2.Size = New System.Drawing.Size(522, 338)
        '
        'ServiceAssignmentOptionsGroup
        '
        Me.ServiceAssignmentOptionsGroup.BackColor = System.Drawing.Color.Transparent
        Me.ServiceAssignmentOptionsGroup.Controls.Add(Me.DefaultService)
        Me.ServiceAssignmentOptionsGroup.Controls.Add(Me.DefaultServiceLabel)
        Me.ServiceAssignmentOptionsGroup.Controls.Add(Me.DefaultCarrier)
        Me.ServiceAssignmentOptionsGroup.Controls.Add(Me.DefaultCarrierLabel)
        Me.ServiceAssignmentOptionsGroup.Controls.Add(Me.QueueAllMethods)
        Me.ServiceAssignmentOptionsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServiceAssignmentOptionsGroup.Location = New System.Drawing.Point(10, 138)
        Me.ServiceAssignmentOptionsGroup.Name = "ServiceAssignmentOptionsGroup"
        Me.ServiceAssignmentOptionsGroup.Size = New System.Drawing.Size(502, 190)
        Me.ServiceAssignmentOptionsGroup.SupportThemes = False
        Me.ServiceAssignmentOptionsGroup.TabIndex = 79
        Me.ServiceAssignmentOptionsGroup.Text = "Service Assignment Options"
        '
        'DefaultService
        '
        Me.DefaultService.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.DefaultService.DataSource = Me.Services
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn3.Header.VisiblePosition = 1
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3})
        Me.DefaultService.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.DefaultService.DisplayMember = "Name"
        Me.DefaultService.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.DefaultService.Enabled = False
        GridBagConstraint1.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint1.Insets.Bottom = 5
        GridBagConstraint1.Insets.Right = 5
        GridBagConstraint1.OriginX = 1
        GridBagConstraint1.OriginY = 2
        GridBagConstraint1.WeightX = 10.0!
        GridBagConstraint1.WeightY = 10.0!
        Me.ServiceAssignmentOptionsLayoutManager1.SetGridBagConstraint(Me.DefaultService, GridBagConstraint1)
        Me.help.SetHelpString(Me.DefaultService, "If you select ""Prepare shipments regardless of the shipping method"", then Shipper" & _
                " will first check if a specific carrier and service have been assigned to the shi" & _
                "pment's shipping method. If no specific service has been assigned, then Shipper " & _
                "will assign the default carrier and default service.")
        Me.DefaultService.Location = New System.Drawing.Point(109, 96)
        Me.DefaultService.Name = "DefaultService"
        Me.ServiceAssignmentOptionsLayoutManager1.SetPreferredSize(Me.DefaultService, New System.Drawing.Size(210, 22))
        Me.help.SetShowHelp(Me.DefaultService, True)
        Me.DefaultService.Size = New System.Drawing.Size(380, 22)
        Me.DefaultService.TabIndex = 7
        Me.DefaultService.ValueMember = "Code"
        '
        'Services
        '
        Me.Services.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2})
        '
        'DefaultServiceLabel
        '
        Appearance10.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.DefaultServiceLabel.Appearance = Appearance10
        Me.DefaultServiceLabel.AutoSize = True
        Me.DefaultServiceLabel.BackColor = System.Drawing.Color.Transparent
        Me.DefaultServiceLabel.Enabled = False
        GridBagConstraint35.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint35.Insets.Bottom = 5
        GridBagConstraint35.Insets.Right = 5
        GridBagConstraint35.OriginX = 0
        GridBagConstraint35.OriginY = 2
        GridBagConstraint35.WeightY = 10.0!
        Me.ServiceAssignmentOptionsLayoutManager1.SetGridBagConstraint(Me.DefaultServiceLabel, GridBagConstraint35)
        Me.DefaultServiceLabel.Location = New System.Drawing.Point(13, 96)
        Me.DefaultServiceLabel.Name = "DefaultServiceLabel"
        Me.DefaultServiceLabel.Size = New System.Drawing.Size(91, 15)
        Me.DefaultServiceLabel.TabIndex = 95
        Me.DefaultServiceLabel.Text = "Default Service"
        '
        'DefaultCarrier
        '
        Me.DefaultCarrier.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.DefaultCarrier.DataSource = Me.Carriers
        UltraGridColumn4.Header.VisiblePosition = 0
        UltraGridColumn5.Header.VisiblePosition = 1
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn4, UltraGridColumn5})
        Me.DefaultCarrier.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.DefaultCarrier.DisplayLayout.Override.NullText = ""
        Me.DefaultCarrier.DisplayMember = "Name"
        Me.DefaultCarrier.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.DefaultCarrier.Enabled = False
        GridBagConstraint18.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint18.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint18.Insets.Bottom = 5
        GridBagConstraint18.Insets.Right = 5
        GridBagConstraint18.OriginX = 1
        GridBagConstraint18.OriginY = 1
        GridBagConstraint18.WeightX = 10.0!
        Me.ServiceAssignmentOptionsLayoutManager1.SetGridBagConstraint(Me.DefaultCarrier, GridBagConstraint18)
        Me.help.SetHelpString(Me.DefaultCarrier, "If you select ""Prepare shipments regardless of the shipping method"", then Shipper" & _
                " will first check if a specific carrier and service have been assigned to the shi" & _
                "pment's shipping method. If no specific service has been assigned, then Shipper " & _
                "will assign the default carrier and default service.")
        Me.DefaultCarrier.Location = New System.Drawing.Point(109, 69)
        Me.DefaultCarrier.Name = "DefaultCarrier"
        Me.ServiceAssignmentOptionsLayoutManager1.SetPreferredSize(Me.DefaultCarrier, New System.Drawing.Size(210, 22))
        Me.help.SetShowHelp(Me.DefaultCarrier, True)
        Me.DefaultCarrier.Size = New System.Drawing.Size(380, 22)
        Me.DefaultCarrier.TabIndex = 6
        Me.DefaultCarrier.ValueMember = "Guid"
        '
        'Carriers
        '
        Me.Carriers.Band.Columns.AddRange(New Object() {UltraDataColumn7, UltraDataColumn8})
        '
        'DefaultCarrierLabel
        '
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.DefaultCarrierLabel.Appearance = Appearance2
        Me.DefaultCarrierLabel.AutoSize = True
        Me.DefaultCarrierLabel.BackColor = System.Drawing.Color.Transparent
        Me.DefaultCarrierLabel.Enabled = False
        GridBagConstraint36.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint36.Insets.Bottom = 5
        GridBagConstraint36.Insets.Right = 5
        GridBagConstraint36.OriginX = 0
        GridBagConstraint36.OriginY = 1
        Me.ServiceAssignmentOptionsLayoutManager1.SetGridBagConstraint(Me.DefaultCarrierLabel, GridBagConstraint36)
        Me.DefaultCarrierLabel.Location = New System.Drawing.Point(13, 72)
        Me.DefaultCarrierLabel.Name = "DefaultCarrierLabel"
        Me.DefaultCarrierLabel.Size = New System.Drawing.Size(88, 15)
        Me.DefaultCarrierLabel.TabIndex = 93
        Me.DefaultCarrierLabel.Text = "Default Carrier"
        '
        'QueueAllMethods
        '
        Me.QueueAllMethods.BackColor = System.Drawing.Color.Transparent
        Me.QueueAllMethods.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.QueueAllMethods.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridBagConstraint37.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint37.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint37.Insets.Bottom = 5
        GridBagConstraint37.Insets.Right = 5
        GridBagConstraint37.OriginX = 0
        GridBagConstraint37.OriginY = 0
        GridBagConstraint37.SpanX = 2
        Me.ServiceAssignmentOptionsLayoutManager1.SetGridBagConstraint(Me.QueueAllMethods, GridBagConstraint37)
        Me.help.SetHelpString(Me.QueueAllMethods, "This option applies to both automatic preparation after downloading shipments, and " & _
                "to manually preparation. If you select ""Only prepare shipments..."", then only s" & _
                "hipments with a specific shipping method-to-carrier service mapping will be auto" & _
                "matically prepared for processing. Shipments with an unrecognized shipping metho" & _
                "d will be left in the Inbox. When you manually prepare a shipment with an unreco" & _
                "gnized shipping method, you will be prompted to select a carrier service. If you" & _
                " select ""Prepare shipments regardless..."", then all shipments will be prepared " & _
                "for processing after download. Shipments with an unrecognized shipping method wi" & _
                "ll be assigned to the default carrier and service.")
        Me.QueueAllMethods.ItemAppearance = Appearance7
        ValueListItem3.DataValue = False
        ValueListItem3.DisplayText = "Only prepare shipments that have a specific service mapping assigned"
        ValueListItem4.DataValue = True
        ValueListItem4.DisplayText = "Prepare shipments regardless of the shipping method"
        Me.QueueAllMethods.Items.Add(ValueListItem3)
        Me.QueueAllMethods.Items.Add(ValueListItem4)
        Me.QueueAllMethods.ItemSpacingVertical = 4
        Me.QueueAllMethods.Location = New System.Drawing.Point(13, 22)
        Me.QueueAllMethods.Name = "QueueAllMethods"
        Me.ServiceAssignmentOptionsLayoutManager1.SetPreferredSize(Me.QueueAllMethods, New System.Drawing.Size(330, 42))
        Me.help.SetShowHelp(Me.QueueAllMethods, True)
        Me.QueueAllMethods.Size = New System.Drawing.Size(476, 42)
        Me.QueueAllMethods.TabIndex = 5
        '
        'PaymentStatusGroup
        '
        Me.PaymentStatusGroup.BackColor = System.Drawing.Color.Transparent
        Me.PaymentStatusGroup.Controls.Add(Me.QueuePaidOrders)
        Me.PaymentStatusGroup.Controls.Add(Me.QueuePendingOrders)
        Me.PaymentStatusGroup.Controls.Add(Me.QueuePaidBackorders)
        Me.PaymentStatusGroup.Controls.Add(Me.QueuePendingBackorders)
        Me.PaymentStatusGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaymentStatusGroup.Location = New System.Drawing.Point(10, 10)
        Me.PaymentStatusGroup.Name = "PaymentStatusGroup"
        Me.PaymentStatusGroup.Size = New System.Drawing.Size(502, 128)
        Me.PaymentStatusGroup.SupportThemes = False
        Me.PaymentStatusGroup.TabIndex = 78
        Me.PaymentStatusGroup.Text = "Payment Status Options"
        '
        'QueuePaidOrders
        '
        Me.QueuePaidOrders.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint19.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint19.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint19.Insets.Bottom = 5
        GridBagConstraint19.OriginX = 0
        GridBagConstraint19.OriginY = 0
        Me.PaymentStatusGroupLayoutManager1.SetGridBagConstraint(Me.QueuePaidOrders, GridBagConstraint19)
        Me.help.SetHelpString(Me.QueuePaidOrders, "Select this option if you want to automatically prepare shipments for processing a" & _
                "fter they are downloaded. This option selects shipments from paid orders.")
        Me.QueuePaidOrders.Location = New System.Drawing.Point(13, 22)
        Me.QueuePaidOrders.Name = "QueuePaidOrders"
        Me.PaymentStatusGroupLayoutManager1.SetPreferredSize(Me.QueuePaidOrders, New System.Drawing.Size(311, 20))
        Me.help.SetShowHelp(Me.QueuePaidOrders, True)
        Me.QueuePaidOrders.Size = New System.Drawing.Size(476, 20)
        Me.QueuePaidOrders.TabIndex = 1
        Me.QueuePaidOrders.Text = "Automatically prepare shipments from paid orders"
        '
        'QueuePendingOrders
        '
        Me.QueuePendingOrders.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint20.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint20.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint20.Insets.Bottom = 5
        GridBagConstraint20.OriginX = 0
        GridBagConstraint20.OriginY = 1
        Me.PaymentStatusGroupLayoutManager1.SetGridBagConstraint(Me.QueuePendingOrders, GridBagConstraint20)
        Me.help.SetHelpString(Me.QueuePendingOrders, "Select this option if you want to automatically prepare shipments for processing a" & _
                "fter they are downloaded. This option selects shipments from unpaid orders.")
        Me.QueuePendingOrders.Location = New System.Drawing.Point(13, 47)
        Me.QueuePendingOrders.Name = "QueuePendingOrders"
        Me.PaymentStatusGroupLayoutManager1.SetPreferredSize(Me.QueuePendingOrders, New System.Drawing.Size(329, 20))
        Me.help.SetShowHelp(Me.QueuePendingOrders, True)
        Me.QueuePendingOrders.Size = New System.Drawing.Size(476, 20)
        Me.QueuePendingOrders.TabIndex = 2
        Me.QueuePendingOrders.Text = "Automatically prepare shipments from unpaid orders"
        '
        'QueuePaidBackorders
        '
        Me.QueuePaidBackorders.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint21.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint21.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint21.Insets.Bottom = 5
        GridBagConstraint21.OriginX = 0
        GridBagConstraint21.OriginY = 2
        Me.PaymentStatusGroupLayoutManager1.SetGridBagConstraint(Me.QueuePaidBackorders, GridBagConstraint21)
        Me.help.SetHelpString(Me.QueuePaidBackorders, "Select this option if you want to automatically prepare shipments for processing a" & _
                "fter they are downloaded. This option selects shipments from paid backorders.")
        Me.QueuePaidBackorders.Location = New System.Drawing.Point(13, 72)
        Me.QueuePaidBackorders.Name = "QueuePaidBackorders"
        Me.PaymentStatusGroupLayoutManager1.SetPreferredSize(Me.QueuePaidBackorders, New System.Drawing.Size(347, 20))
        Me.help.SetShowHelp(Me.QueuePaidBackorders, True)
        Me.QueuePaidBackorders.Size = New System.Drawing.Size(476, 20)
        Me.QueuePaidBackorders.TabIndex = 3
        Me.QueuePaidBackorders.Text = "Automatically prepare shipments from paid backorders"
        '
        'QueuePendingBackorders
        '
        Me.QueuePendingBackorders.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint22.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint22.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint22.OriginX = 0
        GridBagConstraint22.OriginY = 3
        GridBagConstraint22.WeightY = 10.0!
        Me.PaymentStatusGroupLayoutManager1.SetGridBagConstraint(Me.QueuePendingBackorders, GridBagConstraint22)
        Me.help.SetHelpString(Me.QueuePendingBackorders, "Select this option if you want to automatically prepare shipments for processing a" & _
                "fter they are downloaded. This option selects shipments from unpaid backorders.")
        Me.QueuePendingBackorders.Location = New System.Drawing.Point(13, 97)
        Me.QueuePendingBackorders.Name = "QueuePendingBackorders"
        Me.PaymentStatusGroupLayoutManager1.SetPreferredSize(Me.QueuePendingBackorders, New System.Drawing.Size(371, 20))
        Me.help.SetShowHelp(Me.QueuePendingBackorders, True)
        Me.QueuePendingBackorders.Size = New System.Drawing.Size(476, 20)
        Me.QueuePendingBackorders.TabIndex = 4
        Me.QueuePendingBackorders.Text = "Automatically prepare shipments from unpaid backorders"
        '
        'MethodTabPageControl3
        '
        Me.MethodTabPageControl3.Controls.Add(Me.ServiceAssignmentsGroup)
        Me.MethodTabPageControl3.DockPadding.All = 10
        Me.MethodTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.MethodTabPageControl3.Name = "MethodTabPageControl3"
        Me.MethodTabPageControl3.Size = New System.Drawing.Size(522, 338)
        '
        'ServiceAssignmentsGroup
        '
        Me.ServiceAssignmentsGroup.BackColor = System.Drawing.Color.Transparent
        Me.ServiceAssignmentsGroup.Controls.Add(Me.UltraLabel15)
        Me.ServiceAssignmentsGroup.Controls.Add(Me.MethodList)
        Me.ServiceAssignmentsGroup.Controls.Add(Me.MethodMappings)
        Me.ServiceAssignmentsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServiceAssignmentsGroup.Location = New System.Drawing.Point(10, 10)
        Me.ServiceAssignmentsGroup.Name = "ServiceAssignmentsGroup"
        Me.ServiceAssignmentsGroup.Size = New System.Drawing.Size(502, 318)
        Me.ServiceAssignmentsGroup.SupportThemes = False
        Me.ServiceAssignmentsGroup.TabIndex = 0
        Me.ServiceAssignmentsGroup.Text = "Shipping Method - Service Assignments"
        '
        'UltraLabel15
        '
        Appearance8.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel15.Appearance = Appearance8
        Me.UltraLabel15.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint30.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint30.Insets.Bottom = 5
        GridBagConstraint30.Insets.Right = 5
        GridBagConstraint30.OriginX = 0
        GridBagConstraint30.OriginY = 0
        Me.ServiceAssignmentsGroupLayoutManager1.SetGridBagConstraint(Me.UltraLabel15, GridBagConstraint30)
        Me.UltraLabel15.Location = New System.Drawing.Point(13, 29)
        Me.ServiceAssignmentsGroupLayoutManager1.SetMinimumSize(Me.UltraLabel15, New System.Drawing.Size(114, 0))
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(114, 15)
        Me.UltraLabel15.TabIndex = 68
        Me.UltraLabel15.Text = "Assign a service to"
        '
        'MethodList
        '
        Me.MethodList.AllowDrop = True
        Me.MethodList.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.MethodList.Cursor = System.Windows.Forms.Cursors.Default
        Appearance18.BackColor = System.Drawing.Color.White
        Me.MethodList.DisplayLayout.Appearance = Appearance18
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.MethodList.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Arial"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.White
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.MethodList.DisplayLayout.Override.HeaderAppearance = Appearance6
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.MethodList.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.MethodList.DisplayLayout.Override.SelectedRowAppearance = Appearance3
        Me.MethodList.DisplayMember = ""
        Me.MethodList.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.MethodList.DropDownWidth = 0
        GridBagConstraint31.Anchor = Infragistics.Win.Layout.AnchorType.MiddleLeft
        GridBagConstraint31.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint31.Insets.Bottom = 5
        GridBagConstraint31.Insets.Right = 5
        GridBagConstraint31.OriginX = 1
        GridBagConstraint31.OriginY = 0
        GridBagConstraint31.WeightX = 10.0!
        Me.ServiceAssignmentsGroupLayoutManager1.SetGridBagConstraint(Me.MethodList, GridBagConstraint31)
        Me.help.SetHelpString(Me.MethodList, "When Shipper prepares a shipment for processing, a specific carrier and service a" & _
                "re assigned based on the shipping method used in the store. To create a service " & _
                "assignment, first select the method from this list. Then select the carrier and " & _
                "service to assign.")
        Me.MethodList.Location = New System.Drawing.Point(132, 26)
        Me.ServiceAssignmentsGroupLayoutManager1.SetMinimumSize(Me.MethodList, New System.Drawing.Size(0, 22))
        Me.MethodList.Name = "MethodList"
        Me.ServiceAssignmentsGroupLayoutManager1.SetPreferredSize(Me.MethodList, New System.Drawing.Size(310, 22))
        Me.help.SetShowHelp(Me.MethodList, True)
        Me.MethodList.Size = New System.Drawing.Size(357, 22)
        Me.MethodList.TabIndex = 1
        Me.MethodList.ValueMember = ""
        '
        'MethodMappings
        '
        Me.MethodMappings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MethodMappings.Cursor = System.Windows.Forms.Cursors.Default
        Me.MethodMappings.DisplayLayout.AddNewBox.Prompt = " "
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.MethodMappings.DisplayLayout.Appearance = Appearance5
        Me.MethodMappings.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.MethodMappings.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.MethodMappings.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.MethodMappings.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.MethodMappings.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance24
        Me.MethodMappings.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance23.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance23.BackColor2 = System.Drawing.SystemColors.Control
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.MethodMappings.DisplayLayout.GroupByBox.PromptAppearance = Appearance23
        Me.MethodMappings.DisplayLayout.MaxColScrollRegions = 1
        Me.MethodMappings.DisplayLayout.MaxRowScrollRegions = 1
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MethodMappings.DisplayLayout.Override.ActiveCellAppearance = Appearance26
        Me.MethodMappings.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.MethodMappings.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.MethodMappings.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Me.MethodMappings.DisplayLayout.Override.CardAreaAppearance = Appearance27
        Appearance28.BorderColor = System.Drawing.Color.Silver
        Appearance28.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance28.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.MethodMappings.DisplayLayout.Override.CellAppearance = Appearance28
        Me.MethodMappings.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.MethodMappings.DisplayLayout.Override.CellPadding = 0
        Appearance30.BackColor = System.Drawing.SystemColors.Control
        Appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance30.BorderColor = System.Drawing.SystemColors.Window
        Me.MethodMappings.DisplayLayout.Override.GroupByRowAppearance = Appearance30
        Appearance31.TextHAlign = Infragistics.Win.HAlign.Left
        Me.MethodMappings.DisplayLayout.Override.HeaderAppearance = Appearance31
        Me.MethodMappings.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.MethodMappings.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Me.MethodMappings.DisplayLayout.Override.RowAppearance = Appearance32
        Me.MethodMappings.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance29.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MethodMappings.DisplayLayout.Override.TemplateAddRowAppearance = Appearance29
        Me.MethodMappings.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.MethodMappings.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.MethodMappings.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        GridBagConstraint32.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
        GridBagConstraint32.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint32.Insets.Bottom = 5
        GridBagConstraint32.Insets.Right = 5
        GridBagConstraint32.OriginX = 0
        GridBagConstraint32.OriginY = 1
        GridBagConstraint32.SpanX = 3
        Me.ServiceAssignmentsGroupLayoutManager1.SetGridBagConstraint(Me.MethodMappings, GridBagConstraint32)
        Me.help.SetHelpString(Me.MethodMappings, "When Shipper prepares a shipment for processing, a specific carrier and service a" & _
                "re assigned based on the shipping method used in the store. To create a service " & _
                "assignment, first select the method from this list. Then select the carrier and " & _
                "service to assign.")
        Me.MethodMappings.Location = New System.Drawing.Point(13, 57)
        Me.MethodMappings.Name = "MethodMappings"
        Me.ServiceAssignmentsGroupLayoutManager1.SetPreferredSize(Me.MethodMappings, New System.Drawing.Size(456, 190))
        Me.help.SetShowHelp(Me.MethodMappings, True)
        Me.MethodMappings.Size = New System.Drawing.Size(476, 248)
        Me.MethodMappings.TabIndex = 2
        '
        'ProcessTabPageControl6
        '
        Me.ProcessTabPageControl6.Controls.Add(Me.ProcessGroup)
        Me.ProcessTabPageControl6.DockPadding.All = 10
        Me.ProcessTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.ProcessTabPageControl6.Name = "ProcessTabPageControl6"
        Me.ProcessTabPageControl6.Size = New System.Drawing.Size(522, 338)
        '
        'ProcessGroup
        '
        Me.ProcessGroup.BackColor = System.Drawing.Color.Transparent
        Me.ProcessGroup.Controls.Add(Me.DefaultResidentialFlag)
        Me.ProcessGroup.Controls.Add(Me.NotifyRecipient)
        Me.ProcessGroup.Controls.Add(Me.InsureShipment)
        Me.ProcessGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessGroup.Location = New System.Drawing.Point(10, 10)
        Me.ProcessGroup.Name = "ProcessGroup"
        Me.ProcessGroup.Size = New System.Drawing.Size(502, 318)
        Me.ProcessGroup.SupportThemes = False
        Me.ProcessGroup.TabIndex = 0
        Me.ProcessGroup.Text = "Processing Options"
        '
        'DefaultResidentialFlag
        '
        Me.DefaultResidentialFlag.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.DefaultResidentialFlag, "Select this option if most of your shipping addresses are residential. Some carrie" & _
                "r software will recognize the address and assign the correct value regardless of " & _
                "your choice. You can always change this  option for individual shipments before " & _
                "they are processed.")
        Me.DefaultResidentialFlag.Location = New System.Drawing.Point(13, 22)
        Me.DefaultResidentialFlag.Name = "DefaultResidentialFlag"
        Me.help.SetShowHelp(Me.DefaultResidentialFlag, True)
        Me.DefaultResidentialFlag.Size = New System.Drawing.Size(253, 20)
        Me.DefaultResidentialFlag.TabIndex = 2
        Me.DefaultResidentialFlag.Text = "Assume new addresses are residential."
        '
        'NotifyRecipient
        '
        Me.NotifyRecipient.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.NotifyRecipient, "Select this option if you usually want the carrier to send a ship notification to" & _
                " the recipient. You can always change this  option for individual shipments befo" & _
                "re they are processed.")
        Me.NotifyRecipient.Location = New System.Drawing.Point(13, 47)
        Me.NotifyRecipient.Name = "NotifyRecipient"
        Me.help.SetShowHelp(Me.NotifyRecipient, True)
        Me.NotifyRecipient.Size = New System.Drawing.Size(349, 20)
        Me.NotifyRecipient.TabIndex = 3
        Me.NotifyRecipient.Text = "Have the carrier send a ship notification to the recipient."
        '
        'InsureShipment
        '
        Me.InsureShipment.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.InsureShipment, "Select this option if you usually want to insure shipments. You can always change" & _
                " this option for individual shipments before they are processed.")
        Me.InsureShipment.Location = New System.Drawing.Point(13, 72)
        Me.InsureShipment.Name = "InsureShipment"
        Me.help.SetShowHelp(Me.InsureShipment, True)
        Me.InsureShipment.Size = New System.Drawing.Size(361, 20)
        Me.InsureShipment.TabIndex = 4
        Me.InsureShipment.Text = "Insure the shipment for the full value of the merchandise."
        '
        'UpdateTabPageControl5
        '
        Me.UpdateTabPageControl5.Controls.Add(Me.UpdateGroup)
        Me.UpdateTabPageControl5.DockPadding.All = 10
        Me.UpdateTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UpdateTabPageControl5.Name = "UpdateTabPageControl5"
        Me.UpdateTabPageControl5.Size = New System.Drawing.Size(522, 338)
        '
        'UpdateGroup
        '
        Me.UpdateGroup.BackColor = System.Drawing.Color.Transparent
        Me.UpdateGroup.Controls.Add(Me.UpdateCustomerAddress)
        Me.UpdateGroup.Controls.Add(Me.SendCustomerEmail)
        Me.UpdateGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UpdateGroup.Location = New System.Drawing.Point(10, 10)
        Me.UpdateGroup.Name = "UpdateGroup"
        Me.UpdateGroup.Size = New System.Drawing.Size(502, 318)
        Me.UpdateGroup.SupportThemes = False
        Me.UpdateGroup.TabIndex = 0
        Me.UpdateGroup.Text = "Updating Options"
        '
        'UpdateCustomerAddress
        '
        Me.UpdateCustomerAddress.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.UpdateCustomerAddress, "Select this option if you want Shipper Service to try updating the customer's addr" & _
                "ess book in the store with the actual address that was used on the shipment. If " & _
                "the original address can not be found in the address book, this step is skipped.")
        Me.UpdateCustomerAddress.Location = New System.Drawing.Point(18, 22)
        Me.UpdateCustomerAddress.Name = "UpdateCustomerAddress"
        Me.help.SetShowHelp(Me.UpdateCustomerAddress, True)
        Me.UpdateCustomerAddress.Size = New System.Drawing.Size(387, 20)
        Me.UpdateCustomerAddress.TabIndex = 1
        Me.UpdateCustomerAddress.Text = "Update customer's address book with actual ""ship to"" address."
        '
        'SendCustomerEmail
        '
        Me.SendCustomerEmail.BackColor = System.Drawing.Color.Transparent
        Me.help.SetHelpString(Me.SendCustomerEmail, "Select this option if you would like Shipper Service to send a ship notification e" & _
                "mail to the customer. This is separate from the optional ship notification that " & _
                "can be sent by the carrier to the recipient.")
        Me.SendCustomerEmail.Location = New System.Drawing.Point(18, 47)
        Me.SendCustomerEmail.Name = "SendCustomerEmail"
        Me.help.SetShowHelp(Me.SendCustomerEmail, True)
        Me.SendCustomerEmail.Size = New System.Drawing.Size(345, 20)
        Me.SendCustomerEmail.TabIndex = 2
        Me.SendCustomerEmail.Text = "Send a ship notification to the customer from the store."
        '
        'Settings
        '
        Me.Settings.BackColor = System.Drawing.SystemColors.Control
        Me.Settings.Controls.Add(Me.Details)
        Me.Settings.Controls.Add(Me.SettingsPage)
        Me.Settings.Controls.Add(Me.PrepareTabPageControl2)
        Me.Settings.Controls.Add(Me.MethodTabPageControl3)
        Me.Settings.Controls.Add(Me.ProcessTabPageControl6)
        Me.Settings.Controls.Add(Me.SendReceiveTabPageControl4)
        Me.Settings.Controls.Add(Me.UpdateTabPageControl5)
        Me.Settings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Settings.Location = New System.Drawing.Point(10, 10)
        Me.Settings.Name = "Settings"
        Me.Settings.SharedControlsPage = Me.Details
        Me.Settings.Size = New System.Drawing.Size(526, 372)
        Me.Settings.TabIndex = 0
        Me.Settings.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.MultiRowSizeToFit
        UltraTab28.Key = "Service"
        UltraTab28.TabPage = Me.SettingsPage
        UltraTab28.Text = "Shipper Service"
        UltraTab29.Key = "SendReceive"
        UltraTab29.TabPage = Me.SendReceiveTabPageControl4
        UltraTab29.Text = "Send/Receive"
        UltraTab30.Key = "Process"
        UltraTab30.TabPage = Me.PrepareTabPageControl2
        UltraTab30.Text = "Prepare Shipments"
        UltraTab31.Key = "Methods"
        UltraTab31.TabPage = Me.MethodTabPageControl3
        UltraTab31.Text = "Service Assignments"
        UltraTab32.Key = "Inbox"
        UltraTab32.TabPage = Me.ProcessTabPageControl6
        UltraTab32.Text = "Process Shipments"
        UltraTab33.Key = "Outbox"
        UltraTab33.TabPage = Me.UpdateTabPageControl5
        UltraTab33.Text = "Update Store"
        Me.Settings.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab28, UltraTab29, UltraTab30, UltraTab31, UltraTab32, UltraTab33})
        '
        'Details
        '
        Me.Details.Location = New System.Drawing.Point(-10000, -10000)
        Me.Details.Name = "Details"
        Me.Details.Size = New System.Drawing.Size(522, 326)
        '
        'CancelAction
        '
        Me.CancelAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelAction.CausesValidation = False
        Me.CancelAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelAction.Location = New System.Drawing.Point(459, 388)
        Me.CancelAction.Name = "CancelAction"
        Me.CancelAction.Size = New System.Drawing.Size(75, 24)
        Me.CancelAction.TabIndex = 14
        Me.CancelAction.Text = "Cancel"
        '
        'AcceptAction
        '
        Me.AcceptAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptAction.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptAction.Enabled = False
        Me.AcceptAction.Location = New System.Drawing.Point(370, 388)
        Me.AcceptAction.Name = "AcceptAction"
        Me.AcceptAction.Size = New System.Drawing.Size(75, 24)
        Me.AcceptAction.TabIndex = 13
        Me.AcceptAction.Text = "OK"
        '
        'ep
        '
        Me.ep.ContainerControl = Me
        Me.ep.Icon = CType(resources.GetObject("ep.Icon"), System.Drawing.Icon)
        '
        'UltraGrid1
        '
        Me.UltraGrid1.Location = New System.Drawing.Point(294, 60)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(234, 138)
        Me.UltraGrid1.TabIndex = 29
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ControlText
        Me.Panel5.Location = New System.Drawing.Point(120, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(408, 1)
        Me.Panel5.TabIndex = 26
        '
        'TestService
        '
        Me.TestService.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestService.AutoSize = True
        Me.help.SetHelpString(Me.TestService, "Invokes a short series of tests to verify that the connection to Shipper Service " & _
                "is working.")
        Me.TestService.Location = New System.Drawing.Point(234, 387)
        Me.TestService.Name = "TestService"
        Me.help.SetShowHelp(Me.TestService, True)
        Me.TestService.Size = New System.Drawing.Size(124, 25)
        Me.TestService.TabIndex = 113
        Me.TestService.TabStop = False
        Me.TestService.Text = "Test Store Settings"
        UltraToolTipInfo4.ToolTipText = "Click to test the current settings"
        Me.tip.SetUltraToolTip(Me.TestService, UltraToolTipInfo4)
        '
        'GeneralSendReceiveLayoutManager1
        '
        Me.GeneralSendReceiveLayoutManager1.Alignment = Infragistics.Win.Layout.FlowLayoutAlignment.Near
        Me.GeneralSendReceiveLayoutManager1.ContainerControl = Me.GeneralSendReceiveGroup
        Me.GeneralSendReceiveLayoutManager1.Margins.Left = 5
        '
        'ProcessGroupLayoutManager1
        '
        Me.ProcessGroupLayoutManager1.Alignment = Infragistics.Win.Layout.FlowLayoutAlignment.Near
        Me.ProcessGroupLayoutManager1.ContainerControl = Me.ProcessGroup
        Me.ProcessGroupLayoutManager1.Margins.Left = 5
        '
        'UpdateGroupLayoutManager1
        '
        Me.UpdateGroupLayoutManager1.Alignment = Infragistics.Win.Layout.FlowLayoutAlignment.Near
        Me.UpdateGroupLayoutManager1.ContainerControl = Me.UpdateGroup
        Me.UpdateGroupLayoutManager1.Margins.Left = 10
        '
        'ServiceConnectionLayoutManager1
        '
        Me.ServiceConnectionLayoutManager1.ContainerControl = Me.ServiceConnectionGroup
        Me.ServiceConnectionLayoutManager1.ExpandToFitHeight = True
        Me.ServiceConnectionLayoutManager1.ExpandToFitWidth = True
        Me.ServiceConnectionLayoutManager1.Margins.Bottom = 10
        Me.ServiceConnectionLayoutManager1.Margins.Left = 10
        Me.ServiceConnectionLayoutManager1.Margins.Right = 10
        Me.ServiceConnectionLayoutManager1.Margins.Top = 5
        '
        'HttpAuthenticationLayoutManager1
        '
        Me.HttpAuthenticationLayoutManager1.ContainerControl = Me.HttpAuthenticationGroup
        Me.HttpAuthenticationLayoutManager1.ExpandToFitWidth = True
        Me.HttpAuthenticationLayoutManager1.Margins.Bottom = 10
        Me.HttpAuthenticationLayoutManager1.Margins.Left = 10
        Me.HttpAuthenticationLayoutManager1.Margins.Right = 10
        Me.HttpAuthenticationLayoutManager1.Margins.Top = 5
        '
        'FilteringGroupLayoutManager1
        '
        Me.FilteringGroupLayoutManager1.ContainerControl = Me.FilteringGroup
        Me.FilteringGroupLayoutManager1.ExpandToFitHeight = True
        Me.FilteringGroupLayoutManager1.ExpandToFitWidth = True
        Me.FilteringGroupLayoutManager1.Margins.Bottom = 10
        Me.FilteringGroupLayoutManager1.Margins.Left = 10
        Me.FilteringGroupLayoutManager1.Margins.Right = 10
        Me.FilteringGroupLayoutManager1.Margins.Top = 5
        '
        'AdvancedFilteringGroupLayoutManager1
        '
        Me.AdvancedFilteringGroupLayoutManager1.ContainerControl = Me.AdvancedFilteringGroup
        Me.AdvancedFilteringGroupLayoutManager1.ExpandToFitHeight = True
        Me.AdvancedFilteringGroupLayoutManager1.ExpandToFitWidth = True
        Me.AdvancedFilteringGroupLayoutManager1.Margins.Bottom = 5
        Me.AdvancedFilteringGroupLayoutManager1.Margins.Left = 10
        Me.AdvancedFilteringGroupLayoutManager1.Margins.Right = 5
        Me.AdvancedFilteringGroupLayoutManager1.Margins.Top = 5
        '
        'ServiceAssignmentOptionsLayoutManager1
        '
        Me.ServiceAssignmentOptionsLayoutManager1.ContainerControl = Me.ServiceAssignmentOptionsGroup
        Me.ServiceAssignmentOptionsLayoutManager1.ExpandToFitWidth = True
        Me.ServiceAssignmentOptionsLayoutManager1.Margins.Bottom = 5
        Me.ServiceAssignmentOptionsLayoutManager1.Margins.Left = 10
        Me.ServiceAssignmentOptionsLayoutManager1.Margins.Right = 5
        Me.ServiceAssignmentOptionsLayoutManager1.Margins.Top = 5
        '
        'ServiceAssignmentsGroupLayoutManager1
        '
        Me.ServiceAssignmentsGroupLayoutManager1.ContainerControl = Me.ServiceAssignmentsGroup
        Me.ServiceAssignmentsGroupLayoutManager1.ExpandToFitHeight = True
        Me.ServiceAssignmentsGroupLayoutManager1.ExpandToFitWidth = True
        Me.ServiceAssignmentsGroupLayoutManager1.Margins.Bottom = 5
        Me.ServiceAssignmentsGroupLayoutManager1.Margins.Left = 10
        Me.ServiceAssignmentsGroupLayoutManager1.Margins.Right = 5
        Me.ServiceAssignmentsGroupLayoutManager1.Margins.Top = 5
        '
        'PaymentStatusGroupLayoutManager1
        '
        Me.PaymentStatusGroupLayoutManager1.ContainerControl = Me.PaymentStatusGroup
        Me.PaymentStatusGroupLayoutManager1.ExpandToFitWidth = True
        Me.PaymentStatusGroupLayoutManager1.Margins.Bottom = 10
        Me.PaymentStatusGroupLayoutManager1.Margins.Left = 10
        Me.PaymentStatusGroupLayoutManager1.Margins.Right = 10
        Me.PaymentStatusGroupLayoutManager1.Margins.Top = 5
        '
        'NameGroupLayoutManager1
        '
        Me.NameGroupLayoutManager1.ContainerControl = Me.NameGroup
        Me.NameGroupLayoutManager1.ExpandToFitHeight = True
        Me.NameGroupLayoutManager1.ExpandToFitWidth = True
        Me.NameGroupLayoutManager1.Margins.Bottom = 10
        Me.NameGroupLayoutManager1.Margins.Left = 10
        Me.NameGroupLayoutManager1.Margins.Right = 10
        Me.NameGroupLayoutManager1.Margins.Top = 5
        '
        'ShowInkButtons
        '
        Me.ShowInkButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ShowInkButtons.BackColor = System.Drawing.Color.Transparent
        Me.ShowInkButtons.Location = New System.Drawing.Point(12, 390)
        Me.ShowInkButtons.Name = "ShowInkButtons"
        Me.ShowInkButtons.TabIndex = 112
        Me.ShowInkButtons.Text = "Show ink buttons"
        '
        'ink
        '
        Me.ink.ContainingControl = Me
        Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
        '
        'ProxyServerAuthenticationGroupLayoutManager
        '
        Me.ProxyServerAuthenticationGroupLayoutManager.ContainerControl = Me.ProxyServerAuthenticationGroup
        Me.ProxyServerAuthenticationGroupLayoutManager.ExpandToFitWidth = True
        Me.ProxyServerAuthenticationGroupLayoutManager.Margins.Bottom = 10
        Me.ProxyServerAuthenticationGroupLayoutManager.Margins.Left = 10
        Me.ProxyServerAuthenticationGroupLayoutManager.Margins.Right = 10
        Me.ProxyServerAuthenticationGroupLayoutManager.Margins.Top = 5
        '
        'StoreOptions
        '
        Me.AcceptButton = Me.AcceptAction
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.CancelAction
        Me.ClientSize = New System.Drawing.Size(546, 422)
        Me.Controls.Add(Me.TestService)
        Me.Controls.Add(Me.ShowInkButtons)
        Me.Controls.Add(Me.AcceptAction)
        Me.Controls.Add(Me.CancelAction)
        Me.Controls.Add(Me.Settings)
        Me.DockPadding.Bottom = 40
        Me.DockPadding.Left = 10
        Me.DockPadding.Right = 10
        Me.DockPadding.Top = 10
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StoreOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Store Settings"
        Me.SettingsPage.ResumeLayout(False)
        CType(Me.ProxyServerAuthenticationGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProxyServerAuthenticationGroup.ResumeLayout(False)
        CType(Me.HttpProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HttpProxyUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HttpAuthenticationGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HttpAuthenticationGroup.ResumeLayout(False)
        CType(Me.HttpPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HttpUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceConnectionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServiceConnectionGroup.ResumeLayout(False)
        CType(Me.ServicePassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceSerialNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServicePath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NameGroup.ResumeLayout(False)
        CType(Me.StoreName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SendReceiveTabPageControl4.ResumeLayout(False)
        CType(Me.FilteringGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilteringGroup.ResumeLayout(False)
        CType(Me.IncludeAllDropShipments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvancedFilteringGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancedFilteringGroup.ResumeLayout(False)
        CType(Me.ShipmentStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSendReceiveGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralSendReceiveGroup.ResumeLayout(False)
        Me.PrepareTabPageControl2.ResumeLayout(False)
        CType(Me.ServiceAssignmentOptionsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServiceAssignmentOptionsGroup.ResumeLayout(False)
        CType(Me.DefaultService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Services, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultCarrier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Carriers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QueueAllMethods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentStatusGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentStatusGroup.ResumeLayout(False)
        Me.MethodTabPageControl3.ResumeLayout(False)
        CType(Me.ServiceAssignmentsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServiceAssignmentsGroup.ResumeLayout(False)
        CType(Me.MethodList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MethodMappings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProcessTabPageControl6.ResumeLayout(False)
        CType(Me.ProcessGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProcessGroup.ResumeLayout(False)
        Me.UpdateTabPageControl5.ResumeLayout(False)
        CType(Me.UpdateGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UpdateGroup.ResumeLayout(False)
        CType(Me.Settings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Settings.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSendReceiveLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdateGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceConnectionLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HttpAuthenticationLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilteringGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvancedFilteringGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceAssignmentOptionsLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceAssignmentsGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentStatusGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyServerAuthenticationGroupLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
