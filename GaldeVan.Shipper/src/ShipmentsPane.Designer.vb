Partial Class ShipmentsPane
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents PaneCaption1 As PaneCaption
    Friend WithEvents PaneCaption2 As PaneCaption
    Friend WithEvents ShipmentList1 As ShipmentList
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PaneCaption1 = New PaneCaption
        Me.PaneCaption2 = New PaneCaption
        Me.ShipmentList1 = New ShipmentList
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Active = True
        Me.PaneCaption1.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption1.Caption = "Shipments"
        Me.PaneCaption1.CheckboxChecked = False
        Me.PaneCaption1.CheckboxText = "UltraCheckEditor1"
        Me.PaneCaption1.CheckboxVisible = False
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.DockPadding.Bottom = 1
        Me.PaneCaption1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaneCaption1.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(256, 26)
        Me.PaneCaption1.TabIndex = 0
        '
        'PaneCaption2
        '
        Me.PaneCaption2.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption2.AntiAlias = False
        Me.PaneCaption2.CheckboxChecked = False
        Me.PaneCaption2.CheckboxText = "Show Filters"
        Me.PaneCaption2.CheckboxVisible = True
        Me.PaneCaption2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption2.DockPadding.Bottom = 1
        Me.PaneCaption2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PaneCaption2.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption2.Location = New System.Drawing.Point(0, 26)
        Me.PaneCaption2.Name = "PaneCaption2"
        Me.PaneCaption2.Size = New System.Drawing.Size(256, 19)
        Me.PaneCaption2.TabIndex = 1
        '
        'ShipmentList1
        '
        Me.ShipmentList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShipmentList1.Location = New System.Drawing.Point(0, 45)
        Me.ShipmentList1.Name = "ShipmentList1"
        Me.ShipmentList1.ShowFilters = False
        Me.ShipmentList1.Size = New System.Drawing.Size(256, 371)
        Me.ShipmentList1.Subject = Nothing
        Me.ShipmentList1.TabIndex = 2
        '
        'ShipmentsPane
        '
        Me.Controls.Add(Me.ShipmentList1)
        Me.Controls.Add(Me.PaneCaption2)
        Me.Controls.Add(Me.PaneCaption1)
        Me.Name = "ShipmentsPane"
        Me.Size = New System.Drawing.Size(256, 416)
        Me.ResumeLayout(False)

    End Sub

End Class
