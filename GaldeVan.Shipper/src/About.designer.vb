Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip

Partial Class About
    Inherits System.Windows.Forms.Form

    Friend WithEvents BlendPanel1 As GaldeVan.Shipper.BlendPanel
    Friend WithEvents Assemblies As System.Windows.Forms.ListBox
    Friend WithEvents TrialVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BuyNowButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Version As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SerialNumber As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OKButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraPictureBox1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tip As UltraToolTipManager
    Friend WithEvents Copyright As Infragistics.Win.Misc.UltraLabel
#Region " Windows Form Designer generated code "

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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(About))
        Me.BlendPanel1 = New GaldeVan.Shipper.BlendPanel
        Me.Version = New Infragistics.Win.Misc.UltraLabel
        Me.Copyright = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Assemblies = New System.Windows.Forms.ListBox
        Me.TrialVersion = New Infragistics.Win.Misc.UltraLabel
        Me.BuyNowButton = New Infragistics.Win.Misc.UltraButton
        Me.SerialNumber = New Infragistics.Win.Misc.UltraLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.OKButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraPictureBox1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.tip = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New BlendFill(BlendStyle.Horizontal, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.Control)
        Me.BlendPanel1.Controls.Add(Me.Version)
        Me.BlendPanel1.Controls.Add(Me.Copyright)
        Me.BlendPanel1.Controls.Add(Me.UltraLabel1)
        Me.BlendPanel1.Controls.Add(Me.Assemblies)
        Me.BlendPanel1.Controls.Add(Me.TrialVersion)
        Me.BlendPanel1.Controls.Add(Me.BuyNowButton)
        Me.BlendPanel1.Controls.Add(Me.SerialNumber)
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Controls.Add(Me.OKButton)
        Me.BlendPanel1.Controls.Add(Me.UltraPictureBox1)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(490, 308)
        Me.BlendPanel1.TabIndex = 0
        '
        'Version
        '
        Appearance2.TextHAlignAsString = "Left"
        Me.Version.Appearance = Appearance2
        Me.Version.AutoSize = True
        Me.Version.BackColorInternal = System.Drawing.Color.Transparent
        Me.Version.Location = New System.Drawing.Point(154, 31)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(71, 14)
        Me.Version.TabIndex = 11
        Me.Version.Text = "Version 1.0.0"
        '
        'Copyright
        '
        Me.Copyright.AutoSize = True
        Me.Copyright.BackColorInternal = System.Drawing.Color.Transparent
        Me.Copyright.Location = New System.Drawing.Point(16, 50)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(233, 15)
        Me.Copyright.TabIndex = 20
        Me.Copyright.Text = "Copyright (c) 2005 GaldeVan"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Arial Black", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 6)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(148, 50)
        Me.UltraLabel1.TabIndex = 19
        Me.UltraLabel1.Text = "Shipper"
        '
        'Assemblies
        '
        Me.Assemblies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Assemblies.Location = New System.Drawing.Point(16, 96)
        Me.Assemblies.Name = "Assemblies"
        Me.Assemblies.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.Assemblies.Size = New System.Drawing.Size(456, 145)
        Me.Assemblies.TabIndex = 12
        '
        'TrialVersion
        '
        Me.TrialVersion.AutoSize = True
        Me.TrialVersion.BackColorInternal = System.Drawing.Color.Transparent
        Me.TrialVersion.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.TrialVersion.Location = New System.Drawing.Point(16, 275)
        Me.TrialVersion.Name = "TrialVersion"
        Me.TrialVersion.Size = New System.Drawing.Size(145, 18)
        Me.TrialVersion.TabIndex = 17
        Me.TrialVersion.Text = "This is a trial version"
        '
        'BuyNowButton
        '
        Me.BuyNowButton.BackColorInternal = System.Drawing.Color.Transparent
        Me.BuyNowButton.Location = New System.Drawing.Point(317, 273)
        Me.BuyNowButton.Name = "BuyNowButton"
        Me.BuyNowButton.TabIndex = 16
        Me.BuyNowButton.Text = "Buy Now"
        '
        'SerialNumber
        '
        Me.SerialNumber.AutoSize = True
        Me.SerialNumber.BackColorInternal = System.Drawing.Color.Transparent
        Me.SerialNumber.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.SerialNumber.Location = New System.Drawing.Point(16, 246)
        Me.SerialNumber.Name = "SerialNumber"
        Me.SerialNumber.Size = New System.Drawing.Size(163, 18)
        Me.SerialNumber.TabIndex = 15
        Me.SerialNumber.Text = "Serial Number 123-456"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(16, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Component Versions"
        '
        'OKButton
        '
        Me.OKButton.BackColorInternal = System.Drawing.Color.Transparent
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.Location = New System.Drawing.Point(397, 273)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.TabIndex = 13
        Me.OKButton.Text = "OK"
        '
        'UltraPictureBox1
        '
        Me.UltraPictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UltraPictureBox1.Image = CType(resources.GetObject("UltraPictureBox1.Image"), Object)
        Me.UltraPictureBox1.Location = New System.Drawing.Point(296, -40)
        Me.UltraPictureBox1.Name = "UltraPictureBox1"
        Me.UltraPictureBox1.ScaleImage = Infragistics.Win.ScaleImage.OnlyWhenNeeded
        Me.UltraPictureBox1.Size = New System.Drawing.Size(280, 312)
        Me.UltraPictureBox1.TabIndex = 18
        '
        'tip
        '
        Me.tip.ContainingControl = Me
        Me.tip.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        Me.tip.ToolTipTitle = "License File"
        '
        'About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(490, 308)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About ..."
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
