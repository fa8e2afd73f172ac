Option Strict On
Option Explicit On

Partial Public Class ConflictPane
#Region " Windows Form Designer generated code "
    Inherits System.Windows.Forms.UserControl
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PaneCaption2 As GaldeVan.Shipper.PaneCaption
    Friend WithEvents PaneCaption1 As PaneCaption
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents BlendPanel2 As BlendPanel
    Friend WithEvents LocalPanel As GaldeVan.Shipper.ConflictVersion
    Friend WithEvents StorePanel As GaldeVan.Shipper.ConflictVersion
    Friend WithEvents AddressControl1 As GaldeVan.Shipper.AddressControl
    Friend WithEvents Prompt As GaldeVan.Shipper.ConflictPrompt

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PaneCaption2 = New GaldeVan.Shipper.PaneCaption
        Me.PaneCaption1 = New GaldeVan.Shipper.PaneCaption
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BlendPanel2 = New GaldeVan.Shipper.BlendPanel
        Me.LocalPanel = New GaldeVan.Shipper.ConflictVersion
        Me.StorePanel = New GaldeVan.Shipper.ConflictVersion
        Me.AddressControl1 = New GaldeVan.Shipper.AddressControl
        Me.Prompt = New GaldeVan.Shipper.ConflictPrompt
        Me.BlendPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaneCaption2
        '
        Me.PaneCaption2.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption2.AntiAlias = False
        Me.PaneCaption2.CheckboxChecked = False
        Me.PaneCaption2.CheckboxText = ""
        Me.PaneCaption2.CheckboxVisible = False
        Me.PaneCaption2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption2.DockPadding.Bottom = 1
        Me.PaneCaption2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PaneCaption2.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption2.Location = New System.Drawing.Point(0, 26)
        Me.PaneCaption2.Name = "PaneCaption2"
        Me.PaneCaption2.Size = New System.Drawing.Size(328, 19)
        Me.PaneCaption2.TabIndex = 3
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Active = True
        Me.PaneCaption1.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption1.Caption = "Conflict"
        Me.PaneCaption1.CheckboxChecked = False
        Me.PaneCaption1.CheckboxText = "UltraCheckEditor1"
        Me.PaneCaption1.CheckboxVisible = False
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.DockPadding.Bottom = 1
        Me.PaneCaption1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaneCaption1.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(328, 26)
        Me.PaneCaption1.TabIndex = 2
        '
        'BlendPanel2
        '
        Me.BlendPanel2.Blend = New BlendFill(BlendStyle.ForwardDiagonal, System.Drawing.Color.Khaki, System.Drawing.SystemColors.Window)
        Me.BlendPanel2.Controls.Add(Me.LocalPanel)
        Me.BlendPanel2.Controls.Add(Me.StorePanel)
        Me.BlendPanel2.Controls.Add(Me.AddressControl1)
        Me.BlendPanel2.Controls.Add(Me.Prompt)
        Me.BlendPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlendPanel2.Location = New System.Drawing.Point(0, 45)
        Me.BlendPanel2.Name = "BlendPanel2"
        Me.BlendPanel2.Size = New System.Drawing.Size(328, 507)
        Me.BlendPanel2.TabIndex = 4
        '
        'LocalPanel
        '
        Me.LocalPanel.BackColor = System.Drawing.Color.Transparent
        Me.LocalPanel.CommandText = "Keep this one"
        Me.LocalPanel.CommandVisible = True
        Me.LocalPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LocalPanel.Location = New System.Drawing.Point(0, 325)
        Me.LocalPanel.Name = "LocalPanel"
        Me.LocalPanel.ShipDate = ""
        Me.LocalPanel.ShipmentMethod = ""
        Me.LocalPanel.ShippingStatus = ""
        Me.LocalPanel.Size = New System.Drawing.Size(328, 136)
        Me.LocalPanel.TabIndex = 23
        Me.LocalPanel.TrackingNumber = ""
        Me.LocalPanel.VersionText = "This version is on your computer"
        '
        'StorePanel
        '
        Me.StorePanel.BackColor = System.Drawing.Color.Transparent
        Me.StorePanel.CommandText = "Keep this one"
        Me.StorePanel.CommandVisible = True
        Me.StorePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StorePanel.Location = New System.Drawing.Point(0, 189)
        Me.StorePanel.Name = "StorePanel"
        Me.StorePanel.ShipDate = ""
        Me.StorePanel.ShipmentMethod = ""
        Me.StorePanel.ShippingStatus = ""
        Me.StorePanel.Size = New System.Drawing.Size(328, 136)
        Me.StorePanel.TabIndex = 22
        Me.StorePanel.TrackingNumber = ""
        Me.StorePanel.VersionText = "This version is in the store"
        '
        'AddressControl1
        '
        Me.AddressControl1.BackColor = System.Drawing.Color.Transparent
        Me.AddressControl1.Conflict = Nothing
        Me.AddressControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AddressControl1.DockPadding.Left = 15
        Me.AddressControl1.DockPadding.Right = 15
        Me.AddressControl1.Location = New System.Drawing.Point(0, 88)
        Me.AddressControl1.Name = "AddressControl1"
        Me.AddressControl1.Row = Nothing
        Me.AddressControl1.Size = New System.Drawing.Size(328, 101)
        Me.AddressControl1.TabIndex = 20
        '
        'Prompt
        '
        Me.Prompt.BackColor = System.Drawing.Color.Transparent
        Me.Prompt.Dock = System.Windows.Forms.DockStyle.Top
        Me.Prompt.DockPadding.All = 15
        Me.Prompt.Location = New System.Drawing.Point(0, 0)
        Me.Prompt.Name = "Prompt"
        Me.Prompt.Size = New System.Drawing.Size(328, 88)
        Me.Prompt.TabIndex = 21
        '
        'ConflictPane
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.BlendPanel2)
        Me.Controls.Add(Me.PaneCaption2)
        Me.Controls.Add(Me.PaneCaption1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ConflictPane"
        Me.Size = New System.Drawing.Size(328, 552)
        Me.BlendPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
