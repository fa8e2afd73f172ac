Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.ComponentModel

Partial Class UltraGridColumnChooser
	Inherits Control

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Set the SourceGrid to null which will automatically undo all the hooking 
		' done into the source grid.
		'
		Me.SourceGrid = Nothing

		' Undo all the hookup done into the last source grid.
		'
		Me.UnhookFromSourceGrid()

		MyBase.Dispose(disposing)
	End Sub

	Private _displayGrid As UltraGrid
	Private comboBoxBandSelector As System.Windows.Forms.ComboBox

	Private Sub InitializeComponent()
		Me._displayGrid = New Infragistics.Win.UltraWinGrid.ColumnChooserGrid
		Me.comboBoxBandSelector = New System.Windows.Forms.ComboBox
		CType(Me._displayGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'displayGrid
		'
		Me._displayGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me._displayGrid.Location = New System.Drawing.Point(17, 17)
		Me._displayGrid.Name = "displayGrid"
		Me._displayGrid.SyncWithCurrencyManager = False
		Me._displayGrid.TabIndex = 0
		Me._displayGrid.Text = "ultraGrid1"
		AddHandler Me._displayGrid.CellChange, AddressOf Me.displayGrid_CellChange
		AddHandler Me._displayGrid.InitializeLayout, AddressOf Me.displayGrid_InitializeLayout
		AddHandler Me._displayGrid.InitializeRow, AddressOf Me.displayGrid_InitializeRow
		AddHandler Me._displayGrid.KeyDown, AddressOf Me.displayGrid_KeyDown
		AddHandler Me._displayGrid.Click, AddressOf Me.displayGrid_Click
		'
		'comboBoxBandSelector
		'
		Me.comboBoxBandSelector.Dock = System.Windows.Forms.DockStyle.Top
		Me.comboBoxBandSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.comboBoxBandSelector.Location = New System.Drawing.Point(123, 17)
		Me.comboBoxBandSelector.Name = "comboBoxBandSelector"
		Me.comboBoxBandSelector.TabIndex = 0
		Me.comboBoxBandSelector.Visible = False
		AddHandler Me.comboBoxBandSelector.SelectedIndexChanged, AddressOf Me.comboBoxBandSelector_SelectedIndexChanged
		CType(Me._displayGrid, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub

End Class
