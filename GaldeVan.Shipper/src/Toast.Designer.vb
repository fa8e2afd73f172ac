Partial Class Toast
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Title As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CloseButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Body As BlendPanel
    Friend WithEvents Message As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Offce2003NavSplitter1 As Offce2003NavSplitter
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Toast))
        Me.Body = New BlendPanel
        Me.Offce2003NavSplitter1 = New Offce2003NavSplitter
        Me.Message = New Infragistics.Win.Misc.UltraLabel
        Me.Title = New Infragistics.Win.Misc.UltraLabel
        Me.CloseButton = New Infragistics.Win.Misc.UltraButton
        Me.Body.SuspendLayout()
        Me.SuspendLayout()
        '
        'Body
        '
        Me.Body.Blend = New Shipper.BlendFill(Shipper.BlendStyle.Vertical, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.InactiveCaptionText)
        Me.Body.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.Body.Controls.Add(Me.Offce2003NavSplitter1)
        Me.Body.Controls.Add(Me.Message)
        Me.Body.Controls.Add(Me.Title)
        Me.Body.Controls.Add(Me.CloseButton)
        Me.Body.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Body.DockPadding.All = 1
        Me.Body.Location = New System.Drawing.Point(0, 0)
        Me.Body.Name = "Body"
        Me.Body.Size = New System.Drawing.Size(300, 75)
        Me.Body.TabIndex = 15
        '
        'Offce2003NavSplitter1
        '
        Me.Offce2003NavSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Offce2003NavSplitter1.Location = New System.Drawing.Point(1, 1)
        Me.Offce2003NavSplitter1.Name = "Offce2003NavSplitter1"
        Me.Offce2003NavSplitter1.Size = New System.Drawing.Size(298, 8)
        Me.Offce2003NavSplitter1.TabIndex = 19
        Me.Offce2003NavSplitter1.TabStop = False
        '
        'Message
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.Message.Appearance = Appearance1
        Me.Message.BackColor = System.Drawing.Color.Transparent
        Me.Message.Dock = System.Windows.Forms.DockStyle.Bottom
        Appearance2.FontData.UnderlineAsString = "True"
        Me.Message.HotTrackAppearance = Appearance2
        Me.Message.HotTracking = True
        Me.Message.Location = New System.Drawing.Point(1, 34)
        Me.Message.Name = "Message"
        Me.Message.Padding = New System.Drawing.Size(10, 5)
        Me.Message.Size = New System.Drawing.Size(298, 40)
        Me.Message.TabIndex = 18
        Me.Message.Text = "5 shipments updated, 3 new shipments, 3 conflicts resolved, 1 new conflict."
        '
        'Title
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.Title.Appearance = Appearance3
        Me.Title.AutoSize = True
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Location = New System.Drawing.Point(8, 13)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(83, 16)
        Me.Title.TabIndex = 15
        Me.Title.Text = "worldship"
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.ButtonStyle = CType(6, Infragistics.Win.UIElementButtonStyle)
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(278, 13)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.ShowOutline = False
        Me.CloseButton.Size = New System.Drawing.Size(16, 18)
        Me.CloseButton.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.CloseButton.TabIndex = 16
        Me.CloseButton.Text = "X"
        '
        'Toast
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(300, 75)
        Me.ControlBox = False
        Me.Controls.Add(Me.Body)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Toast"
        Me.Opacity = 0.95
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Body.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
