using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
	#region ColumnSetLayoutManager Class

	/// <summary>
	/// Builds and caches the grid-bag layouts for one column set: the per-node layout of cells and
	/// in-node headers, the layout used only to resolve column grid positions, and the separate
	/// header area. Cached sizes are rebuilt whenever the tree's MetricsVersion changes.
	/// </summary>
	internal class ColumnSetLayoutManager
	{
		#region Member Variables

		private UltraTreeColumnSet columnSet = null;

		private Size nodeContainerSize = System.Drawing.Size.Empty;
		/// <summary>
		/// Holds cell items plus any headers drawn with the cell data; this is the layout that
		/// sizes and positions node contents.
		/// </summary>
		private Layout.GridBagLayoutManager nodeLayoutManager = new Infragistics.Win.Layout.GridBagLayoutManager();
		/// <summary>
		/// Holds one UltraTreeNodeLayoutInfo per visible column and is used only to resolve grid
		/// origin and span per column, not to size anything.
		/// </summary>
		private Layout.GridBagLayoutManager nodePositionManager = new Infragistics.Win.Layout.GridBagLayoutManager();
		private Layout.GridBagLayoutManager headerAreaLayoutManager = new Infragistics.Win.Layout.GridBagLayoutManager();
		/// <summary>
		/// The three version fields are compared against the tree's MetricsVersion; a mismatch
		/// means the matching cache is stale and gets rebuilt on next access.
		/// </summary>
		private int preferredNodeSizeVersion;
		private int headerAreaSizeVersion;
		private int resolvedLayoutPositionInfoVersion;
		private Size cachedPreferredNodeSize = Size.Empty;
		private Size cachedHeaderAreaSize = Size.Empty;

		/// <summary>
		/// Re-entrancy guards: each Verify method clears and refills a layout item collection, so a
		/// nested call during the fill is skipped rather than clearing a half-built list.
		/// </summary>
		private bool isVerifyingNodeLayoutItemPositions = false;
		private bool isVerifyingNodeLayoutItems = false;
		private bool isVerifyingHeaderAreaLayoutItems = false;

		/// <summary>
		/// True when the preferred node height was rounded up by one to make it even;
		/// AdjustRectForEvenHeight reads this to grow item rectangles by the same pixel.
		/// </summary>
		private bool preferredNodeSizeAdjusted = false;
		/// <summary>
		/// Set while ResizeColumn rewrites preferred sizes so the Verify methods do not rebuild the
		/// item collections that the resize loop is walking.
		/// </summary>
		private bool dontVerifyLayoutCache = false;

		#endregion // Member Variables

		#region Constructor

		internal ColumnSetLayoutManager( UltraTreeColumnSet columnSet )
		{
			this.columnSet = columnSet;
		}

		#endregion // Constructor

		#region Properties

		internal Layout.GridBagLayoutManager NodePositionManager
		{
			get
			{
				return this.nodePositionManager;
			}
		}

		internal Layout.GridBagLayoutManager NodeLayoutManager
		{
			get
			{
				return this.nodeLayoutManager;
			}
		}

		internal Layout.GridBagLayoutManager HeaderAreaLayoutManager
		{
			get
			{
				return this.headerAreaLayoutManager;
			}
		}

		/// <summary>
		/// Preferred size of one node's layout, recomputed only when MetricsVersion changes.
		/// Returns Size.Empty while the column set has no control.
		/// </summary>
		internal Size PreferredNodeSize
		{
			get
			{
				UltraTree treeControl = this.columnSet.Control;
				if ( null == treeControl )
					return Size.Empty;

				int newVersionNumber = treeControl.MetricsVersion;
				if ( this.preferredNodeSizeVersion != newVersionNumber )
				{
					// The version is stored before rebuilding, so a re-entrant read during the
					// rebuild returns the old cached size instead of recursing.
					this.preferredNodeSizeVersion = newVersionNumber;
					this.VerifyNodeLayoutItems();

					// Create a new layout container with an undefined size
					NodeLayoutContainer layoutContainer = new NodeLayoutContainer();
					// The container has no fixed size, so this is the layout's natural size.
					this.cachedPreferredNodeSize = this.nodeLayoutManager.CalculatePreferredSize( layoutContainer, null );

					// If we are to autofit columns then fit the width of the 
					// preferred node size to the width of the tree.
					if ( treeControl.ColumnSettings.SettingsResolved.AutoFitColumns )
						this.cachedPreferredNodeSize.Width = treeControl.ViewableArea.Width;

					// Corner case (no pun intended). Make sure the node height is even on
					// corner pixels. Otherwise adjustments have to be made at drawing.
					if ( this.cachedPreferredNodeSize.Height % 2 > 0 )
					{
						this.cachedPreferredNodeSize.Height++;
						this.preferredNodeSizeAdjusted = true;
					}
					else
					{
						this.preferredNodeSizeAdjusted = false;
					}
				}

				return this.cachedPreferredNodeSize;
			}
		}

		/// <summary>
		/// Preferred size of the separate header area, cached on MetricsVersion like
		/// PreferredNodeSize but without the even-height rounding.
		/// </summary>
		internal Size HeaderAreaSize
		{
			get
			{
				UltraTree treeControl = this.columnSet.Control;
				if ( null == treeControl )
					return Size.Empty;

				int newVersionNumber = treeControl.MetricsVersion;
				if ( this.headerAreaSizeVersion != newVersionNumber )
				{
					this.headerAreaSizeVersion = newVersionNumber;
					this.VerifyHeaderAreaLayoutItems();

					// Create a new layout container with an undefined size
					HeaderAreaLayoutContainer layoutContainer = new HeaderAreaLayoutContainer();
					this.cachedHeaderAreaSize = this.headerAreaLayoutManager.CalculatePreferredSize( layoutContainer, null );

					// If we are to autofit columns then fit the width of the 
					// preferred node size to the width of the tree.
					if ( treeControl.ColumnSettings.SettingsResolved.AutoFitColumns )
						this.cachedHeaderAreaSize.Width = treeControl.ViewableArea.Width;
				}

				return this.cachedHeaderAreaSize;
			}
		}

		internal bool PreferredNodeSizeAdjusted
		{
			get
			{
				return this.preferredNodeSizeAdjusted;
			}
		}

		#endregion // Properties

		#region Methods

		/// <summary>
		/// Rebuilds the position manager's items from the visible columns in their current order.
		/// Does nothing while a resize is in progress or when already running.
		/// </summary>
		internal void VerifyNodeLayoutItemPositions()
		{
			if ( this.dontVerifyLayoutCache )
				return;

			if ( this.isVerifyingNodeLayoutItemPositions )
				return;

			try
			{
				this.isVerifyingNodeLayoutItemPositions = true;

				Layout.LayoutItemsCollection layoutItems = this.NodePositionManager.LayoutItems;
				layoutItems.Clear();
				VisibleColumnsCollection visibleColumns = this.columnSet.VisibleColumns;
				for ( int i = 0; i < visibleColumns.Count; i++ )
				{
					UltraTreeNodeColumn column = visibleColumns[i];
					UltraTreeNodeLayoutInfo layoutInfo = column.LayoutInfo;
					layoutItems.Add( layoutInfo, layoutInfo );
				} // foreach column
			}
			finally
			{
				this.isVerifyingNodeLayoutItemPositions = false;
			}
		}

		/// <summary>
		/// Rebuilds the node layout items. For each visible column a header item is added before
		/// the cell for Left, Top and LabelOnly, after it for Right and Bottom, and the cell item
		/// is left out for LabelOnly.
		/// </summary>
		internal void VerifyNodeLayoutItems()
		{
			if ( this.dontVerifyLayoutCache )
				return;

			if ( this.isVerifyingNodeLayoutItems )
				return;

			try
			{
				this.isVerifyingNodeLayoutItems = true;

				Layout.LayoutItemsCollection layoutItems = this.NodeLayoutManager.LayoutItems;
				layoutItems.Clear();
				VisibleColumnsCollection visibleColumns = this.columnSet.VisibleColumns;
				for ( int i = 0; i < visibleColumns.Count; i++ )
				{
					UltraTreeNodeColumn column = visibleColumns[i];
					HeaderLayoutItem headerItem = column.HeaderLayoutItem;
					CellLayoutItem cellItem = column.CellLayoutItem;
					NodeLayoutLabelPosition labelPosition = column.SettingsResolved.LabelPosition;

					// If the header is not displayed with the cell data, don't add it because it will
					// not be part of the layout manager
					bool isHeaderInSeparateArea = this.columnSet.SettingsResolved.LabelStyle == NodeLayoutLabelStyle.WithCellData;

					if ( isHeaderInSeparateArea &&
						( labelPosition == NodeLayoutLabelPosition.Left || labelPosition == NodeLayoutLabelPosition.Top || labelPosition == NodeLayoutLabelPosition.LabelOnly ) )
						layoutItems.Add( headerItem, headerItem );

					// Add the cell item unless only the label is displayed
					if ( labelPosition != NodeLayoutLabelPosition.LabelOnly )
						layoutItems.Add( cellItem, cellItem );

					if ( isHeaderInSeparateArea &&
						( labelPosition == NodeLayoutLabelPosition.Right || labelPosition == NodeLayoutLabelPosition.Bottom ) )
						layoutItems.Add( headerItem, headerItem );
				} // foreach column
			}
			finally
			{
				this.isVerifyingNodeLayoutItems = false;
			}
		}

		/// <summary>
		/// Rebuilds the header area items: one header per visible column, skipping columns whose
		/// label position is None.
		/// </summary>
		internal void VerifyHeaderAreaLayoutItems()
		{
			if ( this.dontVerifyLayoutCache )
				return;

			if ( this.isVerifyingHeaderAreaLayoutItems )
				return;

			try
			{
				this.isVerifyingHeaderAreaLayoutItems = true;

				Layout.LayoutItemsCollection layoutItems = this.HeaderAreaLayoutManager.LayoutItems;
				layoutItems.Clear();
				VisibleColumnsCollection visibleColumns = this.columnSet.VisibleColumns;
				for ( int i = 0; i < visibleColumns.Count; i++ )
				{
					UltraTreeNodeColumn column = visibleColumns[i];
					HeaderLayoutItem headerItem = column.HeaderLayoutItem;
					NodeLayoutLabelPosition labelPosition = column.SettingsResolved.LabelPosition;
					if ( labelPosition != NodeLayoutLabelPosition.None )
						layoutItems.Add( headerItem, headerItem );
				} // foreach column
			}
			finally
			{
				this.isVerifyingHeaderAreaLayoutItems = false;
			}
		}

		/// <summary>
		/// Pushes grid origin and span from the position manager back into each visible column's
		/// LayoutInfo, once per MetricsVersion. Items must be verified first so the dimensions
		/// reflect the current column set.
		/// </summary>
		internal void VerifyNodeLayoutPositionInfo()
		{
			if ( this.dontVerifyLayoutCache )
				return;

			if ( null == this.columnSet.Control )
				return;

			int newVersionNumber = this.columnSet.Control.MetricsVersion;
			if ( this.resolvedLayoutPositionInfoVersion != newVersionNumber )
			{
				this.resolvedLayoutPositionInfoVersion = newVersionNumber;
				this.VerifyNodeLayoutItems();
				this.VerifyNodeLayoutItemPositions();

				// Create a new layout container with an undefined size
				NodeLayoutContainer layoutContainer = new NodeLayoutContainer();
				Layout.GridBagLayoutItemDimensionsCollection layoutInfo = this.NodePositionManager.GetLayoutItemDimensions( layoutContainer, null );

				VisibleColumnsCollection columns = this.columnSet.VisibleColumns;
				for ( int i = 0; i < columns.Count; i++ )
				{
					UltraTreeNodeColumn column = columns[i];
					UltraTreeNodeLayoutInfo layoutItem = column.LayoutInfo;
					// A visible column can be missing from the dimensions, so only columns the
					// manager placed are updated.
					if ( layoutInfo.Exists( layoutItem ) )
					{
						Layout.GridBagLayoutItemDimensions dims = layoutInfo[layoutItem];
						layoutItem.SetLayoutPositionInfo( dims.OriginX, dims.OriginY,
								dims.SpanX, dims.SpanY );
					}
				}

				// Initialize all the non-visible items so they have the same span each time to 
				// avoid exceptions later. This makes it so that the columns never step on 
				// themselves while they are being moved.
				TreeColumnsCollection.UltraTreeNodeColumnEnumerator cenum = columnSet.Columns.GetEnumerator();
				while ( cenum.MoveNext() )
				{
					UltraTreeNodeColumn column = cenum.Current;
					if ( !column.VisibleResolved )
					{
						// Hidden columns with a negative (unset) span get a span of 2, so moving
						// them later never yields an invalid span.
						if ( column.LayoutInfo.LayoutPositionInfo.SpanX < 0 )
						{
							column.LayoutInfo.LayoutPositionInfo.SpanX = 2;
						}
						if ( column.LayoutInfo.LayoutPositionInfo.SpanY < 0 )
						{
							column.LayoutInfo.LayoutPositionInfo.SpanY = 2;
						}
					}
				}
			}
		}

		#region ResizeColumn
		/// <summary>
		/// Applies a drag of delta pixels to the cell or header under the cursor. Returns false for
		/// other elements, a zero delta, no control, an item not in the layout, or a cancelled
		/// BeforeNodeLayoutItemResize; true once the sizes are written and
		/// AfterNodeLayoutItemResize has fired.
		/// </summary>
		internal bool ResizeColumn( UIElement element, Point delta )
		{
			// This method will resize either an item or a label based
			// on whether a cell was under the resize cursor or a label.
			// The delta will have a plus or minus X and Y value to
			// determine the resize factors for width and height
			if ( ( false == ( element is UltraTreeNodeColumnHeaderUIElement ) )
					&& ( false == ( element is UltraTreeNodeCellUIElement ) ) )
				return false;

			// If nothing was passed in for a resize, there is
			// no reason to continue.
			if ( 0 == delta.X && 0 == delta.Y )
				return false;

			// Get the actual element clicked either column or node
			UltraTreeNodeCellUIElement cellElement = element as UltraTreeNodeCellUIElement;
			UltraTreeNodeColumnHeaderUIElement headerElement = element as UltraTreeNodeColumnHeaderUIElement;
			// headerElement is non-null here because the element passed the type check above and
			// was not a cell.
			UltraTreeNodeColumn column = ( cellElement != null ) ? cellElement.Column : headerElement.Column;
			UltraTreeNode node = ( cellElement != null ) ? cellElement.Node : null;

			// Determine the type of item that is being resized. If the node is
			// null then it must be a label element
			Infragistics.Win.UltraWinTree.LayoutItemType itemType =
				( null == node )
				? LayoutItemType.Header
				: LayoutItemType.Cell;

			// Determine supplemental flags
			bool hasVerticalResize = ( 0 != delta.Y );
			bool hasHorizontalResize = ( 0 != delta.X );
			bool separateHeaderArea = this.columnSet.SettingsResolved.LabelStyle == NodeLayoutLabelStyle.Separate;

			UltraTree treeControl = this.columnSet.Control;
			if ( null == treeControl )
				return false;

			// Determine which item we should resize
			Layout.ILayoutItem resizeItem = null;
			if ( LayoutItemType.Cell == itemType )
				resizeItem = column.CellLayoutItem;
			else
				resizeItem = column.HeaderLayoutItem;

			// Headers in a separate area are measured against the header area; everything else
			// against the node size.
			Size containerSize = ( LayoutItemType.Header == itemType && separateHeaderArea )
					? this.HeaderAreaSize
					: this.PreferredNodeSize;

			int deltaX = delta.X;
			int deltaY = delta.Y;

			Layout.GridBagLayoutManager gridBagLM = null;
			Layout.GridBagLayoutItemDimensionsCollection preferredItemDims = null;
			Layout.GridBagLayoutItemDimensionsCollection actualItemDims = null;
			Size preferredLayoutSize = Size.Empty;

			this.GetLayoutResizeItems( resizeItem, containerSize,
					out gridBagLM,
					out preferredLayoutSize,
					out preferredItemDims,
					out actualItemDims );
			if ( null == gridBagLM || null == preferredItemDims || null == actualItemDims || !actualItemDims.Exists( resizeItem ) )
				return false;

			Layout.GridBagLayoutItemDimensionsCollection dims = actualItemDims;
			Layout.GridBagLayoutItemDimensions dim = dims[resizeItem];

			int resizeItemOriginX = dim.OriginX;
			int resizeItemSpanX = dim.SpanX;
			int resizeItemOriginY = dim.OriginY;
			int resizeItemSpanY = dim.SpanY;

			Size oldLabelPreferredSize = Size.Empty;
			Size oldLabelMinimumSize = Size.Empty;

			switch ( itemType )
			{
				case LayoutItemType.Header:
					oldLabelPreferredSize = column.SettingsResolved.PreferredLabelSize;
					oldLabelMinimumSize = column.SettingsResolved.MinimumLabelSize;
					break;
				case LayoutItemType.Cell:
					oldLabelPreferredSize = column.SettingsResolved.PreferredCellSize;
					oldLabelMinimumSize = column.SettingsResolved.MinimumCellSize;
					break;
			}

			// Only the dragged dimensions change; e.g. preferred 100x20 with delta (15,0) becomes
			// 115x20.
			Size newLabelPreferredSize = hasHorizontalResize && hasVerticalResize
					? new Size(
							oldLabelPreferredSize.Width + delta.X,
							oldLabelPreferredSize.Height + delta.Y )
					: hasHorizontalResize
							? new Size( oldLabelPreferredSize.Width + delta.X, oldLabelPreferredSize.Height )
							: new Size( oldLabelPreferredSize.Width, oldLabelPreferredSize.Height + delta.Y );

			// Clamped to the minimum size, but only one dimension: when both change, only the
			// width is checked.
			if ( hasHorizontalResize && newLabelPreferredSize.Width < oldLabelMinimumSize.Width )
				newLabelPreferredSize.Width = oldLabelMinimumSize.Width;
			else if ( hasVerticalResize && newLabelPreferredSize.Height < oldLabelMinimumSize.Height )
				newLabelPreferredSize.Height = oldLabelMinimumSize.Height;

			// Fire the BeforeNodeLayoutItemResize event and 
			// return if the action was cancelled.
			BeforeNodeLayoutItemResizeEventArgs beforeResizeEventArgs =
					new BeforeNodeLayoutItemResizeEventArgs( node, column, oldLabelPreferredSize, newLabelPreferredSize );
			treeControl.FireEvent( TreeEventIds.BeforeNodeLayoutItemResize, beforeResizeEventArgs );
			if ( beforeResizeEventArgs.Cancel )
				return false;
			// Handlers may replace the proposed size, so the event's NewSize is read back and
			// the deltas applied below are taken from it.
			newLabelPreferredSize = beforeResizeEventArgs.NewSize;
			deltaX = newLabelPreferredSize.Width - oldLabelPreferredSize.Width;
			deltaY = newLabelPreferredSize.Height - oldLabelPreferredSize.Height;

			// after the event we can start munging our data without the concern of exceptions
			try
			{
				// Stops the Verify methods from rebuilding item collections while this loop
				// iterates them; the finally block always clears it.
				this.dontVerifyLayoutCache = true;

				// Interrogate the items to see which column pairs are involved
				for ( int i = 0; i < gridBagLM.LayoutItems.Count; i++ )
				{
					Layout.ILayoutItem compareItem = gridBagLM.LayoutItems[i];
					Layout.GridBagLayoutItemDimensions itemDim = dims.Exists( compareItem ) ? dims[compareItem] : null;
					if ( null != itemDim )
					{
						int itemOriginX = itemDim.OriginX;
						int itemSpanX = itemDim.SpanX;
						int itemOriginY = itemDim.OriginY;
						int itemSpanY = itemDim.SpanY;

						float horizontalRatio = 1.0f;
						float verticalRatio = 1.0f;

						// TT1646: Note that preferrred item dims are used for ratio calculations so
						// that we get as uniform a sizing result as possible. Otherwise, we risk 
						// having the calculation affected by another previous adjustment.

						int preferredLayoutItemWidth = preferredItemDims[compareItem].Bounds.Width;
						int preferredLayoutItemHeight = preferredItemDims[compareItem].Bounds.Height;
						int currentLayoutItemWidth = itemDim.Bounds.Width;
						int currentLayoutItemHeight = itemDim.Bounds.Height;
						// The ratio maps the drag from actual pixels to preferred pixels, e.g.
						// preferred 200 over actual 100 gives 2.0, so a 10-pixel drag adds 20.
						// Both dims come from one call here, so the ratio stays 1.0.
						if ( preferredLayoutItemWidth != currentLayoutItemWidth )
							horizontalRatio = (float)preferredLayoutItemWidth / (float)currentLayoutItemWidth;
						if ( preferredLayoutItemHeight != currentLayoutItemHeight )
							verticalRatio = (float)preferredLayoutItemHeight / (float)currentLayoutItemHeight;

						if ( ( deltaX != 0 && ( resizeItemOriginX + resizeItemSpanX ) == ( itemOriginX + itemSpanX ) ) ||
							 ( deltaY != 0 && ( resizeItemOriginY + resizeItemSpanY ) == ( itemOriginY + itemSpanY ) ) )
						{
							// now that we know we're concerned with this item, adjust its preferred size
							Size preferredSize = compareItem.PreferredSize;
							Size minimumSize = compareItem.MinimumSize;

							bool isLastHorizontalColumn = false;
							bool isLastVerticalColumn = false;

							if ( deltaX != 0 && ( resizeItemOriginX + resizeItemSpanX ) == ( itemOriginX + itemSpanX ) )
							{
								int newWidth;
								// Shrinking never makes the preferred width larger and growing
								// never makes it smaller; the result is then clamped to the item's
								// minimum.
								if ( deltaX < 0 )
									newWidth = Math.Min( preferredSize.Width, (int)( preferredLayoutItemWidth + deltaX * horizontalRatio ) );
								else
									newWidth = Math.Max( preferredSize.Width, (int)( preferredLayoutItemWidth + deltaX * horizontalRatio ) );

								if ( newWidth < minimumSize.Width )
									newWidth = minimumSize.Width;

								preferredSize.Width = newWidth;

								isLastHorizontalColumn = true;
							}

							if ( deltaY != 0 && ( resizeItemOriginY + resizeItemSpanY ) == ( itemOriginY + itemSpanY ) )
							{
								int newHeight;
								if ( deltaY < 0 )
									newHeight = Math.Min( preferredSize.Height, (int)( preferredLayoutItemHeight + deltaY * verticalRatio ) );
								else
									newHeight = Math.Max( preferredSize.Height, (int)( preferredLayoutItemHeight + deltaY * verticalRatio ) );

								if ( newHeight < minimumSize.Height )
									newHeight = minimumSize.Height;

								preferredSize.Height = newHeight;

								isLastVerticalColumn = true;
							}

							// TT1646: internal method performs several overdue side effects
							this.SetLayoutItemPreferredSize( compareItem, preferredSize, isLastHorizontalColumn, isLastVerticalColumn );

							// if changed horizontal width and this is a node layout with a header,
							// then modify the header item width in the same proportion
							if ( isLastHorizontalColumn && separateHeaderArea && compareItem is CellLayoutItem )
							{
								CellLayoutItem cellItem = compareItem as CellLayoutItem;
								Layout.ILayoutItem headerItem = cellItem.OwningColumn.HeaderLayoutItem;
								this.SetLayoutItemPreferredSize( headerItem, preferredSize, isLastHorizontalColumn, false );
							}
						}
					}
				}//for i
			}
			finally
			{
				this.dontVerifyLayoutCache = false;
			}

			// fire the AfterNodeLayoutItemResize event
			AfterNodeLayoutItemResizeEventArgs afterResizeEventArgs =
					new AfterNodeLayoutItemResizeEventArgs( node, column );
			treeControl.FireEvent( TreeEventIds.AfterNodeLayoutItemResize, afterResizeEventArgs );

			return true;
		}

		#region SetLayoutItemPreferredSize

		/// <summary>
		/// Stores a new preferred size for a header or cell in the owning column's LayoutInfo.
		/// Dimensions not marked for change keep their resolved value, or stay 0 when the stored
		/// value was 0, since 0 lets the item autofit. item must derive from LayoutItemBase.
		/// </summary>
		internal void SetLayoutItemPreferredSize( Layout.ILayoutItem item, Size size, bool modifyWidth, bool modifyHeight )
		{
			LayoutItemBase layoutItemBase = item as LayoutItemBase;
			UltraTreeNodeColumn column = layoutItemBase.OwningColumn;
			UltraTreeNodeLayoutInfo layoutInfo = column.LayoutInfo;
			bool headersInSeparateArea = this.columnSet.SettingsResolved.HeadersInSeparateArea;

			Size labelPreferredSize = column.SettingsResolved.PreferredLabelSize;
			Size cellPreferredSize = column.SettingsResolved.PreferredCellSize;
			if ( item is HeaderLayoutItem )
			{
				if ( false == modifyWidth )
					size.Width = labelPreferredSize.Width;
				if ( false == modifyHeight )
					size.Height = labelPreferredSize.Height;

				// SSP 1/7/05 BR01652
				// Preferred width for the header is zero in order for it to autofit with the 
				// cell. However dragging header used to cause it to have a preset preferred 
				// width. Don't do that.
				//
				Size oldLabelPreferredSize = layoutInfo.PreferredLabelSize;
				if ( !modifyHeight && oldLabelPreferredSize.Height == 0 )
					size.Height = 0;
				if ( !modifyWidth && oldLabelPreferredSize.Width == 0 )
					size.Width = 0;

				layoutInfo.PreferredLabelSize = size;

				// If headers are displayed in a separate area set both the label and
				// cell preferrred sizes so that the user will not be confused when
				// the separate header area does not resize to match the node area
				// if their respective preferred sizes are different.
				//
				if ( headersInSeparateArea )
				{
					Size newCellPreferredSize = cellPreferredSize;
					if ( modifyWidth )
						newCellPreferredSize.Width = size.Width;
					layoutInfo.PreferredCellSize = newCellPreferredSize;
				}
			}
			else
			{
				// For cells do the opposite of what we did for labels above.
				//
				if ( false == modifyWidth )
					size.Width = cellPreferredSize.Width;
				if ( false == modifyHeight )
					size.Height = cellPreferredSize.Height;

				// Keep a zero preferred dimension of the cell at zero unless that
				// dimension is being modified.
				//
				Size oldCellPreferredSize = layoutInfo.PreferredCellSize;
				if ( !modifyHeight && oldCellPreferredSize.Height == 0 )
					size.Height = 0;
				if ( !modifyWidth && oldCellPreferredSize.Width == 0 )
					size.Width = 0;

				layoutInfo.PreferredCellSize = size;

				// If headers are displayed in a separate area set both the label and
				// cell preferrred sizes so that the user will not be confused when
				// the separate header area does not resize to match the node area
				// if their respective preferred sizes are different.
				//
				if ( headersInSeparateArea )
				{
					// With separate headers, the label width is only reduced to the new cell
					// width, never increased.
					Size newLabelPreferredSize = labelPreferredSize;
					if ( modifyWidth && newLabelPreferredSize.Width > size.Width )
						newLabelPreferredSize.Width = size.Width;
					layoutInfo.PreferredLabelSize = newLabelPreferredSize;
				}
			}
		}

		#endregion // SetLayoutItemPreferredSize

		#region GetLayoutResizeItems

		/// <summary>
		/// Picks the layout manager for resizeItem (header area for a header when headers are
		/// separate, otherwise the node layout) and lays it out in containerSize. The preferred and
		/// actual dimensions are the same collection.
		/// </summary>
		internal void GetLayoutResizeItems( Layout.ILayoutItem resizeItem, Size containerSize, out Layout.GridBagLayoutManager gridBagLM,
 out Size preferredLayoutSize, out Layout.GridBagLayoutItemDimensionsCollection preferredItemDims, out Layout.GridBagLayoutItemDimensionsCollection actualItemDims )
		{
			preferredLayoutSize = Size.Empty;
			gridBagLM = null;
			preferredItemDims = null;
			actualItemDims = null;

			// Determine which grid bag layout manager is being used. If the ResizeItem is
			// the header, then we will use the HeaderAreaLayout. In the event that we
			// are not sizing the header item, we must be using the NodeLayoutManager
			bool headersInSeparateArea = this.columnSet.SettingsResolved.HeadersInSeparateArea;

			if ( ( resizeItem is HeaderLayoutItem ) && headersInSeparateArea )
			{
				gridBagLM = this.HeaderAreaLayoutManager;
				HeaderAreaLayoutContainer layoutContainer = new HeaderAreaLayoutContainer( containerSize );
				Layout.GridBagLayoutItemDimensionsCollection layoutInfo = this.HeaderAreaLayoutManager.GetLayoutItemDimensions( layoutContainer, null );
				preferredItemDims = layoutInfo;
				actualItemDims = layoutInfo;
				preferredLayoutSize = this.HeaderAreaSize;
			}
			else
			{
				gridBagLM = this.NodeLayoutManager;
				NodeLayoutContainer layoutContainer = new NodeLayoutContainer( containerSize );
				Layout.GridBagLayoutItemDimensionsCollection layoutInfo = this.NodeLayoutManager.GetLayoutItemDimensions( layoutContainer, null );
				preferredItemDims = layoutInfo;
				actualItemDims = layoutInfo;
				preferredLayoutSize = this.PreferredNodeSize;
			}

			// containerSize is a value copy, so filling in zero dimensions here does not reach the
			// caller or the layout computed above.
			if ( 0 == containerSize.Width )
				containerSize.Width = preferredLayoutSize.Width;

			if ( 0 == containerSize.Height )
				containerSize.Height = preferredLayoutSize.Height;
		}
		#endregion // GetLayoutResizeItems

		#region GetLayoutItemResizeRange
		/// <summary>
		/// Returns the smallest width and height resizeItem can be dragged to without pushing its
		/// right or bottom edge past the minimum extent of items that share that edge or end inside
		/// its span. Outputs stay at the item's own minimum when it is not in the layout.
		/// </summary>
		internal void GetLayoutItemResizeRange( Layout.ILayoutItem resizeItem, Size containerSize, ref int minWidth, ref int minHeight )
		{
		    minWidth = resizeItem.MinimumSize.Width;
		    minHeight = resizeItem.MinimumSize.Height;
		    
		    Layout.GridBagLayoutItemDimensionsCollection preferredItemDims;
			Layout.GridBagLayoutItemDimensionsCollection actualItemDims;
			Layout.GridBagLayoutManager gridBagLM;
			Size preferredLayoutSize = Size.Empty;

			this.GetLayoutResizeItems( resizeItem, containerSize,
					out gridBagLM,
					out preferredLayoutSize,
					out preferredItemDims,
					out actualItemDims );
			if ( null == gridBagLM || null == preferredItemDims || null == actualItemDims || !actualItemDims.Exists( resizeItem ) )
				return;

			Layout.GridBagLayoutItemDimensionsCollection dims = actualItemDims;
			Layout.GridBagLayoutItemDimensions dim = dims[resizeItem];

			int resizeItemOriginX = dim.OriginX;
			int resizeItemSpanX = dim.SpanX;
			int resizeItemOriginY = dim.OriginY;
			int resizeItemSpanY = dim.SpanY;

			// SyncAdjacant
			// Loop through all our items, find out if they have our resize item's right or bottom as 
			// their left or top and determine if their minimum left or top is greater than our minimum X or Y.
			// If they are, change our minimums to their positions
			int minLeft = dim.Bounds.Left + resizeItem.MinimumSize.Width;
			int minTop = dim.Bounds.Top + resizeItem.MinimumSize.Height;

			for ( int i = 0; i < gridBagLM.LayoutItems.Count; i++ )
			{
				Layout.ILayoutItem item = gridBagLM.LayoutItems[i];
				Layout.GridBagLayoutItemDimensions itemDim = dims.Exists( item ) ? dims[item] : null;
				if ( null != itemDim )
				{
					Layout.Insets itemInsets = UltraTreeNodeLayoutInfo.GetResolvedInsets( item );
					Size size = UltraTreeNodeLayoutInfo.GetResolvedMinimumSize( item );
					int itemX = itemDim.OriginX;
					int itemSpanX = itemDim.SpanX;
					int itemY = itemDim.OriginY;
					int itemSpanY = itemDim.SpanY;

					// Items ending on the same grid edge need room for their own minimum size.
					if ( ( itemX + itemSpanX ) == ( resizeItemOriginX + resizeItemSpanX ) )
					{
						minLeft = Math.Max( minLeft, itemDim.Bounds.Left + size.Width + itemInsets.Right );
					}
					else
					if ( ( itemX + itemSpanX ) < ( resizeItemOriginX + resizeItemSpanX )
							&& ( itemX + itemSpanX ) > resizeItemOriginX )
					{
						minLeft = Math.Max( minLeft, itemDim.Bounds.Right + itemInsets.Right );
					}

					if ( ( itemY + itemSpanY ) == ( resizeItemOriginY + resizeItemSpanY ) )
					{
						minTop = Math.Max( minTop, itemDim.Bounds.Top + size.Height + itemInsets.Bottom );
					}
					else
					if ( ( itemY + itemSpanY ) < ( resizeItemOriginY + resizeItemSpanY )
							&& ( itemY + itemSpanY ) > resizeItemOriginY )
					{
						minTop = Math.Max( minTop, itemDim.Bounds.Bottom + itemInsets.Bottom );
					}
				}
			} //for i

			// Compensate for the margins around the column
			Layout.Insets layoutInsets = UltraTreeNodeLayoutInfo.GetResolvedInsets( resizeItem );
			// Converts the edge position back to a size; never negative.
			minWidth = Math.Max( 0, minLeft - dim.Bounds.Left - layoutInsets.Right );
			minHeight = Math.Max( 0, minTop - dim.Bounds.Top - layoutInsets.Bottom );
		}
		#endregion // GetLayoutItemResizeRange

		#endregion

		#region GetColumnAutoFitWidth

		/// <summary>
		/// Width this column's label or cell needs to fill the viewable width in proportion. Unset
		/// widths count as the default header width for labels and 100 for cells. Returns 0 without
		/// a control or when columns already fill the view.
		/// </summary>
		internal int GetColumnAutoFitWidth( UltraTreeNodeColumn column, bool label )
		{
			UltraTree treeControl = this.columnSet.Control;
			if ( null == treeControl )
				return 0;

			int viewWidth = treeControl.ViewableArea.Width;

			VisibleColumnsCollection columns = this.columnSet.VisibleColumns;
			int viewTotal = 0;
			for ( int i = 0; i < columns.Count; i++ )
			{
				UltraTreeNodeColumn col = columns[i];
				int labelWidth = col.LayoutInfo.PreferredLabelSize.Width;
				if ( 0 == labelWidth )
					labelWidth = col.Metrics.HeaderMetrics.DefaultHeaderSize.Width;
				int cellWidth = col.LayoutInfo.PreferredCellSize.Width;
				if ( 0 == cellWidth )
					cellWidth = 100;

				// When the label determines width, the cell counts at the label width.
				if ( col.SettingsResolved.LabelDeterminesWidth )
					cellWidth = labelWidth;

				int thisWidth = 0;

				switch ( col.SettingsResolved.LabelPosition )
				{
					case NodeLayoutLabelPosition.None:
						thisWidth = cellWidth;
						break;
					case NodeLayoutLabelPosition.Top:
					case NodeLayoutLabelPosition.Bottom:
					case NodeLayoutLabelPosition.LabelOnly:
						thisWidth = labelWidth;
						break;
					// SSP 1/7/05 - NAS 5.1
					// Added Left and Right options of the LabelPosition.
					//
					case NodeLayoutLabelPosition.Left:
					case NodeLayoutLabelPosition.Right:
						thisWidth = labelWidth + cellWidth;
						break;
					default:
						break;
				}
				viewTotal += thisWidth;
			}
			if ( viewTotal >= viewWidth )
				return 0;
			int thisTotal = label ? column.LayoutInfo.PreferredLabelSize.Width : column.LayoutInfo.PreferredCellSize.Width;
			thisTotal = ( thisTotal != 0 ) ? thisTotal : label ? column.Metrics.HeaderMetrics.DefaultHeaderSize.Width : 100;
			// Example: viewWidth 600 and viewTotal 400 give ratio 1.5, so a 120-pixel column gets
			// 180. viewTotal is positive here because it is below viewWidth, but 0 gives a zero
			// width.
			double ratio = (double)viewWidth / (double)viewTotal;
			return (int)( thisTotal * ratio );
		}
		#endregion

		#region PerformAutoResize
		/// <summary>
		/// Sets the column's preferred widths to fit content. VisibleNodes measures nodes from the
		/// top node until the view height is filled; other modes measure the associated node
		/// collections and then every associated node. The result is at least the default header
		/// width when headers are separate.
		/// </summary>
		internal void PerformAutoResize( UltraTreeNodeColumn column, ColumnAutoSizeMode autoSizeMode )
		{
			// No Auto Size. Get out of here.
			if ( autoSizeMode == ColumnAutoSizeMode.None )
				return;

			UltraTree treeControl = this.columnSet.Control;
			if ( null == treeControl )
				return;

			bool visibleNodesOnly = ( autoSizeMode == ColumnAutoSizeMode.VisibleNodes );
			bool visibleNodeDescendants = ( autoSizeMode == ColumnAutoSizeMode.AllNodesWithDescendants );

			int width = 0;
			int viewHeight = treeControl.ViewableArea.Height;
			bool headersInSeparateArea = this.columnSet.SettingsResolved.HeadersInSeparateArea;
			int headerHeight = this.columnSet.LayoutManager.HeaderAreaSize.Height;
			bool isTreeViewStyle = treeControl.IsViewStyleOutlookExpress;
			bool hasExpansionIndicator = isTreeViewStyle && column.IsExpansionIndicatorColumn;

			if ( headersInSeparateArea )
			{
				// In this view style the header area takes view height, so fewer nodes fit.
				if ( isTreeViewStyle )
					viewHeight -= headerHeight;
			}
			// MD 7/23/07 - 7.3 Performance
			// Cache the size of the visible nodes array so we don't need to get it every iteration of the loop
			int visibleNodesArrayCount;

			if ( visibleNodesOnly )
			{
				System.Collections.ArrayList nodes = treeControl.VisibleNodesArray;
				int start = treeControl.TopNode.VisibleIndex;
				int heightCounter = 0;
				visibleNodesArrayCount = nodes.Count;
				for ( int i = start; i < visibleNodesArrayCount; i++ )
				{
					UltraTreeNode node = nodes[i] as UltraTreeNode;
					int newWidth = GetCellWidth( treeControl, node, column, hasExpansionIndicator );
					width = Math.Max( width, newWidth );
					heightCounter += node.ItemHeightResolvedWithSpacing;

					if ( node.DisplaysHeaderArea )
						heightCounter += headerHeight;

					// The node that crosses the bottom is still measured, so partly visible nodes
					// count.
					if ( heightCounter > viewHeight )
						break;
					}
			}
			else
			{
				// Only a capacity hint for the list.
				int captyCount = visibleNodeDescendants ? 100 : 10;
				ArrayList collections = new ArrayList( captyCount );
				treeControl.GetAssociatedNodesCollections( ref collections, null, this.columnSet, visibleNodeDescendants );

				if ( collections != null )
				{
					for ( int i = 0; i < collections.Count; i++ )
					{
						TreeNodesCollection nodes = collections[i] as TreeNodesCollection;

						visibleNodesArrayCount = nodes.Count;
						for ( int j = 0; j < visibleNodesArrayCount; j++ )
						{
							UltraTreeNode node = nodes[j];
							int newWidth = GetCellWidth( treeControl, node, column, hasExpansionIndicator );
							width = Math.Max( width, newWidth );
						}
					}
				}

				captyCount = treeControl.TreeNodeKeys.Count;
				System.Collections.ArrayList allNodes = new ArrayList( captyCount );

				treeControl.GetAssociatedNodes( ref allNodes, null, this.columnSet );
				if ( allNodes != null )
				{
					for ( int i = 0; i < allNodes.Count; i++ )
					{
						UltraTreeNode node = allNodes[i] as UltraTreeNode;
						int newWidth = GetCellWidth( treeControl, node, column, hasExpansionIndicator );
						width = Math.Max( width, newWidth );
					}
				}
			}
			NodeLayoutLabelPosition labelPosition = column.SettingsResolved.LabelPosition;
			int newLabelWidth = column.Metrics.HeaderMetrics.DefaultHeaderSize.Width;

			// If the headers are in a separate area make the column at least as wide
			// as the default header width.
			if ( headersInSeparateArea && labelPosition != NodeLayoutLabelPosition.None )
				width = Math.Max( width, newLabelWidth );

			bool labelDeterminesWidth = column.SettingsResolved.LabelDeterminesWidth;

			// With separate headers, the label matches the final width so headers line up with
			// cells.
			if ( headersInSeparateArea && labelPosition != NodeLayoutLabelPosition.None )
				newLabelWidth = Math.Max( width, newLabelWidth );

			// SSP 1/7/05 - NAS 5.1
			// Added Left and Right options of the LabelPosition.
			//
			switch ( labelPosition )
			{
				case NodeLayoutLabelPosition.Top:
				case NodeLayoutLabelPosition.Bottom:
				case NodeLayoutLabelPosition.LabelOnly:
					column.LayoutInfo.PreferredLabelSize = new Size( newLabelWidth, column.LayoutInfo.PreferredLabelSize.Height );
					// LabelOnly has no cell, so the cell width is changed only when the label
					// determines it.
					if ( labelDeterminesWidth )
						column.LayoutInfo.PreferredCellSize =
								new Size( newLabelWidth, column.LayoutInfo.PreferredCellSize.Height );
					else if ( false == labelDeterminesWidth && ( labelPosition != NodeLayoutLabelPosition.LabelOnly ) )
						column.LayoutInfo.PreferredCellSize = new Size( width, column.LayoutInfo.PreferredCellSize.Height );
					break;
				case NodeLayoutLabelPosition.None:
				case NodeLayoutLabelPosition.Left:
				case NodeLayoutLabelPosition.Right:
					if ( labelPosition != NodeLayoutLabelPosition.None )
					{
						column.LayoutInfo.PreferredLabelSize =
								new Size( newLabelWidth,
								column.LayoutInfo.PreferredLabelSize.Height );
					}
					column.LayoutInfo.PreferredCellSize = new Size( width, column.LayoutInfo.PreferredCellSize.Height );
					break;
			}
		}

		// SSP 10/25/04 UWT2557
		//
		private int GetCellWidth( UltraTree treeControl, UltraTreeNode node, UltraTreeNodeColumn column,
            bool hasExpansionIndicator )
        {
			// SSP 10/25/04 UWT2557
			// Make sure the node contains the column we are calculating the autofit width for
			// MD 4/6/09 - TFS16048
			// We want to see if the node has the 'column' in its DisplayColumnSetResolved,
			// which may be a different column set than the one it is giving us.
			//
			if ( !node.DisplayColumnSetResolved.Columns.Contains( column ) )
				return 0;

			// MD 7/31/07 - 7.3 Performance
			// When getting a cell that doesn't exist, don't resolve the editor, width, height and cache them
			// on the cell instance. Instead, simply get the editor, but don't create the cell.
			// If the cell is null, pass it into the GetEditor method. This will ensure the UltraTreeNodeCells
			// correctly resolves its GetEditor for that column.
			//
			UltraTreeNodeColumn dataColumn = node.GetDataColumnFromDisplayColumn( column );

			UltraTreeNodeCell cell = ( node.HasCells && node.Cells.HasCell( dataColumn ) )
				? node.Cells[dataColumn]
				: null;

			EmbeddableEditorBase editor = column.SettingsResolved.GetEditor( cell );

			object owner = node;

			if ( cell != null )
				owner = cell;

			// Editor content width plus cell borders; the expansion indicator column also reserves
			// indent for the node's level and one more.
			int columnWidth = editor.GetSize( dataColumn.EditorOwner, owner, false, true, false ).Width;

			UIElementBorderStyle borderStyle = column.SettingsResolved.BorderStyleCell;
			UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths( borderStyle );
			columnWidth += borderWidths.Left + borderWidths.Right;

			if ( hasExpansionIndicator )
				columnWidth += ( ( node.Level + 1 ) * treeControl.Indent );

			return columnWidth;
        }
		#endregion // PerformAutoResize

		#region AdjustRectForEvenHeight
		/// <summary>
		/// Adds one pixel to an item's height when the node height was rounded up to even, so the
		/// items fill the extra row. For Top and Bottom labels only non-header items grow.
		/// </summary>
		internal void AdjustRectForEvenHeight( ref Rectangle rect, Layout.ILayoutItem item )
		{
			if ( !this.preferredNodeSizeAdjusted )
				return;

			ColumnSetSettingsResolved resolved = this.columnSet.SettingsResolved;
			NodeLayoutLabelPosition labelPosition = resolved.LabelPosition;

			bool isHeaderItem = item is HeaderLayoutItem;
			bool applyWithHigherValues = false;

			// SSP 1/7/05 - NAS 5.1
			// Added Left and Right options of the LabelPosition.
			//
			switch ( labelPosition )
			{
				case NodeLayoutLabelPosition.None:
				case NodeLayoutLabelPosition.Left:
				case NodeLayoutLabelPosition.Right:
				case NodeLayoutLabelPosition.LabelOnly:
					applyWithHigherValues = true;
					break;
				case NodeLayoutLabelPosition.Top:
				case NodeLayoutLabelPosition.Bottom:
					applyWithHigherValues = !isHeaderItem;
					break;
			}
			if ( applyWithHigherValues )
			{
				rect.Height += 1;
			}
		}
		#endregion // AdjustRectForEvenHeight

		#endregion // Methods

		#region LayoutSizeCalculator Class

		private class LayoutSizeCalculator : Layout.ILayoutContainer
		{
			private Rectangle containerRect = Rectangle.Empty;
			internal LayoutSizeCalculator( Rectangle containerRect )
			{
				this.containerRect = containerRect;
			}

			#region ILayoutContainer Members

			void Layout.ILayoutContainer.PositionItem( Layout.ILayoutItem item, Rectangle rect, object containerContext )
			{
				// Not Implemented
			}

			Rectangle Layout.ILayoutContainer.GetBounds( object containerContext )
			{
				return containerRect;
			}



			#endregion
		}

		#endregion // LayoutSizeCalculator

		#region LayoutPositionCalculator Class

		/// <summary>
		/// Layout container that records each cell and header rectangle for one node, keyed by
		/// column. Positions are recomputed when the tree's MetricsVersion changes.
		/// </summary>
		internal class LayoutPositionCalculator : Layout.ILayoutContainer
		{
			UltraTreeNode node = null;
			Rectangle containerRect = Rectangle.Empty;
			Hashtable cellPositions = null;
			Hashtable labelPositions = null;
			int versionNumber = 0;

			#region ILayoutContainer Members

			void Layout.ILayoutContainer.PositionItem( Layout.ILayoutItem item, Rectangle rect, object containerContext )
			{
				if ( item is CellLayoutItem && this.cellPositions != null )
				{
					LayoutItemBase layoutBase = item as LayoutItemBase;
					UltraTreeNodeColumn column = layoutBase.OwningColumn;

					// When adjacent borders can merge, the rectangle is adjusted so neighbouring
					// cells share a border line.
					if ( column.ColumnSet != null && column.ColumnSet.CanMergeAdjacentBorders( column.SettingsResolved.BorderStyleCell ) )
						NodeLayoutContainer.AdjustRectForBorderSides( ref rect, item, this.containerRect );

					// Hashtable.Add throws on a duplicate key, so each column is expected once per
					// layout pass; the table is cleared before each pass.
					this.cellPositions.Add( column, rect );
				}
				if ( item is HeaderLayoutItem && this.labelPositions != null )
				{
					LayoutItemBase layoutBase = item as LayoutItemBase;
					UltraTreeNodeColumn column = layoutBase.OwningColumn;

					if ( column.ColumnSet != null && column.ColumnSet.CanMergeAdjacentBorders( column.SettingsResolved.BorderStyleColumnHeader ) )
						NodeLayoutContainer.AdjustRectForBorderSides( ref rect, item, this.containerRect );

					this.labelPositions.Add( column, rect );
				}
			}

			Rectangle Layout.ILayoutContainer.GetBounds( object containerContext )
			{
				return this.containerRect;
			}



			#endregion

			internal Hashtable CellPositions
			{
				get
				{
					UltraTreeColumnSet columnSet = this.node.DisplayColumnSetResolved;
					if ( columnSet != null )
					{
						VisibleColumnsCollection visibleColumns = columnSet.VisibleColumns;
						if ( null == this.cellPositions )
							this.cellPositions = new Hashtable( visibleColumns.Count );
						UltraTree tree = columnSet.Control;
						// Without a control, the stored version is reused so no relayout happens.
						int newVersionNumber = tree != null ? tree.MetricsVersion : this.versionNumber;
						if ( this.versionNumber != newVersionNumber )
						{
							this.versionNumber = tree.MetricsVersion;
							this.cellPositions.Clear();
							if ( null != this.labelPositions )
								this.labelPositions.Clear();
							// Lays out the whole node, which also fills labelPositions if it
							// exists; cells and labels share one version number.
							columnSet.LayoutManager.NodeLayoutManager.LayoutContainer( this, null );
						}
					}
					return this.cellPositions;
				}
			}

			internal Hashtable LabelPositions
			{
				get
				{
					UltraTreeColumnSet columnSet = this.node.DisplayColumnSetResolved;
					if ( columnSet != null )
					{
						VisibleColumnsCollection visibleColumns = columnSet.VisibleColumns;
						if ( null == this.labelPositions )
							this.labelPositions = new Hashtable( visibleColumns.Count );
						UltraTree tree = columnSet.Control;
						int newVersionNumber = tree != null ? tree.MetricsVersion : this.versionNumber;
						if ( this.versionNumber != newVersionNumber )
						{
							this.versionNumber = tree.MetricsVersion;
							this.labelPositions.Clear();
							if ( null != this.cellPositions )
								this.cellPositions.Clear();
							columnSet.LayoutManager.NodeLayoutManager.LayoutContainer( this, null );
						}
					}
					return this.labelPositions;
				}
			}

			/// <summary>
			/// Rectangle for a column's cell or header in this node, or Rectangle.Empty when the
			/// column was not placed.
			/// </summary>
			internal Rectangle this[ UltraTreeNodeColumn column, LayoutItemType layoutItemType ]
			{
				get
				{
					switch ( layoutItemType )
					{
						case LayoutItemType.Cell:
							Hashtable cellPositions = this.CellPositions;
							if ( cellPositions.ContainsKey( column ) )
								return (Rectangle)cellPositions[column];
							break;

						case LayoutItemType.Header:
							Hashtable labelPositions = this.LabelPositions;
							if ( labelPositions.ContainsKey( column ) )
								return (Rectangle)labelPositions[column];
							break;
					}

					return Rectangle.Empty;
				}
			}
		}

		#endregion // LayoutPositionCalculator
	}

	#endregion // ColumnSetLayoutManager Class
}
