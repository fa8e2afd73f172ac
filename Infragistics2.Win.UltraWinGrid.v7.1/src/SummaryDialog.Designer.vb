Partial Public Class SummaryDialog

    Private averageCheckBox As System.Windows.Forms.CheckBox
    Private countCheckBox As System.Windows.Forms.CheckBox
    Private maximumCheckBox As System.Windows.Forms.CheckBox
    Private minimumCheckBox As System.Windows.Forms.CheckBox
    Private sumCheckBox As System.Windows.Forms.CheckBox
    Private okButton As System.Windows.Forms.Button
    Private cancelDialogButton As System.Windows.Forms.Button
    Private panelCheckboxes As System.Windows.Forms.Panel
    Private panelRadios As System.Windows.Forms.Panel
    Private averageRadio As System.Windows.Forms.RadioButton
    Private countRadio As System.Windows.Forms.RadioButton
    Private maximumRadio As System.Windows.Forms.RadioButton
    Private minimumRadio As System.Windows.Forms.RadioButton
    Private sumRadio As System.Windows.Forms.RadioButton
    Private noneRadio As System.Windows.Forms.RadioButton
    Private inboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            CType(components, System.IDisposable).Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.averageCheckBox = New System.Windows.Forms.CheckBox
        Me.countCheckBox = New System.Windows.Forms.CheckBox
        Me.maximumCheckBox = New System.Windows.Forms.CheckBox
        Me.minimumCheckBox = New System.Windows.Forms.CheckBox
        Me.sumCheckBox = New System.Windows.Forms.CheckBox
        Me.okButton = New System.Windows.Forms.Button
        Me.cancelDialogButton = New System.Windows.Forms.Button
        Me.panelCheckboxes = New System.Windows.Forms.Panel
        Me.panelRadios = New System.Windows.Forms.Panel
        Me.noneRadio = New System.Windows.Forms.RadioButton
        Me.sumRadio = New System.Windows.Forms.RadioButton
        Me.minimumRadio = New System.Windows.Forms.RadioButton
        Me.maximumRadio = New System.Windows.Forms.RadioButton
        Me.countRadio = New System.Windows.Forms.RadioButton
        Me.averageRadio = New System.Windows.Forms.RadioButton
        Me.inboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.panelCheckboxes.SuspendLayout()
        Me.panelRadios.SuspendLayout()
        CType(Me.inboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'averageCheckBox
        '
        Me.averageCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.averageCheckBox.Location = New System.Drawing.Point(16, 8)
        Me.averageCheckBox.Name = "averageCheckBox"
        Me.averageCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.averageCheckBox, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.averageCheckBox.TabIndex = 0
        Me.averageCheckBox.Text = "Average"
        AddHandler Me.averageCheckBox.CheckStateChanged, New System.EventHandler(AddressOf Me.checkBoxCheckStateChanged)
        '
        'countCheckBox
        '
        Me.countCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.countCheckBox.Location = New System.Drawing.Point(16, 34)
        Me.countCheckBox.Name = "countCheckBox"
        Me.countCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.countCheckBox, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.countCheckBox.TabIndex = 1
        Me.countCheckBox.Text = "Count"
        AddHandler Me.countCheckBox.CheckStateChanged, New System.EventHandler(AddressOf Me.checkBoxCheckStateChanged)
        '
        'maximumCheckBox
        '
        Me.maximumCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.maximumCheckBox.Location = New System.Drawing.Point(16, 60)
        Me.maximumCheckBox.Name = "maximumCheckBox"
        Me.maximumCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.maximumCheckBox, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.maximumCheckBox.TabIndex = 2
        Me.maximumCheckBox.Text = "Maximum"
        AddHandler Me.maximumCheckBox.CheckStateChanged, New System.EventHandler(AddressOf Me.checkBoxCheckStateChanged)
        '
        'minimumCheckBox
        '
        Me.minimumCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.minimumCheckBox.Location = New System.Drawing.Point(16, 86)
        Me.minimumCheckBox.Name = "minimumCheckBox"
        Me.minimumCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.minimumCheckBox, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.minimumCheckBox.TabIndex = 3
        Me.minimumCheckBox.Text = "Minimum"
        AddHandler Me.minimumCheckBox.CheckStateChanged, New System.EventHandler(AddressOf Me.checkBoxCheckStateChanged)
        '
        'sumCheckBox
        '
        Me.sumCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.sumCheckBox.Location = New System.Drawing.Point(16, 112)
        Me.sumCheckBox.Name = "sumCheckBox"
        Me.sumCheckBox.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.sumCheckBox, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.sumCheckBox.TabIndex = 4
        Me.sumCheckBox.Text = "Sum"
        AddHandler Me.sumCheckBox.CheckStateChanged, New System.EventHandler(AddressOf Me.checkBoxCheckStateChanged)
        '
        'okButton
        '
        Me.okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.okButton.Location = New System.Drawing.Point(16, 144)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(80, 32)
        Me.inboxControlStyler1.SetStyleSettings(Me.okButton, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.okButton.TabIndex = 5
        Me.okButton.Text = "O&k"
        '
        'cancelButton
        '
        Me.cancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelDialogButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cancelDialogButton.Location = New System.Drawing.Point(112, 144)
        Me.cancelDialogButton.Name = "cancelButton"
        Me.cancelDialogButton.Size = New System.Drawing.Size(96, 32)
        Me.inboxControlStyler1.SetStyleSettings(Me.cancelDialogButton, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.cancelDialogButton.TabIndex = 6
        Me.cancelDialogButton.Text = "&Cancel"
        '
        'panelCheckboxes
        '
        Me.panelCheckboxes.Controls.AddRange(New System.Windows.Forms.Control() {Me.sumCheckBox, Me.averageCheckBox, Me.maximumCheckBox, Me.minimumCheckBox, Me.countCheckBox})
        Me.panelCheckboxes.Name = "panelCheckboxes"
        Me.panelCheckboxes.Size = New System.Drawing.Size(224, 144)
        Me.inboxControlStyler1.SetStyleSettings(Me.panelCheckboxes, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.panelCheckboxes.TabIndex = 7
        '
        'panelRadios
        '
        Me.panelRadios.Controls.AddRange(New System.Windows.Forms.Control() {Me.noneRadio, Me.sumRadio, Me.minimumRadio, Me.maximumRadio, Me.countRadio, Me.averageRadio})
        Me.panelRadios.Name = "panelRadios"
        Me.panelRadios.Size = New System.Drawing.Size(224, 144)
        Me.inboxControlStyler1.SetStyleSettings(Me.panelRadios, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.panelRadios.TabIndex = 8
        '
        'noneRadio
        '
        Me.noneRadio.Location = New System.Drawing.Point(16, 5)
        Me.noneRadio.Name = "noneRadio"
        Me.noneRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.noneRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.noneRadio.TabIndex = 5
        Me.noneRadio.Text = "None"
        '
        'sumRadio
        '
        Me.sumRadio.Location = New System.Drawing.Point(16, 114)
        Me.sumRadio.Name = "sumRadio"
        Me.sumRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.sumRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.sumRadio.TabIndex = 4
        Me.sumRadio.Text = "Sum"
        '
        'minimumRadio
        '
        Me.minimumRadio.Location = New System.Drawing.Point(16, 92)
        Me.minimumRadio.Name = "minimumRadio"
        Me.minimumRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.minimumRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.minimumRadio.TabIndex = 3
        Me.minimumRadio.Text = "Minimum"
        '
        'maximumRadio
        '
        Me.maximumRadio.Location = New System.Drawing.Point(16, 70)
        Me.maximumRadio.Name = "maximumRadio"
        Me.maximumRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.maximumRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.maximumRadio.TabIndex = 2
        Me.maximumRadio.Text = "Maximum"
        '
        'countRadio
        '
        Me.countRadio.Location = New System.Drawing.Point(16, 48)
        Me.countRadio.Name = "countRadio"
        Me.countRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.countRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.countRadio.TabIndex = 1
        Me.countRadio.Text = "Count"
        '
        'averageRadio
        '
        Me.averageRadio.Location = New System.Drawing.Point(16, 26)
        Me.averageRadio.Name = "averageRadio"
        Me.averageRadio.Size = New System.Drawing.Size(200, 24)
        Me.inboxControlStyler1.SetStyleSettings(Me.averageRadio, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.averageRadio.TabIndex = 0
        Me.averageRadio.Text = "Average"
        '
        'SummaryDialog
        '
        Me.AcceptButton = Me.okButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cancelDialogButton
        Me.ClientSize = New System.Drawing.Size(226, 182)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelCheckboxes, Me.panelRadios, Me.cancelDialogButton, Me.okButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SummaryDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.inboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.Text = "Select Summaries"
        AddHandler Me.VisibleChanged, New System.EventHandler(AddressOf Me.SummaryDialog_VisibleChanged)
        Me.panelCheckboxes.ResumeLayout(False)
        Me.panelRadios.ResumeLayout(False)
        CType(Me.inboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
