Partial Class StorePane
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
    Friend WithEvents StoreTree1 As StoreTree
    Friend WithEvents PaneCaption2 As PaneCaption
    Friend WithEvents PaneCaption1 As PaneCaption
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.StoreTree1 = New StoreTree
        Me.PaneCaption2 = New PaneCaption
        Me.PaneCaption1 = New PaneCaption
        Me.SuspendLayout()
        '
        'StoreTree1
        '
        Me.StoreTree1.BackColor = System.Drawing.SystemColors.Window
        Me.StoreTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StoreTree1.Location = New System.Drawing.Point(0, 45)
        Me.StoreTree1.Name = "StoreTree1"
        Me.StoreTree1.Size = New System.Drawing.Size(216, 259)
        Me.StoreTree1.Subject = Nothing
        Me.StoreTree1.TabIndex = 7
        '
        'PaneCaption2
        '
        Me.PaneCaption2.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption2.AntiAlias = False
        Me.PaneCaption2.Caption = "Store List"
        Me.PaneCaption2.CheckboxChecked = False
        Me.PaneCaption2.CheckboxText = "UltraCheckEditor1"
        Me.PaneCaption2.CheckboxVisible = False
        Me.PaneCaption2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption2.DockPadding.Bottom = 1
        Me.PaneCaption2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PaneCaption2.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption2.Location = New System.Drawing.Point(0, 26)
        Me.PaneCaption2.Name = "PaneCaption2"
        Me.PaneCaption2.Size = New System.Drawing.Size(216, 19)
        Me.PaneCaption2.TabIndex = 8
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Active = True
        Me.PaneCaption1.ActiveTextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaneCaption1.Caption = "Views"
        Me.PaneCaption1.CheckboxChecked = False
        Me.PaneCaption1.CheckboxText = "UltraCheckEditor1"
        Me.PaneCaption1.CheckboxVisible = False
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.DockPadding.Bottom = 1
        Me.PaneCaption1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaneCaption1.InactiveTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(216, 26)
        Me.PaneCaption1.TabIndex = 6
        '
        'StorePane
        '
        Me.Controls.Add(Me.StoreTree1)
        Me.Controls.Add(Me.PaneCaption2)
        Me.Controls.Add(Me.PaneCaption1)
        Me.Name = "StorePane"
        Me.Size = New System.Drawing.Size(216, 304)
        Me.ResumeLayout(False)

    End Sub

End Class
