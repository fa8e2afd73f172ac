Partial Class Options
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim ChangeStoreToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to edit additional store settings.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim TestStoreToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to view and edit all the store settings.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint10 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim ConfigurationPageToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Click to display the Shipper Service Configuration Page", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim GridBagConstraint11 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint12 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim StoreNameToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Enter the unique name for this store", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
		Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Options))
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim SelectStoreToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Select the store to edit the settings.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim StoresToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Store Settings")
		Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Store")
		Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove Store")
		Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Store")
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove Store")
		Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
		Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
		Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FriendlyName")
		Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
		Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
		Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
		Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FriendlyName")
		Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
		Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
		Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
		Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
		Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
		Dim SelectCarrierToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Select the carrier to edit the carrier options.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim GridBagConstraint13 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim GridBagConstraint14 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint15 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint16 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim WorkOnlineToolTipInfo As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Check this box if you want to work offline.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
		Dim GridBagConstraint17 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint18 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint19 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint20 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint21 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint22 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim GridBagConstraint23 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim GridBagConstraint24 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
		Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
		Me.StoresTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.StoresGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.ChangeStore = New System.Windows.Forms.LinkLabel
		Me.TestStore = New Infragistics.Win.Misc.UltraButton
		Me.ServicePassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.Label9 = New System.Windows.Forms.Label
		Me.ServiceUsername = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.Label4 = New System.Windows.Forms.Label
		Me.ServiceSerialNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.Label2 = New System.Windows.Forms.Label
		Me.ServicePath = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.ConfigurationPage = New System.Windows.Forms.LinkLabel
		Me.Label1 = New System.Windows.Forms.Label
		Me.StoreName = New StoreNameControl
		Me.StoreListSplitter = New MySplitter
		Me.StoreListPanel = New System.Windows.Forms.Panel
		Me.StoreList = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
		Me._StoreListPanel_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.StoresToolbarManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._StoreListPanel_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._StoreListPanel_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.CarrierOptionsTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.CarriersGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.CarrierOptionsPanel = New System.Windows.Forms.Panel
		Me.CarrierOptionDescription = New System.Windows.Forms.RichTextBox
		Me.CarrierOptionDescriptionLabel = New Infragistics.Win.Misc.UltraLabel
		Me.CarrierOptionsSplitter = New MySplitter
		Me.CarrierOptions = New Infragistics.Win.UltraWinGrid.UltraGrid
		Me.CarrierOptionValues = New Infragistics.Win.UltraWinDataSource.UltraDataSource
		Me.ElectronicScaleInUse = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnableCarrierPanel = New System.Windows.Forms.Panel
		Me.EnableCarrier = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CarriersListSplitter = New MySplitter
		Me.CarriersListPanel = New System.Windows.Forms.Panel
		Me.CarriersList = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
		Me.SendReceiveTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.SendReceiveGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.DisplayErrorsAsToast = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
		Me.SyncInterval = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.WorkOnline = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.DisplayNewDataNotification = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.OfflineDataTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.ApplicationDataRefreshGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.RefreshAutomatically = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.ApplicationDataLocationsGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.PrivateApplicationDataPath = New System.Windows.Forms.LinkLabel
		Me.SharedApplicationDataPath = New System.Windows.Forms.LinkLabel
		Me.OfflineAdvancedGroup = New Infragistics.Win.Misc.UltraGroupBox
		Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
		Me.DeleteOfflineData = New Infragistics.Win.Misc.UltraButton
		Me.AcceptAction = New Infragistics.Win.Misc.UltraButton
		Me.CancelAction = New Infragistics.Win.Misc.UltraButton
		Me.ep = New System.Windows.Forms.ErrorProvider
		Me.StoreOptionTabs = New Infragistics.Win.UltraWinTabControl.UltraTabControl
		Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
		Me.tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
		Me.StoresGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
		Me.SendReceiveGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
		Me.OfflineAdvancedGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
		Me.help = New System.Windows.Forms.HelpProvider
		Me.OfflineLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
		Me.ShowInkButtons = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.ink = New Infragistics.Win.Ink.UltraInkProvider(Me.components)
		Me.ApplicationDataLocationsGroupLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
		Me.StoresTabPageControl.SuspendLayout()
		CType(Me.StoresGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StoresGroup.SuspendLayout()
		CType(Me.ServicePassword, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ServiceUsername, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ServiceSerialNumber, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ServicePath, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StoreName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StoreListPanel.SuspendLayout()
		CType(Me.StoreList, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StoresToolbarManager, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CarrierOptionsTabPageControl.SuspendLayout()
		CType(Me.CarriersGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CarriersGroup.SuspendLayout()
		Me.CarrierOptionsPanel.SuspendLayout()
		CType(Me.CarrierOptions, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CarrierOptionValues, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.EnableCarrierPanel.SuspendLayout()
		Me.CarriersListPanel.SuspendLayout()
		CType(Me.CarriersList, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SendReceiveTabPageControl.SuspendLayout()
		CType(Me.SendReceiveGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SendReceiveGroup.SuspendLayout()
		CType(Me.SyncInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.OfflineDataTabPageControl.SuspendLayout()
		CType(Me.ApplicationDataRefreshGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ApplicationDataRefreshGroup.SuspendLayout()
		CType(Me.ApplicationDataLocationsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ApplicationDataLocationsGroup.SuspendLayout()
		CType(Me.OfflineAdvancedGroup, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.OfflineAdvancedGroup.SuspendLayout()
		CType(Me.StoreOptionTabs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StoreOptionTabs.SuspendLayout()
		CType(Me.StoresGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SendReceiveGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OfflineAdvancedGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OfflineLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ink, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ApplicationDataLocationsGroupLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'StoresTabPageControl
		'
		Me.StoresTabPageControl.Controls.Add(Me.StoresGroup)
		Me.StoresTabPageControl.Controls.Add(Me.StoreListSplitter)
		Me.StoresTabPageControl.Controls.Add(Me.StoreListPanel)
		Me.StoresTabPageControl.DockPadding.All = 10
		Me.help.SetHelpString(Me.StoresTabPageControl, "Use the settings on this page to add and remove stores, and to edit basic store settings.")
		Me.StoresTabPageControl.Location = New System.Drawing.Point(-10000, -10000)
		Me.StoresTabPageControl.Name = "StoresTabPageControl"
		Me.help.SetShowHelp(Me.StoresTabPageControl, True)
		Me.StoresTabPageControl.Size = New System.Drawing.Size(490, 280)
		'
		'StoresGroup
		'
		Me.StoresGroup.BackColor = System.Drawing.Color.Transparent
		Me.StoresGroup.Controls.Add(Me.ChangeStore)
		Me.StoresGroup.Controls.Add(Me.TestStore)
		Me.StoresGroup.Controls.Add(Me.ServicePassword)
		Me.StoresGroup.Controls.Add(Me.Label9)
		Me.StoresGroup.Controls.Add(Me.ServiceUsername)
		Me.StoresGroup.Controls.Add(Me.Label4)
		Me.StoresGroup.Controls.Add(Me.ServiceSerialNumber)
		Me.StoresGroup.Controls.Add(Me.Label2)
		Me.StoresGroup.Controls.Add(Me.ServicePath)
		Me.StoresGroup.Controls.Add(Me.ConfigurationPage)
		Me.StoresGroup.Controls.Add(Me.Label1)
		Me.StoresGroup.Controls.Add(Me.StoreName)
		Me.StoresGroup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StoresGroup.Location = New System.Drawing.Point(139, 10)
		Me.StoresGroup.Name = "StoresGroup"
		Me.StoresGroup.Size = New System.Drawing.Size(341, 260)
		Me.StoresGroup.SupportThemes = False
		Me.StoresGroup.TabIndex = 0
		Me.StoresGroup.Text = "Store Settings"
		'
		'ChangeStore
		'
		Me.ChangeStore.AutoSize = True
		GridBagConstraint1.Anchor = Infragistics.Win.Layout.AnchorType.BottomLeft
		GridBagConstraint1.Insets.Top = 5
		GridBagConstraint1.OriginX = 1
		GridBagConstraint1.OriginY = 5
		GridBagConstraint1.WeightY = 10.0!
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ChangeStore, GridBagConstraint1)
		Me.help.SetHelpString(Me.ChangeStore, "Click to edit additional store settings.")
		Me.ChangeStore.LinkArea = New System.Windows.Forms.LinkArea(0, 13)
		Me.ChangeStore.Location = New System.Drawing.Point(13, 162)
		Me.ChangeStore.Name = "ChangeStore"
		Me.help.SetShowHelp(Me.ChangeStore, True)
		Me.ChangeStore.Size = New System.Drawing.Size(83, 17)
		Me.ChangeStore.TabIndex = 105
		Me.ChangeStore.TabStop = True
		Me.ChangeStore.Text = "More Settings"
		ChangeStoreToolTipInfo.ToolTipText = "Click to edit additional store settings."
		Me.tip.SetUltraToolTip(Me.ChangeStore, ChangeStoreToolTipInfo)
		'
		'TestStore
		'
		Me.TestStore.AutoSize = True
		GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.BottomRight
		GridBagConstraint2.OriginX = 2
		GridBagConstraint2.OriginY = 5
		GridBagConstraint2.WeightY = 10.0!
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.TestStore, GridBagConstraint2)
		Me.TestStore.Location = New System.Drawing.Point(204, 222)
		Me.TestStore.Name = "TestStore"
		Me.TestStore.Size = New System.Drawing.Size(124, 25)
		Me.TestStore.TabIndex = 104
		Me.TestStore.Text = "Test Store Settings"
		TestStoreToolTipInfo.ToolTipText = "Click to view and edit all the store settings."
		Me.tip.SetUltraToolTip(Me.TestStore, TestStoreToolTipInfo)
		'
		'ServicePassword
		'
		Me.ServicePassword.AutoSize = False
		GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint3.Insets.Bottom = 5
		GridBagConstraint3.OriginX = 2
		GridBagConstraint3.OriginY = 4
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ServicePassword, GridBagConstraint3)
		Me.help.SetHelpString(Me.ServicePassword, "Enter the password for a user that is authorized to use Shipper Service. Use the Shipper Service Configuration Page to add and remove authorized users.")
		Me.ServicePassword.Location = New System.Drawing.Point(132, 130)
		Me.ServicePassword.Name = "ServicePassword"
		Me.ServicePassword.PasswordChar = "*"c
		Me.help.SetShowHelp(Me.ServicePassword, True)
		Me.ServicePassword.Size = New System.Drawing.Size(151, 22)
		Me.ServicePassword.TabIndex = 5
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint4.Insets.Right = 5
		GridBagConstraint4.OriginX = 1
		GridBagConstraint4.OriginY = 4
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.Label9, GridBagConstraint4)
		Me.Label9.Location = New System.Drawing.Point(13, 135)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(58, 17)
		Me.Label9.TabIndex = 103
		Me.Label9.Text = "Password"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ServiceUsername
		'
		Me.ServiceUsername.AutoSize = False
		GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint5.Insets.Bottom = 5
		GridBagConstraint5.OriginX = 2
		GridBagConstraint5.OriginY = 3
		GridBagConstraint5.WeightX = 10.0!
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ServiceUsername, GridBagConstraint5)
		Me.help.SetHelpString(Me.ServiceUsername, "Enter a username that is authorized to use Shipper Service. Use the Shipper Service Configuration Page to add and remove authorized users.")
		Me.ServiceUsername.Location = New System.Drawing.Point(132, 103)
		Me.ServiceUsername.Name = "ServiceUsername"
		Me.StoresGroupLayoutManager1.SetPreferredSize(Me.ServiceUsername, New System.Drawing.Size(154, 22))
		Me.help.SetShowHelp(Me.ServiceUsername, True)
		Me.ServiceUsername.Size = New System.Drawing.Size(196, 22)
		Me.ServiceUsername.TabIndex = 4
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint6.Insets.Right = 5
		GridBagConstraint6.OriginX = 1
		GridBagConstraint6.OriginY = 3
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.Label4, GridBagConstraint6)
		Me.Label4.Location = New System.Drawing.Point(13, 108)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(62, 17)
		Me.Label4.TabIndex = 101
		Me.Label4.Text = "Username"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ServiceSerialNumber
		'
		Appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.ServiceSerialNumber.Appearance = Appearance1
		Me.ServiceSerialNumber.AutoSize = False
		Me.ServiceSerialNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		GridBagConstraint7.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint7.Insets.Bottom = 5
		GridBagConstraint7.OriginX = 2
		GridBagConstraint7.OriginY = 2
		GridBagConstraint7.WeightX = 10.0!
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ServiceSerialNumber, GridBagConstraint7)
		Me.help.SetHelpString(Me.ServiceSerialNumber, "Enter the serial number that is displayed near the top of the Shipper Service Configuration Page. See the Shipper Service documentation for more help.")
		Me.ServiceSerialNumber.Location = New System.Drawing.Point(132, 76)
		Me.ServiceSerialNumber.Name = "ServiceSerialNumber"
		Me.StoresGroupLayoutManager1.SetPreferredSize(Me.ServiceSerialNumber, New System.Drawing.Size(347, 22))
		Me.help.SetShowHelp(Me.ServiceSerialNumber, True)
		Me.ServiceSerialNumber.Size = New System.Drawing.Size(196, 22)
		Me.ServiceSerialNumber.TabIndex = 3
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint8.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint8.Insets.Right = 5
		GridBagConstraint8.OriginX = 1
		GridBagConstraint8.OriginY = 2
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.Label2, GridBagConstraint8)
		Me.Label2.Location = New System.Drawing.Point(13, 81)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(86, 17)
		Me.Label2.TabIndex = 99
		Me.Label2.Text = "Serial Number"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ServicePath
		'
		Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.ServicePath.Appearance = Appearance2
		Me.ServicePath.AutoSize = False
		GridBagConstraint9.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint9.Insets.Bottom = 5
		GridBagConstraint9.OriginX = 2
		GridBagConstraint9.OriginY = 1
		GridBagConstraint9.WeightX = 10.0!
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ServicePath, GridBagConstraint9)
		Me.help.SetHelpString(Me.ServicePath, "Enter the full web address (URL) to the Shipper Service directory. For example, http://www.mystore.example/services/.")
		Me.ServicePath.Location = New System.Drawing.Point(132, 49)
		Me.ServicePath.Name = "ServicePath"
		Me.StoresGroupLayoutManager1.SetPreferredSize(Me.ServicePath, New System.Drawing.Size(347, 22))
		Me.help.SetShowHelp(Me.ServicePath, True)
		Me.ServicePath.Size = New System.Drawing.Size(196, 22)
		Me.ServicePath.TabIndex = 2
		'
		'ConfigurationPage
		'
		Me.ConfigurationPage.AutoSize = True
		Me.ConfigurationPage.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint10.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint10.Insets.Right = 5
		GridBagConstraint10.OriginX = 1
		GridBagConstraint10.OriginY = 1
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.ConfigurationPage, GridBagConstraint10)
		Me.ConfigurationPage.Location = New System.Drawing.Point(13, 54)
		Me.StoresGroupLayoutManager1.SetMinimumSize(Me.ConfigurationPage, New System.Drawing.Size(114, 0))
		Me.ConfigurationPage.Name = "ConfigurationPage"
		Me.ConfigurationPage.Size = New System.Drawing.Size(114, 17)
		Me.ConfigurationPage.TabIndex = 8
		Me.ConfigurationPage.TabStop = True
		Me.ConfigurationPage.Text = "Shipper Service Url"
		Me.ConfigurationPage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		ConfigurationPageToolTipInfo.ToolTipText = "Click to display the Shipper Service Configuration Page"
		Me.tip.SetUltraToolTip(Me.ConfigurationPage, ConfigurationPageToolTipInfo)
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint11.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint11.Insets.Right = 5
		GridBagConstraint11.OriginX = 1
		GridBagConstraint11.OriginY = 0
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.Label1, GridBagConstraint11)
		Me.Label1.Location = New System.Drawing.Point(13, 27)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(37, 17)
		Me.Label1.TabIndex = 43
		Me.Label1.Text = "Name"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StoreName
		'
		GridBagConstraint12.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint12.Insets.Bottom = 5
		GridBagConstraint12.OriginX = 2
		GridBagConstraint12.OriginY = 0
		Me.StoresGroupLayoutManager1.SetGridBagConstraint(Me.StoreName, GridBagConstraint12)
		Me.help.SetHelpString(Me.StoreName, "Enter any unique name you like for your store. The name will appear within Shipper and may appear on the shipping label.")
		Me.StoreName.Location = New System.Drawing.Point(132, 22)
		Me.StoreName.Name = "StoreName"
		Me.help.SetShowHelp(Me.StoreName, True)
		Me.StoreName.Size = New System.Drawing.Size(151, 22)
		Me.StoreName.TabIndex = 1
		StoreNameToolTipInfo.ToolTipText = "Enter the unique name for this store"
		Me.tip.SetUltraToolTip(Me.StoreName, StoreNameToolTipInfo)
		'
		'StoreListSplitter
		'
		Me.StoreListSplitter.BackColor = System.Drawing.Color.Transparent
		Me.StoreListSplitter.Location = New System.Drawing.Point(134, 10)
		Me.StoreListSplitter.Name = "StoreListSplitter"
		Me.StoreListSplitter.Size = New System.Drawing.Size(5, 260)
		Me.StoreListSplitter.TabIndex = 2
		Me.StoreListSplitter.TabStop = False
		'
		'StoreListPanel
		'
		Me.StoreListPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.StoreListPanel.Controls.Add(Me.StoreList)
		Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Left)
		Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Right)
		Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Top)
		Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Bottom)
		Me.StoreListPanel.Dock = System.Windows.Forms.DockStyle.Left
		Me.StoreListPanel.Location = New System.Drawing.Point(10, 10)
		Me.StoreListPanel.Name = "StoreListPanel"
		Me.StoreListPanel.Size = New System.Drawing.Size(124, 260)
		Me.StoreListPanel.TabIndex = 1
		'
		'StoreList
		'
		Me.StoreList.AcceptsFocus = Infragistics.Win.DefaultableBoolean.[True]
		Me.StoreList.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.StoreList.Dock = System.Windows.Forms.DockStyle.Fill
		UltraExplorerBarItem1.Text = "sf6"
		UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
		UltraExplorerBarGroup1.Settings.ItemSort = Infragistics.Win.UltraWinExplorerBar.ItemSortType.Ascending
		UltraExplorerBarGroup1.Text = "Stores"
		Me.StoreList.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
		Me.StoreList.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
		Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
		Me.StoreList.GroupSettings.AppearancesSmall.Appearance = Appearance3
		Me.StoreList.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
		Me.StoreList.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
		Me.StoreList.ImageSizeLarge = New System.Drawing.Size(24, 24)
		Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
		Me.StoreList.ItemSettings.AppearancesLarge.Appearance = Appearance4
		Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
		Me.StoreList.ItemSettings.AppearancesSmall.Appearance = Appearance5
		Me.StoreList.ItemSettings.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
		Me.StoreList.ItemSettings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
		Me.StoreList.Location = New System.Drawing.Point(0, 0)
		Me.StoreList.Name = "StoreList"
		Me.StoreList.ShowDefaultContextMenu = False
		Me.StoreList.Size = New System.Drawing.Size(122, 234)
		Me.StoreList.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
		Me.StoreList.TabIndex = 7
		SelectStoreToolTipInfo.ToolTipText = "Select the store to edit the settings."
		Me.tip.SetUltraToolTip(Me.StoreList, SelectStoreToolTipInfo)
		'
		'_StoreListPanel_Toolbars_Dock_Area_Left
		'
		Me._StoreListPanel_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._StoreListPanel_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
		Me._StoreListPanel_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._StoreListPanel_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._StoreListPanel_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
		Me._StoreListPanel_Toolbars_Dock_Area_Left.Name = "_StoreListPanel_Toolbars_Dock_Area_Left"
		Me._StoreListPanel_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 234)
		Me._StoreListPanel_Toolbars_Dock_Area_Left.ToolbarsManager = Me.StoresToolbarManager
		'
		'StoresToolbarManager
		'
		Appearance6.BackColor = System.Drawing.SystemColors.Control
		Me.StoresToolbarManager.Appearance = Appearance6
		Me.StoresToolbarManager.DesignerFlags = 1
		Me.StoresToolbarManager.DockWithinContainer = Me.StoreListPanel
		Me.StoresToolbarManager.ShowFullMenusDelay = 500
		StoresToolbar.DockedColumn = 0
		StoresToolbar.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		StoresToolbar.DockedRow = 0
		StoresToolbar.Text = "Stores"
		StoresToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
		Me.StoresToolbarManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {StoresToolbar})
		Me.StoresToolbarManager.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		Me.StoresToolbarManager.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[True]
		Me.StoresToolbarManager.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
		Me.StoresToolbarManager.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
		Me.StoresToolbarManager.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
		Me.StoresToolbarManager.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
		Me.StoresToolbarManager.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
		Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
		ButtonTool3.SharedProps.AppearancesLarge.Appearance = Appearance7
		Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
		ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance8
		ButtonTool3.SharedProps.Caption = "Add Store"
		ButtonTool3.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
		ButtonTool3.SharedProps.ToolTipText = "Add a new store"
		Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
		ButtonTool4.SharedProps.AppearancesLarge.Appearance = Appearance9
		Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
		ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance10
		ButtonTool4.SharedProps.Caption = "Remove Store"
		ButtonTool4.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
		ButtonTool4.SharedProps.Enabled = False
		Me.StoresToolbarManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
		'
		'_StoreListPanel_Toolbars_Dock_Area_Right
		'
		Me._StoreListPanel_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._StoreListPanel_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
		Me._StoreListPanel_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._StoreListPanel_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._StoreListPanel_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(122, 0)
		Me._StoreListPanel_Toolbars_Dock_Area_Right.Name = "_StoreListPanel_Toolbars_Dock_Area_Right"
		Me._StoreListPanel_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 234)
		Me._StoreListPanel_Toolbars_Dock_Area_Right.ToolbarsManager = Me.StoresToolbarManager
		'
		'_StoreListPanel_Toolbars_Dock_Area_Top
		'
		Me._StoreListPanel_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._StoreListPanel_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
		Me._StoreListPanel_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._StoreListPanel_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._StoreListPanel_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._StoreListPanel_Toolbars_Dock_Area_Top.Name = "_StoreListPanel_Toolbars_Dock_Area_Top"
		Me._StoreListPanel_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(122, 0)
		Me._StoreListPanel_Toolbars_Dock_Area_Top.ToolbarsManager = Me.StoresToolbarManager
		'
		'_StoreListPanel_Toolbars_Dock_Area_Bottom
		'
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 234)
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Name = "_StoreListPanel_Toolbars_Dock_Area_Bottom"
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(122, 24)
		Me._StoreListPanel_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.StoresToolbarManager
		'
		'CarrierOptionsTabPageControl
		'
		Me.CarrierOptionsTabPageControl.Controls.Add(Me.CarriersGroup)
		Me.CarrierOptionsTabPageControl.Controls.Add(Me.EnableCarrierPanel)
		Me.CarrierOptionsTabPageControl.Controls.Add(Me.CarriersListSplitter)
		Me.CarrierOptionsTabPageControl.Controls.Add(Me.CarriersListPanel)
		Me.CarrierOptionsTabPageControl.DockPadding.All = 10
		Me.help.SetHelpString(Me.CarrierOptionsTabPageControl, "Use the settings on this page to turn integration on or off with each carrier, and to edit carrier options.")
		Me.CarrierOptionsTabPageControl.Location = New System.Drawing.Point(-10000, -10000)
		Me.CarrierOptionsTabPageControl.Name = "CarrierOptionsTabPageControl"
		Me.help.SetShowHelp(Me.CarrierOptionsTabPageControl, True)
		Me.CarrierOptionsTabPageControl.Size = New System.Drawing.Size(490, 280)
		'
		'CarriersGroup
		'
		Me.CarriersGroup.BackColor = System.Drawing.Color.Transparent
		Me.CarriersGroup.Controls.Add(Me.CarrierOptionsPanel)
		Me.CarriersGroup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CarriersGroup.Location = New System.Drawing.Point(139, 40)
		Me.CarriersGroup.Name = "CarriersGroup"
		Me.CarriersGroup.Size = New System.Drawing.Size(341, 230)
		Me.CarriersGroup.SupportThemes = False
		Me.CarriersGroup.TabIndex = 0
		Me.CarriersGroup.Text = "Carrier Options"
		'
		'CarrierOptionsPanel
		'
		Me.CarrierOptionsPanel.Controls.Add(Me.CarrierOptionDescription)
		Me.CarrierOptionsPanel.Controls.Add(Me.CarrierOptionDescriptionLabel)
		Me.CarrierOptionsPanel.Controls.Add(Me.CarrierOptionsSplitter)
		Me.CarrierOptionsPanel.Controls.Add(Me.CarrierOptions)
		Me.CarrierOptionsPanel.Controls.Add(Me.ElectronicScaleInUse)
		Me.CarrierOptionsPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CarrierOptionsPanel.DockPadding.Bottom = 10
		Me.CarrierOptionsPanel.DockPadding.Left = 10
		Me.CarrierOptionsPanel.DockPadding.Right = 10
		Me.CarrierOptionsPanel.DockPadding.Top = 5
		Me.CarrierOptionsPanel.Location = New System.Drawing.Point(3, 17)
		Me.CarrierOptionsPanel.Name = "CarrierOptionsPanel"
		Me.CarrierOptionsPanel.Size = New System.Drawing.Size(335, 210)
		Me.CarrierOptionsPanel.TabIndex = 0
		'
		'CarrierOptionDescription
		'
		Me.CarrierOptionDescription.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CarrierOptionDescription.Location = New System.Drawing.Point(10, 132)
		Me.CarrierOptionDescription.Name = "CarrierOptionDescription"
		Me.CarrierOptionDescription.ReadOnly = True
		Me.CarrierOptionDescription.Size = New System.Drawing.Size(315, 68)
		Me.CarrierOptionDescription.TabIndex = 8
		Me.CarrierOptionDescription.Text = ""
		'
		'CarrierOptionDescriptionLabel
		'
		Appearance11.TextVAlign = Infragistics.Win.VAlign.Bottom
		Me.CarrierOptionDescriptionLabel.Appearance = Appearance11
		Me.CarrierOptionDescriptionLabel.Dock = System.Windows.Forms.DockStyle.Top
		Me.CarrierOptionDescriptionLabel.Location = New System.Drawing.Point(10, 109)
		Me.CarrierOptionDescriptionLabel.Name = "CarrierOptionDescriptionLabel"
		Me.CarrierOptionDescriptionLabel.Size = New System.Drawing.Size(315, 23)
		Me.CarrierOptionDescriptionLabel.TabIndex = 9
		Me.CarrierOptionDescriptionLabel.Text = "Option Description"
		'
		'CarrierOptionsSplitter
		'
		Me.CarrierOptionsSplitter.BackColor = System.Drawing.Color.Transparent
		Me.CarrierOptionsSplitter.Dock = System.Windows.Forms.DockStyle.Top
		Me.CarrierOptionsSplitter.Location = New System.Drawing.Point(10, 104)
		Me.CarrierOptionsSplitter.Name = "CarrierOptionsSplitter"
		Me.CarrierOptionsSplitter.Size = New System.Drawing.Size(315, 5)
		Me.CarrierOptionsSplitter.TabIndex = 10
		Me.CarrierOptionsSplitter.TabStop = False
		'
		'CarrierOptions
		'
		Me.CarrierOptions.DataSource = Me.CarrierOptionValues
		Appearance12.BackColor = System.Drawing.SystemColors.Window
		Me.CarrierOptions.DisplayLayout.Appearance = Appearance12
		Me.CarrierOptions.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
		UltraGridColumn1.Header.VisiblePosition = 0
		UltraGridColumn1.Width = 75
		UltraGridColumn2.Header.VisiblePosition = 1
		UltraGridColumn2.Width = 74
		UltraGridColumn3.Header.VisiblePosition = 2
		UltraGridColumn3.Width = 74
		UltraGridColumn4.Header.VisiblePosition = 3
		UltraGridColumn4.Width = 74
		UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
		Me.CarrierOptions.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
		Me.CarrierOptions.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
		Me.CarrierOptions.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance13.BorderColor = System.Drawing.SystemColors.Window
		Me.CarrierOptions.DisplayLayout.GroupByBox.Appearance = Appearance13
		Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
		Me.CarrierOptions.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance14
		Me.CarrierOptions.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.CarrierOptions.DisplayLayout.GroupByBox.Hidden = True
		Appearance15.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance15.BackColor2 = System.Drawing.SystemColors.Control
		Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
		Me.CarrierOptions.DisplayLayout.GroupByBox.PromptAppearance = Appearance15
		Me.CarrierOptions.DisplayLayout.MaxColScrollRegions = 1
		Me.CarrierOptions.DisplayLayout.MaxRowScrollRegions = 1
		Appearance16.BackColor = System.Drawing.SystemColors.Window
		Appearance16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CarrierOptions.DisplayLayout.Override.ActiveCellAppearance = Appearance16
		Appearance17.BackColor = System.Drawing.SystemColors.Highlight
		Appearance17.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.CarrierOptions.DisplayLayout.Override.ActiveRowAppearance = Appearance17
		Me.CarrierOptions.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.CarrierOptions.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
		Me.CarrierOptions.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
		Me.CarrierOptions.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
		Me.CarrierOptions.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
		Me.CarrierOptions.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
		Me.CarrierOptions.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.CarrierOptions.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance18.BackColor = System.Drawing.SystemColors.Window
		Me.CarrierOptions.DisplayLayout.Override.CardAreaAppearance = Appearance18
		Appearance19.BorderColor = System.Drawing.Color.Silver
		Appearance19.TextTrimming = Infragistics.Win.TextTrimming.Word
		Me.CarrierOptions.DisplayLayout.Override.CellAppearance = Appearance19
		Me.CarrierOptions.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.CarrierOptions.DisplayLayout.Override.CellPadding = 0
		Appearance20.BackColor = System.Drawing.SystemColors.Control
		Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance20.BorderColor = System.Drawing.SystemColors.Window
		Me.CarrierOptions.DisplayLayout.Override.GroupByRowAppearance = Appearance20
		Appearance21.TextHAlign = Infragistics.Win.HAlign.Left
		Me.CarrierOptions.DisplayLayout.Override.HeaderAppearance = Appearance21
		Me.CarrierOptions.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.CarrierOptions.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance22.BackColor = System.Drawing.SystemColors.Window
		Appearance22.BorderColor = System.Drawing.Color.Silver
		Me.CarrierOptions.DisplayLayout.Override.RowAppearance = Appearance22
		Me.CarrierOptions.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Me.CarrierOptions.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
		Appearance23.BackColor = System.Drawing.SystemColors.ControlLight
		Me.CarrierOptions.DisplayLayout.Override.TemplateAddRowAppearance = Appearance23
		Me.CarrierOptions.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.CarrierOptions.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.CarrierOptions.Dock = System.Windows.Forms.DockStyle.Top
		Me.CarrierOptions.Enabled = False
		Me.CarrierOptions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CarrierOptions.Location = New System.Drawing.Point(10, 29)
		Me.CarrierOptions.Name = "CarrierOptions"
		Me.CarrierOptions.Size = New System.Drawing.Size(315, 75)
		Me.CarrierOptions.TabIndex = 7
		Me.CarrierOptions.Text = "Carrier Specific Options"
		'
		'CarrierOptionValues
		'
		Me.CarrierOptionValues.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[False]
		UltraDataColumn2.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
		UltraDataColumn2.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
		UltraDataColumn4.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
		Me.CarrierOptionValues.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4})
		'
		'ElectronicScaleInUse
		'
		Me.ElectronicScaleInUse.BackColor = System.Drawing.Color.Transparent
		Me.ElectronicScaleInUse.Dock = System.Windows.Forms.DockStyle.Top
		Me.help.SetHelpString(Me.ElectronicScaleInUse, "Select this option if you want to ignore the product weights that are downloaded from your store.")
		Me.ElectronicScaleInUse.Location = New System.Drawing.Point(10, 5)
		Me.ElectronicScaleInUse.Name = "ElectronicScaleInUse"
		Me.help.SetShowHelp(Me.ElectronicScaleInUse, True)
		Me.ElectronicScaleInUse.Size = New System.Drawing.Size(315, 24)
		Me.ElectronicScaleInUse.TabIndex = 11
		Me.ElectronicScaleInUse.Text = "Use electronic scale to measure weight"
		'
		'EnableCarrierPanel
		'
		Me.EnableCarrierPanel.BackColor = System.Drawing.Color.Transparent
		Me.EnableCarrierPanel.Controls.Add(Me.EnableCarrier)
		Me.EnableCarrierPanel.Dock = System.Windows.Forms.DockStyle.Top
		Me.EnableCarrierPanel.DockPadding.Left = 13
		Me.EnableCarrierPanel.Location = New System.Drawing.Point(139, 10)
		Me.EnableCarrierPanel.Name = "EnableCarrierPanel"
		Me.EnableCarrierPanel.Size = New System.Drawing.Size(341, 30)
		Me.EnableCarrierPanel.TabIndex = 8
		'
		'EnableCarrier
		'
		Me.EnableCarrier.BackColor = System.Drawing.Color.Transparent
		Me.EnableCarrier.Dock = System.Windows.Forms.DockStyle.Fill
		Me.EnableCarrier.Enabled = False
		Me.help.SetHelpString(Me.EnableCarrier, "Check this box if you want to enable processing with this carrier.")
		Me.EnableCarrier.Location = New System.Drawing.Point(13, 0)
		Me.EnableCarrier.Name = "EnableCarrier"
		Me.help.SetShowHelp(Me.EnableCarrier, True)
		Me.EnableCarrier.Size = New System.Drawing.Size(328, 30)
		Me.EnableCarrier.TabIndex = 8
		Me.EnableCarrier.Text = "Turn on integration with Carrier"
		'
		'CarriersListSplitter
		'
		Me.CarriersListSplitter.BackColor = System.Drawing.Color.Transparent
		Me.CarriersListSplitter.Location = New System.Drawing.Point(134, 10)
		Me.CarriersListSplitter.Name = "CarriersListSplitter"
		Me.CarriersListSplitter.Size = New System.Drawing.Size(5, 260)
		Me.CarriersListSplitter.TabIndex = 2
		Me.CarriersListSplitter.TabStop = False
		'
		'CarriersListPanel
		'
		Me.CarriersListPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CarriersListPanel.Controls.Add(Me.CarriersList)
		Me.CarriersListPanel.Dock = System.Windows.Forms.DockStyle.Left
		Me.CarriersListPanel.Location = New System.Drawing.Point(10, 10)
		Me.CarriersListPanel.Name = "CarriersListPanel"
		Me.CarriersListPanel.Size = New System.Drawing.Size(124, 260)
		Me.CarriersListPanel.TabIndex = 1
		'
		'CarriersList
		'
		Me.CarriersList.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.CarriersList.Dock = System.Windows.Forms.DockStyle.Fill
		UltraExplorerBarItem2.Text = "UPS WorldShip"
		UltraExplorerBarItem3.Text = "FedEx Ship Manager"
		UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2, UltraExplorerBarItem3})
		UltraExplorerBarGroup2.Text = "Carriers"
		Me.CarriersList.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2})
		Me.CarriersList.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
		Me.CarriersList.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
		Me.CarriersList.ImageSizeLarge = New System.Drawing.Size(106, 32)
		Me.CarriersList.ItemSettings.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
		Me.CarriersList.ItemSettings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
		Me.CarriersList.Location = New System.Drawing.Point(0, 0)
		Me.CarriersList.Name = "CarriersList"
		Me.CarriersList.ShowDefaultContextMenu = False
		Me.CarriersList.Size = New System.Drawing.Size(122, 258)
		Me.CarriersList.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
		Me.CarriersList.TabIndex = 3
		SelectCarrierToolTipInfo.ToolTipText = "Select the carrier to edit the carrier options."
		Me.tip.SetUltraToolTip(Me.CarriersList, SelectCarrierToolTipInfo)
		'
		'SendReceiveTabPageControl
		'
		Me.SendReceiveTabPageControl.Controls.Add(Me.SendReceiveGroup)
		Me.SendReceiveTabPageControl.DockPadding.All = 10
		Me.help.SetHelpString(Me.SendReceiveTabPageControl, "Use the settings on this page to change the basic send/receive options that affect all stores.")
		Me.SendReceiveTabPageControl.Location = New System.Drawing.Point(-10000, -10000)
		Me.SendReceiveTabPageControl.Name = "SendReceiveTabPageControl"
		Me.help.SetShowHelp(Me.SendReceiveTabPageControl, True)
		Me.SendReceiveTabPageControl.Size = New System.Drawing.Size(490, 280)
		'
		'SendReceiveGroup
		'
		Me.SendReceiveGroup.BackColor = System.Drawing.Color.Transparent
		Me.SendReceiveGroup.Controls.Add(Me.DisplayErrorsAsToast)
		Me.SendReceiveGroup.Controls.Add(Me.UltraLabel7)
		Me.SendReceiveGroup.Controls.Add(Me.SyncInterval)
		Me.SendReceiveGroup.Controls.Add(Me.WorkOnline)
		Me.SendReceiveGroup.Controls.Add(Me.DisplayNewDataNotification)
		Me.SendReceiveGroup.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SendReceiveGroup.Location = New System.Drawing.Point(10, 10)
		Me.SendReceiveGroup.Name = "SendReceiveGroup"
		Me.SendReceiveGroup.Size = New System.Drawing.Size(470, 260)
		Me.SendReceiveGroup.SupportThemes = False
		Me.SendReceiveGroup.TabIndex = 0
		Me.SendReceiveGroup.Text = "General Options"
		'
		'DisplayErrorsAsToast
		'
		Appearance24.TextVAlign = Infragistics.Win.VAlign.Top
		Me.DisplayErrorsAsToast.Appearance = Appearance24
		Me.DisplayErrorsAsToast.BackColor = System.Drawing.Color.Transparent
		Me.DisplayErrorsAsToast.CheckAlign = System.Drawing.ContentAlignment.TopLeft
		GridBagConstraint13.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint13.Fill = Infragistics.Win.Layout.FillType.Both
		GridBagConstraint13.OriginX = 0
		GridBagConstraint13.OriginY = 2
		GridBagConstraint13.SpanX = 3
		GridBagConstraint13.WeightY = 10.0!
		Me.SendReceiveGroupLayoutManager1.SetGridBagConstraint(Me.DisplayErrorsAsToast, GridBagConstraint13)
		Me.help.SetHelpString(Me.DisplayErrorsAsToast, "Check this box if you want Shipper to display the send/receive status as a pop-up notification after each store is complete.")
		Me.ep.SetIconAlignment(Me.DisplayErrorsAsToast, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.DisplayErrorsAsToast.Location = New System.Drawing.Point(13, 81)
		Me.DisplayErrorsAsToast.Name = "DisplayErrorsAsToast"
		Me.SendReceiveGroupLayoutManager1.SetPreferredSize(Me.DisplayErrorsAsToast, New System.Drawing.Size(411, 22))
		Me.help.SetShowHelp(Me.DisplayErrorsAsToast, True)
		Me.DisplayErrorsAsToast.Size = New System.Drawing.Size(444, 166)
		Me.DisplayErrorsAsToast.TabIndex = 29
		Me.DisplayErrorsAsToast.Text = "Display send/receive errors as pop-ups."
		'
		'UltraLabel7
		'
		Appearance25.TextVAlign = Infragistics.Win.VAlign.Middle
		Me.UltraLabel7.Appearance = Appearance25
		Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint14.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint14.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint14.Insets.Bottom = 5
		GridBagConstraint14.OriginX = 2
		GridBagConstraint14.OriginY = 0
		GridBagConstraint14.WeightX = 10.0!
		Me.SendReceiveGroupLayoutManager1.SetGridBagConstraint(Me.UltraLabel7, GridBagConstraint14)
		Me.UltraLabel7.Location = New System.Drawing.Point(364, 22)
		Me.UltraLabel7.Name = "UltraLabel7"
		Me.SendReceiveGroupLayoutManager1.SetPreferredSize(Me.UltraLabel7, New System.Drawing.Size(59, 22))
		Me.UltraLabel7.Size = New System.Drawing.Size(93, 22)
		Me.UltraLabel7.TabIndex = 28
		Me.UltraLabel7.Text = "minutes."
		'
		'SyncInterval
		'
		Me.SyncInterval.FormatProvider = New System.Globalization.CultureInfo("")
		Me.SyncInterval.FormatString = ""
		GridBagConstraint15.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint15.Insets.Bottom = 5
		GridBagConstraint15.Insets.Right = 5
		GridBagConstraint15.OriginX = 1
		GridBagConstraint15.OriginY = 0
		Me.SendReceiveGroupLayoutManager1.SetGridBagConstraint(Me.SyncInterval, GridBagConstraint15)
		Me.help.SetHelpString(Me.SyncInterval, "Enter or select how often Shipper should send and receive shipments while it is running.")
		Me.ep.SetIconAlignment(Me.SyncInterval, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.SyncInterval.Location = New System.Drawing.Point(287, 22)
		Me.SyncInterval.MaskInput = "nnnnn"
		Me.SyncInterval.MaxValue = 32000
		Me.SyncInterval.MinValue = 1
		Me.SyncInterval.Name = "SyncInterval"
		Me.SyncInterval.PromptChar = " "c
		Me.help.SetShowHelp(Me.SyncInterval, True)
		Me.SyncInterval.Size = New System.Drawing.Size(72, 22)
		Me.SyncInterval.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnFocus
		Me.SyncInterval.TabIndex = 2
		Me.SyncInterval.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl
		Me.SyncInterval.Value = 5
		'
		'WorkOnline
		'
		Me.WorkOnline.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint16.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint16.Insets.Bottom = 5
		GridBagConstraint16.Insets.Right = 5
		GridBagConstraint16.OriginX = 0
		GridBagConstraint16.OriginY = 0
		Me.SendReceiveGroupLayoutManager1.SetGridBagConstraint(Me.WorkOnline, GridBagConstraint16)
		Me.help.SetHelpString(Me.WorkOnline, "Check this box to automatically send and receive shipments while Shipper is running.")
		Me.ep.SetIconAlignment(Me.WorkOnline, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.WorkOnline.Location = New System.Drawing.Point(13, 22)
		Me.WorkOnline.Name = "WorkOnline"
		Me.help.SetShowHelp(Me.WorkOnline, True)
		Me.WorkOnline.Size = New System.Drawing.Size(269, 22)
		Me.WorkOnline.TabIndex = 1
		Me.WorkOnline.Text = "Schedule an automatic send/receive every"
		WorkOnlineToolTipInfo.ToolTipText = "Check this box if you want to work offline."
		Me.tip.SetUltraToolTip(Me.WorkOnline, WorkOnlineToolTipInfo)
		'
		'DisplayNewDataNotification
		'
		Me.DisplayNewDataNotification.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint17.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint17.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint17.Insets.Bottom = 10
		GridBagConstraint17.OriginX = 0
		GridBagConstraint17.OriginY = 1
		GridBagConstraint17.SpanX = 3
		Me.SendReceiveGroupLayoutManager1.SetGridBagConstraint(Me.DisplayNewDataNotification, GridBagConstraint17)
		Me.help.SetHelpString(Me.DisplayNewDataNotification, "Check this box if you want Shipper to display the send/receive status as a pop-up notification after each store is complete.")
		Me.ep.SetIconAlignment(Me.DisplayNewDataNotification, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.DisplayNewDataNotification.Location = New System.Drawing.Point(13, 49)
		Me.DisplayNewDataNotification.Name = "DisplayNewDataNotification"
		Me.SendReceiveGroupLayoutManager1.SetPreferredSize(Me.DisplayNewDataNotification, New System.Drawing.Size(411, 22))
		Me.help.SetShowHelp(Me.DisplayNewDataNotification, True)
		Me.DisplayNewDataNotification.Size = New System.Drawing.Size(444, 22)
		Me.DisplayNewDataNotification.TabIndex = 3
		Me.DisplayNewDataNotification.Text = "Display pop-up notifications after send/receive."
		'
		'OfflineDataTabPageControl
		'
		Me.OfflineDataTabPageControl.Controls.Add(Me.ApplicationDataRefreshGroup)
		Me.OfflineDataTabPageControl.Controls.Add(Me.ApplicationDataLocationsGroup)
		Me.OfflineDataTabPageControl.Controls.Add(Me.OfflineAdvancedGroup)
		Me.OfflineDataTabPageControl.DockPadding.All = 10
		Me.help.SetHelpString(Me.OfflineDataTabPageControl, "Use the settings on this page to edit or delete the application data that is used by Shipper.")
		Me.OfflineDataTabPageControl.Location = New System.Drawing.Point(1, 23)
		Me.OfflineDataTabPageControl.Name = "OfflineDataTabPageControl"
		Me.help.SetShowHelp(Me.OfflineDataTabPageControl, True)
		Me.OfflineDataTabPageControl.Size = New System.Drawing.Size(490, 280)
		'
		'ApplicationDataRefreshGroup
		'
		Me.ApplicationDataRefreshGroup.BackColor = System.Drawing.Color.Transparent
		Me.ApplicationDataRefreshGroup.Controls.Add(Me.RefreshAutomatically)
		GridBagConstraint18.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint18.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint18.Insets.Bottom = 5
		GridBagConstraint18.OriginX = 0
		GridBagConstraint18.OriginY = 1
		Me.OfflineLayoutManager.SetGridBagConstraint(Me.ApplicationDataRefreshGroup, GridBagConstraint18)
		Me.ApplicationDataRefreshGroup.Location = New System.Drawing.Point(10, 80)
		Me.ApplicationDataRefreshGroup.Name = "ApplicationDataRefreshGroup"
		Me.OfflineLayoutManager.SetPreferredSize(Me.ApplicationDataRefreshGroup, New System.Drawing.Size(470, 54))
		Me.ApplicationDataRefreshGroup.Size = New System.Drawing.Size(470, 54)
		Me.ApplicationDataRefreshGroup.SupportThemes = False
		Me.ApplicationDataRefreshGroup.TabIndex = 4
		Me.ApplicationDataRefreshGroup.Text = "Data Refresh"
		'
		'RefreshAutomatically
		'
		Me.RefreshAutomatically.BackColor = System.Drawing.Color.Transparent
		Me.help.SetHelpString(Me.RefreshAutomatically, "When this option is checked, Shipper will automatically scan all of the carrier export tables every 30 seconds and load new data into the Outbox folders. You can manually refresh the data by pressing F5 or selecting Refresh from the menu.")
		Me.ep.SetIconAlignment(Me.RefreshAutomatically, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
		Me.RefreshAutomatically.Location = New System.Drawing.Point(13, 21)
		Me.RefreshAutomatically.Name = "RefreshAutomatically"
		Me.help.SetShowHelp(Me.RefreshAutomatically, True)
		Me.RefreshAutomatically.Size = New System.Drawing.Size(444, 22)
		Me.RefreshAutomatically.TabIndex = 4
		Me.RefreshAutomatically.Text = "Automatically read carrier export data every 30 seconds."
		'
		'ApplicationDataLocationsGroup
		'
		Me.ApplicationDataLocationsGroup.BackColor = System.Drawing.Color.Transparent
		Me.ApplicationDataLocationsGroup.Controls.Add(Me.PrivateApplicationDataPath)
		Me.ApplicationDataLocationsGroup.Controls.Add(Me.SharedApplicationDataPath)
		GridBagConstraint19.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint19.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint19.Insets.Bottom = 5
		GridBagConstraint19.OriginX = 0
		GridBagConstraint19.OriginY = 0
		Me.OfflineLayoutManager.SetGridBagConstraint(Me.ApplicationDataLocationsGroup, GridBagConstraint19)
		Me.ApplicationDataLocationsGroup.Location = New System.Drawing.Point(10, 10)
		Me.ApplicationDataLocationsGroup.Name = "ApplicationDataLocationsGroup"
		Me.OfflineLayoutManager.SetPreferredSize(Me.ApplicationDataLocationsGroup, New System.Drawing.Size(200, 65))
		Me.ApplicationDataLocationsGroup.Size = New System.Drawing.Size(470, 65)
		Me.ApplicationDataLocationsGroup.SupportThemes = False
		Me.ApplicationDataLocationsGroup.TabIndex = 3
		Me.ApplicationDataLocationsGroup.Text = "Locations"
		'
		'PrivateApplicationDataPath
		'
		Me.PrivateApplicationDataPath.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint20.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint20.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint20.Insets.Bottom = 5
		GridBagConstraint20.OriginX = 0
		GridBagConstraint20.OriginY = 0
		Me.ApplicationDataLocationsGroupLayoutManager1.SetGridBagConstraint(Me.PrivateApplicationDataPath, GridBagConstraint20)
		Me.PrivateApplicationDataPath.LinkArea = New System.Windows.Forms.LinkArea(61, 4)
		Me.PrivateApplicationDataPath.Location = New System.Drawing.Point(13, 22)
		Me.PrivateApplicationDataPath.Name = "PrivateApplicationDataPath"
		Me.ApplicationDataLocationsGroupLayoutManager1.SetPreferredSize(Me.PrivateApplicationDataPath, New System.Drawing.Size(470, 14))
		Me.PrivateApplicationDataPath.Size = New System.Drawing.Size(444, 14)
		Me.PrivateApplicationDataPath.TabIndex = 4
		Me.PrivateApplicationDataPath.TabStop = True
		Me.PrivateApplicationDataPath.Text = "Private: Shipper's configuration and offline data are stored here."
		'
		'SharedApplicationDataPath
		'
		Me.SharedApplicationDataPath.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint21.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint21.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint21.OriginX = 0
		GridBagConstraint21.OriginY = 1
		Me.ApplicationDataLocationsGroupLayoutManager1.SetGridBagConstraint(Me.SharedApplicationDataPath, GridBagConstraint21)
		Me.SharedApplicationDataPath.LinkArea = New System.Windows.Forms.LinkArea(45, 4)
		Me.SharedApplicationDataPath.Location = New System.Drawing.Point(13, 39)
		Me.SharedApplicationDataPath.Name = "SharedApplicationDataPath"
		Me.ApplicationDataLocationsGroupLayoutManager1.SetPreferredSize(Me.SharedApplicationDataPath, New System.Drawing.Size(470, 14))
		Me.SharedApplicationDataPath.Size = New System.Drawing.Size(444, 14)
		Me.SharedApplicationDataPath.TabIndex = 3
		Me.SharedApplicationDataPath.TabStop = True
		Me.SharedApplicationDataPath.Text = "Shared: Carrier import/export data is stored here."
		'
		'OfflineAdvancedGroup
		'
		Me.OfflineAdvancedGroup.BackColor = System.Drawing.Color.Transparent
		Me.OfflineAdvancedGroup.Controls.Add(Me.UltraLabel5)
		Me.OfflineAdvancedGroup.Controls.Add(Me.DeleteOfflineData)
		GridBagConstraint22.Anchor = Infragistics.Win.Layout.AnchorType.Left
		GridBagConstraint22.Fill = Infragistics.Win.Layout.FillType.Both
		GridBagConstraint22.OriginX = 0
		GridBagConstraint22.OriginY = 2
		GridBagConstraint22.WeightY = 10.0!
		Me.OfflineLayoutManager.SetGridBagConstraint(Me.OfflineAdvancedGroup, GridBagConstraint22)
		Me.OfflineAdvancedGroup.Location = New System.Drawing.Point(10, 139)
		Me.OfflineAdvancedGroup.Name = "OfflineAdvancedGroup"
		Me.OfflineLayoutManager.SetPreferredSize(Me.OfflineAdvancedGroup, New System.Drawing.Size(470, 246))
		Me.OfflineAdvancedGroup.Size = New System.Drawing.Size(470, 131)
		Me.OfflineAdvancedGroup.SupportThemes = False
		Me.OfflineAdvancedGroup.TabIndex = 0
		Me.OfflineAdvancedGroup.Text = "Advanced Options"
		'
		'UltraLabel5
		'
		Appearance26.TextHAlign = Infragistics.Win.HAlign.Center
		Me.UltraLabel5.Appearance = Appearance26
		Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
		GridBagConstraint23.Anchor = Infragistics.Win.Layout.AnchorType.Top
		GridBagConstraint23.Fill = Infragistics.Win.Layout.FillType.Horizontal
		GridBagConstraint23.OriginX = 0
		GridBagConstraint23.OriginY = 0
		Me.OfflineAdvancedGroupLayoutManager1.SetGridBagConstraint(Me.UltraLabel5, GridBagConstraint23)
		Me.UltraLabel5.Location = New System.Drawing.Point(13, 22)
		Me.UltraLabel5.Name = "UltraLabel5"
		Me.OfflineAdvancedGroupLayoutManager1.SetPreferredSize(Me.UltraLabel5, New System.Drawing.Size(396, 32))
		Me.UltraLabel5.Size = New System.Drawing.Size(444, 32)
		Me.UltraLabel5.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
		Me.UltraLabel5.TabIndex = 21
		Me.UltraLabel5.Text = "Press this button if you suspect the offline data has become corrupted. This will not affect the Outbox folders."
		'
		'DeleteOfflineData
		'
		Me.DeleteOfflineData.AutoSize = True
		GridBagConstraint24.Anchor = Infragistics.Win.Layout.AnchorType.Top
		GridBagConstraint24.OriginX = 0
		GridBagConstraint24.OriginY = 1
		GridBagConstraint24.WeightY = 10.0!
		Me.OfflineAdvancedGroupLayoutManager1.SetGridBagConstraint(Me.DeleteOfflineData, GridBagConstraint24)
		Me.DeleteOfflineData.Location = New System.Drawing.Point(173, 54)
		Me.DeleteOfflineData.Name = "DeleteOfflineData"
		Me.DeleteOfflineData.Size = New System.Drawing.Size(123, 25)
		Me.DeleteOfflineData.TabIndex = 1
		Me.DeleteOfflineData.Text = "Delete Offline Data"
		'
		'AcceptAction
		'
		Me.AcceptAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.AcceptAction.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.AcceptAction.Location = New System.Drawing.Point(338, 325)
		Me.AcceptAction.Name = "AcceptAction"
		Me.AcceptAction.TabIndex = 4
		Me.AcceptAction.Text = "OK"
		'
		'CancelAction
		'
		Me.CancelAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CancelAction.CausesValidation = False
		Me.CancelAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelAction.Location = New System.Drawing.Point(428, 325)
		Me.CancelAction.Name = "CancelAction"
		Me.CancelAction.TabIndex = 3
		Me.CancelAction.Text = "Cancel"
		'
		'ep
		'
		Me.ep.ContainerControl = Me
		Me.ep.Icon = CType(resources.GetObject("ep.Icon"), System.Drawing.Icon)
		'
		'StoreOptionTabs
		'
		Me.StoreOptionTabs.Controls.Add(Me.UltraTabSharedControlsPage1)
		Me.StoreOptionTabs.Controls.Add(Me.StoresTabPageControl)
		Me.StoreOptionTabs.Controls.Add(Me.SendReceiveTabPageControl)
		Me.StoreOptionTabs.Controls.Add(Me.OfflineDataTabPageControl)
		Me.StoreOptionTabs.Controls.Add(Me.CarrierOptionsTabPageControl)
		Me.StoreOptionTabs.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StoreOptionTabs.Location = New System.Drawing.Point(10, 10)
		Me.StoreOptionTabs.Name = "StoreOptionTabs"
		Me.StoreOptionTabs.SharedControlsPage = Me.UltraTabSharedControlsPage1
		Me.StoreOptionTabs.Size = New System.Drawing.Size(494, 306)
		Me.StoreOptionTabs.TabIndex = 0
		Me.StoreOptionTabs.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowJustified
		UltraTab1.Key = "Stores"
		UltraTab1.TabPage = Me.StoresTabPageControl
		UltraTab1.Text = "Stores"
		UltraTab2.Key = "CarrierOptions"
		UltraTab2.TabPage = Me.CarrierOptionsTabPageControl
		UltraTab2.Text = "Carriers"
		UltraTab3.Key = "SendReceive"
		UltraTab3.TabPage = Me.SendReceiveTabPageControl
		UltraTab3.Text = "Send/Receive"
		UltraTab4.Key = "OfflineData"
		UltraTab4.TabPage = Me.OfflineDataTabPageControl
		UltraTab4.Text = "Application Data"
		Me.StoreOptionTabs.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
		'
		'UltraTabSharedControlsPage1
		'
		Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
		Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
		Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(490, 280)
		'
		'StoresGroupLayoutManager1
		'
		Me.StoresGroupLayoutManager1.ContainerControl = Me.StoresGroup
		Me.StoresGroupLayoutManager1.ExpandToFitHeight = True
		Me.StoresGroupLayoutManager1.ExpandToFitWidth = True
		Me.StoresGroupLayoutManager1.Margins.Bottom = 10
		Me.StoresGroupLayoutManager1.Margins.Left = 10
		Me.StoresGroupLayoutManager1.Margins.Right = 10
		Me.StoresGroupLayoutManager1.Margins.Top = 5
		'
		'SendReceiveGroupLayoutManager1
		'
		Me.SendReceiveGroupLayoutManager1.ContainerControl = Me.SendReceiveGroup
		Me.SendReceiveGroupLayoutManager1.ExpandToFitHeight = True
		Me.SendReceiveGroupLayoutManager1.ExpandToFitWidth = True
		Me.SendReceiveGroupLayoutManager1.Margins.Bottom = 10
		Me.SendReceiveGroupLayoutManager1.Margins.Left = 10
		Me.SendReceiveGroupLayoutManager1.Margins.Right = 10
		Me.SendReceiveGroupLayoutManager1.Margins.Top = 5
		'
		'OfflineAdvancedGroupLayoutManager1
		'
		Me.OfflineAdvancedGroupLayoutManager1.ContainerControl = Me.OfflineAdvancedGroup
		Me.OfflineAdvancedGroupLayoutManager1.ExpandToFitHeight = True
		Me.OfflineAdvancedGroupLayoutManager1.ExpandToFitWidth = True
		Me.OfflineAdvancedGroupLayoutManager1.Margins.Bottom = 10
		Me.OfflineAdvancedGroupLayoutManager1.Margins.Left = 10
		Me.OfflineAdvancedGroupLayoutManager1.Margins.Right = 10
		Me.OfflineAdvancedGroupLayoutManager1.Margins.Top = 5
		'
		'OfflineLayoutManager
		'
		Me.OfflineLayoutManager.ContainerControl = Me.OfflineDataTabPageControl
		Me.OfflineLayoutManager.ExpandToFitHeight = True
		Me.OfflineLayoutManager.ExpandToFitWidth = True
		'
		'ShowInkButtons
		'
		Me.ShowInkButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ShowInkButtons.BackColor = System.Drawing.Color.Transparent
		Me.ShowInkButtons.Location = New System.Drawing.Point(12, 326)
		Me.ShowInkButtons.Name = "ShowInkButtons"
		Me.ShowInkButtons.TabIndex = 111
		Me.ShowInkButtons.Text = "Show ink buttons"
		'
		'ink
		'
		Me.ink.ContainingControl = Me
		Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
		'
		'ApplicationDataLocationsGroupLayoutManager1
		'
		Me.ApplicationDataLocationsGroupLayoutManager1.ContainerControl = Me.ApplicationDataLocationsGroup
		Me.ApplicationDataLocationsGroupLayoutManager1.ExpandToFitWidth = True
		Me.ApplicationDataLocationsGroupLayoutManager1.Margins.Bottom = 10
		Me.ApplicationDataLocationsGroupLayoutManager1.Margins.Left = 10
		Me.ApplicationDataLocationsGroupLayoutManager1.Margins.Right = 10
		Me.ApplicationDataLocationsGroupLayoutManager1.Margins.Top = 5
		'
		'Options
		'
		Me.AcceptButton = Me.AcceptAction
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.CancelAction
		Me.ClientSize = New System.Drawing.Size(514, 356)
		Me.Controls.Add(Me.ShowInkButtons)
		Me.Controls.Add(Me.StoreOptionTabs)
		Me.Controls.Add(Me.AcceptAction)
		Me.Controls.Add(Me.CancelAction)
		Me.DockPadding.Bottom = 40
		Me.DockPadding.Left = 10
		Me.DockPadding.Right = 10
		Me.DockPadding.Top = 10
		Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HelpButton = True
		Me.help.SetHelpString(Me, "")
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Options"
		Me.help.SetShowHelp(Me, True)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Shipper Options"
		Me.StoresTabPageControl.ResumeLayout(False)
		CType(Me.StoresGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StoresGroup.ResumeLayout(False)
		CType(Me.ServicePassword, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ServiceUsername, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ServiceSerialNumber, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ServicePath, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StoreName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StoreListPanel.ResumeLayout(False)
		CType(Me.StoreList, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StoresToolbarManager, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CarrierOptionsTabPageControl.ResumeLayout(False)
		CType(Me.CarriersGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CarriersGroup.ResumeLayout(False)
		Me.CarrierOptionsPanel.ResumeLayout(False)
		CType(Me.CarrierOptions, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CarrierOptionValues, System.ComponentModel.ISupportInitialize).EndInit()
		Me.EnableCarrierPanel.ResumeLayout(False)
		Me.CarriersListPanel.ResumeLayout(False)
		CType(Me.CarriersList, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SendReceiveTabPageControl.ResumeLayout(False)
		CType(Me.SendReceiveGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SendReceiveGroup.ResumeLayout(False)
		CType(Me.SyncInterval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.OfflineDataTabPageControl.ResumeLayout(False)
		CType(Me.ApplicationDataRefreshGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ApplicationDataRefreshGroup.ResumeLayout(False)
		CType(Me.ApplicationDataLocationsGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ApplicationDataLocationsGroup.ResumeLayout(False)
		CType(Me.OfflineAdvancedGroup, System.ComponentModel.ISupportInitialize).EndInit()
		Me.OfflineAdvancedGroup.ResumeLayout(False)
		CType(Me.StoreOptionTabs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StoreOptionTabs.ResumeLayout(False)
		CType(Me.StoresGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SendReceiveGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OfflineAdvancedGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OfflineLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ink, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ApplicationDataLocationsGroupLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
