Partial Class AddressControl

#Region " Windows Form Designer "
    Friend WithEvents AddressGroup As Infragistics.Win.Misc.UltraGroupBox

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Me.AddressGroupLayoutManager = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.AddressGroup = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Country = New Infragistics.Win.Misc.UltraLabel()
        Me.CityStateZip = New Infragistics.Win.Misc.UltraLabel()
        Me.Address2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Address1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Attention = New Infragistics.Win.Misc.UltraLabel()
        Me.Company = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.AddressGroupLayoutManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddressGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddressGroupLayoutManager
        '
        Me.AddressGroupLayoutManager.ContainerControl = Me.AddressGroup
        Me.AddressGroupLayoutManager.ExpandToFitWidth = True
        Me.AddressGroupLayoutManager.Margins.Bottom = 10
        Me.AddressGroupLayoutManager.Margins.Left = 10
        Me.AddressGroupLayoutManager.Margins.Right = 10
        '
        'AddressGroup
        '
        Me.AddressGroup.Controls.Add(Me.Country)
        Me.AddressGroup.Controls.Add(Me.CityStateZip)
        Me.AddressGroup.Controls.Add(Me.Address2)
        Me.AddressGroup.Controls.Add(Me.Address1)
        Me.AddressGroup.Controls.Add(Me.Attention)
        Me.AddressGroup.Controls.Add(Me.Company)
        Me.AddressGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddressGroup.Location = New System.Drawing.Point(0, 0)
        Me.AddressGroup.Name = "AddressGroup"
        Me.AddressGroup.Size = New System.Drawing.Size(280, 168)
        Me.AddressGroup.SupportThemes = False
        Me.AddressGroup.TabIndex = 0
        Me.AddressGroup.Text = "Address"
        '
        'Country
        '
        GridBagConstraint1.Anchor = Infragistics.Win.Layout.AnchorType.East
        GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint1.OriginX = 0
        GridBagConstraint1.OriginY = 5
        GridBagConstraint1.WeightX = 10
        GridBagConstraint1.WeightY = 10
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.Country, GridBagConstraint1)
        Me.Country.Location = New System.Drawing.Point(13, 96)
        Me.Country.Name = "Country"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.Country, New System.Drawing.Size(100, 16))
        Me.Country.Size = New System.Drawing.Size(254, 16)
        Me.Country.TabIndex = 17
        Me.Country.Text = "Country"
        '
        'CityStateZip
        '
        GridBagConstraint2.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint2.OriginX = 0
        GridBagConstraint2.OriginY = 4
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.CityStateZip, GridBagConstraint2)
        Me.CityStateZip.Location = New System.Drawing.Point(13, 80)
        Me.CityStateZip.Name = "CityStateZip"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.CityStateZip, New System.Drawing.Size(30, 16))
        Me.CityStateZip.Size = New System.Drawing.Size(254, 16)
        Me.CityStateZip.TabIndex = 14
        Me.CityStateZip.Text = "City, State Zip"
        '
        'Address2
        '
        GridBagConstraint3.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint3.OriginX = 0
        GridBagConstraint3.OriginY = 3
        GridBagConstraint3.WeightX = 10
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.Address2, GridBagConstraint3)
        Me.Address2.Location = New System.Drawing.Point(13, 64)
        Me.Address2.Name = "Address2"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.Address2, New System.Drawing.Size(100, 16))
        Me.Address2.Size = New System.Drawing.Size(254, 16)
        Me.Address2.TabIndex = 13
        Me.Address2.Text = "Address 2"
        '
        'Address1
        '
        GridBagConstraint4.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint4.OriginX = 0
        GridBagConstraint4.OriginY = 2
        GridBagConstraint4.WeightX = 10
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.Address1, GridBagConstraint4)
        Me.Address1.Location = New System.Drawing.Point(13, 48)
        Me.Address1.Name = "Address1"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.Address1, New System.Drawing.Size(100, 16))
        Me.Address1.Size = New System.Drawing.Size(254, 16)
        Me.Address1.TabIndex = 12
        Me.Address1.Text = "Address 1"
        '
        'Attention
        '
        GridBagConstraint5.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint5.OriginX = 0
        GridBagConstraint5.OriginY = 1
        GridBagConstraint5.WeightX = 10
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.Attention, GridBagConstraint5)
        Me.Attention.Location = New System.Drawing.Point(13, 32)
        Me.Attention.Name = "Attention"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.Attention, New System.Drawing.Size(100, 16))
        Me.Attention.Size = New System.Drawing.Size(254, 16)
        Me.Attention.TabIndex = 11
        Me.Attention.Text = "Attention"
        '
        'Company
        '
        GridBagConstraint6.Anchor = Infragistics.Win.Layout.AnchorType.West
        GridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint6.OriginX = 0
        GridBagConstraint6.OriginY = 0
        GridBagConstraint6.WeightX = 10
        Me.AddressGroupLayoutManager.SetGridBagConstraint(Me.Company, GridBagConstraint6)
        Me.Company.Location = New System.Drawing.Point(13, 16)
        Me.Company.Name = "Company"
        Me.AddressGroupLayoutManager.SetPreferredSize(Me.Company, New System.Drawing.Size(100, 16))
        Me.Company.Size = New System.Drawing.Size(254, 16)
        Me.Company.TabIndex = 10
        Me.Company.Text = "Company"
        '
        'AddressControl
        '
        Me.Controls.Add(Me.AddressGroup)
        Me.Name = "AddressControl"
        Me.Size = New System.Drawing.Size(280, 168)
        CType(Me.AddressGroupLayoutManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddressGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Country As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CityStateZip As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Address2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Address1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Attention As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Company As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents AddressGroupLayoutManager As Infragistics.Win.Misc.UltraGridBagLayoutManager

#End Region

End Class
