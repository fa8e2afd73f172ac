Partial Class EditShipFromAddresses
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Friend WithEvents FaxNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents EmailAddress As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents SaveButton As Infragistics.Win.Misc.ultrabutton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PhoneNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents LastNameLabel As System.Windows.Forms.Label
    Friend WithEvents FirstNameLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyLabel As System.Windows.Forms.Label
    Friend WithEvents Street1Label As System.Windows.Forms.Label
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents SpacerPanel As System.Windows.Forms.Panel
    Friend WithEvents AddressPanel As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PostalCodeLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneNumberLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As Infragistics.Win.Misc.ultrabutton
    Friend WithEvents FaxNumberLabel As System.Windows.Forms.Label
    Friend WithEvents EmailAddressLabel As System.Windows.Forms.Label
    Friend WithEvents StoresToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _StoreListPanel_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents StoreListPanel As System.Windows.Forms.Panel
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
    Friend WithEvents ShowInkButtons As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents FirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents LastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Company As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Street1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents tip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents Street2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents City As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents State As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents PostalCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Country As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ink As Infragistics.Win.Ink.UltraInkProvider
    Friend WithEvents MiddleInitial As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents FormLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents Shippers As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents MiddleInitialLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint10 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint11 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint12 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint13 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim UltraToolTipInfo9 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Either a contact name or a company name is required for UPS WorldShip batch import.", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint14 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint15 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint16 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint17 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint18 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint19 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint20 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint21 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint22 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint23 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint24 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint25 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint26 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Store", 354458204)
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EditShipFromAddresses))
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("StoresToolbar")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.FormLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.AddressPanel = New Infragistics.Win.Misc.UltraGroupBox
        Me.SaveButton = New Infragistics.Win.Misc.ultrabutton
        Me.EmailAddress = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.FaxNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.PhoneNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.MiddleInitial = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Country = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.PostalCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.State = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.City = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Street2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Street1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Company = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.LastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.FirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.EmailAddressLabel = New System.Windows.Forms.Label
        Me.FaxNumberLabel = New System.Windows.Forms.Label
        Me.PhoneNumberLabel = New System.Windows.Forms.Label
        Me.CountryLabel = New System.Windows.Forms.Label
        Me.PostalCodeLabel = New System.Windows.Forms.Label
        Me.StateLabel = New System.Windows.Forms.Label
        Me.CityLabel = New System.Windows.Forms.Label
        Me.Street1Label = New System.Windows.Forms.Label
        Me.CompanyLabel = New System.Windows.Forms.Label
        Me.LastNameLabel = New System.Windows.Forms.Label
        Me.MiddleInitialLabel = New System.Windows.Forms.Label
        Me.FirstNameLabel = New System.Windows.Forms.Label
        Me.StoreListPanel = New System.Windows.Forms.Panel
        Me.Shippers = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me._StoreListPanel_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.StoresToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._StoreListPanel_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._StoreListPanel_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ink = New Infragistics.Win.Ink.UltraInkProvider(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.SpacerPanel = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ShowInkButtons = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CloseButton = New Infragistics.Win.Misc.ultrabutton
        Me.tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.FormLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddressPanel.SuspendLayout()
        CType(Me.EmailAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MiddleInitial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Country, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PostalCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.City, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Street2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Street1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Company, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StoreListPanel.SuspendLayout()
        CType(Me.Shippers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StoresToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FormLayoutManager
        '
        Me.FormLayoutManager.ContainerControl = Me.AddressPanel
        Me.FormLayoutManager.ExpandToFitHeight = True
        Me.FormLayoutManager.ExpandToFitWidth = True
        Me.FormLayoutManager.Margins.Bottom = 10
        Me.FormLayoutManager.Margins.Left = 10
        Me.FormLayoutManager.Margins.Right = 20
        Me.FormLayoutManager.Margins.Top = 10
        '
        'AddressPanel
        '
        Me.AddressPanel.Controls.Add(Me.SaveButton)
        Me.AddressPanel.Controls.Add(Me.EmailAddress)
        Me.AddressPanel.Controls.Add(Me.FaxNumber)
        Me.AddressPanel.Controls.Add(Me.PhoneNumber)
        Me.AddressPanel.Controls.Add(Me.MiddleInitial)
        Me.AddressPanel.Controls.Add(Me.Country)
        Me.AddressPanel.Controls.Add(Me.PostalCode)
        Me.AddressPanel.Controls.Add(Me.State)
        Me.AddressPanel.Controls.Add(Me.City)
        Me.AddressPanel.Controls.Add(Me.Street2)
        Me.AddressPanel.Controls.Add(Me.Street1)
        Me.AddressPanel.Controls.Add(Me.Company)
        Me.AddressPanel.Controls.Add(Me.LastName)
        Me.AddressPanel.Controls.Add(Me.FirstName)
        Me.AddressPanel.Controls.Add(Me.EmailAddressLabel)
        Me.AddressPanel.Controls.Add(Me.FaxNumberLabel)
        Me.AddressPanel.Controls.Add(Me.PhoneNumberLabel)
        Me.AddressPanel.Controls.Add(Me.CountryLabel)
        Me.AddressPanel.Controls.Add(Me.PostalCodeLabel)
        Me.AddressPanel.Controls.Add(Me.StateLabel)
        Me.AddressPanel.Controls.Add(Me.CityLabel)
        Me.AddressPanel.Controls.Add(Me.Street1Label)
        Me.AddressPanel.Controls.Add(Me.CompanyLabel)
        Me.AddressPanel.Controls.Add(Me.LastNameLabel)
        Me.AddressPanel.Controls.Add(Me.MiddleInitialLabel)
        Me.AddressPanel.Controls.Add(Me.FirstNameLabel)
        Me.AddressPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddressPanel.Location = New System.Drawing.Point(154, 10)
        Me.AddressPanel.Name = "AddressPanel"
        Me.AddressPanel.Size = New System.Drawing.Size(348, 334)
        Me.AddressPanel.SupportThemes = False
        Me.AddressPanel.TabIndex = 128
        Me.AddressPanel.Text = "Address in Store"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint1.OriginX = 0
        GridBagConstraint1.OriginY = 12
        GridBagConstraint1.SpanX = 5
        Me.FormLayoutManager.SetGridBagConstraint(Me.SaveButton, GridBagConstraint1)
        Me.SaveButton.Location = New System.Drawing.Point(109, 296)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(120, 23)
        Me.SaveButton.TabIndex = 14
        Me.SaveButton.Text = "Save Address"
        '
        'EmailAddress
        '
        Me.EmailAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.EmailAddress.Appearance = Appearance1
        GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint2.OriginX = 1
        GridBagConstraint2.OriginY = 10
        GridBagConstraint2.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.EmailAddress, GridBagConstraint2)
        Me.EmailAddress.Location = New System.Drawing.Point(101, 272)
        Me.EmailAddress.Name = "EmailAddress"
        Me.FormLayoutManager.SetPreferredSize(Me.EmailAddress, New System.Drawing.Size(243, 22))
        Me.EmailAddress.Size = New System.Drawing.Size(224, 22)
        Me.EmailAddress.TabIndex = 13
        '
        'FaxNumber
        '
        Me.FaxNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.FaxNumber.Appearance = Appearance2
        GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint3.OriginX = 1
        GridBagConstraint3.OriginY = 9
        GridBagConstraint3.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.FaxNumber, GridBagConstraint3)
        Me.FaxNumber.Location = New System.Drawing.Point(101, 247)
        Me.FaxNumber.Name = "FaxNumber"
        Me.FormLayoutManager.SetPreferredSize(Me.FaxNumber, New System.Drawing.Size(246, 22))
        Me.FaxNumber.Size = New System.Drawing.Size(224, 22)
        Me.FaxNumber.TabIndex = 12
        '
        'PhoneNumber
        '
        Me.PhoneNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.PhoneNumber.Appearance = Appearance3
        GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint4.OriginX = 1
        GridBagConstraint4.OriginY = 8
        GridBagConstraint4.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.PhoneNumber, GridBagConstraint4)
        Me.PhoneNumber.Location = New System.Drawing.Point(101, 223)
        Me.PhoneNumber.Name = "PhoneNumber"
        Me.FormLayoutManager.SetPreferredSize(Me.PhoneNumber, New System.Drawing.Size(246, 22))
        Me.PhoneNumber.Size = New System.Drawing.Size(224, 22)
        Me.PhoneNumber.TabIndex = 11
        '
        'MiddleInitial
        '
        Me.MiddleInitial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.MiddleInitial.Appearance = Appearance4
        GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint5.OriginX = 4
        GridBagConstraint5.OriginY = 0
        Me.FormLayoutManager.SetGridBagConstraint(Me.MiddleInitial, GridBagConstraint5)
        Me.MiddleInitial.Location = New System.Drawing.Point(259, 28)
        Me.FormLayoutManager.SetMinimumSize(Me.MiddleInitial, New System.Drawing.Size(22, 22))
        Me.MiddleInitial.Name = "MiddleInitial"
        Me.FormLayoutManager.SetPreferredSize(Me.MiddleInitial, New System.Drawing.Size(22, 22))
        Me.MiddleInitial.Size = New System.Drawing.Size(66, 22)
        Me.MiddleInitial.TabIndex = 2
        '
        'Country
        '
        Me.Country.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Country.Appearance = Appearance5
        Me.ep.SetError(Me.Country, "*")
        GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint6.OriginX = 3
        GridBagConstraint6.OriginY = 7
        GridBagConstraint6.SpanX = 2
        Me.FormLayoutManager.SetGridBagConstraint(Me.Country, GridBagConstraint6)
        Me.Country.Location = New System.Drawing.Point(241, 198)
        Me.Country.Name = "Country"
        Me.FormLayoutManager.SetPreferredSize(Me.Country, New System.Drawing.Size(84, 22))
        Me.Country.Size = New System.Drawing.Size(84, 22)
        Me.Country.TabIndex = 10
        UltraToolTipInfo4.ToolTipText = "Required for UPS WorldShip batch import."
        Me.tip.SetUltraToolTip(Me.Country, UltraToolTipInfo4)
        '
        'PostalCode
        '
        Me.PostalCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.PostalCode.Appearance = Appearance6
        Me.ep.SetError(Me.PostalCode, "*")
        GridBagConstraint7.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint7.Insets.Right = 20
        GridBagConstraint7.OriginX = 1
        GridBagConstraint7.OriginY = 7
        GridBagConstraint7.WeightX = 10.0!
        Me.FormLayoutManager.SetGridBagConstraint(Me.PostalCode, GridBagConstraint7)
        Me.PostalCode.Location = New System.Drawing.Point(101, 198)
        Me.PostalCode.Name = "PostalCode"
        Me.FormLayoutManager.SetPreferredSize(Me.PostalCode, New System.Drawing.Size(94, 22))
        Me.PostalCode.Size = New System.Drawing.Size(71, 22)
        Me.PostalCode.TabIndex = 9
        UltraToolTipInfo5.ToolTipText = "Required for UPS WorldShip batch import."
        Me.tip.SetUltraToolTip(Me.PostalCode, UltraToolTipInfo5)
        '
        'State
        '
        Me.State.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.State.Appearance = Appearance7
        Me.ep.SetError(Me.State, "*")
        GridBagConstraint8.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint8.OriginX = 1
        GridBagConstraint8.OriginY = 6
        GridBagConstraint8.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.State, GridBagConstraint8)
        Me.State.Location = New System.Drawing.Point(101, 174)
        Me.State.Name = "State"
        Me.FormLayoutManager.SetPreferredSize(Me.State, New System.Drawing.Size(246, 22))
        Me.State.Size = New System.Drawing.Size(224, 22)
        Me.State.TabIndex = 8
        UltraToolTipInfo6.ToolTipText = "Required for UPS WorldShip batch import."
        Me.tip.SetUltraToolTip(Me.State, UltraToolTipInfo6)
        '
        'City
        '
        Me.City.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.City.Appearance = Appearance8
        Me.ep.SetError(Me.City, "*")
        GridBagConstraint9.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint9.OriginX = 1
        GridBagConstraint9.OriginY = 5
        GridBagConstraint9.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.City, GridBagConstraint9)
        Me.City.Location = New System.Drawing.Point(101, 150)
        Me.City.Name = "City"
        Me.FormLayoutManager.SetPreferredSize(Me.City, New System.Drawing.Size(246, 22))
        Me.City.Size = New System.Drawing.Size(224, 22)
        Me.City.TabIndex = 7
        UltraToolTipInfo7.ToolTipText = "Required for UPS WorldShip batch import."
        Me.tip.SetUltraToolTip(Me.City, UltraToolTipInfo7)
        '
        'Street2
        '
        Me.Street2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Street2.Appearance = Appearance9
        GridBagConstraint10.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint10.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint10.OriginX = 1
        GridBagConstraint10.OriginY = 4
        GridBagConstraint10.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.Street2, GridBagConstraint10)
        Me.Street2.Location = New System.Drawing.Point(101, 125)
        Me.Street2.Name = "Street2"
        Me.FormLayoutManager.SetPreferredSize(Me.Street2, New System.Drawing.Size(246, 22))
        Me.Street2.Size = New System.Drawing.Size(224, 22)
        Me.Street2.TabIndex = 6
        '
        'Street1
        '
        Me.Street1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Street1.Appearance = Appearance10
        Me.ep.SetError(Me.Street1, "*")
        GridBagConstraint11.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint11.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint11.OriginX = 1
        GridBagConstraint11.OriginY = 3
        GridBagConstraint11.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.Street1, GridBagConstraint11)
        Me.Street1.Location = New System.Drawing.Point(101, 101)
        Me.Street1.Name = "Street1"
        Me.FormLayoutManager.SetPreferredSize(Me.Street1, New System.Drawing.Size(246, 22))
        Me.Street1.Size = New System.Drawing.Size(224, 22)
        Me.Street1.TabIndex = 5
        UltraToolTipInfo8.ToolTipText = "Required for UPS WorldShip batch import."
        Me.tip.SetUltraToolTip(Me.Street1, UltraToolTipInfo8)
        '
        'Company
        '
        Me.Company.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Company.Appearance = Appearance11
        GridBagConstraint12.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint12.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint12.OriginX = 1
        GridBagConstraint12.OriginY = 2
        GridBagConstraint12.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.Company, GridBagConstraint12)
        Me.Company.Location = New System.Drawing.Point(101, 76)
        Me.Company.Name = "Company"
        Me.FormLayoutManager.SetPreferredSize(Me.Company, New System.Drawing.Size(246, 22))
        Me.Company.Size = New System.Drawing.Size(224, 22)
        Me.Company.TabIndex = 4
        '
        'LastName
        '
        Me.LastName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.LastName.Appearance = Appearance12
        Me.ep.SetError(Me.LastName, "*")
        GridBagConstraint13.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint13.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint13.OriginX = 1
        GridBagConstraint13.OriginY = 1
        GridBagConstraint13.SpanX = 4
        Me.FormLayoutManager.SetGridBagConstraint(Me.LastName, GridBagConstraint13)
        Me.LastName.Location = New System.Drawing.Point(101, 52)
        Me.LastName.Name = "LastName"
        Me.FormLayoutManager.SetPreferredSize(Me.LastName, New System.Drawing.Size(246, 22))
        Me.LastName.Size = New System.Drawing.Size(224, 22)
        Me.LastName.TabIndex = 3
        UltraToolTipInfo9.ToolTipText = "Either a contact name or a company name is required for UPS WorldShip batch impo" & _
            "rt."
        Me.tip.SetUltraToolTip(Me.LastName, UltraToolTipInfo9)
        '
        'FirstName
        '
        Me.FirstName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.FirstName.Appearance = Appearance13
        GridBagConstraint14.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint14.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint14.Insets.Right = 10
        GridBagConstraint14.OriginX = 1
        GridBagConstraint14.OriginY = 0
        GridBagConstraint14.SpanX = 2
        Me.FormLayoutManager.SetGridBagConstraint(Me.FirstName, GridBagConstraint14)
        Me.FirstName.Location = New System.Drawing.Point(101, 28)
        Me.FirstName.Name = "FirstName"
        Me.FormLayoutManager.SetPreferredSize(Me.FirstName, New System.Drawing.Size(190, 22))
        Me.FirstName.Size = New System.Drawing.Size(130, 22)
        Me.FirstName.TabIndex = 1
        '
        'EmailAddressLabel
        '
        Me.EmailAddressLabel.AutoSize = True
        Me.EmailAddressLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint15.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint15.OriginX = 0
        GridBagConstraint15.OriginY = 10
        Me.FormLayoutManager.SetGridBagConstraint(Me.EmailAddressLabel, GridBagConstraint15)
        Me.EmailAddressLabel.Location = New System.Drawing.Point(16, 274)
        Me.EmailAddressLabel.Name = "EmailAddressLabel"
        Me.EmailAddressLabel.Size = New System.Drawing.Size(85, 17)
        Me.EmailAddressLabel.TabIndex = 108
        Me.EmailAddressLabel.Text = "Email Address"
        Me.EmailAddressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FaxNumberLabel
        '
        Me.FaxNumberLabel.AutoSize = True
        Me.FaxNumberLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint16.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint16.OriginX = 0
        GridBagConstraint16.OriginY = 9
        Me.FormLayoutManager.SetGridBagConstraint(Me.FaxNumberLabel, GridBagConstraint16)
        Me.FaxNumberLabel.Location = New System.Drawing.Point(28, 250)
        Me.FaxNumberLabel.Name = "FaxNumberLabel"
        Me.FaxNumberLabel.Size = New System.Drawing.Size(73, 17)
        Me.FaxNumberLabel.TabIndex = 107
        Me.FaxNumberLabel.Text = "Fax Number"
        Me.FaxNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PhoneNumberLabel
        '
        Me.PhoneNumberLabel.AutoSize = True
        Me.PhoneNumberLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint17.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint17.OriginX = 0
        GridBagConstraint17.OriginY = 8
        Me.FormLayoutManager.SetGridBagConstraint(Me.PhoneNumberLabel, GridBagConstraint17)
        Me.PhoneNumberLabel.Location = New System.Drawing.Point(13, 225)
        Me.PhoneNumberLabel.Name = "PhoneNumberLabel"
        Me.PhoneNumberLabel.Size = New System.Drawing.Size(88, 17)
        Me.PhoneNumberLabel.TabIndex = 106
        Me.PhoneNumberLabel.Text = "Phone Number"
        Me.PhoneNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CountryLabel
        '
        Me.CountryLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint18.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint18.OriginX = 2
        GridBagConstraint18.OriginY = 7
        Me.FormLayoutManager.SetGridBagConstraint(Me.CountryLabel, GridBagConstraint18)
        Me.CountryLabel.Location = New System.Drawing.Point(192, 201)
        Me.CountryLabel.Name = "CountryLabel"
        Me.FormLayoutManager.SetPreferredSize(Me.CountryLabel, New System.Drawing.Size(49, 17))
        Me.CountryLabel.Size = New System.Drawing.Size(49, 17)
        Me.CountryLabel.TabIndex = 105
        Me.CountryLabel.Text = "Country"
        Me.CountryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PostalCodeLabel
        '
        Me.PostalCodeLabel.AutoSize = True
        Me.PostalCodeLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint19.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint19.OriginX = 0
        GridBagConstraint19.OriginY = 7
        Me.FormLayoutManager.SetGridBagConstraint(Me.PostalCodeLabel, GridBagConstraint19)
        Me.PostalCodeLabel.Location = New System.Drawing.Point(30, 201)
        Me.PostalCodeLabel.Name = "PostalCodeLabel"
        Me.PostalCodeLabel.Size = New System.Drawing.Size(71, 17)
        Me.PostalCodeLabel.TabIndex = 104
        Me.PostalCodeLabel.Text = "Postal Code"
        Me.PostalCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint20.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint20.OriginX = 0
        GridBagConstraint20.OriginY = 6
        Me.FormLayoutManager.SetGridBagConstraint(Me.StateLabel, GridBagConstraint20)
        Me.StateLabel.Location = New System.Drawing.Point(67, 176)
        Me.StateLabel.Name = "StateLabel"
        Me.StateLabel.Size = New System.Drawing.Size(34, 17)
        Me.StateLabel.TabIndex = 103
        Me.StateLabel.Text = "State"
        Me.StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint21.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint21.OriginX = 0
        GridBagConstraint21.OriginY = 5
        Me.FormLayoutManager.SetGridBagConstraint(Me.CityLabel, GridBagConstraint21)
        Me.CityLabel.Location = New System.Drawing.Point(75, 152)
        Me.CityLabel.Name = "CityLabel"
        Me.CityLabel.Size = New System.Drawing.Size(26, 17)
        Me.CityLabel.TabIndex = 102
        Me.CityLabel.Text = "City"
        Me.CityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Street1Label
        '
        Me.Street1Label.AutoSize = True
        Me.Street1Label.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint22.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint22.OriginX = 0
        GridBagConstraint22.OriginY = 3
        Me.FormLayoutManager.SetGridBagConstraint(Me.Street1Label, GridBagConstraint22)
        Me.Street1Label.Location = New System.Drawing.Point(13, 103)
        Me.Street1Label.Name = "Street1Label"
        Me.Street1Label.Size = New System.Drawing.Size(88, 17)
        Me.Street1Label.TabIndex = 101
        Me.Street1Label.Text = "Street Address"
        Me.Street1Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint23.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint23.OriginX = 0
        GridBagConstraint23.OriginY = 2
        Me.FormLayoutManager.SetGridBagConstraint(Me.CompanyLabel, GridBagConstraint23)
        Me.CompanyLabel.Location = New System.Drawing.Point(43, 79)
        Me.CompanyLabel.Name = "CompanyLabel"
        Me.CompanyLabel.Size = New System.Drawing.Size(58, 17)
        Me.CompanyLabel.TabIndex = 100
        Me.CompanyLabel.Text = "Company"
        Me.CompanyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LastNameLabel
        '
        Me.LastNameLabel.AutoSize = True
        Me.LastNameLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint24.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint24.OriginX = 0
        GridBagConstraint24.OriginY = 1
        Me.FormLayoutManager.SetGridBagConstraint(Me.LastNameLabel, GridBagConstraint24)
        Me.LastNameLabel.Location = New System.Drawing.Point(36, 54)
        Me.LastNameLabel.Name = "LastNameLabel"
        Me.LastNameLabel.Size = New System.Drawing.Size(65, 17)
        Me.LastNameLabel.TabIndex = 99
        Me.LastNameLabel.Text = "Last Name"
        Me.LastNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MiddleInitialLabel
        '
        Me.MiddleInitialLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MiddleInitialLabel.AutoSize = True
        Me.MiddleInitialLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint25.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint25.OriginX = 3
        GridBagConstraint25.OriginY = 0
        Me.FormLayoutManager.SetGridBagConstraint(Me.MiddleInitialLabel, GridBagConstraint25)
        Me.MiddleInitialLabel.Location = New System.Drawing.Point(241, 30)
        Me.MiddleInitialLabel.Name = "MiddleInitialLabel"
        Me.FormLayoutManager.SetPreferredSize(Me.MiddleInitialLabel, New System.Drawing.Size(18, 17))
        Me.MiddleInitialLabel.Size = New System.Drawing.Size(18, 17)
        Me.MiddleInitialLabel.TabIndex = 98
        Me.MiddleInitialLabel.Text = "MI"
        Me.MiddleInitialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FirstNameLabel
        '
        Me.FirstNameLabel.AutoSize = True
        Me.FirstNameLabel.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint26.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint26.OriginX = 0
        GridBagConstraint26.OriginY = 0
        Me.FormLayoutManager.SetGridBagConstraint(Me.FirstNameLabel, GridBagConstraint26)
        Me.FirstNameLabel.Location = New System.Drawing.Point(35, 30)
        Me.FirstNameLabel.Name = "FirstNameLabel"
        Me.FirstNameLabel.Size = New System.Drawing.Size(66, 17)
        Me.FirstNameLabel.TabIndex = 97
        Me.FirstNameLabel.Text = "First Name"
        Me.FirstNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StoreListPanel
        '
        Me.StoreListPanel.BackColor = System.Drawing.Color.Transparent
        Me.StoreListPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StoreListPanel.Controls.Add(Me.Shippers)
        Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Left)
        Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Right)
        Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Top)
        Me.StoreListPanel.Controls.Add(Me._StoreListPanel_Toolbars_Dock_Area_Bottom)
        Me.StoreListPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.StoreListPanel.Location = New System.Drawing.Point(10, 10)
        Me.StoreListPanel.Name = "StoreListPanel"
        Me.StoreListPanel.Size = New System.Drawing.Size(134, 334)
        Me.StoreListPanel.TabIndex = 129
        '
        'Shippers
        '
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        Me.Shippers.Appearances.Add(Appearance14)
        Me.Shippers.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.Shippers.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        UltraExplorerBarItem1.Settings.AppearancesSmall.Appearance = Appearance15
        UltraExplorerBarItem1.Settings.SeparatorStyle = Infragistics.Win.UltraWinExplorerBar.SeparatorStyle.Solid
        UltraExplorerBarItem1.Settings.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        UltraExplorerBarItem1.Text = "sf6"
        UltraExplorerBarItem2.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
        UltraExplorerBarItem3.Settings.SeparatorStyle = Infragistics.Win.UltraWinExplorerBar.SeparatorStyle.Solid
        UltraExplorerBarItem3.Settings.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        UltraExplorerBarItem3.Text = "Vendor 1"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3})
        UltraExplorerBarGroup1.Settings.ItemSort = Infragistics.Win.UltraWinExplorerBar.ItemSortType.Ascending
        UltraExplorerBarGroup1.Text = "Stores"
        Me.Shippers.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.Shippers.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        Me.Shippers.GroupSettings.AppearancesSmall.Appearance = Appearance16
        Me.Shippers.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.Shippers.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImages
        Me.Shippers.ImageSizeLarge = New System.Drawing.Size(24, 24)
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        Me.Shippers.ItemSettings.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        Me.Shippers.ItemSettings.AppearancesSmall.Appearance = Appearance18
        Me.Shippers.ItemSettings.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        Me.Shippers.Location = New System.Drawing.Point(0, 24)
        Me.Shippers.Margins.Bottom = 5
        Me.Shippers.Margins.Left = 5
        Me.Shippers.Margins.Right = 5
        Me.Shippers.Margins.Top = 5
        Me.Shippers.Name = "Shippers"
        Me.Shippers.ShowDefaultContextMenu = False
        Me.Shippers.Size = New System.Drawing.Size(132, 308)
        Me.Shippers.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.Shippers.TabIndex = 126
        Me.Shippers.TabStop = False
        '
        '_StoreListPanel_Toolbars_Dock_Area_Left
        '
        Me._StoreListPanel_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._StoreListPanel_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._StoreListPanel_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._StoreListPanel_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StoreListPanel_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._StoreListPanel_Toolbars_Dock_Area_Left.Name = "_StoreListPanel_Toolbars_Dock_Area_Left"
        Me._StoreListPanel_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 308)
        Me._StoreListPanel_Toolbars_Dock_Area_Left.ToolbarsManager = Me.StoresToolbarsManager
        '
        'StoresToolbarsManager
        '
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        Me.StoresToolbarsManager.Appearance = Appearance19
        Me.StoresToolbarsManager.DesignerFlags = 1
        Me.StoresToolbarsManager.DockWithinContainer = Me.StoreListPanel
        Me.StoresToolbarsManager.ShowFullMenusDelay = 500
        Me.StoresToolbarsManager.ShowShortcutsInToolTips = True
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.ShowInToolbarList = False
        UltraToolbar1.Text = "StoresToolbar"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool38})
        Me.StoresToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        ButtonTool39.SharedProps.AppearancesLarge.Appearance = Appearance20
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        ButtonTool39.SharedProps.AppearancesSmall.Appearance = Appearance21
        ButtonTool39.SharedProps.Caption = "Refresh"
        ButtonTool39.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool39.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
        ButtonTool39.SharedProps.ToolTipText = "Refresh the list of addresses in the store"
        Me.StoresToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool39})
        '
        '_StoreListPanel_Toolbars_Dock_Area_Right
        '
        Me._StoreListPanel_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._StoreListPanel_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._StoreListPanel_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._StoreListPanel_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StoreListPanel_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(132, 24)
        Me._StoreListPanel_Toolbars_Dock_Area_Right.Name = "_StoreListPanel_Toolbars_Dock_Area_Right"
        Me._StoreListPanel_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 308)
        Me._StoreListPanel_Toolbars_Dock_Area_Right.ToolbarsManager = Me.StoresToolbarsManager
        '
        '_StoreListPanel_Toolbars_Dock_Area_Top
        '
        Me._StoreListPanel_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._StoreListPanel_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._StoreListPanel_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._StoreListPanel_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StoreListPanel_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._StoreListPanel_Toolbars_Dock_Area_Top.Name = "_StoreListPanel_Toolbars_Dock_Area_Top"
        Me._StoreListPanel_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(132, 24)
        Me._StoreListPanel_Toolbars_Dock_Area_Top.ToolbarsManager = Me.StoresToolbarsManager
        '
        '_StoreListPanel_Toolbars_Dock_Area_Bottom
        '
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 332)
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Name = "_StoreListPanel_Toolbars_Dock_Area_Bottom"
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(132, 0)
        Me._StoreListPanel_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.StoresToolbarsManager
        '
        'ink
        '
        Me.ink.ContainingControl = Me
        Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        '
        'ep
        '
        Me.ep.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ep.ContainerControl = Me
        Me.ep.Icon = CType(resources.GetObject("ep.Icon"), System.Drawing.Icon)
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(144, 10)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 334)
        Me.Splitter1.TabIndex = 130
        Me.Splitter1.TabStop = False
        '
        'SpacerPanel
        '
        Me.SpacerPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpacerPanel.Location = New System.Drawing.Point(149, 10)
        Me.SpacerPanel.Name = "SpacerPanel"
        Me.SpacerPanel.Size = New System.Drawing.Size(5, 334)
        Me.SpacerPanel.TabIndex = 131
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ShowInkButtons)
        Me.Panel1.Controls.Add(Me.CloseButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(10, 344)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(492, 36)
        Me.Panel1.TabIndex = 132
        '
        'ShowInkButtons
        '
        Me.ShowInkButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ShowInkButtons.BackColor = System.Drawing.Color.Transparent
        Me.ShowInkButtons.Location = New System.Drawing.Point(8, 8)
        Me.ShowInkButtons.Name = "ShowInkButtons"
        Me.ShowInkButtons.TabIndex = 110
        Me.ShowInkButtons.Text = "Show ink buttons"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CloseButton.Location = New System.Drawing.Point(400, 7)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(88, 23)
        Me.CloseButton.TabIndex = 16
        Me.CloseButton.Text = "Done"
        '
        'tip
        '
        Me.tip.AutoPopDelay = 4000
        Me.tip.InitialDelay = 1000
        Me.tip.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        Me.tip.ToolTipTitle = "UPS WorldShip"
        '
        'EditShipFromAddresses
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(512, 390)
        Me.Controls.Add(Me.AddressPanel)
        Me.Controls.Add(Me.SpacerPanel)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.StoreListPanel)
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.All = 10
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditShipFromAddresses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Store Addresses"
        CType(Me.FormLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddressPanel.ResumeLayout(False)
        CType(Me.EmailAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MiddleInitial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Country, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PostalCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.City, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Street2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Street1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Company, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StoreListPanel.ResumeLayout(False)
        CType(Me.Shippers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StoresToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
