Partial Class MoveToFolder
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Folders As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents AcceptBtn As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CancelBtn As Infragistics.Win.Misc.UltraButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MoveToFolder))
        Me.Label1 = New System.Windows.Forms.Label
        Me.AcceptBtn = New Infragistics.Win.Misc.UltraButton
        Me.CancelBtn = New Infragistics.Win.Misc.UltraButton
        Me.Folders = New Infragistics.Win.UltraWinTree.UltraTree
        CType(Me.Folders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Move the selected shipments to the folder:"
        '
        'AcceptBtn
        '
        Me.AcceptBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptBtn.Enabled = False
        Me.AcceptBtn.Location = New System.Drawing.Point(272, 24)
        Me.AcceptBtn.Name = "AcceptBtn"
        Me.AcceptBtn.TabIndex = 2
        Me.AcceptBtn.Text = "OK"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(272, 56)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.TabIndex = 3
        Me.CancelBtn.Text = "Cancel"
        '
        'Folders
        '
        Me.Folders.Dock = System.Windows.Forms.DockStyle.Left
        Me.Folders.Location = New System.Drawing.Point(10, 26)
        Me.Folders.Name = "Folders"
        Me.Folders.Size = New System.Drawing.Size(246, 258)
        Me.Folders.TabIndex = 4
        '
        'MoveToFolder
        '
        Me.AcceptButton = Me.AcceptBtn
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(362, 294)
        Me.Controls.Add(Me.Folders)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.AcceptBtn)
        Me.Controls.Add(Me.Label1)
        Me.DockPadding.All = 10
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MoveToFolder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Move Shipments"
        CType(Me.Folders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
