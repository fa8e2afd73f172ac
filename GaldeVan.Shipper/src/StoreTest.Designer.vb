Partial Class StoreTest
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

    Friend WithEvents StatusMessage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ActionButton As Infragistics.Win.Misc.UltraButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StoreTest))
        Me.StatusMessage = New Infragistics.Win.Misc.UltraLabel()
        Me.ActionButton = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'StatusMessage
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.StatusMessage.Appearance = Appearance1
        Me.StatusMessage.BackColor = System.Drawing.Color.Transparent
        Me.StatusMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusMessage.Location = New System.Drawing.Point(5, 5)
        Me.StatusMessage.Name = "StatusMessage"
        Me.StatusMessage.Size = New System.Drawing.Size(326, 24)
        Me.StatusMessage.TabIndex = 0
        Me.StatusMessage.Text = "Sample text"
        '
        'ActionButton
        '
        Me.ActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ActionButton.Location = New System.Drawing.Point(257, 29)
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.TabIndex = 1
        Me.ActionButton.Text = "Cancel"
        '
        'StoreTest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ActionButton
        Me.ClientSize = New System.Drawing.Size(336, 54)
        Me.Controls.Add(Me.ActionButton)
        Me.Controls.Add(Me.StatusMessage)
        Me.DockPadding.Bottom = 25
        Me.DockPadding.Left = 5
        Me.DockPadding.Right = 5
        Me.DockPadding.Top = 5
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StoreTest"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Testing"
        Me.ResumeLayout(False)

    End Sub

End Class
