Imports Infragistics.Win
Imports Infragistics.Win.Layout

''' <summary>
''' A class responsible for devising and holding a LayoutManagerBase that represents a row's cells for purposes
''' of row autosizing
''' </summary>
Friend Class RowAutoSizeLayoutManagerHolder

	Private row As UltraGridRow = Nothing
	Private m_rowLayoutManager As LayoutManagerBase = Nothing
	Private verifiedRowLayoutVersion As Integer = -1
	Private cachedRowLayoutPreferredSize As Size = Size.Empty
	Private m_rowAutoSizeCalculator As RowAutoSizeCalculator = Nothing

	Public Sub New(ByVal row As UltraGridRow)
		Me.row = row
	End Sub

	''' <summary>
	''' Makes sure the row layout manager is up-to-date w.r.t. the RowLayoutCache
	''' </summary>
	Private Sub VerifyCachedLayoutManager()
		Dim band As UltraGridBand = row.BandInternal

		' The band's cache is verified first so the version compared below reflects its
		' current column layout.
		band.VerifyRowLayoutCache()
		If verifiedRowLayoutVersion <> band.RowLayoutCacheVersion Then

			' A hashtable linking UltraGridColumns to the CellLayoutItems that represent their cells
			' Used to map OLD CellLayoutItems to NEW ones, so to preserve previously set preferred sizes
			'
			Dim oldCellLayoutItems As Hashtable = Nothing
			' Indexes the current cell items by column before the manager is replaced, because
			' the old manager is the only place they are held.
			If Not m_rowLayoutManager Is Nothing Then
				oldCellLayoutItems = New Hashtable(m_rowLayoutManager.LayoutItems.Count)
				Dim layoutItem As ILayoutItem
				For Each layoutItem In m_rowLayoutManager.LayoutItems
					If TypeOf layoutItem Is CellLayoutItem Then
						Dim cellItem As CellLayoutItem = CType(layoutItem, CellLayoutItem)
						oldCellLayoutItems.Item(cellItem.Column) = layoutItem
					End If
				Next
			End If

			' create a new LayoutManagerBase that represents this row
			'
			Dim newRowLayoutManager As GridBagLayoutManager = band.CreateGridBagLayoutManager()
			Me.m_rowLayoutManager = newRowLayoutManager

			Dim aRowLayoutManager As GridBagLayoutManager = CType(band.RowLayoutManager, GridBagLayoutManager)

			If Not aRowLayoutManager Is Nothing Then

				Dim layoutItem As ILayoutItem
				For Each layoutItem In aRowLayoutManager.LayoutItems

					' Each item keeps the band's constraint so cells sit in the same grid
					' positions as in the band's layout.
					Dim layoutItemConstraints As Object = _
					 aRowLayoutManager.LayoutItems.GetConstraint(layoutItem)

					If TypeOf layoutItem Is UltraGridColumn Then

						' For cells, make sure we use our own CellLayoutItem subclass for column instances...
						'
						Dim cellItem As CellLayoutItem = Nothing
						If Not oldCellLayoutItems Is Nothing Then
							' A rebuild reuses the old CellLayoutItem for the same column, so
							' a PreferredSizeOverride set before the rebuild survives it. A
							' missing key gives Nothing, and a new item is created.
							cellItem = DirectCast(oldCellLayoutItems(layoutItem), CellLayoutItem)
						End If
						If cellItem Is Nothing Then
							cellItem = New CellLayoutItem(Me, CType(layoutItem, UltraGridColumn))
						End If
						newRowLayoutManager.LayoutItems.Add(cellItem, layoutItemConstraints)

					Else

						' add everything else as it is
						'
						newRowLayoutManager.LayoutItems.Add(layoutItem, layoutItemConstraints)
					End If

				Next

				' transfer existing column width information
				'
				Dim arColumnWidthsSource() As Integer = aRowLayoutManager.ColumnWidths
				Dim arColumnWidthsDest() As Integer = newRowLayoutManager.ColumnWidths
				' Copies only as many widths as both arrays hold. If the new manager has fewer
				' columns, the extra source widths are dropped.
				Array.Copy(arColumnWidthsSource, arColumnWidthsDest, Math.Min(arColumnWidthsSource.Length, arColumnWidthsDest.Length))

				' make sure a new RowAutoSizeCalculator gets created
				m_rowAutoSizeCalculator = Nothing

			End If

			' make sure we re-calculate next, and make a note of the latest version of the source layout info...
			'
			Me.cachedRowLayoutPreferredSize = Size.Empty
			' The version is recorded even when the band has no row layout manager, so an
			' empty manager is kept until the band's version changes.
			Me.verifiedRowLayoutVersion = band.RowLayoutCacheVersion

		End If

		' Size.Empty marks the size as stale. A computed size of 0x0 is recalculated on each
		' access.
		If cachedRowLayoutPreferredSize.IsEmpty Then

			Me.cachedRowLayoutPreferredSize = Me.m_rowLayoutManager.CalculatePreferredSize(band.GetCachedLayoutContainerCalcSize(), Nothing)

		End If

	End Sub

	Private ReadOnly Property CachedRowAutoSizeCalculator() As RowAutoSizeCalculator
		Get

			If m_rowAutoSizeCalculator Is Nothing Then
				m_rowAutoSizeCalculator = New RowAutoSizeCalculator(Me.row)
			End If

			Return Me.m_rowAutoSizeCalculator
		End Get
	End Property

	''' <summary>
	''' the layout manager representing the row's cells, guaranteed to be current
	''' </summary>
	Friend ReadOnly Property RowLayoutManager() As LayoutManagerBase
		Get
			VerifyCachedLayoutManager()
			Return Me.m_rowLayoutManager
		End Get
	End Property

	''' <summary>
	''' the cached layout manager's preferred size
	''' </summary>
	Friend ReadOnly Property RowLayoutPreferredSize() As Size
		Get
			VerifyCachedLayoutManager()
			Return Me.cachedRowLayoutPreferredSize
		End Get
	End Property

	''' <summary>
	''' Resets any manually set cell preferred sizes
	''' </summary>
	Friend Sub ClearManuallySetItemPreferredSizes()
		If Not Me.m_rowLayoutManager Is Nothing Then
			Dim layoutItem As ILayoutItem
			Dim cellItem As CellLayoutItem
			For Each layoutItem In Me.m_rowLayoutManager.LayoutItems
				cellItem = TryCast(layoutItem, CellLayoutItem)
				' An empty size means no override, because PreferredSize applies only
				' components above 0.
				If Not cellItem Is Nothing Then cellItem.PreferredSizeOverride = Size.Empty
			Next
		End If
		DirtyCachedSize()
	End Sub

	''' <summary>
	''' Make the current cached preferred sized stale
	''' </summary>
	Friend Sub DirtyCachedSize()
		' Clearing the size makes the next access through VerifyCachedLayoutManager
		' recalculate it.
		Me.cachedRowLayoutPreferredSize = Size.Empty
		If Not Me.m_rowLayoutManager Is Nothing Then
			Me.m_rowLayoutManager.InvalidateLayout()
		End If
		row.InvalidateItemAllRegions(True)
	End Sub

	''' <summary>
	''' Manages calculating a sensible preferred size for a cell residing in this row.
	''' </summary>
	Friend Class RowAutoSizeCalculator
		Private lastCellAppearance As AppearanceData              ' the AppearanceData used last time
		Private lastlastCellAppearanceLineHeight As Integer     ' the corresponding font's calculated line height
		Private band As UltraGridBand = Nothing                 ' the cell's parent band
		Private layout As UltraGridLayout = Nothing             ' the band's parent layout
		Private row As UltraGridRow = Nothing                   ' the context row
		Private cellBorderThickness As Integer = 0          ' the thickness of the cell borders
		Private cellSpacing As Integer = 0                  ' the default spacing between a band's columns
		Private autoMaxLines As Integer = 0                 ' the maximum number of lines a multi-line editor can possible accomodate if row sizing is AutoFixed or AutoFree (which we have to assume could occur at any point)

		Public Sub New(ByVal row As UltraGridRow)
			Me.row = row
			Me.band = row.BandInternal
			Me.layout = Me.band.Layout

			Me.cellBorderThickness = Me.layout.GetBorderThickness(row.BorderStyleCellResolved)
			Me.cellSpacing = Me.band.CellSpacingResolved

			Dim resolvedRowSizing As RowSizing = Me.band.RowSizingResolved
			' 0 means no line cap, which applies for every sizing mode other than AutoFixed
			' and AutoFree.
			Me.autoMaxLines = If(resolvedRowSizing = RowSizing.AutoFixed _
			 OrElse resolvedRowSizing = RowSizing.AutoFree, Me.band.RowSizingAutoMaxLinesResolved, 0)

			Me.lastCellAppearance = New AppearanceData()
			' -1 forces the font height to be measured on the first call.
			Me.lastlastCellAppearanceLineHeight = -1
		End Sub

		''' <summary>
		''' Get's a size appropriate for the specified cell's preferred size if it were to be autosized 
		''' vertically by the row's RowAutoSizeLayoutManagerHolder
		''' </summary>
		''' <param name="column"></param>
		''' <returns></returns>
		Friend Function GetIdealCellSize(ByVal column As UltraGridColumn) As Size
			Dim idealSize As Size = Size.Empty

			' Chapters don't have editors.
			'
			If column.IsChaptered Then
				' Chaptered columns return 0x0 with no border area.
				Return idealSize
			End If

			' Room left inside both borders, never below MinWidth. For example, cell width 100
			' with a 1-pixel border gives 98.
			Dim maxWidth As Integer = Math.Max(column.MinWidth, column.CellSizeResolved.Width - 2 * Me.cellBorderThickness)

			Dim editor As EmbeddableEditorBase = column.GetEditor(row)
			If Not editor Is Nothing Then

				idealSize = editor.GetSize( _
				 row.GetEditorOwnerInfo(column), _
				 row, False, True, False, maxWidth)

			End If

			' if not fixed, neither free-sizing editor nor cell can exceed the autoMaxLines specification
			If Me.autoMaxLines > 0 Then

				' if need be, take into account the value editor's maximum number of lines, or the cell's line wrapping specification
				'
				Dim appData As New AppearanceData
				Dim flags As AppearancePropFlags = AppearancePropFlags.FontData

				row.ResolveCellAppearance(column, appData, flags)

				' Font height is measured only when the font differs from the previous cell's
				' font, because most cells in a row share one.
				If Me.lastlastCellAppearanceLineHeight < 0 _
				 OrElse Not Me.lastCellAppearance.IsSameFont(appData) Then
					Me.lastCellAppearance = appData
					Me.lastlastCellAppearanceLineHeight = Me.layout.CalculateFontHeight(appData)
				End If

				idealSize.Height = Math.Min(idealSize.Height, Me.autoMaxLines * Me.lastlastCellAppearanceLineHeight)

			End If

			' add back-in cell border area
			idealSize.Height += 2 * Me.cellBorderThickness

			Return idealSize
		End Function

	End Class

	''' <summary>
	''' An ILayoutItem subclass used to represent a row's cells
	''' </summary>
	Friend Class CellLayoutItem
		Implements ILayoutItem

		Private m_row As UltraGridRow = Nothing
		Private m_column As UltraGridColumn = Nothing
		Private lmHolder As RowAutoSizeLayoutManagerHolder = Nothing

		''' <summary>
		''' A manually assigned preferred size that overrides any automatic behavior of this class
		''' </summary>
		Private m_preferredSizeOverride As Size = Size.Empty

		Private verifiedRowLayoutColumnInfo_PreferredCellSizeVersion As Integer = -1

		Friend Sub New(ByVal lmHolder As RowAutoSizeLayoutManagerHolder, ByVal column As UltraGridColumn)
			GridUtils.ValidateNull(lmHolder)
			GridUtils.ValidateNull(column)

			Me.lmHolder = lmHolder
			Me.m_row = Me.lmHolder.row
			Me.m_column = column
			' Starts at the column's current version so the first read does not overwrite an
			' override with the column's height.
			Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion = Me.Column.RowLayoutColumnInfo.preferredCellSizeHeightVersion
		End Sub

		''' <summary>
		''' convenience property as our row is needed so often
		''' </summary>
		Friend ReadOnly Property Row() As UltraGridRow
			Get
				Return Me.m_row
			End Get
		End Property

		''' <summary>
		''' convenience property as our column is needed so often
		''' </summary>
		Friend ReadOnly Property Column() As UltraGridColumn
			Get
				Return Me.m_column
			End Get
		End Property

		Friend ReadOnly Property ColumnAsLayoutItem() As ILayoutItem
			Get
				Return Me.m_column
			End Get
		End Property

		''' <summary>
		''' allows our consumer to set a preferred cell size for us to return to .PreferredSize
		''' </summary>
		Friend Property PreferredSizeOverride() As Size
			Get
				Dim columnInfo As RowLayoutColumnInfo = Me.Column.RowLayoutColumnInfo

				' When the column's preferred-cell-height version moves on, the column's
				' preferred height replaces any manually set override and the width override
				' is reset to 0. Reading this property can therefore dirty the holder's cached
				' size.
				If Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion <> columnInfo.preferredCellSizeHeightVersion Then
					' clear our cached cell size
					'
					Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion = columnInfo.preferredCellSizeHeightVersion
					Me.m_preferredSizeOverride.Width = 0
					Me.m_preferredSizeOverride.Height = columnInfo.PreferredCellSize.Height
					Me.lmHolder.DirtyCachedSize()
				End If

				Return Me.m_preferredSizeOverride
			End Get
			Set(ByVal value As Size)
				' Dirties only on a real change, since dirtying also invalidates the row in
				' every region.
				If Me.m_preferredSizeOverride <> value Then
					Me.m_preferredSizeOverride = value

					' make the cached layout size stale
					'
					Me.lmHolder.DirtyCachedSize()
				End If
			End Set
		End Property

		''' <summary>
		''' returns a column's PreferredSize if set; otherwise falls back to 
		''' automatically determining a size that permits the cell's row to autosize
		''' </summary>
		Public ReadOnly Property PreferredSize() As Size Implements ILayoutItem.PreferredSize
			Get
				Dim cellPreferredSize As Size = Me.ColumnAsLayoutItem.PreferredSize

				' Width and height overrides apply independently, and 0 in either means the
				' column's own value is used.
				If Me.PreferredSizeOverride.Width > 0 Then
					cellPreferredSize.Width = Me.PreferredSizeOverride.Width
				End If

				If Me.PreferredSizeOverride.Height > 0 Then
					cellPreferredSize.Height = Me.PreferredSizeOverride.Height
				ElseIf Me.m_row.IsDataRow Then

					' auto-size algorithm for data rows
					Dim idealSize As Size = Me.lmHolder.CachedRowAutoSizeCalculator.GetIdealCellSize(Me.Column)
					cellPreferredSize.Height = idealSize.Height
				ElseIf Me.m_row.IsFilterRow Then

					' auto-size algorithm for filter rows
					Dim filterRow As UltraGridFilterRow = DirectCast(Me.m_row, UltraGridFilterRow)
					cellPreferredSize.Height = Math.Max(cellPreferredSize.Height, filterRow.GetIdealFilterCellHeight(Me.m_column))
				End If

				Return cellPreferredSize
			End Get
		End Property

		''' <summary>
		''' returns our layout item's minimum size
		''' </summary>
		Public ReadOnly Property MinimumSize() As Size Implements ILayoutItem.MinimumSize
			Get
				Return Me.ColumnAsLayoutItem.MinimumSize
			End Get
		End Property

		''' <summary>
		''' returns whether our column is visible
		''' </summary>
		Public ReadOnly Property IsVisible() As Boolean Implements ILayoutItem.IsVisible
			Get
				Return Me.ColumnAsLayoutItem.IsVisible
			End Get
		End Property

	End Class
End Class
