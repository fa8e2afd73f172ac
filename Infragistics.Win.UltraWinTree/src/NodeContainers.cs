/*
 * Two layout containers that a grid-bag layout calls back to place column header and cell UI
 * elements, one for a tree node's selectable area and one for the column header area. For each
 * item, PositionItem reuses an element of the matching type taken from the old elements
 * collection, or creates a new one. It then binds the element to the item's column, adjusts its
 * rectangle and adds it to the parent element's child elements. GetBounds reports the rectangle
 * given at construction. Both containers share the static AdjustRectForBorderSides, which lets
 * neighbouring items overlap by one pixel where their borders merge.
 */
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinTree
{
	internal class NodeLayoutContainer : Infragistics.Win.Layout.ILayoutContainer
	{
		#region Constructors

		/// <summary>
		/// Leaves the node element and old elements null and the bounds empty. Only the
		/// three-argument constructor supplies a parent element for PositionItem to add children
		/// to.
		/// </summary>
		internal NodeLayoutContainer() :
			this (null, Rectangle.Empty, null)
		{ }

		internal NodeLayoutContainer(Size containerSize) :
			this (null, new Rectangle( Point.Empty, containerSize), null)
		{ }

		internal NodeLayoutContainer(
			NodeSelectableAreaUIElement	nodeUIElement, 
			Rectangle					containerRect, 
			UIElementsCollection		oldElements)
		{
			this.Initialize(nodeUIElement, containerRect, oldElements);
		}

		private void Initialize(
			NodeSelectableAreaUIElement	nodeUIElement, 
			Rectangle					containerRect, 
			UIElementsCollection		oldElements)
		{
			this.nodeUIElement = nodeUIElement;
			this.containerRect = containerRect;
			this.oldElements = oldElements;
			// With no node element the clip rect stays empty, and PositionItem then skips its
			// early clipping test and positions every item.
			this.clipRect = (nodeUIElement != null) ? nodeUIElement.ClipRect : Rectangle.Empty;
		}
		#endregion // Constructors

		#region Variables

		private NodeSelectableAreaUIElement nodeUIElement = null;
		private Rectangle containerRect = Rectangle.Empty;
		private UIElementsCollection oldElements = null;
		private Rectangle clipRect = Rectangle.Empty;
		#endregion // Variables

		#region ILayoutContainer Members

		void Infragistics.Win.Layout.ILayoutContainer.PositionItem(Infragistics.Win.Layout.ILayoutItem item, System.Drawing.Rectangle rect, object containerContext)
		{
			// do not create elements if already clipped
			if ((!this.clipRect.IsEmpty) && (!this.clipRect.IntersectsWith(rect)))
				return;

			// Only header and cell items are handled. Any other item type, or an item whose owning
			// column is null, returns without adding an element.
			HeaderLayoutItem		hItem = item as HeaderLayoutItem;
			CellLayoutItem			cItem = item as CellLayoutItem;
			UltraTreeNodeColumn		column = (hItem != null) ? hItem.OwningColumn : 
										 (cItem != null) ? cItem.OwningColumn :
										 null;
			if (column == null)
				return;

			// When two items are adjacent to each other we need to make sure
			// that the current column is bumped over by a pixel if the previous one
			// had the right border shared with it.
			//
			if ( null != hItem )
			{
				// The lookup passes only the element type, not the column. A reused element is
				// therefore rebound to this column through Initialize before it is placed.
				UltraTreeNodeColumnHeaderUIElement headerElem 
					= NodeSelectableAreaUIElement.InternalExtractExistingElement(
					this.oldElements, typeof(UltraTreeNodeColumnHeaderUIElement), true ) 
					as UltraTreeNodeColumnHeaderUIElement;

				// If no element exists yet to reuse then create a new one
				//
				if ( null == headerElem )
					headerElem = new UltraTreeNodeColumnHeaderUIElement ( nodeUIElement, column );
				else
					headerElem.Initialize( column );

				UltraTreeColumnSet colSet = column.ColumnSet;
				if ( null != colSet && colSet.CanMergeAdjacentBorders( column.SettingsResolved.BorderStyleColumnHeader ) )
					AdjustRectForBorderSides( ref rect, item, this.containerRect );

				// This runs after the border merge, so the height adjustment sees the rectangle
				// that may already have been widened by one pixel.
				colSet.LayoutManager.AdjustRectForEvenHeight( ref rect, item );

				// The rectangle is assigned only after all adjustments, and the element is then
				// added to the node element's children.
				headerElem.Rect = rect;
				nodeUIElement.ChildElements.Add( headerElem );
			}
			else if ( null != cItem )
			{
				UltraTreeNodeCellUIElement cellElem 
					= NodeSelectableAreaUIElement.InternalExtractExistingElement(
					this.oldElements, typeof(UltraTreeNodeCellUIElement), true ) 
					as UltraTreeNodeCellUIElement;

				// If no element exists yet to reuse then create a new one
				//
				if ( null == cellElem )
					cellElem = new UltraTreeNodeCellUIElement ( nodeUIElement, column );
				else
					cellElem.Initialize( nodeUIElement.Node, column );

				UltraTreeColumnSet colSet = column.ColumnSet;
				if ( null != colSet && colSet.CanMergeAdjacentBorders( column.SettingsResolved.BorderStyleCell ) )
					AdjustRectForBorderSides( ref rect, item, this.containerRect );

				colSet.LayoutManager.AdjustRectForEvenHeight( ref rect, item );

				cellElem.Rect = rect;
				nodeUIElement.ChildElements.Add( cellElem );
			}
		}

		/// <summary>
		/// Where the item has no left inset and does not start at the container's left edge, this
		/// moves the rect one pixel left and widens it by one, so its left border overlaps the
		/// previous item's right border. For example, X=50 and Width=100 become X=49 and Width=101,
		/// and the right edge stays at 150. An item at the container's own left or top edge is left
		/// alone, so outer borders stay inside the container. Top and height are handled the same
		/// way.
		/// </summary>
		internal static void AdjustRectForBorderSides( ref Rectangle rect, ILayoutItem item, Rectangle containerRect )
		{
			// The item must implement IGridBagConstraint, because its insets are read without a
			// null check.
			IGridBagConstraint ibgsc = item as IGridBagConstraint;
			Infragistics.Win.Layout.Insets insets = ibgsc.Insets;
			if ( 0 == insets.Left && rect.X > containerRect.X )
			{
				rect.X--;
				rect.Width++;
			}

			if ( 0 == insets.Top && rect.Y > containerRect.Y )
			{
				rect.Y--;
				rect.Height++;
			}
		}

		/// <summary>
		/// This is the rectangle given at construction: Rectangle.Empty from the parameterless
		/// constructor, or a rect at the origin from the size constructor.
		/// </summary>
		System.Drawing.Rectangle Infragistics.Win.Layout.ILayoutContainer.GetBounds(object containerContext)
		{
			return this.containerRect;
		}

		#endregion
	}


	/// <summary>
	/// Same placement pattern for the header area, but with no clipping test and no even-height
	/// adjustment, and only header items are placed.
	/// </summary>
	internal class HeaderAreaLayoutContainer : Infragistics.Win.Layout.ILayoutContainer
	{
		#region Constructors

		internal HeaderAreaLayoutContainer() :
			this (null, Rectangle.Empty, null)
		{ }

		internal HeaderAreaLayoutContainer(Size containerSize) :
			this (null, new Rectangle( Point.Empty, containerSize), null)
		{ }

		internal HeaderAreaLayoutContainer(
			ColumnHeaderAreaUIElement	headerAreaUIElement, 
			Rectangle					containerRect, 
			UIElementsCollection		oldElements)
		{
			this.Initialize(headerAreaUIElement, containerRect, oldElements);
		}

		private void Initialize(
			ColumnHeaderAreaUIElement	headerAreaUIElement, 
			Rectangle					containerRect, 
			UIElementsCollection		oldElements)
		{
			this.headerAreaUIElement = headerAreaUIElement;
			this.containerRect = containerRect;
			this.oldElements = oldElements;
		}
		#endregion // Constructors

		#region Variables

		private ColumnHeaderAreaUIElement headerAreaUIElement = null;
		private Rectangle containerRect = Rectangle.Empty;
		private UIElementsCollection oldElements = null;
		#endregion // Variables

		#region ILayoutContainer Members

		void Infragistics.Win.Layout.ILayoutContainer.PositionItem(Infragistics.Win.Layout.ILayoutItem item, System.Drawing.Rectangle rect, object containerContext)
		{
			HeaderLayoutItem hItem = item as HeaderLayoutItem;
			// Cell items and other types yield a null column here and are ignored.
			UltraTreeNodeColumn column = (hItem != null) ? hItem.OwningColumn : null;
			if (column == null)
				return;

			// When two headers are adjacent to each other we need to make sure
			// that the current column is bumped over by a pixel if the previous one
			// had the right border shared with it.
			//
			if ( null != hItem )
			{
				UltraTreeNodeColumnHeaderUIElement headerElem 
					= NodeSelectableAreaUIElement.InternalExtractExistingElement(
					this.oldElements, typeof(UltraTreeNodeColumnHeaderUIElement), true ) 
					as UltraTreeNodeColumnHeaderUIElement;

				// If no element exists yet to reuse then create a new one
				//
				if ( null == headerElem )
					headerElem = new UltraTreeNodeColumnHeaderUIElement ( headerAreaUIElement, column );
				else
					headerElem.Initialize( column );

				UltraTreeColumnSet colSet = column.ColumnSet;
				if ( null != colSet && colSet.CanMergeAdjacentBorders( column.SettingsResolved.BorderStyleColumnHeader ) )
					NodeLayoutContainer.AdjustRectForBorderSides( ref rect, item, this.containerRect );

				headerElem.Rect = rect;
				headerAreaUIElement.ChildElements.Add( headerElem );
			}
		}

		System.Drawing.Rectangle Infragistics.Win.Layout.ILayoutContainer.GetBounds(object containerContext)
		{
			return this.containerRect;
		}

		#endregion
	}
}
