Partial Class PrintPreviewPane
	Inherits System.Windows.Forms.UserControl

	'Component overrides dispose to clean up the component list.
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

	Friend WithEvents _PrintPreviewPane_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents browser As GaldeVan.Shipper.MyWebBrowser
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents browserPanel As System.Windows.Forms.Panel
    Friend WithEvents BrowserMenus As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _PrintPreviewPane_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _PrintPreviewPane_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _PrintPreviewPane_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("BrowserToolbar")
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim popupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print Format")
		Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Count")
		Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ResourceManager As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PrintPreviewPane))
		Dim popupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("BrowserPopupMenu")
		Dim PopupMenuItem1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print Format")
		Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
		Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
		Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Source")
		Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
		Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Source")
		Dim PopupMenuItem2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print Format")
		Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
		Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
		Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Count")
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Shipments")
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Display")
		Me.tip = New System.Windows.Forms.ToolTip(Me.components)
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.browserPanel = New System.Windows.Forms.Panel
		Me.browser = New GaldeVan.Shipper.MyWebBrowser
		Me.BrowserMenus = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.Panel1.SuspendLayout()
		Me.browserPanel.SuspendLayout()
		CType(Me.BrowserMenus, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.Controls.Add(Me.browserPanel)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.DockPadding.All = 8
		Me.Panel1.Location = New System.Drawing.Point(0, 52)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(264, 252)
		Me.Panel1.TabIndex = 0
		'
		'browserPanel
		'
		Me.browserPanel.Controls.Add(Me.browser)
		Me.browserPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.browserPanel.Location = New System.Drawing.Point(8, 8)
		Me.browserPanel.Name = "browserPanel"
		Me.browserPanel.Size = New System.Drawing.Size(248, 236)
		Me.browserPanel.TabIndex = 1
		'
		'browser
		'
		Me.BrowserMenus.SetContextMenuUltra(Me.browser, "BrowserPopupMenu")
		Me.browser.Dock = System.Windows.Forms.DockStyle.Fill
		Me.browser.Location = New System.Drawing.Point(0, 0)
		Me.browser.Name = "browser"
		Me.browser.Size = New System.Drawing.Size(248, 236)
		Me.browser.TabIndex = 0
		Me.browser.UltraContextMenu = Nothing
		'
		'BrowserMenus
		'
		Me.BrowserMenus.DesignerFlags = 1
		Me.BrowserMenus.DockWithinContainer = Me
		Me.BrowserMenus.ShowFullMenusDelay = 500
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
		UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
		UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
		Appearance3.BackColor = System.Drawing.SystemColors.ControlLight
		UltraToolbar1.Settings.Appearance = Appearance3
		UltraToolbar1.Settings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
		UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
		UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
		UltraToolbar1.Settings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
		UltraToolbar1.Text = "BrowserToolbar"
		ComboBoxTool1.InstanceProps.IsFirstInGroup = True
		ComboBoxTool1.InstanceProps.Width = 50
		UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popupMenuTool2, ComboBoxTool1})
		Me.BrowserMenus.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
		Appearance2.Image = CType(ResourceManager.GetObject("Appearance2.Image"), Object)
		ButtonTool1.SharedProps.AppearancesSmall.Appearance = Appearance2
		ButtonTool1.SharedProps.Caption = "Print..."
		popupMenuTool3.SharedProps.Caption = "BrowserPopupMenu"
		ButtonTool5.InstanceProps.IsFirstInGroup = True
		popupMenuTool3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuItem1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5})
		ButtonTool6.SharedProps.Caption = "View Source"
		PopupMenuItem2.SharedProps.Caption = "Print Format"
		ButtonTool7.SharedProps.Caption = "Refresh"
		ButtonTool8.SharedProps.Caption = "Print Preview"
		Appearance6.BackColor = System.Drawing.SystemColors.ControlLight
		ComboBoxTool2.EditAppearance = Appearance6
		Appearance5.TextHAlignAsString = "Right"
		ComboBoxTool2.SharedProps.AppearancesSmall.Appearance = Appearance5
		ComboBoxTool2.SharedProps.ToolTipText = "Select the maximum number of shipments to be displayed in the Print Preview Pane"
		Appearance1.TextHAlignAsString = "Center"
		ValueList2.Appearance = Appearance1
		ValueListItem1.DataValue = 25
		ValueListItem1.DisplayText = ""
		ValueListItem2.DataValue = 50
		ValueListItem2.DisplayText = ""
		ValueListItem3.DataValue = 100
		ValueListItem3.DisplayText = ""
		ValueListItem5.DataValue = 250
		ValueListItem6.DataValue = 500
		ValueListItem4.DataValue = -1
		ValueListItem4.DisplayText = "All"
		ValueList2.ValueListItems.Add(ValueListItem1)
		ValueList2.ValueListItems.Add(ValueListItem2)
		ValueList2.ValueListItems.Add(ValueListItem3)
		ValueList2.ValueListItems.Add(ValueListItem5)
		ValueList2.ValueListItems.Add(ValueListItem6)
		ValueList2.ValueListItems.Add(ValueListItem4)
		ComboBoxTool2.ValueList = ValueList2
		Appearance4.TextHAlignAsString = "Left"
		LabelTool2.SharedProps.AppearancesSmall.Appearance = Appearance4
		LabelTool2.SharedProps.Caption = "Shipments"
		LabelTool2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
		LabelTool3.SharedProps.Caption = "Display"
		Me.BrowserMenus.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, popupMenuTool3, ButtonTool6, PopupMenuItem2, ButtonTool7, ButtonTool8, ComboBoxTool2, LabelTool2, LabelTool3})
		'
		'_PrintPreviewPane_Toolbars_Dock_Area_Left
		'
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 52)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.Name = "_PrintPreviewPane_Toolbars_Dock_Area_Left"
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 252)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Left.ToolbarsManager = Me.BrowserMenus
		'
		'_PrintPreviewPane_Toolbars_Dock_Area_Right
		'
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(264, 52)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.Name = "_PrintPreviewPane_Toolbars_Dock_Area_Right"
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 252)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Right.ToolbarsManager = Me.BrowserMenus
		'
		'_PrintPreviewPane_Toolbars_Dock_Area_Top
		'
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.Name = "_PrintPreviewPane_Toolbars_Dock_Area_Top"
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(264, 52)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Top.ToolbarsManager = Me.BrowserMenus
		'
		'_PrintPreviewPane_Toolbars_Dock_Area_Bottom
		'
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 304)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.Name = "_PrintPreviewPane_Toolbars_Dock_Area_Bottom"
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(264, 0)
		Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.BrowserMenus
		'
		'PrintPreviewPane
		'
		Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me._PrintPreviewPane_Toolbars_Dock_Area_Left)
		Me.Controls.Add(Me._PrintPreviewPane_Toolbars_Dock_Area_Right)
		Me.Controls.Add(Me._PrintPreviewPane_Toolbars_Dock_Area_Top)
		Me.Controls.Add(Me._PrintPreviewPane_Toolbars_Dock_Area_Bottom)
		Me.Name = "PrintPreviewPane"
		Me.Size = New System.Drawing.Size(264, 304)
		Me.Panel1.ResumeLayout(False)
		Me.browserPanel.ResumeLayout(False)
		CType(Me.BrowserMenus, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
