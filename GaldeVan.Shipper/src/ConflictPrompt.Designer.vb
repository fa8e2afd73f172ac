Partial Class ConflictPrompt
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Prompt As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Title As Infragistics.Win.Misc.UltraLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Prompt = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Title = New Infragistics.Win.Misc.UltraLabel
        CType(Me.Prompt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Prompt
        '
        Appearance1.BackColor = System.Drawing.Color.Khaki
        Appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Prompt.Appearance = Appearance1
        Me.Prompt.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.Prompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Prompt.Location = New System.Drawing.Point(0, 17)
        Me.Prompt.Multiline = True
        Me.Prompt.Name = "Prompt"
        Me.Prompt.ReadOnly = True
        Me.Prompt.ShowOverflowIndicator = True
        Me.Prompt.Size = New System.Drawing.Size(272, 143)
        Me.Prompt.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.Prompt.TabIndex = 5
        '
        'Title
        '
        Appearance2.FontData.BoldAsString = "True"
        Me.Title.Appearance = Appearance2
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.Title.Location = New System.Drawing.Point(0, 0)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(272, 17)
        Me.Title.TabIndex = 4
        Me.Title.Text = "Conflict Description"
        Me.Title.WrapText = False
        '
        'ConflictPrompt
        '
        Me.Controls.Add(Me.Prompt)
        Me.Controls.Add(Me.Title)
        Me.Name = "ConflictPrompt"
        Me.Size = New System.Drawing.Size(272, 160)
        CType(Me.Prompt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
