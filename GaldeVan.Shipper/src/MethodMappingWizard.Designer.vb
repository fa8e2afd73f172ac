Option Strict On
Option Explicit On
Partial Class MethodMappingWizard
    Inherits System.Windows.Forms.Form
    Friend WithEvents Panel1 As BlendPanel
    Friend WithEvents CarrierPrompt As System.Windows.Forms.Label
    Friend WithEvents Carriers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ServicePrompt As System.Windows.Forms.Label
    Friend WithEvents Services As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents SaveMapping As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents CancelAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ConfirmAction As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1LayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents WizardPrompt As System.Windows.Forms.Label
    Friend WithEvents UltraInkProvider1 As Infragistics.Win.Ink.UltraInkProvider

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim ResourceManager As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MethodMappingWizard))
        Me.Panel1 = New GaldeVan.Shipper.BlendPanel
        Me.WizardPrompt = New System.Windows.Forms.Label
        Me.SaveMapping = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ConfirmAction = New Infragistics.Win.Misc.UltraButton
        Me.CancelAction = New Infragistics.Win.Misc.UltraButton
        Me.Services = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ServicePrompt = New System.Windows.Forms.Label
        Me.Carriers = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.CarrierPrompt = New System.Windows.Forms.Label
        Me.Panel1LayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.UltraInkProvider1 = New Infragistics.Win.Ink.UltraInkProvider(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.Services, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Carriers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1LayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraInkProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Blend = New BlendFill(BlendStyle.Horizontal, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.Control)
        Me.Panel1.Controls.Add(Me.WizardPrompt)
        Me.Panel1.Controls.Add(Me.SaveMapping)
        Me.Panel1.Controls.Add(Me.ConfirmAction)
        Me.Panel1.Controls.Add(Me.CancelAction)
        Me.Panel1.Controls.Add(Me.Services)
        Me.Panel1.Controls.Add(Me.ServicePrompt)
        Me.Panel1.Controls.Add(Me.Carriers)
        Me.Panel1.Controls.Add(Me.CarrierPrompt)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 278)
        Me.Panel1.TabIndex = 0
        '
        'WizardPrompt
        '
        Me.WizardPrompt.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint1.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint1.OriginX = 0
        GridBagConstraint1.OriginY = 0
        GridBagConstraint1.SpanX = 2
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.WizardPrompt, GridBagConstraint1)
        Me.WizardPrompt.Location = New System.Drawing.Point(10, 10)
        Me.WizardPrompt.Name = "WizardPrompt"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.WizardPrompt, New System.Drawing.Size(364, 38))
        Me.WizardPrompt.Size = New System.Drawing.Size(372, 38)
        Me.WizardPrompt.TabIndex = 8
        Me.WizardPrompt.Text = "No carrier service has been assigned to the ""{0}"" method.  Please use this wizard" & _
            " to select the service you want to use."
        Me.WizardPrompt.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'SaveMapping
        '
        Appearance1.TextVAlignAsString = "Top"
        Me.SaveMapping.Appearance = Appearance1
        Me.SaveMapping.BackColor = System.Drawing.Color.Transparent
        Me.SaveMapping.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Vertical
        GridBagConstraint2.Insets.Top = 30
        GridBagConstraint2.OriginX = 0
        GridBagConstraint2.OriginY = 5
        GridBagConstraint2.SpanX = 2
        GridBagConstraint2.WeightY = 10
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.SaveMapping, GridBagConstraint2)
        Me.SaveMapping.Location = New System.Drawing.Point(10, 185)
        Me.SaveMapping.Name = "SaveMapping"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.SaveMapping, New System.Drawing.Size(364, 32))
        Me.SaveMapping.Size = New System.Drawing.Size(372, 47)
        Me.SaveMapping.TabIndex = 3
        Me.SaveMapping.Text = "See CheckValues method."
        '
        'ConfirmAction
        '
        Me.ConfirmAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConfirmAction.BackColorInternal = System.Drawing.Color.Transparent
        Me.ConfirmAction.DialogResult = System.Windows.Forms.DialogResult.OK
        GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.SouthEast
        GridBagConstraint3.OriginX = 0
        GridBagConstraint3.OriginY = 6
        GridBagConstraint3.WeightX = 10
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.ConfirmAction, GridBagConstraint3)
        Me.ConfirmAction.Location = New System.Drawing.Point(227, 245)
        Me.ConfirmAction.Name = "ConfirmAction"
        Me.ConfirmAction.TabIndex = 7
        Me.ConfirmAction.Text = "OK"
        '
        'CancelAction
        '
        Me.CancelAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelAction.BackColorInternal = System.Drawing.Color.Transparent
        Me.CancelAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
        GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.SouthEast
        GridBagConstraint4.Insets.Left = 5
        GridBagConstraint4.Insets.Top = 5
        GridBagConstraint4.OriginX = 1
        GridBagConstraint4.OriginY = 6
        GridBagConstraint4.WeightY = 5
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.CancelAction, GridBagConstraint4)
        Me.CancelAction.Location = New System.Drawing.Point(307, 245)
        Me.CancelAction.Name = "CancelAction"
        Me.CancelAction.TabIndex = 6
        Me.CancelAction.Text = "Cancel"
        '
        'Services
        '
        Me.Services.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint5.OriginX = 0
        GridBagConstraint5.OriginY = 4
        GridBagConstraint5.SpanX = 2
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.Services, GridBagConstraint5)
        Me.Services.Location = New System.Drawing.Point(10, 134)
        Me.Services.Name = "Services"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.Services, New System.Drawing.Size(364, 21))
        Me.Services.Size = New System.Drawing.Size(372, 22)
        Me.Services.TabIndex = 2
        '
        'ServicePrompt
        '
        Me.ServicePrompt.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint6.OriginX = 0
        GridBagConstraint6.OriginY = 3
        GridBagConstraint6.SpanX = 2
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.ServicePrompt, GridBagConstraint6)
        Me.ServicePrompt.Location = New System.Drawing.Point(10, 107)
        Me.ServicePrompt.Name = "ServicePrompt"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.ServicePrompt, New System.Drawing.Size(364, 27))
        Me.ServicePrompt.Size = New System.Drawing.Size(372, 27)
        Me.ServicePrompt.TabIndex = 2
        Me.ServicePrompt.Text = "Which carrier service would you like to use?"
        Me.ServicePrompt.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Carriers
        '
        Me.Carriers.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        GridBagConstraint7.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint7.OriginX = 0
        GridBagConstraint7.OriginY = 2
        GridBagConstraint7.SpanX = 2
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.Carriers, GridBagConstraint7)
        Me.Carriers.Location = New System.Drawing.Point(10, 86)
        Me.Carriers.Name = "Carriers"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.Carriers, New System.Drawing.Size(364, 21))
        Me.Carriers.Size = New System.Drawing.Size(372, 22)
        Me.Carriers.TabIndex = 1
        '
        'CarrierPrompt
        '
        Me.CarrierPrompt.BackColor = System.Drawing.Color.Transparent
        GridBagConstraint8.Anchor = Infragistics.Win.Layout.AnchorType.North
        GridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint8.OriginX = 0
        GridBagConstraint8.OriginY = 1
        GridBagConstraint8.SpanX = 2
        Me.Panel1LayoutManager1.SetGridBagConstraint(Me.CarrierPrompt, GridBagConstraint8)
        Me.CarrierPrompt.Location = New System.Drawing.Point(10, 48)
        Me.CarrierPrompt.Name = "CarrierPrompt"
        Me.Panel1LayoutManager1.SetPreferredSize(Me.CarrierPrompt, New System.Drawing.Size(364, 38))
        Me.CarrierPrompt.Size = New System.Drawing.Size(372, 38)
        Me.CarrierPrompt.TabIndex = 0
        Me.CarrierPrompt.Text = "Which carrier would you like to use?"
        Me.CarrierPrompt.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel1LayoutManager1
        '
        Me.Panel1LayoutManager1.ContainerControl = Me.Panel1
        Me.Panel1LayoutManager1.ExpandToFitHeight = True
        Me.Panel1LayoutManager1.ExpandToFitWidth = True
        Me.Panel1LayoutManager1.Margins.Bottom = 10
        Me.Panel1LayoutManager1.Margins.Left = 10
        Me.Panel1LayoutManager1.Margins.Right = 10
        Me.Panel1LayoutManager1.Margins.Top = 10
        '
        'UltraInkProvider1
        '
        Me.UltraInkProvider1.ContainingControl = Me
        '
        'MethodMappingWizard
        '
        Me.AcceptButton = Me.ConfirmAction
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.CancelAction
        Me.ClientSize = New System.Drawing.Size(392, 278)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(ResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MethodMappingWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign Carrier Service"
        Me.Panel1.ResumeLayout(False)
        CType(Me.Services, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Carriers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1LayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraInkProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
