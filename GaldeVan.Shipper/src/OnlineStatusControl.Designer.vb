Partial Class OnlineStatusControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents StatusText As NoProgressBar
    Friend WithEvents StatusImage As Infragistics.Win.Misc.UltraLabel

    'Control overrides dispose to clean up the component list.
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OnlineStatusControl))
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.StatusText = New GaldeVan.Shipper.NoProgressBar
        Me.StatusImage = New Infragistics.Win.Misc.UltraLabel
        Me.SuspendLayout()
        '
        'StatusText
        '
        Me.StatusText.BackColor = System.Drawing.Color.Transparent
        Me.StatusText.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.StatusText.CustomImage = CType(resources.GetObject("StatusText.CustomImage"), System.Drawing.Image)
        Me.StatusText.CycleSpeed = 1000
        Me.StatusText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusText.Enabled = False
        Me.StatusText.ForeColor = System.Drawing.Color.Black
        Me.StatusText.Location = New System.Drawing.Point(0, 0)
        Me.StatusText.Name = "StatusText"
        Me.StatusText.ShapeSize = 6
        Me.StatusText.ShapeSpacing = 5
        Me.StatusText.ShapeToDraw = GaldeVan.Shipper.ElementStyle.Custom
        Me.StatusText.Size = New System.Drawing.Size(75, 16)
        Me.StatusText.TabIndex = 1
        Me.StatusText.Text = "NoProgressBar1"
        '
        'StatusImage
        '
        appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Me.StatusImage.Appearance = appearance1
        Me.StatusImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.StatusImage.Location = New System.Drawing.Point(75, 0)
        Me.StatusImage.Name = "StatusImage"
        Me.StatusImage.Size = New System.Drawing.Size(21, 16)
        Me.StatusImage.TabIndex = 2
        '
        'OnlineStatusControl
        '
        Me.Controls.Add(Me.StatusText)
        Me.Controls.Add(Me.StatusImage)
        Me.Name = "OnlineStatusControl"
        Me.Size = New System.Drawing.Size(96, 16)
        Me.ResumeLayout(False)

    End Sub

End Class
