Option Strict Off
Option Explicit On

Imports System.ComponentModel

Partial Class SimpleShip
     Inherits System.Windows.Forms.Form

     Friend WithEvents OptionsLabel As Infragistics.Win.Misc.UltraLabel
     Friend WithEvents ShowInkButtons As Infragistics.Win.UltraWinEditors.UltraCheckEditor
     Friend WithEvents ink As Infragistics.Win.Ink.UltraInkProvider

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents BlendPanel1 As BlendPanel
    Friend WithEvents tip As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents CancelAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SendLater As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SendNow As Infragistics.Win.Misc.UltraButton

  Friend WithEvents ShipmentInformationGroupLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager

  Friend WithEvents ShipmentInformationGroup As Infragistics.Win.Misc.UltraGroupBox
  Friend WithEvents MarkOrderPaid As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents ShipmentShipDateLabel As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents ShipmentShipDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
  Friend WithEvents SendCustomerEmail As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents ShipmentMethod As Infragistics.Win.UltraWinEditors.UltraComboEditor
  Friend WithEvents ShipmentMethodLabel As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents ShipmentTrackingNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents ShipmentTrackingNumberLabel As Infragistics.Win.Misc.UltraLabel
    Protected WithEvents ShipToAddress As Shipper.AddressControl
    Friend WithEvents Repeat As Infragistics.Win.UltraWinEditors.UltraCheckEditor
  Friend WithEvents BlendPanelLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'Note: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim GridBagConstraint10 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint11 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim GridBagConstraint12 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint13 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint14 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint15 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint16 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim GridBagConstraint17 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SimpleShip))
    Me.BlendPanel1 = New GaldeVan.Shipper.BlendPanel
    Me.ShipmentInformationGroup = New Infragistics.Win.Misc.UltraGroupBox
    Me.Repeat = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Me.OptionsLabel = New Infragistics.Win.Misc.UltraLabel
    Me.ShipmentShipDateLabel = New Infragistics.Win.Misc.UltraLabel
    Me.ShipmentShipDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Me.MarkOrderPaid = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Me.SendCustomerEmail = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Me.ShipmentMethod = New Infragistics.Win.UltraWinEditors.UltraComboEditor
    Me.ShipmentMethodLabel = New Infragistics.Win.Misc.UltraLabel
    Me.ShipmentTrackingNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
    Me.ShipmentTrackingNumberLabel = New Infragistics.Win.Misc.UltraLabel
    Me.ShowInkButtons = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Me.SendNow = New Infragistics.Win.Misc.UltraButton
    Me.ShipToAddress = New Shipper.AddressControl
    Me.SendLater = New Infragistics.Win.Misc.UltraButton
    Me.CancelAction = New Infragistics.Win.Misc.UltraButton
    Me.tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
    Me.ShipmentInformationGroupLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
    Me.ink = New Infragistics.Win.Ink.UltraInkProvider(Me.components)
    Me.BlendPanelLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
    Me.BlendPanel1.SuspendLayout()
    CType(Me.ShipmentInformationGroup, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ShipmentInformationGroup.SuspendLayout()
    CType(Me.ShipmentShipDate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ShipmentMethod, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ShipmentTrackingNumber, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ShipmentInformationGroupLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ink, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BlendPanelLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'BlendPanel1
    '
    Me.BlendPanel1.Blend = New BlendFill(BlendStyle.Horizontal, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.Control)
    Me.BlendPanel1.Controls.Add(Me.ShipmentInformationGroup)
    Me.BlendPanel1.Controls.Add(Me.ShowInkButtons)
    Me.BlendPanel1.Controls.Add(Me.SendNow)
    Me.BlendPanel1.Controls.Add(Me.ShipToAddress)
    Me.BlendPanel1.Controls.Add(Me.SendLater)
    Me.BlendPanel1.Controls.Add(Me.CancelAction)
    Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
    Me.BlendPanel1.Name = "BlendPanel1"
    Me.BlendPanel1.Size = New System.Drawing.Size(424, 350)
    Me.BlendPanel1.TabIndex = 0
    '
    'ShipmentInformationGroup
    '
    Me.ShipmentInformationGroup.BackColor = System.Drawing.Color.Transparent
    Me.ShipmentInformationGroup.Controls.Add(Me.Repeat)
    Me.ShipmentInformationGroup.Controls.Add(Me.OptionsLabel)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentShipDateLabel)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentShipDate)
    Me.ShipmentInformationGroup.Controls.Add(Me.MarkOrderPaid)
    Me.ShipmentInformationGroup.Controls.Add(Me.SendCustomerEmail)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentMethod)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentMethodLabel)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentTrackingNumber)
    Me.ShipmentInformationGroup.Controls.Add(Me.ShipmentTrackingNumberLabel)
    GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Both
    GridBagConstraint1.OriginX = 0
    GridBagConstraint1.OriginY = 1
    GridBagConstraint1.SpanX = 4
    GridBagConstraint1.WeightY = 10
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.ShipmentInformationGroup, GridBagConstraint1)
    Me.ShipmentInformationGroup.Location = New System.Drawing.Point(10, 126)
    Me.ShipmentInformationGroup.Name = "ShipmentInformationGroup"
    Me.BlendPanelLayoutManager.SetPreferredSize(Me.ShipmentInformationGroup, New System.Drawing.Size(396, 154))
    Me.ShipmentInformationGroup.Size = New System.Drawing.Size(404, 181)
    Me.ShipmentInformationGroup.SupportThemes = False
    Me.ShipmentInformationGroup.TabIndex = 113
    Me.ShipmentInformationGroup.Text = "Shipment Information"
    '
    'Repeat
    '
    Me.Repeat.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint5.OriginX = 0
    GridBagConstraint5.OriginY = 0
    GridBagConstraint5.SpanX = 2
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.Repeat, GridBagConstraint5)
    Me.Repeat.Location = New System.Drawing.Point(13, 22)
    Me.Repeat.Name = "Repeat"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.Repeat, New System.Drawing.Size(404, 20))
    Me.Repeat.Size = New System.Drawing.Size(378, 20)
    Me.Repeat.TabIndex = 115
    Me.Repeat.Text = "Use the same information for all selected shipments."
    '
    'OptionsLabel
    '
    Appearance13.TextHAlign = Infragistics.Win.HAlign.Right
    Me.OptionsLabel.Appearance = Appearance13
    Me.OptionsLabel.AutoSize = True
    Me.OptionsLabel.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint6.Insets.Right = 5
    GridBagConstraint6.Insets.Top = 5
    GridBagConstraint6.OriginX = 0
    GridBagConstraint6.OriginY = 5
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.OptionsLabel, GridBagConstraint6)
    Me.OptionsLabel.Location = New System.Drawing.Point(61, 130)
    Me.OptionsLabel.Name = "OptionsLabel"
    Me.OptionsLabel.Size = New System.Drawing.Size(48, 15)
    Me.OptionsLabel.TabIndex = 28
    Me.OptionsLabel.Text = "Options"
    '
    'ShipmentShipDateLabel
    '
    Appearance12.TextHAlign = Infragistics.Win.HAlign.Right
    Me.ShipmentShipDateLabel.Appearance = Appearance12
    Me.ShipmentShipDateLabel.AutoSize = True
    Me.ShipmentShipDateLabel.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint7.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint7.Insets.Right = 5
    GridBagConstraint7.Insets.Top = 5
    GridBagConstraint7.OriginX = 0
    GridBagConstraint7.OriginY = 4
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentShipDateLabel, GridBagConstraint7)
    Me.ShipmentShipDateLabel.Location = New System.Drawing.Point(49, 104)
    Me.ShipmentShipDateLabel.Name = "ShipmentShipDateLabel"
    Me.ShipmentShipDateLabel.Size = New System.Drawing.Size(60, 15)
    Me.ShipmentShipDateLabel.TabIndex = 27
    Me.ShipmentShipDateLabel.Text = "Ship Date"
    '
    'ShipmentShipDate
    '
    GridBagConstraint9.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint9.Insets.Top = 5
    GridBagConstraint9.OriginX = 1
    GridBagConstraint9.OriginY = 4
    GridBagConstraint9.SpanX = 3
    GridBagConstraint9.WeightX = 10
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentShipDate, GridBagConstraint9)
    Me.ShipmentShipDate.Location = New System.Drawing.Point(114, 101)
    Me.ShipmentShipDate.Name = "ShipmentShipDate"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.ShipmentShipDate, New System.Drawing.Size(232, 22))
    Me.ShipmentShipDate.Size = New System.Drawing.Size(277, 22)
    Me.ShipmentShipDate.TabIndex = 26
    '
    'MarkOrderPaid
    '
    Me.MarkOrderPaid.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint8.Anchor = Infragistics.Win.Layout.AnchorType.TopLeft
    GridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint8.OriginX = 1
    GridBagConstraint8.OriginY = 6
    GridBagConstraint8.SpanX = 3
    GridBagConstraint8.WeightX = 10
    GridBagConstraint8.WeightY = 10
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.MarkOrderPaid, GridBagConstraint8)
    Me.MarkOrderPaid.Location = New System.Drawing.Point(114, 148)
    Me.MarkOrderPaid.Name = "MarkOrderPaid"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.MarkOrderPaid, New System.Drawing.Size(200, 20))
    Me.MarkOrderPaid.Size = New System.Drawing.Size(277, 20)
    Me.MarkOrderPaid.TabIndex = 24
    Me.MarkOrderPaid.Text = "Mark the order/backorder paid."
    '
    'SendCustomerEmail
    '
    Me.SendCustomerEmail.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint2.Insets.Top = 5
    GridBagConstraint2.OriginX = 1
    GridBagConstraint2.OriginY = 5
    GridBagConstraint2.SpanX = 3
    GridBagConstraint2.WeightX = 10
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.SendCustomerEmail, GridBagConstraint2)
    Me.SendCustomerEmail.Location = New System.Drawing.Point(114, 128)
    Me.SendCustomerEmail.Name = "SendCustomerEmail"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.SendCustomerEmail, New System.Drawing.Size(168, 20))
    Me.SendCustomerEmail.Size = New System.Drawing.Size(277, 20)
    Me.SendCustomerEmail.TabIndex = 23
    Me.SendCustomerEmail.Text = "Send the customer a confirmation email."
    '
    'ShipmentMethod
    '
    GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint3.Insets.Top = 5
    GridBagConstraint3.OriginX = 1
    GridBagConstraint3.OriginY = 3
    GridBagConstraint3.SpanX = 3
    GridBagConstraint3.WeightX = 10
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentMethod, GridBagConstraint3)
    Me.ShipmentMethod.Location = New System.Drawing.Point(114, 74)
    Me.ShipmentMethod.Name = "ShipmentMethod"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.ShipmentMethod, New System.Drawing.Size(232, 22))
    Me.ShipmentMethod.Size = New System.Drawing.Size(277, 22)
    Me.ShipmentMethod.TabIndex = 21
    '
    'ShipmentMethodLabel
    '
    Appearance14.TextHAlign = Infragistics.Win.HAlign.Right
    Me.ShipmentMethodLabel.Appearance = Appearance14
    Me.ShipmentMethodLabel.AutoSize = True
    Me.ShipmentMethodLabel.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint4.Insets.Right = 5
    GridBagConstraint4.Insets.Top = 5
    GridBagConstraint4.OriginX = 0
    GridBagConstraint4.OriginY = 3
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentMethodLabel, GridBagConstraint4)
    Me.ShipmentMethodLabel.Location = New System.Drawing.Point(63, 77)
    Me.ShipmentMethodLabel.Name = "ShipmentMethodLabel"
    Me.ShipmentMethodLabel.Size = New System.Drawing.Size(46, 15)
    Me.ShipmentMethodLabel.TabIndex = 22
    Me.ShipmentMethodLabel.Text = "Service"
    '
    'ShipmentTrackingNumber
    '
    GridBagConstraint10.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint10.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint10.Insets.Top = 5
    GridBagConstraint10.OriginX = 1
    GridBagConstraint10.OriginY = 2
    GridBagConstraint10.SpanX = 3
    GridBagConstraint10.WeightX = 10
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentTrackingNumber, GridBagConstraint10)
    Me.ShipmentTrackingNumber.Location = New System.Drawing.Point(114, 47)
    Me.ShipmentTrackingNumber.Name = "ShipmentTrackingNumber"
    Me.ShipmentInformationGroupLayoutManager.SetPreferredSize(Me.ShipmentTrackingNumber, New System.Drawing.Size(272, 22))
    Me.ShipmentTrackingNumber.Size = New System.Drawing.Size(277, 22)
    Me.ShipmentTrackingNumber.TabIndex = 19
    '
    'ShipmentTrackingNumberLabel
    '
    Appearance1.TextHAlign = Infragistics.Win.HAlign.Right
    Me.ShipmentTrackingNumberLabel.Appearance = Appearance1
    Me.ShipmentTrackingNumberLabel.AutoSize = True
    Me.ShipmentTrackingNumberLabel.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint11.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint11.Insets.Right = 5
    GridBagConstraint11.Insets.Top = 5
    GridBagConstraint11.OriginX = 0
    GridBagConstraint11.OriginY = 2
    Me.ShipmentInformationGroupLayoutManager.SetGridBagConstraint(Me.ShipmentTrackingNumberLabel, GridBagConstraint11)
    Me.ShipmentTrackingNumberLabel.Location = New System.Drawing.Point(7, 50)
    Me.ShipmentTrackingNumberLabel.Name = "ShipmentTrackingNumberLabel"
    Me.ShipmentTrackingNumberLabel.Size = New System.Drawing.Size(102, 15)
    Me.ShipmentTrackingNumberLabel.TabIndex = 20
    Me.ShipmentTrackingNumberLabel.Text = "Tracking Number"
    '
    'ShowInkButtons
    '
    Me.ShowInkButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.ShowInkButtons.BackColor = System.Drawing.Color.Transparent
    GridBagConstraint12.Anchor = Infragistics.Win.Layout.AnchorType.Left
    GridBagConstraint12.Insets.Top = 10
    GridBagConstraint12.OriginY = 2
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.ShowInkButtons, GridBagConstraint12)
    Me.ShowInkButtons.Location = New System.Drawing.Point(10, 318)
    Me.ShowInkButtons.Name = "ShowInkButtons"
    Me.ShowInkButtons.TabIndex = 112
    Me.ShowInkButtons.Text = "Show ink buttons"
    '
    'SendNow
    '
    Me.SendNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SendNow.DialogResult = System.Windows.Forms.DialogResult.OK
    GridBagConstraint13.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint13.Insets.Right = 5
    GridBagConstraint13.Insets.Top = 10
    GridBagConstraint13.OriginY = 2
    GridBagConstraint13.WeightX = 10
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.SendNow, GridBagConstraint13)
    Me.SendNow.Location = New System.Drawing.Point(145, 317)
    Me.SendNow.Name = "SendNow"
    Me.SendNow.Size = New System.Drawing.Size(80, 23)
    Me.SendNow.TabIndex = 19
    Me.SendNow.Text = "Send Now!"
    Me.tip.GetUltraToolTip(Me.SendNow).ToolTipText = "Click to send the shipment information to your store immediately."
    '
    'ShipToAddress
    '
    Me.ShipToAddress.BackColor = System.Drawing.Color.Transparent
    Me.ShipToAddress.Conflict = Nothing
    GridBagConstraint14.Fill = Infragistics.Win.Layout.FillType.Horizontal
    GridBagConstraint14.OriginX = 0
    GridBagConstraint14.OriginY = 0
    GridBagConstraint14.SpanX = 4
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.ShipToAddress, GridBagConstraint14)
    Me.ShipToAddress.Location = New System.Drawing.Point(10, 10)
    Me.ShipToAddress.Name = "ShipToAddress"
    Me.BlendPanelLayoutManager.SetPreferredSize(Me.ShipToAddress, New System.Drawing.Size(396, 116))
    Me.ShipToAddress.Row = Nothing
    Me.ShipToAddress.Size = New System.Drawing.Size(404, 116)
    Me.ShipToAddress.TabIndex = 11
    Me.ShipToAddress.TabStop = False
    '
    'SendLater
    '
    Me.SendLater.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SendLater.BackColor = System.Drawing.Color.Transparent
    Me.SendLater.DialogResult = System.Windows.Forms.DialogResult.Yes
    GridBagConstraint15.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint15.Insets.Right = 5
    GridBagConstraint15.Insets.Top = 10
    GridBagConstraint15.OriginY = 2
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.SendLater, GridBagConstraint15)
    Me.SendLater.Location = New System.Drawing.Point(230, 317)
    Me.SendLater.Name = "SendLater"
    Me.SendLater.Size = New System.Drawing.Size(104, 23)
    Me.SendLater.TabIndex = 7
    Me.SendLater.Text = "Send to Outbox"
    Me.tip.GetUltraToolTip(Me.SendLater).ToolTipText = "Click to send the shipment information to the Outbox. It will be sent to the stor" & _
        "e durng the next send/receive."
    '
    'CancelAction
    '
    Me.CancelAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.CancelAction.BackColor = System.Drawing.Color.Transparent
    Me.CancelAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
    GridBagConstraint16.Anchor = Infragistics.Win.Layout.AnchorType.Right
    GridBagConstraint16.Insets.Top = 10
    GridBagConstraint16.OriginY = 2
    Me.BlendPanelLayoutManager.SetGridBagConstraint(Me.CancelAction, GridBagConstraint16)
    Me.CancelAction.Location = New System.Drawing.Point(339, 317)
    Me.CancelAction.Name = "CancelAction"
    Me.CancelAction.TabIndex = 8
    Me.CancelAction.Text = "Cancel"
    '
    'ShipmentInformationGroupLayoutManager
    '
    Me.ShipmentInformationGroupLayoutManager.ContainerControl = Me.ShipmentInformationGroup
    Me.ShipmentInformationGroupLayoutManager.ExpandToFitWidth = True
    Me.ShipmentInformationGroupLayoutManager.Margins.Bottom = 10
    Me.ShipmentInformationGroupLayoutManager.Margins.Left = 10
    Me.ShipmentInformationGroupLayoutManager.Margins.Right = 10
    Me.ShipmentInformationGroupLayoutManager.Margins.Top = 5
    '
    'ink
    '
    Me.ink.ContainingControl = Me
    Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
    '
    'BlendPanelLayoutManager
    '
    Me.BlendPanelLayoutManager.ContainerControl = Me.BlendPanel1
    Me.BlendPanelLayoutManager.ExpandToFitHeight = True
    Me.BlendPanelLayoutManager.ExpandToFitWidth = True
    Me.BlendPanelLayoutManager.Margins.Bottom = 10
    Me.BlendPanelLayoutManager.Margins.Left = 10
    Me.BlendPanelLayoutManager.Margins.Right = 10
    Me.BlendPanelLayoutManager.Margins.Top = 10
    '
    'SimpleShip
    '
    Me.AcceptButton = Me.SendNow
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
    Me.CancelButton = Me.CancelAction
    Me.ClientSize = New System.Drawing.Size(424, 350)
    Me.Controls.Add(Me.BlendPanel1)
    Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "SimpleShip"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Quick Ship!"
    Me.BlendPanel1.ResumeLayout(False)
    CType(Me.ShipmentInformationGroup, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ShipmentInformationGroup.ResumeLayout(False)
    CType(Me.ShipmentShipDate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ShipmentMethod, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ShipmentTrackingNumber, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ShipmentInformationGroupLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ink, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BlendPanelLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
