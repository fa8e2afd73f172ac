' Shows the columns and child bands of a source grid in an embedded display grid, so users can
' hide or show them by ticking check boxes. A DataSet of one table per band is built and bound to
' the display grid. Each row wraps a column or band in a ColumnBandHolder, and toggling a row's
' Visible cell calls the source grid's ColumnChooser_SetHidden. Property setters and source-grid
' change notifications only set the needsReinitialization and needsToApplySourceGridAppearances
' flags and dirty UI elements. VerifyInitialized later rebuilds the band combo, the resolved
' CurrentBand and the DataSet. The drag methods track whether a drag from the source grid is over
' this control and set drawAsActive.
Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid.Design


<LicenseProvider(GetType(Infragistics.Shared.UltraLicenseProvider)), ToolboxBitmap(GetType(UltraGridBase), "ToolboxBitmaps.CLR1.UltraGridColumnChooser.bmp"), Infragistics.Shared.UltraLicense("UltraGridColumnChooser"), DefaultProperty("SourceGrid"), Designer(GetType(Infragistics.Win.UltraControlDesigner)), LocalizedDescription("LD_UltraGridColumnChooser")> _
Partial Public Class UltraGridColumnChooser
	Implements Infragistics.Shared.IUltraLicensedComponent, ISupportInitialize

	#Region "Constructor"
	''' <summary>
	''' Validates the license, builds the designer components, gives the display grid its fixed
	''' column-chooser settings, and installs creation and draw filters that hold a reference back
	''' to this control.
	''' </summary>
	Public Sub New()
		Try
			' A FileNotFoundException during validation is swallowed, so construction continues
			' with _license left Nothing.
			_license = TryCast(LicenseManager.Validate(GetType(UltraGridColumnChooser), Me), UltraLicense)
		Catch ex As System.IO.FileNotFoundException
		End Try

		InitializeComponent()

		' The display grid and band combo are added only if InitializeComponent did not already
		' parent them, so neither is added twice.
		If Not MyBase.Controls.Contains(Me.DisplayGrid) Then MyBase.Controls.Add(Me.DisplayGrid)
		If Not MyBase.Controls.Contains(Me.comboBoxBandSelector) Then MyBase.Controls.Add(Me.comboBoxBandSelector)

		Me.InitializeDisplayGrid()

		' A private BindingContext keeps the display grid's DataSet currency managers separate
		' from those of the hosting form.
		Me.BindingContext = New BindingContext()

		Me._displayGrid.CreationFilter = New ColumnChooserGridCreationFilter(Me)
		Me._displayGrid.DrawFilter = New ColumnChooserGridDrawFilter(Me)
	End Sub
	#End Region

	#Region "private data members"
	''' <summary>
	''' Column keys of every DataTable built by CreateTableFromBand: VALUE_COLUMN holds a
	''' ColumnBandHolder and VISIBLE_COLUMN holds the check box Boolean.
	''' </summary>
	Friend Const VALUE_COLUMN As String = "Value"
	Friend Const VISIBLE_COLUMN As String = "Visible"

	Private _license As UltraLicense = Nothing

	Private _sourceGrid As UltraGridBase = Nothing
	''' <summary>
	''' Band key kept in step with _currentBand by the CurrentBand setter, so the designer can
	''' serialize the selected band by key.
	''' </summary>
	Private _serializedCurrentBandKey As String = Nothing
	Private _currentBand As UltraGridBand = Nothing
	Private lastHookedIntoGrid As UltraGridBase = Nothing
	''' <summary>
	''' Starts True so the first VerifyInitialized call builds everything; SetNeedsReinitialization
	''' sets it again after any relevant property change.
	''' </summary>
	Private needsReinitialization As Boolean = True
	Private _syncLookWithSourceGrid As Boolean = True
	''' <summary>
	''' Starts True so appearances are copied from the source grid on the first VerifyInitialized
	''' call.
	''' </summary>
	Private needsToApplySourceGridAppearances As Boolean = True
	Private _multipleBandSupport As MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI
	Private _style As ColumnChooserStyle = ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes
	Private _columnDisplayOrder As ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.Alphabetical

	Private Const DEFAULT_COLUMN_DISPLAY_ORDER As ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.Alphabetical

	''' <summary>
	''' Toggled only through DrawAsActiveHelper; each change dirties the display grid's elements so
	''' they repaint.
	''' </summary>
	Friend drawAsActive As Boolean = False
	#End Region

	#Region "Event handlers and overrides"
	''' <summary>
	''' Picks the cheapest response to a source-grid change: an appearance refresh, an in-place
	''' refresh of check states, a full rebuild, or a plain repaint.
	''' </summary>
	Private Sub sourceGrid_PropertyChanged(ByVal sender As Object, ByVal e As Infragistics.Shared.PropertyChangedEventArgs)
		' If either grid is gone, assigning Nothing through the SourceGrid setter unhooks from the
		' old grid and schedules a rebuild.
		If Nothing Is Me.SourceGrid OrElse Me.SourceGrid.IsDisposed OrElse Me.IsDisposed OrElse Nothing Is Me.DisplayGrid OrElse Me.DisplayGrid.IsDisposed Then
			Me.SourceGrid = Nothing
			Return
		End If

		' If the sync look with the source grid option is set to true then check to see if the appearances
		' on the source grid's layout have changed. If they have, then set the flag so that we refresh
		' the appearances on the next paint.
		' 
		If Me.SyncLookWithSourceGrid Then
			' Returning here means an appearance or override change is handled by the appearance
			' refresh alone, and the column and band checks below are skipped.
			If Nothing IsNot e.ChangeInfo.FindSource(GetType(Infragistics.Win.AppearanceBase)) OrElse Nothing IsNot e.ChangeInfo.FindSource(GetType(Infragistics.Win.Appearance)) OrElse Nothing IsNot e.ChangeInfo.FindSource(GetType(Infragistics.Win.LinkedAppearance)) OrElse Nothing IsNot e.ChangeInfo.FindSource(GetType(UltraGridOverride)) Then
				Me.SetNeedsToApplySourceGridAppearances()
				Return
			End If
		End If

		' Change in various properties on columns like Hidden or column chapters or bands 
		' could affect what's displayed in the column chooser. The column chooser is essencially
		' reflecting a subset of those properties on the column. Goal here is to determine 
		' those cases and see if they all go away without having to recreate the data structure.
		' If they do go away, then we can avoid calling SetNeedsReinitialization which is 
		' pretty expensive since it fully reinitializes everything.
		' 
		Dim changeSource() As Type = New Type() {GetType(UltraGridColumn), GetType(ColumnsCollection), GetType(UltraGridBand)}
		' Add, Remove, Clear and ExcludeFromColumnChooser also appear in
		' columnsCollectionChangeProps, which is checked first, so this list in effect adds the
		' hidden- and grouping-related ids.
		Dim colPropChangeProps() As PropertyIds = New PropertyIds() {PropertyIds.Hidden, PropertyIds.IsGroupByColumn, PropertyIds.SortIndicator, PropertyIds.HiddenWhenGroupBy, PropertyIds.GroupByColumnsHidden, PropertyIds.Add, PropertyIds.Remove, PropertyIds.Clear, PropertyIds.ExcludeFromColumnChooser}
		Dim columnsCollectionChangeProps() As PropertyIds = New PropertyIds() {PropertyIds.Add, PropertyIds.Remove, PropertyIds.Clear, PropertyIds.ExcludeFromColumnChooser}
		Dim addToCollectionChanged As Boolean = False
		Dim hiddenPropChanged As Boolean = False
		Dim isGoodChange As Boolean = False

		Dim change As Type
		' A change counts only when it came from a column, a columns collection or a band; other
		' sources fall through to the repaint branch.
		For Each change In changeSource
			If Nothing IsNot e.ChangeInfo.FindSource(change) Then
				isGoodChange = True
				Exit For
			End If
		Next change

		If isGoodChange Then
			Dim propId As PropertyIds
			' Structural ids set both flags, and addToCollectionChanged forces a full rebuild even
			' in the AllColumnsWithCheckBoxes style, because the set of rows itself changes.
			For Each propId In columnsCollectionChangeProps
				If Nothing IsNot e.ChangeInfo.FindPropId(propId) Then
					hiddenPropChanged = True
					addToCollectionChanged = True
					Exit For
				End If
			Next propId

			If Not hiddenPropChanged Then
				For Each propId In colPropChangeProps
					If Nothing IsNot e.ChangeInfo.FindPropId(propId) Then
						hiddenPropChanged = True
						Exit For
					End If
				Next propId
			End If
		End If

		' A DataSource or DataMember change sets needsReinitialization regardless of which object
		' raised it.
		Dim dsPropIds() As PropertyIds = New PropertyIds() {PropertyIds.DataSource, PropertyIds.DataMember}
		For Each dsPropId As PropertyIds In dsPropIds
			If Nothing IsNot e.ChangeInfo.FindPropId(dsPropId) Then
				Me.needsReinitialization = True
				Exit For
			End If
		Next dsPropId

		' For example, a column's Hidden changing under AllColumnsWithCheckBoxes keeps the same
		' rows, so only check states are refreshed. Under any other style CreateTableFromBand
		' picks rows by Hidden or adds band rows, so the same change needs a full rebuild. If
		' needsReinitialization was already set, the refresh branch still leaves the flag set for
		' VerifyInitialized.
		If (hiddenPropChanged AndAlso isGoodChange) OrElse Me.needsReinitialization Then
			' If hidden property changed on the following objects, then we can update the
			' grid without having to recreate it.
			' 
			If Me.Style <> ColumnChooserStyle.AllColumnsWithCheckBoxes OrElse addToCollectionChanged Then
				Me.SetNeedsReinitialization()
				Return
			Else
				' We can update the display grid without having to recreate it.
				' 
				Me.DisplayGrid.Rows.Refresh(RefreshRow.FireInitializeRow, True)
				Me.DisplayGrid.DisplayLayout.BumpCellChildElementsCacheVersion()
				CType(Me.DisplayGrid.DisplayLayout.UIElement, UIElement).DirtyChildElements()
			End If
		Else
			' Any other change only needs a repaint.
			CType(Me.DisplayGrid.DisplayLayout.UIElement, UIElement).DirtyChildElements()
		End If
	End Sub

	''' <summary>
	''' Clearing through the setter unhooks the handlers and schedules a rebuild, so a disposed grid
	''' is not referenced later.
	''' </summary>
	Private Sub sourceGrid_Disposed(ByVal sender As Object, ByVal e As EventArgs)
		Me.SourceGrid = Nothing
	End Sub

	''' <summary>
	''' Copies the wrapped object's state into the row. For a column, checked means not Hidden, and
	''' the row is disabled when its band is hidden. For a band, checked means not HiddenResolved,
	''' and the row is disabled when its parent band is hidden.
	''' </summary>
	Private Sub displayGrid_InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs)
		Dim rowCell As UltraGridCell = e.Row.Cells(VISIBLE_COLUMN)

		Dim wrappedValue As Object = ColumnBandHolder.GetWrappedValue(e.Row.Cells(VALUE_COLUMN))

		If TypeOf wrappedValue Is UltraGridColumn Then
			Dim uiCol As UltraGridColumn = CType(wrappedValue, UltraGridColumn)

			rowCell.Value = Not uiCol.Hidden

			' IIf returns Object, hence the CType; both branches are plain enum values, so
			' evaluating both is harmless.
			rowCell.Row.Activation = CType(IIf(uiCol.Band.HiddenResolved, Activation.Disabled, Activation.AllowEdit), Activation)
		ElseIf TypeOf wrappedValue Is UltraGridBand Then
			Dim uiBand As UltraGridBand = CType(wrappedValue, UltraGridBand)
			rowCell.Value = Not uiBand.HiddenResolved

			' The Visible column should be hidden for all rows 
			' when the AllColumnsAndChildBandsWithCheckBoxes style is not applied.
			rowCell.Hidden = uiBand.IsRootBand OrElse _
				Not Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes = Me.Style
			rowCell.Row.Activation = CType(IIf(uiBand.ParentBand IsNot Nothing AndAlso uiBand.ParentBand.HiddenResolved, Activation.Disabled, Activation.AllowEdit), Activation)
			' If we are showing the bands according to the selected band in the combo, hide the band rows.
			e.Row.Hidden = rowCell.Hidden AndAlso Nothing IsNot Me.CurrentBand AndAlso Nothing IsNot Me.comboBoxBandSelector AndAlso Me.comboBoxBandSelector.Visible
		End If
	End Sub

	Private Sub displayGrid_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs)
		Me.InitializeDisplayGridLayout()
	End Sub

	''' <summary>
	''' Flips a Visible cell and pushes the result to the source grid. The current state is read
	''' from the editor while editing, since the cell value may not be committed yet. For example, a
	''' checked cell gives newButtonState False, and the source column is set Hidden = True.
	''' </summary>
	Private Sub ToggleVisibleCellCheckState(ByVal cell As UltraGridCell)
		' Cells of any other column are ignored, so callers may pass any cell.
		If VISIBLE_COLUMN = cell.Column.Key Then
			Dim cellVal As Object = Nothing
			Dim editor As EmbeddableEditorBase = cell.EditorResolved
			If editor IsNot Nothing AndAlso editor.IsInEditMode Then
				cellVal = editor.Value
			Else
				cellVal = cell.Value
			End If

			' Nothing, DBNull or any non-Boolean counts as unchecked, so toggling such a cell
			' checks it.
			Dim bVal As Boolean = TypeOf cellVal Is Boolean AndAlso CBool(cellVal)


			Dim newButtonState As Boolean = Not bVal
			Dim wrappedValue As Object = ColumnBandHolder.GetWrappedValue(cell.Row.Cells(VALUE_COLUMN))
			If TypeOf wrappedValue Is UltraGridColumn Then
				Dim uiCol As UltraGridColumn = CType(wrappedValue, UltraGridColumn)

				uiCol.Layout.Grid.ColumnChooser_SetHidden(uiCol, Not newButtonState)
			ElseIf TypeOf wrappedValue Is UltraGridBand Then

				Dim uiBand As UltraGridBand = CType(wrappedValue, UltraGridBand)
				uiBand.Layout.Grid.ColumnChooser_SetHidden(uiBand, Not newButtonState)
			End If


			' Edit mode is left before the refresh so the cell shows the value InitializeRow reads
			' back from the source object.
			If cell.IsInEditMode Then
				cell.ExitEditMode()
			End If

			' Use the Rows' Refresh method so the Activation change gets reflected in a less
			' expensive manner.
			'
			cell.Layout.Rows.Refresh(RefreshRow.FireInitializeRow)
		End If
	End Sub

	''' <summary>
	''' Edits made through the check box editor arrive here and go through the same toggle path as
	''' clicks and the Space key.
	''' </summary>
	Private Sub displayGrid_CellChange(ByVal sender As Object, ByVal e As CellEventArgs)
		Me.ToggleVisibleCellCheckState(e.Cell)
	End Sub

	''' <summary>
	''' Plain Space (no Ctrl or Alt) toggles the active row's Visible cell when nothing is being
	''' edited; Handled stops the grid from also processing the key.
	''' </summary>
	Private Sub displayGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		If System.Windows.Forms.Keys.Space = e.KeyCode AndAlso Not e.Control AndAlso Not e.Alt AndAlso Nothing IsNot Me._displayGrid Then
			Dim uiRow As UltraGridRow = Me._displayGrid.ActiveRow
			Dim uiCell As UltraGridCell = Me._displayGrid.ActiveCell

			If Nothing IsNot uiRow Then
				If uiCell Is Nothing OrElse Not uiCell.IsInEditMode Then
					Dim visibleCell As UltraGridCell = If(uiRow.Cells.Exists(VISIBLE_COLUMN), uiRow.Cells(VISIBLE_COLUMN), Nothing)

					' Cells that are hidden (root band rows, non-check-box styles) or cannot be
					' modified (disabled rows) are left alone.
					If visibleCell IsNot Nothing AndAlso visibleCell.CanBeModified AndAlso Not visibleCell.InternalHidden Then
						Me.ToggleVisibleCellCheckState(visibleCell)
						e.Handled = True
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Finds the cell under the mouse by walking from the element at the pointer up to its cell
	''' element. It toggles only Visible cells that are not in edit mode, since edit-mode changes
	''' already come through CellChange.
	''' </summary>
	Private Sub displayGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If Nothing Is Me.DisplayGrid OrElse Nothing Is Me.DisplayGrid.DisplayLayout Then Return

		Dim point As Point = Me.DisplayGrid.PointToClient(Control.MousePosition)

		' Get the cell that the mouse was clicked on
		Dim mouseClickedElement As UIElement = Me.DisplayGrid.DisplayLayout.UIElement
		mouseClickedElement = mouseClickedElement?.ElementFromPoint(point)
		mouseClickedElement = mouseClickedElement?.GetAncestor(GetType(CellUIElementBase))

		Dim cell As UltraGridCell = If(mouseClickedElement IsNot Nothing, CType(mouseClickedElement.GetContext(GetType(UltraGridCell)), UltraGridCell), Nothing)

		If cell IsNot Nothing AndAlso VISIBLE_COLUMN = cell.Column.Key AndAlso Not cell.IsInEditMode AndAlso cell.CanBeModified Then
			' Only toggle when the clicked element is enabled.
			If mouseClickedElement Is Nothing OrElse mouseClickedElement.Enabled Then
				Me.ToggleVisibleCellCheckState(cell)
			End If
		End If
	End Sub

	''' <summary>
	''' The "all bands" entry wraps the Bands collection rather than a band, so TryCast yields
	''' Nothing and all bands are shown; the CurrentBand setter then schedules the rebuild.
	''' </summary>
	Private Sub comboBoxBandSelector_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
		Dim bandHolder As ColumnBandHolder = TryCast(Me.comboBoxBandSelector.SelectedItem, ColumnBandHolder)
		Me.CurrentBand = If(bandHolder IsNot Nothing, TryCast(bandHolder.Value, UltraGridBand), Nothing)
	End Sub

	#End Region

	#Region "Private methods"
	''' <summary>
	''' Copies the look of the source grid onto the display grid: themes, a clone of the layout
	''' appearance and the header style. The flag is cleared only in the sync branch, so with
	''' syncing off VerifyInitialized keeps calling this, and each call then only copies Text.
	''' </summary>
	Friend Sub InitializeAppearancesFromSourceGrid()
		Dim layout As UltraGridLayout = Me.DisplayGrid.DisplayLayout
		Dim sourceGridLayout As UltraGridLayout = If(Me.SourceGrid IsNot Nothing, Me.SourceGrid.DisplayLayout, Nothing)

		' Both layouts must exist and be alive; otherwise nothing is copied and the flag stays set
		' for a later call.
		If layout Is Nothing OrElse sourceGridLayout Is Nothing OrElse layout.Disposed OrElse sourceGridLayout.Disposed Then Return

		' Sync the look of the column chooser with the source grid if the SyncLookWithSourceGrid option is
		' set to true.
		'
		If Me.SyncLookWithSourceGrid Then

			' Set display grid's UseOsThemes to that of the source grid.
			layout.Grid.UseOsThemes = Me.SourceGrid.UseOsThemes

			' Set the same appearance as the source grid's display layout.
			'
			layout.Appearance = CType(sourceGridLayout.Appearance.Clone(), AppearanceBase)

			' Set header style
			layout.Override.HeaderStyle = sourceGridLayout.Override.HeaderStyle

			Me.needsToApplySourceGridAppearances = False
		End If

		' Set the column chooser's text to the source grid's text.
		'
		Me.DisplayGrid.Text = Me.SourceGrid.Text
	End Sub

	#Region "Layout Initialization system"
	''' <summary>
	''' Applies the fixed column-chooser settings once from the constructor: no caption, expansion
	''' indicators or row selectors, a single scroll region each way, no selection, row-select on
	''' click, and auto-fixed row heights. It then trims the keyboard mappings.
	''' </summary>
	Private Sub InitializeDisplayGrid()
		Dim displayGridLayout As UltraGridLayout = Me.DisplayGrid.DisplayLayout
		If displayGridLayout Is Nothing OrElse displayGridLayout.Disposed Then Return

		' Set the display grid's properties so it looks like a column chooser.
		displayGridLayout.CaptionVisible = DefaultableBoolean.False

		displayGridLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
		displayGridLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never
		displayGridLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select
		displayGridLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
		displayGridLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
		displayGridLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		displayGridLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		displayGridLayout.Override.AllowColMoving = AllowColMoving.NotAllowed
		displayGridLayout.Override.AllowColSizing = AllowColSizing.None
		displayGridLayout.Override.AllowRowLayoutCellSizing = RowLayoutSizing.None
		displayGridLayout.Override.AllowRowLayoutLabelSizing = RowLayoutSizing.None
		displayGridLayout.Override.RowSizing = RowSizing.AutoFixed
		displayGridLayout.Override.CellPadding = 2
		displayGridLayout.MaxColScrollRegions = 1
		displayGridLayout.MaxRowScrollRegions = 1
		displayGridLayout.Override.SelectTypeCol = SelectType.None
		displayGridLayout.Override.SelectTypeRow = SelectType.None
		displayGridLayout.Override.SelectTypeCell = SelectType.None
		displayGridLayout.Override.CellClickAction = CellClickAction.RowSelect

		Me.SetupKeyActionMappings()
	End Sub

	''' <summary>
	''' Linear search for the first mapping with both the given action and key; Nothing when none
	''' matches.
	''' </summary>
	Private Function FindKeyActionMapping(ByVal mappings As GridKeyActionMappings, ByVal action As UltraGridAction, ByVal key As System.Windows.Forms.Keys) As GridKeyActionMapping
		For Each mapping As GridKeyActionMapping In mappings
			If action = mapping.ActionCode AndAlso key = mapping.KeyCode Then
				Return mapping
			End If
		Next mapping

		Return Nothing
	End Function

	''' <summary>
	''' Keeps only mappings whose action is one of the four row-navigation actions or whose key is
	''' Tab, then copies the Tab-based previous/next row mappings onto Up and Down. For example, a
	''' Tab/NextRowByTab mapping yields a Down mapping with the same state masks that is rejected
	''' when Alt, Shift or Ctrl is held.
	''' </summary>
	Private Sub SetupKeyActionMappings()
		If Nothing Is Me.DisplayGrid OrElse Me.DisplayGrid.IsDisposed Then Return

		Dim mappings As GridKeyActionMappings = Me.DisplayGrid.KeyActionMappings

		Dim allowedActions As UltraGridAction() = New UltraGridAction() {UltraGridAction.NextRowByTab, UltraGridAction.PrevRowByTab, UltraGridAction.FirstRowInGrid, UltraGridAction.LastRowInGrid}
		Dim allowedKeys As System.Windows.Forms.Keys() = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Tab}

		' Iterating backwards lets Remove(i) run without shifting the indexes still to be visited.
		For i As Integer = mappings.Count - 1 To 0 Step -1
			Dim mapping As GridKeyActionMapping = mappings(i)

			' A mapping is removed only when neither its action nor its key is in the allowed
			' lists.
			If -1 = Array.IndexOf(allowedActions, mapping.ActionCode) AndAlso -1 = Array.IndexOf(allowedKeys, mapping.KeyCode) Then mappings.Remove(i)
		Next i

		Dim prevRowMapping As GridKeyActionMapping = Me.FindKeyActionMapping(mappings, UltraGridAction.PrevRowByTab, System.Windows.Forms.Keys.Tab)

		If Nothing IsNot prevRowMapping Then
			mappings.Add(New GridKeyActionMapping(System.Windows.Forms.Keys.Up, prevRowMapping.ActionCode, prevRowMapping.StateDisallowed, prevRowMapping.StateRequired, SpecialKeys.Alt Or SpecialKeys.Shift Or SpecialKeys.Ctrl, SpecialKeys.None))
		End If

		Dim nextRowMapping As GridKeyActionMapping = Me.FindKeyActionMapping(mappings, UltraGridAction.NextRowByTab, System.Windows.Forms.Keys.Tab)

		If Nothing IsNot nextRowMapping Then
			mappings.Add(New GridKeyActionMapping(System.Windows.Forms.Keys.Down, nextRowMapping.ActionCode, nextRowMapping.StateDisallowed, nextRowMapping.StateRequired, SpecialKeys.Alt Or SpecialKeys.Shift Or SpecialKeys.Ctrl, SpecialKeys.None))
		End If
	End Sub

	''' <summary>
	''' Styles each display band after binding. Each band uses row-layout mode with labels beside
	''' cell data, no band header, zero indentation for the root, and the header style of the
	''' same-keyed source band. The Visible check box sits at the left and the Value text fills the
	''' remaining width.
	''' </summary>
	Private Sub InitializeDisplayGridLayout()
		Dim displayGridLayout As UltraGridLayout = Me.DisplayGrid.DisplayLayout
		Dim sourceGridLayout As UltraGridLayout = If(Me.SourceGrid IsNot Nothing, Me.SourceGrid.DisplayLayout, Nothing)
		If displayGridLayout Is Nothing OrElse sourceGridLayout Is Nothing OrElse displayGridLayout.Disposed OrElse sourceGridLayout.Disposed Then Return

		InitializeAppearancesFromSourceGrid()

		For Each uiBand As UltraGridBand In displayGridLayout.Bands
			' Initialize band properties.
			uiBand.HeaderVisible = False
			uiBand.UseRowLayout = True
			uiBand.RowLayoutLabelStyle = RowLayoutLabelStyle.WithCellData

			If uiBand.IsRootBand Then
				uiBand.Indentation = 0
			End If

			' Set style of header.
			Dim sourceGridBand As UltraGridBand = If(sourceGridLayout.Bands.Exists(uiBand.Key), sourceGridLayout.Bands(uiBand.Key), Nothing)

			If sourceGridBand IsNot Nothing Then uiBand.Override.HeaderStyle = sourceGridBand.Override.HeaderStyle

			Dim uiColumn As UltraGridColumn
			For Each uiColumn In uiBand.Columns
				If VALUE_COLUMN <> uiColumn.Key Then
					' If the style is set to all columns with checkboxes, then hide everything
					' but the check boxes column.
					If ColumnChooserStyle.AllColumnsWithCheckBoxes <> Me.Style AndAlso ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes <> Me.Style OrElse VISIBLE_COLUMN <> uiColumn.Key Then uiColumn.Hidden = True
				End If

				If VISIBLE_COLUMN = uiColumn.Key Then
					uiColumn.Header.VisiblePosition = 0
					uiColumn.RowLayoutColumnInfo.LabelPosition = LabelPosition.None
					uiColumn.RowLayoutColumnInfo.OriginX = 0
					' The check box takes grid columns 0–1, and Value starts at column 2 with
					' WeightX 1, so it absorbs extra width when AutoFitStyle resizes columns.
					uiColumn.RowLayoutColumnInfo.SpanX = 2
				ElseIf VALUE_COLUMN = uiColumn.Key Then
					uiBand.RowLayoutLabelPosition = LabelPosition.None
					uiColumn.RowLayoutColumnInfo.OriginX = 2
					uiColumn.RowLayoutColumnInfo.SpanX = 0
					uiColumn.RowLayoutColumnInfo.WeightX = 1.0F
					' Value is not a tab stop, so Tab moves between check boxes through the kept
					' NextRowByTab/PrevRowByTab mappings.
					uiColumn.TabStop = False
				End If
			Next uiColumn
		Next
	End Sub

	' Returns true if any bands in the specified collection is a descendant of the other band.
	'
	Private Function HasNonExcludedDescendantBand(ByVal bands() As UltraGridBand, ByVal parentBand As UltraGridBand) As Boolean
		' A band with no choosable columns of its own still needs a table when a descendant has
		' some, so that the descendant's table has a parent to relate to.
		For Each band As UltraGridBand In bands
			If band.IsDescendantOfBand(parentBand) Then
				Return True
			End If
		Next band
		Return False
	End Function

	''' <summary>
	''' DataSet table names must be unique, so a numeric suffix is appended. For example, with
	''' "Orders" and "Orders1" present, the result is "Orders2".
	''' </summary>
	Private Function GetUniqueTableName(ByVal ds As DataSet, ByVal baseName As String) As String
		If Not ds.Tables.Contains(baseName) Then
			Return baseName
		End If

		Dim counter As Integer = 1
		While ds.Tables.Contains(baseName & counter)
			counter += 1
		End While

		Return baseName & counter
	End Function

	''' <summary>
	''' Same scheme as GetUniqueTableName but for relation names, which must also be unique within
	''' the DataSet.
	''' </summary>
	Private Function GetUniqueRelationName(ByVal ds As DataSet, ByVal baseName As String) As String
		If Not ds.Relations.Contains(baseName) Then
			Return baseName
		End If

		Dim counter As Integer = 1
		While ds.Relations.Contains(baseName & counter)
			counter += 1
		End While

		Return baseName & counter
	End Function

	''' <summary>
	''' Adds the table for one band and, when recursive, for its child bands, each related to its
	''' parent table.
	''' </summary>
	Private Sub CreateColumnChooserGridDataStructureHelper(ByVal dataSet As DataSet, ByVal parentTable As DataTable, ByVal band As UltraGridBand, ByVal recursive As Boolean, ByVal uniqueKeyValueCounter As Integer, ByVal nonExcludedBands() As UltraGridBand)
		' Bands with no choosable columns and no choosable descendant are skipped with their whole
		' subtree.
		If Array.IndexOf(nonExcludedBands, band) < 0 AndAlso Not HasNonExcludedDescendantBand(nonExcludedBands, band) Then Return

		' A row for the band itself is added only when the source layout has several bands, and
		' either all bands are shown or the style includes child-band check boxes.
		Dim addBandRow As Boolean = band.Layout.Bands.Count > 1 AndAlso (recursive OrElse _
			ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes = Me.Style)

		Dim tableName As String = Me.GetUniqueTableName(dataSet, band.Key)

		' uniqueKeyValueCounter is ByRef in CreateTableFromBand, so after this call it holds the
		' last key2 written to this table.
		Dim table As DataTable = Me.CreateTableFromBand(tableName, band, uniqueKeyValueCounter, addBandRow, nonExcludedBands)

		dataSet.Tables.Add(table)

		If parentTable IsNot Nothing Then
			Dim relationName As String = Me.GetUniqueRelationName(dataSet, band.Key)
			' The parent's key2 is related to the child's key1 without constraints. The child's
			' key1 is the counter value after the parent's rows, so child rows nest under the
			' parent row added last. For example, parent rows with key2 2 to 5 give a child key1
			' of 5.
			dataSet.Relations.Add(relationName, parentTable.Columns("key2"), table.Columns("key1"), False)
		End If

		' Children are found by scanning every source band for ParentBand identity. The counter is
		' passed ByVal, so sibling child bands all start from the same value.
		If recursive Then
			' run through all child bands and call the create child bands method.
			'
			For Each uiBand As UltraGridBand In Me.SourceGrid.DisplayLayout.Bands
				If uiBand.ParentBand Is band Then
					Me.CreateColumnChooserGridDataStructureHelper(dataSet, table, uiBand, recursive, uniqueKeyValueCounter, nonExcludedBands)
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Builds a table of key1, key2, Value and Visible for one band. All rows share key1, and key2
	''' increments per row. For example, starting at 1 with a band row and two columns under a
	''' check-box style, the rows are (1,2,band), (1,3,colA), (1,4,colB), and the counter ends at 4.
	''' </summary>
	Private Function CreateTableFromBand(ByVal tableName As String, ByVal band As UltraGridBand, ByRef uniqueKeyValueCounter As Integer, ByVal addBandRow As Boolean, ByVal nonExcludedBands() As UltraGridBand) As DataTable
		Dim table As New DataTable(tableName)

		table.Columns.Add("key1", GetType(String))
		table.Columns.Add("key2", GetType(String))
		table.Columns.Add(VALUE_COLUMN, GetType(Object))
		table.Columns.Add(VISIBLE_COLUMN, GetType(Boolean))

		Dim keyValue1 As Integer = uniqueKeyValueCounter

		If addBandRow Then
			uniqueKeyValueCounter += 1
			' Only three values are supplied, so Visible stays DBNull until InitializeRow fills
			' it; the integer keys are converted to the String column type by the DataTable.
			table.Rows.Add(New Object() {keyValue1, uniqueKeyValueCounter, New ColumnBandHolder(band)})
		End If

		' Determine whether to add the columns from the current display band into the
		' column chooser super grid datasource.
		If System.Array.IndexOf(nonExcludedBands, band) >= 0 Then
			' Columns are added only for bands in nonExcludedBands; a band present only as an
			' ancestor contributes its band row alone.
			Dim columns As UltraGridColumn() = Me.GetNonExcludedColumns(band)

			Me.SortColumnsByDisplayOrder(columns)

			' run through all the columns in the current display band and add a row
			' for each into the column chooser super grid datasource.
			'
			For Each uiCol As UltraGridColumn In columns
				' Ignore chaptered columns.
				If Not uiCol.IsChaptered Then
					' Under the check-box styles every choosable column gets a row; under any
					' other style only currently hidden columns are listed.
					If uiCol.Hidden OrElse ColumnChooserStyle.AllColumnsWithCheckBoxes = Me.Style OrElse ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes = Me.Style Then
						uniqueKeyValueCounter += 1
						table.Rows.Add(New Object() {keyValue1, uniqueKeyValueCounter, New ColumnBandHolder(uiCol)})
					End If
				End If
			Next uiCol
		End If

		Return table
	End Function

	''' <summary>
	''' Builds a fresh DataSet from the source grid and binds it, replacing whatever the display
	''' grid showed before.
	''' </summary>
	Friend Sub CreateColumnChooserGridDataStructure()
		Dim dataSet As New DataSet()

		Dim nonExcludedBands As UltraGridBand() = Me.GetNonExcludedBands()

		' Within the column chooser, what bands do we show? Without a current band,
		' show all the bands starting from the root band. Otherwise show the current band only.
		'
		Dim showBand As UltraGridBand = Me.CurrentBand
		' Without a current band, the build starts at Bands(0) and recurses through all bands.
		' With a current band, only that band's table is built, and it gets a band row only under
		' the child-band check-box style when several bands exist.
		Me.CreateColumnChooserGridDataStructureHelper(dataSet, Nothing, If(showBand IsNot Nothing, showBand, Me.SourceGrid.DisplayLayout.Bands(0)), Nothing Is showBand, 1, nonExcludedBands)

		Me.DisplayGrid.SetDataBinding(dataSet, Nothing)
	End Sub

	''' <summary>
	''' Sorts the array in place. Alphabetical and SameAsGrid pick a comparer, and any other value
	''' keeps the band's Columns order.
	''' </summary>
	Private Sub SortColumnsByDisplayOrder(ByVal columns As UltraGridColumn())
		' Handle sort.
		Dim sortComparer As IComparer = Nothing

		Select Case Me.ColumnDisplayOrder
			Case Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.Alphabetical
				sortComparer = New GridUtils.AlphabeticalComparer()
			Case Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.SameAsGrid
				sortComparer = New UltraGridBand.ColumnVisiblePositionComparer()
			Case Else
		End Select

		If sortComparer IsNot Nothing Then Array.Sort(columns, sortComparer)
	End Sub

	''' <summary>
	''' Performs deferred work: a full rebuild when flagged, then an appearance copy when flagged.
	''' The flag is cleared before Initialize, so a flag set again during Initialize (for example by
	''' the CurrentBand setter) survives to the next call.
	''' </summary>
	Friend Sub VerifyInitialized()
		If Me.needsReinitialization Then
			Me.needsReinitialization = False

			' A disposed source grid is cleared through the setter, which unhooks it before
			' Initialize runs.
			If Nothing IsNot Me.SourceGrid AndAlso Me.SourceGrid.IsDisposed Then Me.SourceGrid = Nothing

			' initialize the columnChooser with the current source grid
			'
			Me.Initialize()
		End If

		If Me.needsToApplySourceGridAppearances Then Me.InitializeAppearancesFromSourceGrid()
	End Sub

	''' <summary>
	''' Returns True as soon as the first column is found not to be Nothing, and False for a band
	''' with no columns.
	''' </summary>
	Private Function DoesBandHaveChoosableColumns(ByVal band As UltraGridBand) As Boolean
		For Each col As UltraGridColumn In band.Columns
			Return Not Nothing Is col
		Next col
		Return False
	End Function

	Private Sub ClearBandsCombobox()
		If Nothing IsNot Me.comboBoxBandSelector Then Me.comboBoxBandSelector.Items.Clear()
	End Sub

	''' <summary>
	''' Refills the band selector. It has an optional "all bands" entry with localized text,
	''' followed by the choosable bands sorted by caption. The current band is reselected if
	''' present, otherwise the all entry, or Nothing when there is no all entry.
	''' </summary>
	Private Sub LoadBandsCombobox(ByVal addAllEntry As Boolean)
		Me.ClearBandsCombobox()

		If Nothing IsNot Me.SourceGrid AndAlso Nothing IsNot Me.comboBoxBandSelector Then
			' Load the combo with the available bands.
			'
			Dim allEntry As ColumnBandHolder = Nothing
			If addAllEntry Then
				allEntry = New ColumnBandHolder(Me.SourceGrid.DisplayLayout.Bands, SR.GetString("ColumnChooserAllBandsItem"))
				Me.comboBoxBandSelector.Items.Add(allEntry)
			End If

			Dim arr As New ArrayList()

			For Each band As UltraGridBand In Me.GetNonExcludedBands()
				arr.Add(New ColumnBandHolder(band))
			Next band

			' ArrayList.Sort uses ColumnBandHolder.CompareTo, so bands are ordered by caption,
			' case-insensitively, under the current culture.
			arr.Sort()

			Me.comboBoxBandSelector.Items.AddRange(DirectCast(arr.ToArray(GetType(Object)), Object()))

			' Set the selection to the selected band.
			'
			Dim newSelectedItem As Object = allEntry
			If Nothing IsNot Me.CurrentBand Then
				Dim currentBandHolder As New ColumnBandHolder(Me.CurrentBand)
				' A new holder is found in the items because Equals compares the wrapped band by
				' reference.
				If Me.comboBoxBandSelector.Items.Contains(currentBandHolder) Then newSelectedItem = currentBandHolder
			End If
			Me.comboBoxBandSelector.SelectedItem = newSelectedItem
		End If
	End Sub

	''' <summary>
	''' Chaptered columns and those whose resolved ExcludeFromColumnChooser is True are dropped; the
	''' rest keep the band's Columns order.
	''' </summary>
	Private Function GetNonExcludedColumns(ByVal band As UltraGridBand) As UltraGridColumn()
		Dim columnsArr As New ArrayList()

		For Each col As UltraGridColumn In band.Columns
			If Not col.IsChaptered AndAlso Not Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True] = col.ExcludeFromColumnChooserResolved Then columnsArr.Add(col)
		Next col

		Return DirectCast(columnsArr.ToArray(GetType(UltraGridColumn)), UltraGridColumn())
	End Function

	''' <summary>
	''' A band qualifies only if GetNonExcludedColumns returns at least one column; the result is
	''' empty when there is no source grid or layout.
	''' </summary>
	Private Function GetNonExcludedBands() As UltraGridBand()
		Dim list As New ArrayList()

		' Get a list of the bands that are to be displayed in the column chooser.
		'
		If Me.SourceGrid IsNot Nothing AndAlso Me.SourceGrid.DisplayLayout IsNot Nothing Then
			For Each band As UltraGridBand In Me.SourceGrid.DisplayLayout.Bands
				Dim columns As UltraGridColumn() = Me.GetNonExcludedColumns(band)

				If columns IsNot Nothing AndAlso columns.Length > 0 Then list.Add(band)
			Next band
		End If

		Return DirectCast(list.ToArray(GetType(UltraGridBand)), UltraGridBand())
	End Function

	''' <summary>
	''' Full rebuild. It hooks the source grid, clears the old binding, refills the selector,
	''' resolves CurrentBand from MultipleBandSupport, builds the DataSet and expands every row.
	''' </summary>
	Private Sub Initialize()
		' hook into the sourcegrid's events
		'
		Me.ReHookIntoSourceGrid()

		' Unbinding first leaves the display grid empty when there is no source grid.
		Me.DisplayGrid.SetDataBinding(Nothing, Nothing)

		If Nothing IsNot Me.SourceGrid Then
			Me.LoadBandsCombobox(True)

			Dim nonExcludedBands As UltraGridBand() = Me.GetNonExcludedBands()
			Dim bandSupport As MultipleBandSupport = Me.MultipleBandSupport

			' A single-band view, or at most one choosable band, forces single-band behaviour and
			' picks the first choosable band, or Nothing when there are none.
			If Not Me.SourceGrid.DisplayLayout.ViewStyleImpl.IsMultiBandDisplay OrElse nonExcludedBands.Length <= 1 Then
				bandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.SingleBandOnly

				Me.CurrentBand = If(nonExcludedBands.Length > 0, nonExcludedBands(0), Nothing)
			End If

			' The selector is visible only under ShowBandSelectionUI. For example, a multi-band
			' view with three choosable bands keeps the combo, and the all entry selects every
			' band.
			If Nothing IsNot Me.comboBoxBandSelector Then Me.comboBoxBandSelector.Visible = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI = bandSupport

			' DisplayColumnsFromAllBands clears CurrentBand, so the build starts at the root and
			' recurses.
			If Infragistics.Win.UltraWinGrid.MultipleBandSupport.DisplayColumnsFromAllBands = bandSupport AndAlso nonExcludedBands.Length > 1 Then Me.CurrentBand = Nothing
			' SingleBandOnly never builds from the root: when no band is chosen yet, the first
			' choosable band is used.
			If Infragistics.Win.UltraWinGrid.MultipleBandSupport.SingleBandOnly = bandSupport AndAlso Nothing Is Me.CurrentBand AndAlso nonExcludedBands.Length >= 1 Then
				Me.CurrentBand = nonExcludedBands(0)
			End If

			' initialize the column chooser grid
			'
			Me.CreateColumnChooserGridDataStructure()

			' expand all (we've set the style to scrollable, so we'll have scroll
			' bars if there are too many)
			'
			Me.DisplayGrid.Rows.ExpandAll(True)

		End If
	End Sub

	''' <summary>
	''' A rebuild also needs the appearances reapplied, so both flags are set.
	''' </summary>
	Friend Sub SetNeedsReinitialization()
		Me.needsReinitialization = True

		Me.SetNeedsToApplySourceGridAppearances()
	End Sub

	''' <summary>
	''' Flags the appearance copy and requests a repaint; the dirtying step is skipped while the
	''' layout has no UI element.
	''' </summary>
	Private Sub SetNeedsToApplySourceGridAppearances()
		needsToApplySourceGridAppearances = True

		If Me.DisplayGrid IsNot Nothing AndAlso Me.DisplayGrid.DisplayLayout IsNot Nothing AndAlso Me.DisplayGrid.DisplayLayout.HasUIElement Then _
			CType(Me.DisplayGrid.DisplayLayout.UIElement, UIElement).DirtyChildElements()
	End Sub

	#End Region

	#Region "Drag drop methods"
	Friend Sub OnDragStart()
	End Sub

	''' <summary>
	''' While the source grid holds mouse capture (a drag from it), the control draws as active
	''' whenever the screen point converted to client coordinates lies inside it.
	''' </summary>
	Friend Sub OnDragMove(ByVal mouseLocInScreen As System.Drawing.Point)
		If Me.IsDraggingFromSourceGrid Then
			Dim mouseLocInThis As Point = Me.PointToClient(mouseLocInScreen)

			DrawAsActiveHelper((Me.ClientRectangle).Contains(mouseLocInThis))
		End If
	End Sub

	<EditorBrowsable(EditorBrowsableState.Advanced), Browsable(False)> _
	Public ReadOnly Property IsDraggingFromThisColumnChooser() As Boolean
		Get
			' Capture on the display grid means a mouse operation started inside this control.
			Return Me.DisplayGrid.Capture
		End Get
	End Property

	Friend ReadOnly Property IsDraggingFromSourceGrid() As Boolean
		Get
			Return (Me.SourceGrid IsNot Nothing) AndAlso Me.SourceGrid.Capture
		End Get
	End Property

	''' <summary>
	''' Repaints only when the state actually changes, so repeated drag-move calls with the same
	''' result cost nothing.
	''' </summary>
	Friend Sub DrawAsActiveHelper(ByVal active As Boolean)
		If Me.drawAsActive <> active Then
			Me.drawAsActive = active

			If Me.DisplayGrid IsNot Nothing Then _
				CType(Me.DisplayGrid.DisplayLayout.UIElement, UIElement).DirtyChildElements()
		End If
	End Sub

	''' <summary>
	''' Ending a drag always drops the active look.
	''' </summary>
	Friend Sub OnDragEnd()
		Me.DrawAsActiveHelper(False)
	End Sub
	#End Region

	#End Region

	#Region "Internal members"

	#Region "properties"

	''' <summary>
	''' Unhooks the old grid before switching; the rebuild is deferred to VerifyInitialized.
	''' Assigning the same grid is a no-op.
	''' </summary>
	<DefaultValue(CType(Nothing, String)), TypeConverter(GetType(ColumnChooserSourceGridFilter))> _
	Public Property SourceGrid() As UltraGridBase
		Get
			Return Me._sourceGrid
		End Get
		Set(ByVal value As UltraGridBase)
			If Me._sourceGrid IsNot value Then
				Me.UnhookFromSourceGrid()

				Me._sourceGrid = value
				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
	Public ReadOnly Property DisplayLayout() As UltraGridLayout
		Get
			Return Me.DisplayGrid.DisplayLayout
		End Get
	End Property

	''' <summary>
	''' Nothing means all bands. A non-null band must belong to SourceGrid, otherwise
	''' ArgumentException is thrown before any state changes. A change also updates the serialized
	''' key and schedules a rebuild.
	''' </summary>
	<DefaultValue(CType(Nothing, String)), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public Property CurrentBand() As UltraGridBand
		Get
			Return Me._currentBand
		End Get
		Set(ByVal value As UltraGridBand)
			If value IsNot Me._currentBand Then
				If value IsNot Nothing AndAlso value.Layout.Grid IsNot Me.SourceGrid Then Throw New ArgumentException("CurrentBand must be a valid band from the SourceGrid.", "CurrentBand")

				Me._currentBand = value
				Me._serializedCurrentBandKey = If(Me._currentBand IsNot Nothing, Me._currentBand.Key, Nothing)

				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
	Public Property SerializedCurrentBandKey() As String
		Get
			Return Me._serializedCurrentBandKey
		End Get
		Set(ByVal value As String)
			' Only the key is stored; no band is looked up or assigned here.
			Me._serializedCurrentBandKey = value
		End Set
	End Property

	''' <summary>
	''' Setting the same value does nothing. A new value is validated by GridUtils.ValidateEnum
	''' before it is stored, and then a rebuild is scheduled.
	''' </summary>
	Public Property MultipleBandSupport() As MultipleBandSupport
		Get
			Return Me._multipleBandSupport
		End Get
		Set(ByVal value As MultipleBandSupport)
			If value <> Me._multipleBandSupport Then
				GridUtils.ValidateEnum(GetType(MultipleBandSupport), value)

				Me._multipleBandSupport = value

				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	Public Property Style() As ColumnChooserStyle
		Get
			Return Me._style
		End Get
		Set(ByVal value As ColumnChooserStyle)
			If value <> Me._style Then
				GridUtils.ValidateEnum(GetType(ColumnChooserStyle), value)

				Me._style = value

				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	Public Property SyncLookWithSourceGrid() As Boolean
		Get
			Return Me._syncLookWithSourceGrid
		End Get
		Set(ByVal value As Boolean)
			If value <> Me._syncLookWithSourceGrid Then
				Me._syncLookWithSourceGrid = value

				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	''' <summary>
	''' Returns the column or band wrapped by the active row's Value cell, or Nothing when there is
	''' no active row.
	''' </summary>
	Public ReadOnly Property CurrentSelectedItem() As Object
		Get
			Dim selectedItem As Object = Nothing

			If Me.DisplayGrid IsNot Nothing AndAlso Me.DisplayGrid IsNot Nothing Then
				Dim activeRow As UltraGridRow = Me.DisplayGrid.ActiveRow

				If activeRow IsNot Nothing AndAlso activeRow.Cells.Exists(VALUE_COLUMN) Then selectedItem = ColumnBandHolder.GetWrappedValue(activeRow.Cells(VALUE_COLUMN))
			End If

			Return selectedItem
		End Get
	End Property

	''' <summary>
	''' Pass-through to the display grid; reads give Nothing when there is no display grid.
	''' </summary>
	Public Property StyleLibraryName() As String
		Get
			Return If(Me.DisplayGrid Is Nothing, Nothing, Me.DisplayGrid.StyleLibraryName)
		End Get
		Set(ByVal value As String)
			If Me.DisplayGrid IsNot Nothing Then Me.DisplayGrid.StyleLibraryName = value
		End Set
	End Property
	Public Property StyleSetName() As String
		Get
			Return If(Me.DisplayGrid Is Nothing, Nothing, Me.DisplayGrid.StyleSetName)
		End Get
		Set(ByVal value As String)
			If Me.DisplayGrid IsNot Nothing Then Me.DisplayGrid.StyleSetName = value
		End Set
	End Property

	Public Property ColumnDisplayOrder() As ColumnDisplayOrder
		Get
			Return Me._columnDisplayOrder
		End Get
		Set(ByVal value As ColumnDisplayOrder)
			If Me._columnDisplayOrder <> value Then
				Me._columnDisplayOrder = value
				Me.SetNeedsReinitialization()
			End If
		End Set
	End Property

	Friend ReadOnly Property DisplayGrid() As UltraGrid
		Get
			Return _displayGrid
		End Get
	End Property
	#End Region

	#Region "GetIdealSize method"

	''' <summary>
	''' Returns the clamped size; see the overload.
	''' </summary>
	Public Function GetIdealSize() As Size
		Return Me.GetIdealSize(False)
	End Function

	''' <summary>
	''' Measures the display grid's content. Columns are auto-sized with auto-fit off. Width is the
	''' widest band's pre-row-area origin plus extent. Height is the sum of row heights plus
	''' inter-band spacing, plus the combo when shown. The layout is restored from a clone
	''' afterwards.
	''' </summary>
	Public Function GetIdealSize(ByVal actualRequiredSize As Boolean) As Size
		Me.VerifyInitialized()

		' Both start at 160×240, which is returned unchanged when there is no source grid.
		Dim minSize As Size = New Size(160, 240)
		Dim maxSize As Size = New Size(160, 240)

		If Nothing IsNot Me.SourceGrid Then
			Dim layout As UltraGridLayout = Me.DisplayGrid.DisplayLayout
			' The clone lets CopyFrom undo the auto-fit and column-width changes made while
			' measuring.
			Dim originalLayout As UltraGridLayout = layout.Clone()

			layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None

			' figure out how wide we need the control to be
			'
			Dim totalWidth As Integer = 0
			For Each band As UltraGridBand In layout.Bands
				For Each uiCol As UltraGridColumn In band.Columns
					If Not uiCol.IsChaptered Then uiCol.PerformAutoResizeHelper(Nothing, 0, True, False, True)
				Next uiCol
			Next band
			layout.ColScrollRegions.InitializeMetrics()

			For Each band As UltraGridBand In layout.Bands
				Dim bandWidth As Integer = band.GetOrigin(BandOrigin.PreRowArea) + band.GetExtent(BandOrigin.PreRowArea)

				totalWidth = System.Math.Max(totalWidth, bandWidth)
			Next band


			' figure out how tall we need the control to be
			' (add a little bit extra to allow for the scroll bars!)
			'
			Dim totalHeight As Integer = 0
			Dim lastBand As UltraGridBand = Nothing

			Dim rowEnumerator As New Infragistics.Win.UltraWinGrid.RowsEnumerator(layout.Rows, Nothing)
			While rowEnumerator.MoveNext()
				Dim row As UltraGridRow = rowEnumerator.Current
				totalHeight += row.TotalHeight

				' Spacing is added each time consecutive rows change band. For example, rows from
				' bands A, A, B add one InterBandSpacing.
				If Nothing IsNot lastBand AndAlso lastBand IsNot row.Band Then totalHeight += row.Band.Layout.InterBandSpacing

				lastBand = row.Band
			End While

			If Me.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI Then totalHeight += Me.comboBoxBandSelector.Height

			' The same eight-pixel margin is applied to both width and height.
			Const vertMargin As Integer = 2 * 4 ' 2 pixels, 4 borders

			maxSize.Height = vertMargin + totalHeight
			maxSize.Width = vertMargin + totalWidth + SystemInformation.VerticalScrollBarWidth

			' Unless the actual required size is asked for, keep the size within the
			' minimum size and the desktop work area.
			'
			If Not actualRequiredSize Then
				' The work area of the screen that shows the source grid's top-left pixel.
				Dim screenSize As Rectangle = UIElement.GetDeskTopWorkArea(Me.SourceGrid.RectangleToScreen(New System.Drawing.Rectangle(0, 0, 1, 1)))

				' For example, a measured 120×600 on a 1024×768 work area gives width 160 and
				' height 600. The last step then caps the height at 3 × 160 = 480.
				maxSize.Width = System.Math.Min(System.Math.Max(minSize.Width, maxSize.Width), screenSize.Width)
				maxSize.Height = System.Math.Min(System.Math.Max(minSize.Height, maxSize.Height), screenSize.Height)

				maxSize.Height = System.Math.Min(maxSize.Height, 3 * maxSize.Width)
			End If
			layout.CopyFrom(originalLayout)


		End If

		Return maxSize
	End Function

	#End Region

	#Region "Reset methods"

	''' <summary>
	''' Each Reset method assigns the default through the property, so a rebuild is scheduled only
	''' if the value actually changes.
	''' </summary>
	Public Sub ResetMultipleBandSupport()
		Me.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI
	End Sub
	Public Sub ResetColumnDisplayOrder()
		Me.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.Alphabetical
	End Sub
	Public Sub ResetStyle()
		Me.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes
	End Sub
	Public Sub ResetSyncLookWithSourceGrid()
		Me.SyncLookWithSourceGrid = True
	End Sub

	''' <summary>
	''' Finds the row wrapping the column, then that row's row element, then a header element inside
	''' it. Returns Nothing when no row wraps the column or no element is found.
	''' </summary>
	Public Function GetHeaderUIElement(ByVal column As UltraGridColumn) As UIElement
		Dim headerUIElement As UIElement = Nothing

		Dim cell As UltraGridCell = FindCellForColumn(DisplayGrid.Rows, column)

		If Not (cell Is Nothing) Then
			headerUIElement = DisplayGrid.DisplayLayout.UIElement

			If Not (headerUIElement Is Nothing) Then
				headerUIElement = headerUIElement.GetDescendant(GetType(RowUIElementBase), cell.Row)
			End If

			If Not (headerUIElement Is Nothing) Then
				headerUIElement = headerUIElement.GetDescendant(GetType(HeaderUIElement))
			End If
		End If

		Return headerUIElement
	End Function

	''' <summary>
	''' Depth-first search of the rows and their child-band rows, comparing the wrapped value with
	''' the column by reference.
	''' </summary>
	Private Function FindCellForColumn(ByVal rows As RowsCollection, ByVal column As UltraGridColumn) As UltraGridCell
		For Each row As UltraGridRow In rows
			Dim cell As UltraGridCell = row.Cells(VALUE_COLUMN)

			If column Is ColumnBandHolder.GetWrappedValue(cell) Then Return cell

			If row.ChildBands IsNot Nothing Then
				For Each cband As UltraGridChildBand In row.ChildBands
					cell = Me.FindCellForColumn(cband.Rows, column)

					If cell IsNot Nothing Then Return cell
				Next cband
			End If
		Next row

		Return Nothing
	End Function
	#End Region

	#End Region

	#Region "Should Serialize / Reset methods for properties"
	''' <summary>
	''' Only non-default values are written by the designer; the key is written when it is
	''' non-empty.
	''' </summary>
	Protected Function ShouldSerializeSerializedCurrentBandKey() As Boolean
		Return Me._serializedCurrentBandKey IsNot Nothing AndAlso Me._serializedCurrentBandKey.Length > 0
	End Function

	Protected Function ShouldSerializeMultipleBandSupport() As Boolean
		Return Not Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI = Me._multipleBandSupport
	End Function

	Protected Function ShouldSerializeColumnDisplayOrder() As Boolean
		Return Not Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.Alphabetical = Me._columnDisplayOrder
	End Function


	Protected Function ShouldSerializeStyle() As Boolean
		Return Not Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsAndChildBandsWithCheckBoxes = Me._style
	End Function

	Protected Function ShouldSerializeSyncLookWithSourceGrid() As Boolean
		Return Not _syncLookWithSourceGrid
	End Function
	#End Region

	#Region "Overrides"

	''' <summary>
	''' Size used when the control is created without an explicit size.
	''' </summary>
	Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
		Get
			Return New System.Drawing.Size(140, 160)
		End Get
	End Property

	''' <summary>
	''' Forces a layout pass once the control exists so the child controls are arranged.
	''' </summary>
	Protected Overrides Sub OnCreateControl()
		MyBase.OnCreateControl()

		Me.PerformLayout()
	End Sub

	#End Region


	<LocalizedCategory("LC_Design"), EditorBrowsable(EditorBrowsableState.Never), Editor(GetType(Infragistics.Shared.AboutDialogEditor), GetType(System.Drawing.Design.UITypeEditor)), LocalizedDescription("LD_UltraGrid_P_About"), DesignOnly(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ParenthesizePropertyName(True)> _
	Public ReadOnly Property About() As Object
		Get
			Return Nothing
		End Get
	End Property


	#Region "IUltraLicensedComponent Members"
	Private ReadOnly Property License() As Infragistics.Shared.UltraLicense Implements Infragistics.Shared.IUltraLicensedComponent.License
		Get
			Return Me._license
		End Get
	End Property
	#End Region

	#Region "ISupportInitialize Members"
	''' <summary>
	''' Forwards the initializing state to the display grid while the designer sets properties.
	''' </summary>
	Private Sub BeginInit() Implements ISupportInitialize.BeginInit
		If Nothing IsNot Me._displayGrid Then Me._displayGrid.InternalSetInitializing(True)
	End Sub

	Private Sub EndInit() Implements ISupportInitialize.EndInit
		If Nothing IsNot Me._displayGrid Then Me._displayGrid.InternalSetInitializing(False)
	End Sub
	#End Region

	#Region "ColumnBandHolder"
	''' <summary>
	''' Wraps a column, band or other value for display-grid cells and combo items. It provides
	''' caption text, ordering by caption, and equality by the wrapped object's identity.
	''' </summary>
	Friend Class ColumnBandHolder
		Implements IComparable

		Friend Sub New(ByVal val As Object)
			Me.New(val, Nothing)
		End Sub


		Private val As Object = Nothing
		Private text As String = Nothing
		Private _list As ArrayList = Nothing

		Friend Sub New(ByVal val As Object, ByVal text As String)
			Me.val = val
			Me.text = text
		End Sub

		''' <summary>
		''' Unwraps a holder; any other cell value is returned as is.
		''' </summary>
		Friend Shared Function GetWrappedValue(ByVal cell As UltraGridCell) As Object
			Dim wrappedValue As Object = cell.Value

			If TypeOf wrappedValue Is ColumnBandHolder Then wrappedValue = DirectCast(wrappedValue, ColumnBandHolder).Value

			Return wrappedValue
		End Function

		Public ReadOnly Property Value() As Object
			Get
				Return val
			End Get
		End Property

		Public ReadOnly Property List() As ArrayList
			Get
				' Created on first access.
				If _list Is Nothing Then _list = New ArrayList()
				Return _list
			End Get
		End Property

#Region "IComparable Members"
		''' <summary>
		''' Orders by display text, case-insensitively, under the current culture; a Nothing
		''' argument compares as an empty string.
		''' </summary>
		Public Function CompareTo(ByVal o As Object) As Integer Implements IComparable.CompareTo
			Return String.Compare(Me.ToString(), If(o IsNot Nothing, o.ToString(), String.Empty), True, System.Globalization.CultureInfo.CurrentCulture)
		End Function
#End Region

		''' <summary>
		''' Captions may span several lines; they are flattened for list display, and a Nothing
		''' caption becomes an empty string.
		''' </summary>
		Friend Shared Function GetCaptionAsSingleLine(ByVal header As HeaderBase) As String
			Dim s As String = header.Caption

			If s Is Nothing Then
				s = String.Empty
			End If

			Return GridUtils.ToSingleLine(s)
		End Function

		''' <summary>
		''' Explicit text wins, then a column or band header caption, then the value's own ToString,
		''' then an empty string.
		''' </summary>
		Public Overrides Function ToString() As String
			If text IsNot Nothing Then Return text
			If TypeOf val Is UltraGridColumn Then Return GetCaptionAsSingleLine(DirectCast(val, UltraGridColumn).Header)
			If TypeOf val Is UltraGridBand Then Return GetCaptionAsSingleLine(DirectCast(val, UltraGridBand).Header)
			If val IsNot Nothing Then Return val.ToString()
			Return String.Empty
		End Function


		''' <summary>
		''' True both for another holder around the same object and for the wrapped object itself.
		''' </summary>
		Public Overrides Function Equals(ByVal o As Object) As Boolean
			Return val Is o OrElse (TypeOf o Is ColumnBandHolder AndAlso (DirectCast(o, ColumnBandHolder)).val Is val)
		End Function

		''' <summary>
		''' Consistent with Equals: the hash comes from the wrapped object, and 0 is used when
		''' nothing is wrapped.
		''' </summary>
		Public Overrides Function GetHashCode() As Integer
			If val Is Nothing Then Return 0
			Return val.GetHashCode()
		End Function
	End Class
	#End Region
End Class
