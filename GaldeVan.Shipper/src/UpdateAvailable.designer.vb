Partial Class UpdateAvailable
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents UpdatePanel As GaldeVan.Shipper.BlendPanel 
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
    Friend WithEvents UpdateNow As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UpdateLater As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SpacerPanel As System.Windows.Forms.Panel
    Friend WithEvents ReleaseNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents TellMeMore As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UpdateAvailable))
        Me.UpdatePanel = New GaldeVan.Shipper.BlendPanel()
        Me.AutoCheck = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.TellMeMore = New Infragistics.Win.Misc.UltraButton()
        Me.ReleaseNotes = New System.Windows.Forms.RichTextBox()
        Me.UpdateLater = New Infragistics.Win.Misc.UltraButton()
        Me.UpdateNow = New Infragistics.Win.Misc.UltraButton()
        Me.SpacerPanel = New System.Windows.Forms.Panel()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        Me.UpdatePanel.SuspendLayout
        Me.SuspendLayout
        '
        'UpdatePanel
        '
        Me.UpdatePanel.Blend = New GaldeVan.Shipper.BlendFill(GaldeVan.Shipper.BlendStyle.Horizontal, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlLight)
        Me.UpdatePanel.Controls.Add(Me.AutoCheck)
        Me.UpdatePanel.Controls.Add(Me.TellMeMore)
        Me.UpdatePanel.Controls.Add(Me.ReleaseNotes)
        Me.UpdatePanel.Controls.Add(Me.UpdateLater)
        Me.UpdatePanel.Controls.Add(Me.UpdateNow)
        Me.UpdatePanel.Controls.Add(Me.SpacerPanel)
        Me.UpdatePanel.Controls.Add(Me.ImagePanel)
        Me.UpdatePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UpdatePanel.DockPadding.bottom = 40
        Me.UpdatePanel.DockPadding.left = 15
        Me.UpdatePanel.DockPadding.right = 15
        Me.UpdatePanel.DockPadding.top = 15
        Me.UpdatePanel.Location = New System.Drawing.Point(0, 0)
        Me.UpdatePanel.Name = "UpdatePanel"
        Me.UpdatePanel.Size = New System.Drawing.Size(488, 378)
        Me.UpdatePanel.TabIndex = 0
        '
        'AutoCheck
        '
        Me.AutoCheck.Location = New System.Drawing.Point(120, 350)
        Me.AutoCheck.Name = "AutoCheck"
        Me.AutoCheck.Size = New System.Drawing.Size(184, 20)
        Me.AutoCheck.TabIndex = 109
        Me.AutoCheck.Text = "Check for updates when starting"
        '
        'TellMeMore
        '
        Me.TellMeMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TellMeMore.AutoSize = true
        Me.TellMeMore.Location = New System.Drawing.Point(16, 346)
        Me.TellMeMore.Name = "TellMeMore"
        Me.TellMeMore.Size = New System.Drawing.Size(80, 24)
        Me.TellMeMore.TabIndex = 108
        Me.TellMeMore.Text = "Tell Me More"
        '
        'ReleaseNotes
        '
        Me.ReleaseNotes.DetectUrls = false
        Me.ReleaseNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReleaseNotes.Location = New System.Drawing.Point(135, 15)
        Me.ReleaseNotes.Name = "ReleaseNotes"
        Me.ReleaseNotes.ReadOnly = true
        Me.ReleaseNotes.Size = New System.Drawing.Size(338, 323)
        Me.ReleaseNotes.TabIndex = 107
        Me.ReleaseNotes.Text = ""
        '
        'UpdateLater
        '
        Me.UpdateLater.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpdateLater.AutoSize = true
        Me.UpdateLater.DialogResult = System.Windows.Forms.DialogResult.No
        Me.UpdateLater.Location = New System.Drawing.Point(310, 346)
        Me.UpdateLater.Name = "UpdateLater"
        Me.UpdateLater.Size = New System.Drawing.Size(80, 24)
        Me.UpdateLater.TabIndex = 106
        Me.UpdateLater.Text = "Update Later"
        '
        'UpdateNow
        '
        Me.UpdateNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpdateNow.AutoSize = true
        Me.UpdateNow.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.UpdateNow.Location = New System.Drawing.Point(398, 346)
        Me.UpdateNow.Name = "UpdateNow"
        Me.UpdateNow.Size = New System.Drawing.Size(76, 24)
        Me.UpdateNow.TabIndex = 105
        Me.UpdateNow.Text = "Update Now"
        '
        'SpacerPanel
        '
        Me.SpacerPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.SpacerPanel.Location = New System.Drawing.Point(120, 15)
        Me.SpacerPanel.Name = "SpacerPanel"
        Me.SpacerPanel.Size = New System.Drawing.Size(15, 323)
        Me.SpacerPanel.TabIndex = 1
        '
        'ImagePanel
        '
        Me.ImagePanel.BackgroundImage = CType(resources.GetObject("ImagePanel.BackgroundImage"),System.Drawing.Image)
        Me.ImagePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ImagePanel.Location = New System.Drawing.Point(15, 15)
        Me.ImagePanel.Name = "ImagePanel"
        Me.ImagePanel.Size = New System.Drawing.Size(105, 323)
        Me.ImagePanel.TabIndex = 0
        '
        'UpdateAvailable
        '
        Me.AcceptButton = Me.UpdateNow
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.UpdateLater
        Me.ClientSize = New System.Drawing.Size(488, 378)
        Me.Controls.Add(Me.UpdatePanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "UpdateAvailable"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Free Update to Shipper is Available!"
        Me.UpdatePanel.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Public WithEvents AutoCheck As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
