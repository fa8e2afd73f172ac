Partial Class ConflictVersion
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents ShipDateLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SelectVersion As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TrackingNumberLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ShippingStatusLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents VersionGroup As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents StatusLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ShipmentMethodLabel As Infragistics.Win.Misc.UltraLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShipDateLabel = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.SelectVersion = New Infragistics.Win.Misc.UltraButton
        Me.TrackingNumberLabel = New Infragistics.Win.Misc.UltraLabel
        Me.ShippingStatusLabel = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.StatusLabel = New Infragistics.Win.Misc.UltraLabel
        Me.VersionGroup = New Infragistics.Win.Misc.UltraLabel
        Me.ShipmentMethodLabel = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.SuspendLayout()
        '
        'ShipDateLabel
        '
        Me.ShipDateLabel.Location = New System.Drawing.Point(141, 56)
        Me.ShipDateLabel.Name = "ShipDateLabel"
        Me.ShipDateLabel.Size = New System.Drawing.Size(168, 16)
        Me.ShipDateLabel.TabIndex = 20
        Me.ShipDateLabel.Text = "Test"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(24, 56)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(118, 14)
        Me.UltraLabel4.TabIndex = 19
        Me.UltraLabel4.Text = "Ship Date:"
        '
        'SelectVersion
        '
        Me.SelectVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectVersion.Location = New System.Drawing.Point(24, 112)
        Me.SelectVersion.Name = "SelectVersion"
        Me.SelectVersion.Size = New System.Drawing.Size(100, 24)
        Me.SelectVersion.TabIndex = 18
        Me.SelectVersion.Text = "Keep this one"
        '
        'TrackingNumberLabel
        '
        Appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.TrackingNumberLabel.Appearance = Appearance1
        Me.TrackingNumberLabel.Location = New System.Drawing.Point(141, 72)
        Me.TrackingNumberLabel.Name = "TrackingNumberLabel"
        Me.TrackingNumberLabel.Size = New System.Drawing.Size(168, 16)
        Me.TrackingNumberLabel.TabIndex = 17
        Me.TrackingNumberLabel.Text = "1234"
        '
        'ShippingStatusLabel
        '
        Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.ShippingStatusLabel.Appearance = Appearance2
        Me.ShippingStatusLabel.Location = New System.Drawing.Point(141, 40)
        Me.ShippingStatusLabel.Name = "ShippingStatusLabel"
        Me.ShippingStatusLabel.Size = New System.Drawing.Size(168, 16)
        Me.ShippingStatusLabel.TabIndex = 16
        Me.ShippingStatusLabel.Text = "Test"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(24, 72)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(118, 14)
        Me.UltraLabel6.TabIndex = 15
        Me.UltraLabel6.Text = "Tracking Number:"
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(24, 40)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(118, 14)
        Me.StatusLabel.TabIndex = 14
        Me.StatusLabel.Text = "Shipment Status:"
        '
        'VersionGroup
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Me.VersionGroup.Appearance = Appearance3
        Me.VersionGroup.BackColor = System.Drawing.Color.DarkGray
        Me.VersionGroup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionGroup.Location = New System.Drawing.Point(16, 16)
        Me.VersionGroup.Name = "VersionGroup"
        Me.VersionGroup.Size = New System.Drawing.Size(240, 14)
        Me.VersionGroup.TabIndex = 21
        '
        'ShipmentMethodLabel
        '
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.ShipmentMethodLabel.Appearance = Appearance4
        Me.ShipmentMethodLabel.Location = New System.Drawing.Point(141, 88)
        Me.ShipmentMethodLabel.Name = "ShipmentMethodLabel"
        Me.ShipmentMethodLabel.Size = New System.Drawing.Size(168, 16)
        Me.ShipmentMethodLabel.TabIndex = 23
        Me.ShipmentMethodLabel.Text = "UPS / UPS Ground"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(24, 88)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(118, 14)
        Me.UltraLabel2.TabIndex = 22
        Me.UltraLabel2.Text = "Carrier/Method:"
        '
        'ConflictVersion
        '
        Me.Controls.Add(Me.ShipmentMethodLabel)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.VersionGroup)
        Me.Controls.Add(Me.ShipDateLabel)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.SelectVersion)
        Me.Controls.Add(Me.TrackingNumberLabel)
        Me.Controls.Add(Me.ShippingStatusLabel)
        Me.Controls.Add(Me.UltraLabel6)
        Me.Controls.Add(Me.StatusLabel)
        Me.Name = "ConflictVersion"
        Me.Size = New System.Drawing.Size(328, 136)
        Me.ResumeLayout(False)

    End Sub

End Class
