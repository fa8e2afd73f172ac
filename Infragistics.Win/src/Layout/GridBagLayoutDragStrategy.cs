using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win.Layout
{
	/// <summary>
	/// This object handles mouse moves, mouse clicks etc. and handles end user modification.
	/// </summary>
	public partial class GridBagLayoutDragStrategy : DisposableObject
	{
		/// <summary>
		/// Sorts layout items by the origin and span of their constraints.
		/// </summary>
		private class LayoutItemSortComparer : IComparer
		{
			/// <summary>
			/// Declaring hash, storing ILayout Item to GC Map.
			/// </summary>
			private Hashtable hash = null;
			/// <summary>
			/// Declaring ILayoutItem[] , storing items in each container.
			/// </summary>
			private ILayoutItem[] layoutItemsArr = null;

			/// <summary>
			/// Flag.
			/// </summary>
			private bool yWise = false;

			/// <summary>
			/// This is the resolved contraint GC, of the item being dragged 
			/// </summary>
			private GridBagConstraint dragGc = null;

			internal LayoutItemSortComparer (ILayoutItem[] layoutItemsArr, Hashtable hash, GridBagConstraint dragGc, bool yWise )
			{
				this.hash = hash;
				this.layoutItemsArr = layoutItemsArr;
				this.yWise = yWise;
				this.dragGc = dragGc;
			}

			/// <summary>
			/// Items are ordered by origin along the chosen axis. Among items with the same origin,
			/// the dragged constraint always comes first and the rest are ordered by span. Callers
			/// then treat every index after the dragged item as lying after it. Two different items
			/// with the same origin and span compare as 0, and Array.Sort may place them in either
			/// order.
			/// </summary>
			int IComparer.Compare(object o1, object o2 )
			{
				GridBagConstraint gc1 = (GridBagConstraint) this.hash[o1];
				GridBagConstraint gc2 = (GridBagConstraint) this.hash[o2];

				// If the items are the same, exit !
				if (gc1 == gc2)
					return 0;

				// yWise orders by rows, for top and bottom drops; otherwise the order is by
				// columns, for left and right drops.
				if ( yWise )
				{
					int yCmp = gc1.OriginY.CompareTo (gc2.OriginY);
					if ( yCmp != 0 )
						return yCmp;
					if ( dragGc == gc1 )
						return -1;
					if ( dragGc == gc2 )
						return 1;
					return gc1.SpanY.CompareTo (gc2.SpanY);
				}
				
				int xCmp = gc1.OriginX.CompareTo (gc2.OriginX);
				if ( xCmp != 0 )
					return xCmp;
				if ( dragGc == gc1 )
					return -1;
				if ( dragGc == gc2 )
					return 1;
				return gc1.SpanX.CompareTo (gc2.SpanX);
			}
		}


		/// <summary>
		/// The container.
		/// </summary>
		private class LayoutContainer : ILayoutContainer
		{
			/// <summary>
			/// Reference to the Rectangle.
			/// </summary>
			private Rectangle rect;

			/// <summary>
			/// Initialize the reference to the Rectangle.
			/// </summary>
			/// <param name="rect">Add rectangle.</param>
			internal LayoutContainer (Rectangle rect)
			{
				this.rect = rect;
			}

			/// <summary>
			/// Get locations and size of the item container.
			/// </summary>
			/// <param name="context">Layout item context.</param>
			/// <returns>Returns dimensions of the item container.</returns>
			Rectangle ILayoutContainer.GetBounds( object context )
			{
				return this.rect;
			}

			/// <summary>
			/// Set locations and size of the item container.
			/// </summary>
			/// <param name="item">Layout item.</param>
			/// <param name="rect">Rectangle.</param>
			/// <param name="context">Layout item context.</param>
			void ILayoutContainer.PositionItem( ILayoutItem item, Rectangle rect, object context )
			{
			}
		}

		/// <summary>
		/// Defines drop location.
		/// </summary>
		internal enum DropLocation
		{
			/// <summary>
			/// Drop location is on the left side.
			/// </summary>
			Left,

			/// <summary>
			/// Drop location is on the top.
			/// </summary>
			Top,

			/// <summary>
			/// Drop location is on the right side.
			/// </summary>
			Right,

			/// <summary>
			/// Drop location is on the bottom.
			/// </summary>
			Bottom
		}

		/// <summary>
		/// Reference to the <see cref="IGridBagLayoutDragManager"/>.
		/// </summary>
		private IGridBagLayoutDragManager gridBagLayoutDragManager = null;

		/// <summary>
		/// Declare <see cref="DragDropIndicatorManager"/>.
		/// </summary>
		private DragDropIndicatorManager dragDropIndicatorManager = null;

		/// <summary>
		/// Declare a flag to determine if span drag mode is horizontal.
		/// </summary>
		private bool isSpanDragModeHorizontal = false;

		/// <summary>
		/// Declare a flag to determine if are column headers in separate area. This is true if are column headers 
		/// are not displayed in CardView, and showHeader is "None"/"GroupByOnly" or if the headers are displayed as 
		/// fixed header or unbounded, off-screen rows.
		/// </summary>
		private bool areColumnHeadersInSeparateArea = false;

		/// <summary>
		/// Declare a flag to determine if is the header being dragged.
		/// </summary>
		private bool isHeaderBeingDragged = false;

		/// <summary>
		/// Declare a flag to determine if the layout is of type CardView.
		/// </summary>
		private bool isCardView = false;

		/// <summary>
		/// Declare a flag to determine if the position of the headerlabel in a summary card is onside (i.e. vertically) 
		/// of the column header in the summary card or below it.
		/// </summary>
		private bool isLabelOnSide = false;
		#region Contructor
		/// <summary>
		/// Creates a new instance of the DragStrategy
		/// </summary>
		/// <param name="gridBagLayoutDragManager">The manager for the components being dragged</param>
		public GridBagLayoutDragStrategy(IGridBagLayoutDragManager gridBagLayoutDragManager)
		{
			// A manager is required; every member reads from it.
			if ( gridBagLayoutDragManager == null )
				throw new ArgumentException("gridBagLayoutDragManager");

			this.gridBagLayoutDragManager = gridBagLayoutDragManager;
		}
		#endregion // Contructor

		#region Public Methods

		/// <summary>
		/// Initializes the drag strategy to initiate a drag operation
		/// </summary>
		/// <param name="dragElement">The element starting the drag</param>
		/// <param name="mouseOffset">The mouse's position relative to the start of the drag</param>
		/// <returns>True if the drag was successful, false otherwise</returns>
		public bool DragStart( UIElement dragElement, Point mouseOffset )
		{
			return this.DragStart( new UIElement[] { dragElement }, mouseOffset );
		}

		/// <summary>
		/// Initializes the drag strategy to initiate a drag operation
		/// </summary>
		/// <param name="dragElements">The elements starting the drag</param>
		/// <param name="mouseOffset">The mouse's position relative to the start of the drag</param>
		/// <returns>True if the drag was successful, false otherwise</returns>
		public bool DragStart( UIElement[] dragElements, Point mouseOffset )
		{
			// A new drag replaces any indicator left from an earlier drag.
			if ((object)this.dragDropIndicatorManager != null)
				this.dragDropIndicatorManager.Dispose();

			this.dragDropIndicatorManager = new DragDropIndicatorManager( mouseOffset, dragElements, System.Windows.Forms.Orientation.Vertical, this.gridBagLayoutDragManager.Control );
			this.dragDropIndicatorManager.DropIndicatorArrowSize = DragDropIndicatorManager.ArrowSize.Large;
			this.dragDropIndicatorManager.DropIndicatorOrientation = System.Windows.Forms.Orientation.Horizontal;
			this.dragDropIndicatorManager.ShowDragIndicator();

			return true;
		}

		/// <summary>
		/// Provides feedback from a drag operation
		/// </summary>
		/// <param name="pointInControlCoords">The location in the contol the mouse is currently over</param>
		public void DragMove( Point pointInControlCoords )
		{
			this.DragHelper( pointInControlCoords, false );
		}

		/// <summary>
		/// Perfoms the drop operation at the completion of a drag
		/// </summary>
		/// <param name="pointInControlCoords">The location in the contol the mouse is currently over</param>
		/// <returns>True if the drag was successful, false otherwise</returns>
		public bool DragEnd( Point pointInControlCoords )
		{
			bool success = this.DragHelper( pointInControlCoords, true );

			// The indicator is disposed only after DragHelper has run, because the helper needs it
			// for the drop.
			if ((object)this.dragDropIndicatorManager != null)
			{
				this.dragDropIndicatorManager.Dispose();
				this.dragDropIndicatorManager = null;
			}

			return success;
		}
		
		/// <summary>
		/// Explicitly hides the drag indicator
		/// </summary>
		public void HideDragIndicator()
		{
			// This assumes a drag has started; before DragStart the manager is null.
			this.dragDropIndicatorManager.HideDragIndicator();
		}

		/// <summary>
		/// Explicitly hide the drop indicator
		/// </summary>
		public void HideDropIndicator()
		{
			this.dragDropIndicatorManager.HideDropIndicator();
		}
		#endregion

		#region IGridBagLayoutDragMode
		/// <summary>
		/// Initializes the drag strategy to start the Span sizing drag.
		/// </summary>
		/// <param name="isSpanDragModeHorizontal">Whether drag mode is horizontal</param>
		/// <param name="areColumnHeadersInSeparateArea">
		/// Whether are column headers in separate area. This is true if are column headers are not displayed in 
		/// CardView, and showHeader is "None"/"GroupByOnly" or if the headers are displayed as fixed header or unbounded, off-screen rows.
		/// </param>
		/// <param name="isHeaderBeingDragged">Whether is header being dragged</param>
		/// <param name="isCardView">Whether is layout Mode CardView</param>
		/// <param name="isLabelOnSide">
		/// Whether the position of the headerlabel in a summary card is onside (i.e. vertically) of the column header 
		/// in the summary card or below it.
		/// </param>
		/// <returns>whether will do the span drag at all or not</returns>
		public bool DragSpanStart( bool isSpanDragModeHorizontal, bool areColumnHeadersInSeparateArea, bool isHeaderBeingDragged, bool isCardView, bool isLabelOnSide )
		{
			// The item's resolved span sizing decides whether a span drag in this direction may
			// start. A value not named here allows both directions.
			GridBagLayoutAllowSpanSizing gridBagLayoutAllowSpanSizingResolved = this.gridBagLayoutDragManager.GetAllowSpanSizingResolved( gridBagLayoutDragManager.ItemBeingDragged );
			switch (gridBagLayoutAllowSpanSizingResolved)
			{
				case (GridBagLayoutAllowSpanSizing.None)                         :
					return false; // if there are no allowances, then dont allow
				case (GridBagLayoutAllowSpanSizing.AllowSpanXChange)             :
					if (!isSpanDragModeHorizontal)
						return false;
					break; // only allow horizontal spanning
				case (GridBagLayoutAllowSpanSizing.AllowSpanYChange)             :
					if (isSpanDragModeHorizontal)
						return false;
					break; // only allow vertical spanning
			}

			// The flags are stored only after the permission check, so a refused start keeps the
			// earlier values.
			this.isSpanDragModeHorizontal = isSpanDragModeHorizontal;
			this.areColumnHeadersInSeparateArea = areColumnHeadersInSeparateArea;
			this.isHeaderBeingDragged = isHeaderBeingDragged;
			this.isCardView = isCardView;
			this.isLabelOnSide = isLabelOnSide;

			if ((object)this.dragDropIndicatorManager != null)
				this.dragDropIndicatorManager.Dispose();

			this.dragDropIndicatorManager = new DragDropIndicatorManager( System.Windows.Forms.Orientation.Horizontal, this.gridBagLayoutDragManager.Control );
			this.dragDropIndicatorManager.DropIndicatorShape = DragDropIndicatorManager.IndicatorShape.Rectangle;

			return true;
		}

		/// <summary>
		/// Provides feedback from a span drag operation.
		/// </summary>
		/// <param name="pointInControlCoords">The point (from mouse) relative to the Control.</param>
		/// <param name="dragElement">The UIElement that was initiating this drag.</param>
		/// <param name="headerDragItem">The LayoutItem (of type GridBagLayoutHeaderItem) that is currently being dragged.</param>
		/// <param name="columnDragItem">The corr. column layoutitem (of type GridBagLayoutColumnItem) that corresponds to the HeaderDragItem that is currently being dragged.</param>
		public void DragSpanMove( Point pointInControlCoords, UIElement dragElement, ILayoutItem headerDragItem, ILayoutItem columnDragItem )
		{
			string message;
			this.DragSpanHelper( pointInControlCoords, dragElement, headerDragItem, columnDragItem, false, out message );
		}

		/// <summary>
		/// Perfoms the resizing operation at the completion of a span drag.
		/// </summary>
		/// <param name="pointInControlCoords">The point (from mouse) relative to the Control.</param>
		/// <param name="dragElement">The UIElement that was initiating this drag.</param>
		/// <param name="headerDragItem">The LayoutItem (of type GridBagLayoutHeaderItem) that is currently being dragged.</param>
		/// <param name="columnDragItem">The corr. column layoutitem (of type GridBagLayoutColumnItem) that corresponds to the HeaderDragItem that is currently being dragged.</param>
		public void DragSpanEnd( Point pointInControlCoords, UIElement dragElement, ILayoutItem headerDragItem, ILayoutItem columnDragItem )
		{
			string message;
			this.DragSpanHelper( pointInControlCoords, dragElement, headerDragItem, columnDragItem, true, out message );
		}
		#endregion
		#region Methods (Private)
		#region DragHelper

		/// <summary>
		/// Provides feedback from a drag move, or commits the changes from the operation depending on the value of performDrop.
		/// </summary>
		/// <param name="pointInControlCoords">The point (from Control) relative to the Control.</param>
		/// <param name="performDrop">Whether the drag operation needs to be performed. </param>
		/// <returns>whether the drag move was successfull or not</returns>
		private bool DragHelper( Point pointInControlCoords, bool performDrop )
		{
			Rectangle dropRect = Rectangle.Empty;
			GridBagConstraint dropGC = null ;
			
			// Can't do anything without this object.
			if ( this.dragDropIndicatorManager == null )
				return false;

			// update dragimage
			if ( false == performDrop )
				this.dragDropIndicatorManager.ShowDragIndicator( gridBagLayoutDragManager.Control.PointToScreen( pointInControlCoords ) );

			// If a drop element cannot be determined from the specified point, hide the indicator, and return false.
			UIElement containerElement = GetContainerElementAtPoint( pointInControlCoords );
			if ( containerElement == null || !this.gridBagLayoutDragManager.IsDropAreaValid( pointInControlCoords ) )
			{
				this.dragDropIndicatorManager.HideDropIndicator();
				return false;
			}

			// Get all the UIElements at the location being moved to.
			UIElement[] uiElements = gridBagLayoutDragManager.GetLayoutItemElementsFromPoint( pointInControlCoords );

			// If there are no UIElements at the location being moved to.
			if ( uiElements == null || uiElements.Length == 0 )
			{
				this.DetermineDropRect( containerElement, pointInControlCoords, out dropRect, out dropGC );

				// An Empty rect means no free cell was found under the point.
				if ( dropRect == Rectangle.Empty )
				{
					this.dragDropIndicatorManager.HideDropIndicator();
					return false;
				}
				else
				{
					// Set group constraint for the item being moved.
					Hashtable hash = gridBagLayoutDragManager.GetResolvedGCs();	
					hash[ gridBagLayoutDragManager.ItemBeingDragged ] = dropGC;

					// Pack the hashtable containing the Group Constraints.
					PackLayout( hash );

					// If the new layout violates user allowances, return false.
					if ( ViolatesMovingRestrictions( hash ) )
					{
						this.dragDropIndicatorManager.HideDropIndicator();
						return false;
					}

					if ( performDrop )
					{
						this.dragDropIndicatorManager.HideDropIndicator();

						// Check to see if any changes were made and set a flag accordingly.
						bool success = HasAnyChanges( hash );
						this.gridBagLayoutDragManager.SetResolvedGCs( hash );
						return success;
					}

					this.dragDropIndicatorManager.DropIndicatorShape = DragDropIndicatorManager.IndicatorShape.Rectangle;
					this.dragDropIndicatorManager.ShowDropIndicator( dropRect, IndicatorAlignment.Center );
					// A move only previews the drop, so it always reports false; only a drop can
					// report success.
					return false;
				}
			}
			else
			{
				this.dragDropIndicatorManager.DropIndicatorShape = DragDropIndicatorManager.IndicatorShape.Arrows;
				// The first element under the point decides the drop item. The indicator covers
				// the union of all the elements.
				ILayoutItem dropLayoutItem = this.gridBagLayoutDragManager.GetLayoutItemFromElement( uiElements[0] );

				if ( dropLayoutItem == null )
				{
					this.dragDropIndicatorManager.HideDropIndicator();
					return false;
				}

				// Dropping an item onto itself does nothing.
				if ( dropLayoutItem == this.gridBagLayoutDragManager.ItemBeingDragged )
				{
					this.dragDropIndicatorManager.HideDropIndicator();
					return false;
				}
			
				dropRect = gridBagLayoutDragManager.Control.RectangleToScreen( GetBoundingRect( uiElements ) );

				Point p = gridBagLayoutDragManager.Control.PointToScreen( pointInControlCoords );
				// The point and the rectangle are both in screen coordinates here, so the side is
				// measured in one space.
				DropLocation dropLocation = GetDropLocation( p, dropRect );
				Orientation orientation;
				IndicatorAlignment alignment;
				GetDropOrientationAndAlignmentFromDropLocation(dropLocation, out orientation, out alignment);

				this.dragDropIndicatorManager.DropIndicatorOrientation = orientation;

				Hashtable hash = DropHelper( dropLayoutItem, dropLocation );

				if ( this.ViolatesMovingRestrictions( hash ) )
				{
					this.dragDropIndicatorManager.HideDropIndicator();
					return false;
				}
				else
				{
					if ( false == performDrop )
					{
						this.dragDropIndicatorManager.ShowDropIndicator( dropRect, alignment );
						return false;
					}
					else
					{
						// Check to see if any changes were made and set a flag accordingly.
						bool success = this.HasAnyChanges( hash );
						this.gridBagLayoutDragManager.SetResolvedGCs( hash );
						return success;
					}
				}
			}
		}
		#endregion //DragHelper

		#region DropHelper

		/// <summary>
		/// Recalculates position of the moving item as well as affected items.
		/// </summary>
		/// <param name="dropLayoutItem">The LayoutItem at dropLocation.</param>
		/// <param name="dropLocation">The DropLocation of the moving item.</param>
		/// <returns>Hashtable containing the changes to the LayoutItems in the LayoutContainer.</returns>
		private Hashtable DropHelper( ILayoutItem dropLayoutItem, DropLocation dropLocation )
		{
			int i;
			ILayoutItem dragLayoutItem = this.gridBagLayoutDragManager.ItemBeingDragged;
			ILayoutItem[] unorderedLayoutItems = this.gridBagLayoutDragManager.GetVisibleLayoutItems();
			Hashtable hash = this.gridBagLayoutDragManager.GetResolvedGCs();
			GridBagConstraint dragGc = (GridBagConstraint)hash[ dragLayoutItem ];
			GridBagConstraint dropGc = (GridBagConstraint)hash[ dropLayoutItem ];

			int deltaSpan = 0;

			// The sort order and the shift amount follow the drop axis. Left and Right work on
			// columns and shift by the dragged SpanX; Top and Bottom work on rows and shift by
			// SpanY.
			if ( dropLocation == DropLocation.Left || dropLocation == DropLocation.Right )
			{
				Array.Sort( unorderedLayoutItems, new LayoutItemSortComparer(unorderedLayoutItems, hash, dragGc, false ));
				deltaSpan = dragGc.SpanX;
			}
			else
			{
				Array.Sort( unorderedLayoutItems, new LayoutItemSortComparer(unorderedLayoutItems, hash, dragGc, true ));
				deltaSpan = dragGc.SpanY;
			}

			int oldOriginX = dragGc.OriginX;
			int oldOriginY = dragGc.OriginY;
			// Right and Bottom place the dragged item just past the drop item's span. Left and Top
			// take the drop item's origin. Example: drop item at OriginX 3 with SpanX 2 and a
			// Right drop gives OriginX 5.
			dragGc.OriginX = dropGc.OriginX + ( dropLocation == DropLocation.Right ? dropGc.SpanX : 0 );
			dragGc.OriginY = dropGc.OriginY + ( dropLocation == DropLocation.Bottom ? dropGc.SpanY : 0 );

			// if the item being dragged is not visible then dont worry
			// about the other elements before and after

			if ( dragLayoutItem.IsVisible )
			{
				
				// if both are in same origin
				
				if ( dropLocation == DropLocation.Left || dropLocation == DropLocation.Right )
				{
					int origIndex = Array.IndexOf( unorderedLayoutItems, dragLayoutItem );
					int destIndex = Array.IndexOf( unorderedLayoutItems, dropLayoutItem );

					// The insertion index for a Right or Bottom drop is after the drop item.
					if ( dropLocation == DropLocation.Right )
						destIndex++;

					// items if same y loc is below then push items after target left and items before target down
					// to make space
				
					if ( oldOriginY == dragGc.OriginY && origIndex < destIndex )
					{                                                  
						// check for overlap , before the list
						bool overlapBefore = true;
						// All items between the two positions that share rows with the dragged
						// item must cover exactly the same rows. If any covers the band only in
						// part, shifting them would break the rows, so the collapse is skipped.
						for ( i = origIndex+1 ; i < destIndex ; i++ ) 
						{
							ILayoutItem ili = unorderedLayoutItems[i];
							GridBagConstraint gc = (GridBagConstraint)hash[ ili ];
							if ( Intersects( gc.OriginY, gc.SpanY, dragGc.OriginY, dragGc.SpanY ) ) 
							{
								if ( gc.OriginY != dragGc.OriginY || gc.SpanY != dragGc.SpanY ) 
								{
									overlapBefore = false;
									break;
								}
							}
						}
						
						if ( overlapBefore ) 
						{
							// now move the overlapping items
							for ( i = origIndex+1 ; i < destIndex ; i++ ) 
							{
								ILayoutItem ili = unorderedLayoutItems[i];
								GridBagConstraint gc = (GridBagConstraint)hash[ ili ];

								if ( Intersects( gc.OriginY, gc.SpanY, dragGc.OriginY, dragGc.SpanY ) ) 
									gc.OriginX -= deltaSpan;
							}
							// put the dragitem after the item
							dragGc.OriginX -= deltaSpan;
						}
					}
				}
				else
				{
					int origIndex = Array.IndexOf( unorderedLayoutItems, dragLayoutItem );
					int destIndex = Array.IndexOf( unorderedLayoutItems, dropLayoutItem );

					if ( dropLocation == DropLocation.Bottom )
						destIndex++;

					// This is the same collapse as above with the axes swapped, for a downward
					// move within the same column band.
					if ( oldOriginX == dragGc.OriginX && origIndex < destIndex )
					{
						// check for overlap , before the list
						bool overlapBefore = true;
						for ( i = origIndex+1 ; i < destIndex ; i++ )
						{
							ILayoutItem ili = unorderedLayoutItems[i];
							GridBagConstraint gc = (GridBagConstraint)hash[ ili ];
							if ( Intersects( gc.OriginX, gc.SpanX, dragGc.OriginX, dragGc.SpanX ) ) 
							{
								if ( gc.OriginX != dragGc.OriginX || gc.SpanX != dragGc.SpanX ) 
								{
									overlapBefore = false;
									break;
								}
							}
						}
						
						if ( overlapBefore )
						{
							// now move the overlapping items
							for ( i = origIndex+1 ; i < destIndex ; i++ ) 
							{
								ILayoutItem ili = unorderedLayoutItems[i];
								GridBagConstraint gc = (GridBagConstraint)hash[ ili ];

								if ( Intersects( gc.OriginX, gc.SpanX, dragGc.OriginX, dragGc.SpanX ) ) 
									gc.OriginY -= deltaSpan;
							}
							// put the dragitem after the item
							dragGc.OriginY -= deltaSpan;
						}
					}
				}
			}

			// if after moving some items, two items are still overlapping, worry about the rest of the items
			if ( this.DoesItemOverlap( dragGc, hash, null ) ) 
			{
				
				if ( dropLocation == DropLocation.Left || dropLocation == DropLocation.Right ) 
				{
					this.EnsureItemDoesntOverlap( dragLayoutItem, unorderedLayoutItems, hash, true, true, false );
				}
				else
				{
					this.EnsureItemDoesntOverlap( dragLayoutItem, unorderedLayoutItems, hash, true, true, true );
				}
			}
            
			// Packing last removes the empty rows and columns left behind by the move and the
			// pushes.
			PackLayout( hash );

			return hash;
		}
		#endregion DropHelper

		#region DetermineDropRect
		/// <summary>
		/// Determine the bounds on the screen, where the drag item will go next to the dragdropelement. 
		/// </summary>
		/// <param name="layoutContainerElement">Declaring layout container element.</param>
		/// <param name="pointInControlCoords">Point in control coordinates.</param>
		/// <param name="dropRect">The rectangle begin drawn onto this function.</param>
		/// <param name="dropGC">The group constraint of the element being dropped</param>
		/// <returns>Returns true.</returns>
		private bool DetermineDropRect( UIElement layoutContainerElement, Point pointInControlCoords, 
		    out Rectangle dropRect, out GridBagConstraint dropGC )
		{
			dropGC = null;
			dropRect = Rectangle.Empty;

			Rectangle origElementWorkRect = Rectangle.Empty;

			// Get the layout container rectangle.
			Rectangle layoutContainerRect = gridBagLayoutDragManager.GetLayoutContainerRect( layoutContainerElement );

			// Get the dimensions of the layout container.
			GridBagLayoutItemDimensionsCollection dims = gridBagLayoutDragManager.GetLayoutItemDimensions( new LayoutContainer( layoutContainerRect ), null );

			// Get the layout item being dragged.
			ILayoutItem dragItem = gridBagLayoutDragManager.ItemBeingDragged;

			// Get point relative to layoutcontainer.
			Point p = new Point( pointInControlCoords.X - layoutContainerRect.X, pointInControlCoords.Y - layoutContainerRect.Y );

			// Get the target GC (position where uiElement will be relocated).
			GridBagConstraint targetGC = GetTargetDim( dims, dragItem, p );

			// Rectangle being bordered when mouse is hovered over the target.
			if ( targetGC != null)
			{
				// Indices are clamped to the last grid line, so a target past the edge maps onto
				// the container's far edge. Its width or height can then be 0; the preferred size
				// below raises it.
				origElementWorkRect.X = dims.ColumnDims[ Math.Min( targetGC.OriginX, dims.ColumnDims.Length - 1 ) ];
				origElementWorkRect.Y = dims.RowDims[ Math.Min( targetGC.OriginY, dims.RowDims.Length - 1 ) ];
				origElementWorkRect.Width = dims.ColumnDims[ Math.Min( targetGC.OriginX + targetGC.SpanX, dims.ColumnDims.Length - 1 ) ] - origElementWorkRect.X;
				origElementWorkRect.Height = dims.RowDims[ Math.Min( targetGC.OriginY + targetGC.SpanY, dims.RowDims.Length - 1 ) ] - origElementWorkRect.Y;

				// Get the layout item's preferred size.
				Size dragItemPreferredSize = gridBagLayoutDragManager.GetPreferredSize( dragItem );

				// Set the width and height of the origElementWorkRect to the maximum of itself and the DragItemPreferredSize width and height respectively.
				if ( origElementWorkRect.Width < dragItemPreferredSize.Width )
					origElementWorkRect.Width = dragItemPreferredSize.Width;

				if ( origElementWorkRect.Height < dragItemPreferredSize.Height )
					origElementWorkRect.Height = dragItemPreferredSize.Height;

				// get the screen pos of the uielement
                Point ptScreenLayoutContainerRect = gridBagLayoutDragManager.Control.PointToScreen( layoutContainerElement.RectInsideBorders.Location );
				// When the container element reaches left of the layout area, a target in column 0
				// is widened leftward to cover that margin.
				int xOffset = layoutContainerRect.Left - layoutContainerElement.Rect.Left;

				if ( origElementWorkRect.X == 0 )
				{
					origElementWorkRect.X -= xOffset;
					origElementWorkRect.Width += xOffset;
				}
				ptScreenLayoutContainerRect.X += xOffset;

				origElementWorkRect.Offset( ptScreenLayoutContainerRect );

				dropRect = origElementWorkRect;
				dropGC = targetGC;
			}
			// Always returns true. Callers tell whether there is a target from dropRect being
			// Empty.
			return true;
		}
		#endregion //DetermineDropRect

		#region GetControlUIElement
		/// <summary>
		/// Return the UI Element element for the Control.
		/// </summary>
		/// <returns>Returns the UI element for the Control</returns>
		private UIElement GetControlUIElement()
		{
			UltraControlBase ctrl = gridBagLayoutDragManager.Control;
			if ( ctrl == null )
				return null;
			return ((IUltraControlElement)ctrl).MainUIElement;
		}
		#endregion //GetControlUIElement

		#region GetTargetDim
		/// <summary>
		/// This function identifies the GridBagConstraint for a potential drop on a given point.
		/// How does it work ?
		/// 1. it finds a gc that contains the point ( this is the gc for the item in which p is located ).
		/// 2. if it is already occupied, return null
		/// 	else
		///  3. go back one step in a bounded loop, till you can. ( go back to the left most top most position )
		/// 4. return the gc.
		/// </summary>
		/// <param name="dims">Dimensions collection.</param>
		/// <param name="dragItem">Layout Item being dragged.</param>
		/// <param name="p">Point.</param>
		/// <returns>GridBagConstraint.</returns>		
		private GridBagConstraint GetTargetDim( GridBagLayoutItemDimensionsCollection dims, ILayoutItem dragItem, Point p )
		{
			// i and j are read after the loops, so they must stay declared outside them.
			int i, j = 0;
			int spanX = 0;
			int spanY = 0;
			int originX = 0;
			int originY = 0;

			// exit if point outside
			if ( p.X < 0 || p.Y < 0 )
				return null;

			// Get the drag item spans.
			this.gridBagLayoutDragManager.GetDragItemSpans( out spanX, out spanY );

			// Get the actual column span
			for ( i = 1; i < dims.ColumnDims.Length ; i++ )
			{
				// ColumnDims holds the grid lines. A point at or before line i falls in column
				// i-1. A point past the last line leaves originX at 0.
				if ( p.X <= dims.ColumnDims[i] )
				{
					originX = i - 1;
					break;
				}
			}

			// Get the actual row span.
			for ( i = 1; i < dims.RowDims.Length ; i++ )
			{
				if ( p.Y <= dims.RowDims[i] )
				{
					originY = i - 1;
					break;
				}
			}

			// If there is a drag item with an active GC, and visible, and we are over it, exit
			GridBagLayoutItemDimensions gcDragItem = dims[ gridBagLayoutDragManager.ItemBeingDragged ];
			// Hovering over the dragged item's own current cells gives no target.
			if ( gcDragItem != null && dragItem.IsVisible && this.Intersects( gcDragItem.OriginX, gcDragItem.SpanX, originX, 1 ) && 
				this.Intersects( gcDragItem.OriginY, gcDragItem.SpanY, originY, 1 ) )
				return null;


			// Move to the top.
			for ( i=0 ; i < spanX ; i++ )
			{
				bool intersects = false;
				for ( j=0 ; j < spanY ; j++ )
				{
					if ( this.HasItemAt( dims, dragItem, originX - i, originY - j, spanX, spanY ) == false )
					{
						intersects = true;
						break;
					}
				}
				if ( intersects == true )
				{
					break;
				}
			}
			originX -= i;
			originY -= j;

			// Keep moving to the left till something is in the way.
			while ( originX > 0 )
			{
				// Only move over empty columns that are not occupied by another item.
				int deltaCol = dims.ColumnDims[ originX ] - dims.ColumnDims[ originX - 1 ];
				// A column with zero width holds nothing, so the target slides left across it. It
				// stops at the first column with width or the first occupied column.
				if ( deltaCol != 0 || this.HasItemAt( dims, dragItem, originX - 1, originY, spanX, spanY ) )
					break;

				// If there is room to the left then move there.
				originX--;
			}

			// Keep moving up till something is in the way.
			while ( originY > 0 )
			{
				// Only move over empty rows that are not occupied by another item.
				int deltaRow = dims.RowDims[ originY ] - dims.RowDims[ originY - 1 ];
				if ( deltaRow != 0 || this.HasItemAt( dims, dragItem, originX, originY - 1, spanX, spanY ) )
					break;

				// If there is room above then move there.
				originY--;
			}

			// Finally, if there is room for this item, then return it. Otherwise,
			// return nulls to signify that there is no empty place for the item
			// that is being dragged.
			if ( originX >= 0 && originY >= 0 && this.HasItemAt( dims, dragItem, originX, originY, spanX, spanY ) == false )
				return new GridBagConstraint( originX, originY, spanX, spanY );
			
			return null;
		}
		#endregion //GetTargetDim

		#region GetDropOrientationAndAlignmentFromDropLocation
		/// <summary>
		/// Determines the orientation and the alignment when procided with dropLocation of drop indicator.
		/// </summary>
		/// <param name="dropLocation">The DropLocation of the drop indicator.</param>
		/// <param name="orientation">The orientation of the drop indicator.</param>
		/// <param name="alignment">The alignment of the drop indicator.</param>
		private void GetDropOrientationAndAlignmentFromDropLocation( DropLocation dropLocation, out Orientation orientation, out IndicatorAlignment alignment )
		{
			if( DropLocation.Top == dropLocation || DropLocation.Bottom == dropLocation )
				orientation = Orientation.Horizontal;
			else
				orientation = Orientation.Vertical;
            
			if( DropLocation.Left == dropLocation || DropLocation.Top == dropLocation )
				alignment = IndicatorAlignment.Near;
			else
				alignment = IndicatorAlignment.Far;
		}
		#endregion //GetDropOrientationAndAlignmentFromDropLocation

		#region GetContainerElementAtPoint

		/// <summary>
		/// Return the UIElement that is at the specified point.
		/// </summary>
		/// <param name="pointInControlCoords">Point where element is located, relative to the Control.</param>
		/// <returns>Returns the UIElement that is at the specified point.</returns>
		private UIElement GetContainerElementAtPoint( Point pointInControlCoords )
		{
			UIElement element = this.GetControlUIElement();
			if ( element == null )
				return null;
			element = element.ElementFromPoint( pointInControlCoords );
			if ( element == null )
				return null;
			element = element.GetAncestor( gridBagLayoutDragManager.GetContainerElementType() );
			if ( element == null )
				return null;
			object context = gridBagLayoutDragManager.GetContainerElementContext();
			// The container only counts when its context is exactly the manager's context object,
			// so a nested container of the same type is ignored.
			object elementContext = element.GetContext( context.GetType() );
			if ( context != elementContext )
				return null;
			return element;
		}
		#endregion //GetContainerElementAtPoint

		#region DoItemsOverlap

		/// <summary>
		/// Determines whether two LayoutItems overlap ( by the GridBagConstraints of the two LayoutItems ).
		/// </summary>
		/// <param name="gc1">GridBagConstraint of first LayotItem.</param>
		/// <param name="gc2">GridBagConstraint of second LayotItem.</param>
		/// <returns>Returns true if the two LayoutItems overlap, else returns false.</returns>		
		private bool DoItemsOverlap( GridBagConstraint gc1, GridBagConstraint gc2 )
		{
			return this.Intersects( gc1.OriginX, gc1.SpanX, gc2.OriginX, gc2.SpanX ) && this.Intersects( gc1.OriginY, gc1.SpanY, gc2.OriginY, gc2.SpanY );
		}
		#endregion //DoItems Overlap

		#region DoesItemOverlap
		/// <summary>
		/// Determines whether two LayoutItems overlap.
		/// </summary>
		/// <param name="testGC">GridBagConstraint of the LayotItem being tested to see if it overlaps with other LayoutItems.</param>
		/// <param name="hash">Hashtable</param>
		/// <param name="ignoreGC">GridBagConstraint to ignore in the search</param>
		/// <returns>Returns true if the two LayoutItems overlap, else returns false.</returns>
		private bool DoesItemOverlap( GridBagConstraint testGC, Hashtable hash, GridBagConstraint ignoreGC )
		{
			foreach ( GridBagConstraint gc in hash.Values )
			{
				if ( ignoreGC != gc && testGC != gc && this.Intersects( gc.OriginX, gc.SpanX, testGC.OriginX, testGC.SpanX )
													&&  this.Intersects( gc.OriginY, gc.SpanY, testGC.OriginY, testGC.SpanY ) )
					return true;
			}
			return false;
		}
		#endregion //DoesItemOverlap

		#region Intersects
		/// <summary>
		/// Determines if there is an intersection between two pairs of values.
		/// </summary>
		/// <param name="x1">starting value of the first range</param>
		/// <param name="w1">width of the first range</param>
		/// <param name="x2">starting value of the second range</param>
		/// <param name="w2">width of the second range</param>
		/// <returns>true if there is an intersection and false otherwise</returns>
		private bool Intersects( int x1, int w1, int x2, int w2 )
		{
			// Start X-wise at 1 with width 3 against 2 with width 1: the third clause (2 > 1 and 2
			// < 4) is true.
			bool intersects = 

				( x1 > x2      &&     x1 < (       x2   +      w2        ) ) ||

				( ( x1 + w1 ) > x2   &&  ( x1 + w1 ) < (       x2   +      w2        ) ) ||

				( x2 >  x1      &&     x2 < (    x1     +      w1        ) ) ||

				( ( x2 + w2 ) > x1   &&  ( x2 + w2 ) < (    x1     +      w1        ) ) ||

				( x1 ==  x2     &&  w1 == w2 );

			return intersects;
		}
		#endregion // Intersects
		
		#region EnsureItemDoesntOverlap

		/// <summary>
		/// Recursive method that reorders and recalculates position of the LayoutItem so that it does not overlap.
		/// </summary>
		/// <param name="layoutItem">The LayoutItem being checked for overlap.</param>
		/// <param name="layoutItems">Array of LayoutItems in a LayoutContainer</param>
		/// <param name="hash">Hashtable containing the group constraints of the LayoutItems.</param>
		/// <param name="right">bool if true will ensure items to right of the overlapping items dont overlap</param>
		/// <param name="below">bool if true will ensure items below the overlapping items dont overlap</param>
		/// <param name="belowFirst">bool if true, will first correct items below the overlapping items, and then will fix items to the right</param>
		public void EnsureItemDoesntOverlap( ILayoutItem layoutItem, ILayoutItem[] layoutItems, Hashtable hash, bool right, bool below, bool belowFirst )
		{
			// ensure items that are only below
			if ( right && below && belowFirst )
			{
				this.EnsureItemDoesntOverlap( layoutItem, layoutItems, hash, false, true, false );
				this.EnsureItemDoesntOverlap( layoutItem, layoutItems, hash, true, false, false );
				return;
			}
			
			// An item that is not in the list, such as an invisible dragged item, is left alone.
			if ( Array.IndexOf( layoutItems, layoutItem ) < 0 )
				return;

			GridBagConstraint gc = (GridBagConstraint)hash[ layoutItem ];
			int i;
			if ( right )
			{
				// Sorting with gc as the tie-break puts the tested item before the items that
				// share its origin. Only the items after it are candidates to shift.
				Array.Sort( layoutItems, new LayoutItemSortComparer(layoutItems, hash, gc, false) );

				int y = gc.OriginY;
				int h = gc.SpanY;
				int spanX = 0;
				for ( i = 1 + Array.IndexOf( layoutItems, layoutItem ) ; i < layoutItems.Length ; i++ )
				{
					GridBagConstraint gc1 = (GridBagConstraint)hash[ layoutItems[i] ];
					// The shift is the largest amount by which a later item reaches into gc,
					// capped at gc's span. Example: gc at 0 with span 3 and a later item at 2
					// gives 0+3-2 = 1.
					if ( DoItemsOverlap( gc, gc1 ) )
						spanX = Math.Max(spanX, gc.OriginX + gc.SpanX - gc1.OriginX);
				}

				spanX = Math.Min( spanX, gc.SpanX );
				
				if ( spanX > 0 )
				{
					for ( i = 1 + Array.IndexOf( layoutItems, layoutItem ) ; i < layoutItems.Length ; i++ )
					{
						GridBagConstraint gc1 = (GridBagConstraint)hash[ layoutItems[i] ];
						// Only items that still overlap something and share the growing row band
						// (y, h) are moved. The band widens with each moved item, so items stacked
						// beside them move together.
						if ( DoesItemOverlap( gc1, hash, null ) && Intersects( y, h, gc1.OriginY, gc1.SpanY ) )
						{
							y = Math.Min( y, gc1.OriginY );
							h = Math.Max(y + h, gc1.OriginY + gc1.SpanY) - y;
														
							gc1.OriginX += spanX;
						}
					}
				}

			}
			if ( below )
			{
				Array.Sort( layoutItems, new LayoutItemSortComparer(layoutItems, hash, gc, true) );

				int x = gc.OriginX;
				int w = gc.SpanX;
				int spanY = 0;
				for ( i = 1 + Array.IndexOf( layoutItems, layoutItem ) ; i < layoutItems.Length ; i++ )
				{
					GridBagConstraint gc1 = (GridBagConstraint)hash[ layoutItems[i] ];
					// This is the same overlap depth, measured in rows for the below pass.
					if ( DoItemsOverlap( gc, gc1 ) )
						spanY = Math.Max(spanY, gc.OriginY + gc.SpanY - gc1.OriginY);
				}

				spanY = Math.Min( spanY, gc.SpanY ); 
				
				if ( spanY > 0 )
				{
					for ( i = 1 + Array.IndexOf( layoutItems, layoutItem ) ; i < layoutItems.Length ; i++ )
					{
						GridBagConstraint gc1 = (GridBagConstraint)hash[ layoutItems[i] ];
						// The column band (x, w) widens as items move, as the row band does in the
						// right pass.
						if ( DoesItemOverlap( gc1, hash, null ) && Intersects( x, w, gc1.OriginX, gc1.SpanX ) )
						{
							x = Math.Min( x, gc1.OriginX );
							w = Math.Max( x + w, gc1.OriginX + gc1.SpanX ) - x;
														
							gc1.OriginY += spanY;
						}
					}
				}
			}
		}
		#endregion //EnsureItemDoesntOverlap

		#region GetDropLocation
		/// <summary>
		/// Determine the drop location relative to the  Location of the last popup element
		///  The point is relative to the screen.
		/// </summary>
		/// <param name="pointInControlCoords">The point (from mouse) relative to the Control.</param>
		/// <param name="rect">The rectangle of the grid rect.</param>
		/// <returns>Returns the drop location - Left,Top,Right,Bottom.</returns>
		private DropLocation GetDropLocation( Point pointInControlCoords, Rectangle rect )
		{
			DropLocation dropLoc;

			// The centre decides the side across the short axis. Along the long axis, the outer
			// quarter on each side decides instead.
			Point p = new Point( rect.X + rect.Width/2, rect.Y + rect.Height/2 );

			float border = 0.25f;

			// Example: a rectangle 100 wide and 20 high at X 0. A point below X 25 gives Left, a
			// point above X 75 gives Right, and anything between gives Top or Bottom by the centre
			// Y.
			if ( rect.Width > rect.Height )
			{
				if ( pointInControlCoords.X < rect.X + ( rect.Width * border ) )
					dropLoc = DropLocation.Left;
				else if ( pointInControlCoords.X > rect.Right - ( rect.Width * border ) )
					dropLoc = DropLocation.Right;
				else if ( pointInControlCoords.Y < p.Y )
					dropLoc = DropLocation.Top;
				else
					dropLoc = DropLocation.Bottom;
			}
			else
			{
				if ( pointInControlCoords.Y < rect.Y + ( rect.Height * border ) )
					dropLoc = DropLocation.Top;
				else if ( pointInControlCoords.Y > rect.Bottom - ( rect.Height * border ) )
					dropLoc = DropLocation.Bottom;
				else if ( pointInControlCoords.X < p.X )
					dropLoc = DropLocation.Left;
				else
					dropLoc = DropLocation.Right;
			}

			return dropLoc;
		}
		#endregion //GetDropLocation

		#region HasItemAt

		/// <summary>
		/// Determines whether there is a LayoutItem at the specified row and column.
		/// </summary>
		/// <param name="dims">Dimensions collection of a LayoutContainer</param>
		/// <param name="dragItem">The LayoutItem being dragged.</param>
		/// <param name="originX">The originX of the LayoutItem</param>
		/// <param name="originY">The originY of the LayoutItem</param>
		/// <param name="spanX">The spanX of the LayoutItem</param>
		/// <param name="spanY">The spanY of the LayoutItem</param>
		/// <returns>Returns true if there is a LayoutItem at the specified column position, else returns false.</returns>
		private bool HasItemAt( GridBagLayoutItemDimensionsCollection dims, ILayoutItem dragItem, int originX, int originY, int spanX, int spanY )
		{
			foreach ( ILayoutItem ili in dims )
			{
				// ignore the drag item that had to be dragged out
				if((object)ili != (object)dragItem)
				{
					GridBagLayoutItemDimensions gc = dims[ili];
					if ( this.Intersects( originX, spanX, gc.OriginX, gc.SpanX ) &&
						this.Intersects( originY, spanY, gc.OriginY, gc.SpanY ) )
						return true;
				}
			}
			return false;
		}
		#endregion //HasItemAt

		#region PackLayout

		/// <summary>
		/// Recalculates the group constraints,space between rows and columns in the LayoutContainer and updates AR.
		/// </summary>
		/// <param name="dims">Hashtable containing the group constraints of all the LayoutItems.</param>
		public void PackLayout( Hashtable dims )
		{
			int  i, j;

			// Create array of layoutItems.
			ILayoutItem[] layoutItems = new ILayoutItem[ dims.Count ];
			// Every key in dims gets packed, including items that may not be visible.
			dims.Keys.CopyTo( layoutItems, 0 );

			// Create variables to store the row and column count.
			int numColumns = 0;
			int numRows = 0;
            
			// For all the LayoutItems in the array, update NumColumns and NumRows accordingly.
			for ( i = 0 ; i < layoutItems.Length ; i++ )
			{
				GridBagConstraint gc = (GridBagConstraint)dims[ layoutItems[i] ];
				// The grid size is the furthest cell any item reaches. An empty set gives 0
				// columns and 0 rows, and the pass changes nothing.
				numColumns = Math.Max( numColumns, gc.OriginX + gc.SpanX );
				numRows = Math.Max( numRows, gc.OriginY + gc.SpanY );
			}

			// Create a collection of integeres representing each column.
			int[] columns = new int[ numColumns ];

			// Create a collection of integeres representing each row.
			int[] rows = new int[ numRows ];

			// Set each column to 0 indicating an empty column
			columns.Initialize( );

			// Set each row to 0 indicating an empty row
			rows.Initialize( );

			// Create a duplicate hash with space removed.
			Hashtable packedDims = new Hashtable( layoutItems.Length, 1.0F );

			// Update the packedDims hash to contain only LayoutItems and their group constraints.
			for ( i = 0; i < layoutItems.Length ; i++ )
			{
				GridBagConstraint gc = (GridBagConstraint)dims[ layoutItems[i] ];
				int originX = gc.OriginX;
				int originY = gc.OriginY;
				int spanX = gc.SpanX;
				int spanY = gc.SpanY;
				packedDims[ layoutItems[i] ] = new GridBagConstraint( originX, originY, spanX, spanY );

				// A row or column marked 1 is used by at least one item; 0 means it is empty.
				for ( j = originX ; j < originX + spanX && j < columns.Length ; j++ )
					columns[ j ] = 1;

				for ( j = originY ; j < originY + spanY && j < rows.Length ; j++ )
					rows[ j ] = 1;
			}

			// Update the gc's in the packedDims, to compensate for the empty columns.
			for( i = 0; i < layoutItems.Length ; i++ ) 
			{
				GridBagConstraint gc = (GridBagConstraint)packedDims[ layoutItems[i] ];

				// The origin moves back by the number of empty columns before it. Example: columns
				// [1,0,1] and OriginX 2 gives a sum of 1 and a delta of 1, so OriginX becomes 1.
				// Spans are never changed.
				int deltaCols = gc.OriginX - this.ArrSum( columns, 0, gc.OriginX );
							
				if ( deltaCols > 0 )
					gc.OriginX = Math.Max( 0, gc.OriginX - deltaCols );

				int deltaRows = gc.OriginY - this.ArrSum( rows, 0, gc.OriginY );
							
				if ( deltaRows > 0 )
					gc.OriginY = Math.Max( 0, gc.OriginY - deltaRows );
			}
			
			// Reset all the visible Group constraint to their new packed positions.

			for( i = 0; i < layoutItems.Length ; i++ )
			{
				// New values are copied into the existing constraint objects, so anything holding
				// those objects sees the packed positions.
				GridBagConstraint oldGc = (GridBagConstraint)dims[ layoutItems[i] ];
				GridBagConstraint gc = (GridBagConstraint)packedDims[ layoutItems[i] ];
				oldGc.OriginX = gc.OriginX;
				oldGc.OriginY = gc.OriginY;
				oldGc.SpanX = gc.SpanX;
				oldGc.SpanY = gc.SpanY;
			}
		}
		#endregion // PackLayout

		#region ArrSum
		
		/// <summary>
		/// Returns the sum of all the elements in the array.
		/// </summary>
		/// <param name="arr">The array.</param>
		/// <param name="startIndex">The index the sum starts at.</param>
		/// <param name="length">The length of the array.</param>
		/// <returns>Sum of the values in the array.</returns>
		private int ArrSum( int[] arr, int startIndex, int length )
		{
			int sum = 0;

			// This sums length items starting at startIndex. Callers always pass 0, so it counts
			// the used slots before an origin.
			for( int i = 0 ; i < length ; i++ ) 
			{
				sum += arr[i + startIndex];
			}
			return sum;
		}
		#endregion //ArrSum

		#endregion //Methods (Private)
		#region DragSpanHelper

		/// <summary>
		/// Provides feedback from a span drag move, or commits the changes from the operation depending on the value of performDrop.
		/// </summary>
		/// <param name="pointInControlCoords">The point (from mouse) relative to the Control.</param>
		/// <param name="dragElement">The UIElement that was initiating this drag.</param>
		/// <param name="headerDragItem">The LayoutItem (of type GridBagLayoutHeaderItem) that is currently being dragged.</param>
		/// <param name="columnDragItem">The corr. column layoutitem (of type GridBagLayoutColumnItem) that corresponds to the HeaderDragItem that is currently being dragged.</param>
		/// <param name="performDrop">Whether the drag operation needs to be performed.</param>
		/// <param name="newConstraintsMessage">Gives out the message about the new constraints for the HeaderDragItem or the columnDragItem.</param>
		internal void DragSpanHelper(Point pointInControlCoords, UIElement dragElement, ILayoutItem headerDragItem, ILayoutItem columnDragItem, bool performDrop, out string newConstraintsMessage)
		{
			Rectangle dropRect = Rectangle.Empty;
			newConstraintsMessage = "";

			ILayoutItem draggedItem = null;	//determine the Item being dragged (HeaderItem or ColumnItem)

			if (this.isHeaderBeingDragged)
			{
				//get the header's layout item as the dragItem
				draggedItem	= headerDragItem;
			}
			else
			{
				//get the column's layout item as the dragItem
				draggedItem = columnDragItem;
			}

			//valida if the uielement of the draggeditem is valid, if not return without doing any calculations
			UIElement containerED = dragElement.GetAncestor(this.gridBagLayoutDragManager.GetContainerElementType());

			if (null == containerED)
				return;

			//get the associated uielement, layoutcontainer rectangle and its dimensions from the drag element
			GridBagLayoutItemDimensionsCollection layoutItemDimensions = null;
			// This is the container element's client rectangle in control coordinates. The layout
			// rectangle is moved to 0,0, so the dimensions are measured from the container's own
			// origin.
			Rectangle layoutContainerWorkRect = containerED.RectInsideBorders;

			//Get the layout container rectangle and its dimensions.
			Rectangle containerWorkRect = this.gridBagLayoutDragManager.GetLayoutContainerRect( containerED );

			//List out the X offset, with respect to the LayoutContainer, if the UIElement of the LayoutContainer is outside the LayoutContainer's workRect.
			int xOffset = Math.Max( containerWorkRect.X - layoutContainerWorkRect.X, 0);

			//Set the X and Y points to 0.
			containerWorkRect.Offset( -containerWorkRect.X, -containerWorkRect.Y );

			//Get dimensions of LayoutContainer.
			layoutItemDimensions = this.gridBagLayoutDragManager.GetLayoutItemDimensions(new LayoutContainer(containerWorkRect), null);

			//Validate if the draggedItem is valid
			//since there is no point in doing all the calculations if there is no valid draggeditem
			if((null == (object)draggedItem) || (false == layoutItemDimensions.Exists(draggedItem)))
				return;

			// The item dimensions are handed to NormalizeDims before any reads from the drag point
			// onward.
			NormalizeDims(layoutItemDimensions);

			//Set the point to be relative to the layoutcontainer and its dimensions
			Point dragPoint = new Point(pointInControlCoords.X - layoutContainerWorkRect.X - xOffset, pointInControlCoords.Y - layoutContainerWorkRect.Y);
			
			Point snapPoint = dragPoint;	//hold the snapping point
			int span = 0;				//hold span count

			int spanxCol = -1;	//hold the calculated x column
			int spanyRow = -1;	//hold the calculated x row

			//Get the column that is closest to the dragPoint.
			for (int i = 1; i < layoutItemDimensions.ColumnDims.Length; i++)
			{
				// Only grid lines at least one column past the item's origin qualify, so the span
				// can never drop below 1 through snapping.
				bool checkSnapPoint = (i - layoutItemDimensions[ draggedItem ].OriginX >= 1);

				// The drag snaps to a line once the point passes the midpoint of the column before
				// it. Example: lines 0, 50 and 100 with origin 0 and X 80: 80 is at least 75, so
				// the column is 2 and the snap is 100.
				if (checkSnapPoint && dragPoint.X >= (layoutItemDimensions.ColumnDims[i-1] 
					+ layoutItemDimensions.ColumnDims[i])/2)
				{
					spanxCol = i;	//if the column is greater than the drag point X, assign it as the xCol
					snapPoint.X = layoutItemDimensions.ColumnDims[ i ];
				}
			}

			//Get the row that is closest to the dragPoint.
			for (int i = 1; i < layoutItemDimensions.RowDims.Length; i++)
			{
				bool checkSnapPoint = (i - layoutItemDimensions[ draggedItem ].OriginY >= 1);

				if (checkSnapPoint && dragPoint.Y >= (layoutItemDimensions.RowDims[i-1] 
					+ layoutItemDimensions.RowDims[i])/2)
				{
					spanyRow = i;
					snapPoint.Y = layoutItemDimensions.RowDims[ i ];
				}
			}
			
			//Determine if dragging is out of bounds of the layout container
			if (dragPoint.X > layoutItemDimensions.ColumnDims[layoutItemDimensions.ColumnDims.Length - 1])
			{
				// Determine if the drag point is  X coordinates extends below the width of the LayoutContainer (for GridBagCS)
				spanxCol = spanxCol + ((dragPoint.X - 
					layoutItemDimensions.ColumnDims[layoutItemDimensions.ColumnDims.Length - 1]) / 40);
                
				//This will be used to extend the LayoutContainer when the drag ends
				snapPoint.X = snapPoint.X + ((spanxCol - layoutItemDimensions.ColumnDims.Length + 1) * 40);
			}

			// Rows work the same way, with 20 pixels for each extra row.
			if (dragPoint.Y > layoutItemDimensions.RowDims[layoutItemDimensions.RowDims.Length - 1])
			{
				// Determine if the drag point is  Y coordinates extends below the height of the LayoutContainer (for GridBagCS)
				spanyRow = spanyRow + ((dragPoint.Y - 
					layoutItemDimensions.RowDims[layoutItemDimensions.RowDims.Length - 1]) / 20);

				//This will be used to extend the LayoutContainer when the drag ends
				snapPoint.Y=snapPoint.Y+((spanyRow - layoutItemDimensions.RowDims.Length + 1) * 20);
			}

			int spanX;
			int spanY;

			//Calculate the new range of the item being resized.
			if (this.isSpanDragModeHorizontal)
			{
				spanY = layoutItemDimensions[ draggedItem ].SpanY;
				// The span is at least 1. A spanxCol left at -1 still gives a span of 1.
				spanX = Math.Max(1, spanxCol - layoutItemDimensions[draggedItem].OriginX);

				//set the range of the item being resized.
				spanxCol = layoutItemDimensions[ draggedItem ].OriginX + spanX;

				//The x value of the snapping point is equal to the x value of the column corresponding to the xCol.
				if (spanxCol < layoutItemDimensions.ColumnDims.Length)
					snapPoint.X = layoutItemDimensions.ColumnDims[ spanxCol ];
				
				//Set the width of the rectangle to the difference between the x value of the snapping point and 
				//the x value of the layoutItemDimensions of the item being dragged.
				span = Math.Max(draggedItem.MinimumSize.Width, snapPoint.X - layoutItemDimensions[ draggedItem ].Bounds.X);

				//set the new original rectangle thats used for painting the drop indicator and for resizing
				dropRect = new Rectangle( layoutItemDimensions[ draggedItem ].Bounds.Location, 
					new Size( span, layoutItemDimensions[ draggedItem ].Bounds.Height ) );
			}
			else
			{
				spanX = layoutItemDimensions[ draggedItem ].SpanX;
				spanY = Math.Max(1, spanyRow - layoutItemDimensions[draggedItem].OriginY);

				//set the range of the item being resized.
				spanyRow = layoutItemDimensions[ draggedItem ].OriginY + spanY;

				//The y value of the snapping point is equal to the y value of the row corresponding to the yRow.
				if (spanyRow < layoutItemDimensions.RowDims.Length)
					snapPoint.Y = layoutItemDimensions.RowDims[ spanyRow ];

				//Set the height of the rectangle to the difference between the y value of the snapping point and 
				//the y value of the layoutItemDimensions of the item being dragged.
				span = Math.Max(draggedItem.MinimumSize.Height, snapPoint.Y - layoutItemDimensions[ draggedItem ].Bounds.Y);

				//set the new original rectangle thats used for painting the drop indicator and for resizing
				dropRect = new Rectangle( layoutItemDimensions[ draggedItem ].Bounds.Location, 
					new Size( layoutItemDimensions[ draggedItem ].Bounds.Width, span ) );
			}

			//Values that stay -1 are not changed
			int headerSpanX = -1;		//span X of the header
			// -1 marks a value that SetSpanGC should leave unchanged. Each branch below sets only
			// the values it resizes.
			int headerSpanY = -1;		//span Y of the header
			int cellSpanX = -1;			//span X of the cell without its label
			int cellSpanY = -1;			//span Y of the cell without its label
			int columnSpanX = -1;		//span X of the column
			int columnSpanY = -1;		//span Y of the column
			int headerWidth = -1;		//width of the header
			int headerHeight = -1;		//height of the header
			int columnWidth = -1;		//width of the column
			int columnHeight = -1;		//height of the column

			int tmpx = 0;									//temporary variable, used infrequently
			int tmpy = 0;									//temporary variable, used infrequently
			int tmpw = 0;									//temporary variable, used infrequently

			//Calculations for when columnHeaders are drawn in a separate area
			if (this.areColumnHeadersInSeparateArea)
			{
				if (this.isHeaderBeingDragged)
				{
					if (isCardView)
					{
						if (this.isSpanDragModeHorizontal)
						{
							columnSpanX = spanX;
							headerWidth = span;		//the width should be the drag indicator span
						}
						else
						{
							columnSpanY = spanY;
							columnHeight = span;	//the height should be the drag indicator span
						}

					}
					else
					{
						if (this.isSpanDragModeHorizontal)
						{
							columnSpanX = spanX;
							columnWidth = span;		//the width of the column should be the drag indicator span
						}
						else
						{
							columnSpanY = spanY;
							headerHeight = span;	//the height should be the drag indicator span
						}
					}
				}
				else
				{
					if (this.isSpanDragModeHorizontal)
					{
						columnSpanX = spanX;
						columnWidth = span;		//the width of the column should be the drag indicator span
					}
					else
					{
						columnSpanY = spanY;
						columnHeight = span;	//the height of the column should be the drag indicator span
					}
				}
			}
			else //and not in separate Area
			{
				if (this.isHeaderBeingDragged)
				{
					if (this.isSpanDragModeHorizontal)
					{
						if (this.isLabelOnSide)
						{
							headerSpanX = spanX;
							headerWidth = span;
						}
						else
						{
							if (layoutItemDimensions.Exists(columnDragItem))
							{
								// The union widens the indicator across the paired column item.
								// The along-axis X and Width are then restored, so the indicator
								// still shows the new span.
								tmpx = dropRect.X;
								tmpw = dropRect.Width;
								dropRect = Rectangle.Union(dropRect, layoutItemDimensions[columnDragItem].Bounds);
								dropRect.X = tmpx;
								dropRect.Width = tmpw;
							}

							columnSpanX = spanX;
							columnWidth = span;
						}
					}
					else
					{
						if (!this.isLabelOnSide)
						{
							headerSpanY = spanY;
							headerHeight = span;
						}
						else
						{
							// same as above but for y laid out in columns
							if (layoutItemDimensions.Exists(columnDragItem))
							{
								tmpy = dropRect.Y;
								tmpw = dropRect.Height;
								dropRect = Rectangle.Union(dropRect, layoutItemDimensions[columnDragItem].Bounds);
								dropRect.Y = tmpy;
								dropRect.Height = tmpw;
							}

							columnSpanY = spanY;
							columnHeight = span;
						}
					}
				}
				else
				{
					//If not drag isHeaderItemBeingDragged
					if (this.isSpanDragModeHorizontal)
					{
						if (this.isLabelOnSide)
						{
							cellSpanX = spanX;
							// With the label beside the cell, the column span is the cell span
							// plus the header's span, and the header span stays unchanged.
							columnSpanX = cellSpanX + layoutItemDimensions[headerDragItem].SpanX;
							columnWidth = span;
						}
						else
						{
							if (layoutItemDimensions.Exists(headerDragItem))
							{
								tmpx = dropRect.X;
								tmpw = dropRect.Width;
								dropRect = Rectangle.Union(dropRect,
									layoutItemDimensions[headerDragItem].Bounds);
								dropRect.X = tmpx;
								dropRect.Width = tmpw;
							}
						
							columnSpanX = spanX;
							columnWidth = span;
						}
					}
					else
					{
						if (!this.isLabelOnSide)
						{
							cellSpanY = spanY;
							columnSpanY = cellSpanY + layoutItemDimensions[headerDragItem].SpanY;
							columnHeight = span;
						}
						else
						{
							// same as above but for y layout in columns
							if (layoutItemDimensions.Exists(headerDragItem))
							{
								tmpy = dropRect.Y;
								tmpw = dropRect.Height;
								dropRect = Rectangle.Union(dropRect,
									layoutItemDimensions[headerDragItem].Bounds);
								dropRect.Y = tmpy;
								dropRect.Height = tmpw;
							}
							columnSpanY = spanY;
							columnHeight = span;
						}
					}
				}
			}
                            
			//Account for space without the layoutcontainer , move drop indicator rect to rigth , to adjust for space
			if ( xOffset > 0 && dropRect.X == 0 )
			{
				dropRect.X -= xOffset;
				dropRect.Width += xOffset;
			}

			//Adjust the drop rect for the client area 
			dropRect.Offset( layoutContainerWorkRect.X + xOffset, layoutContainerWorkRect.Y );

			//if separate area , adjust to show the bar only on top and left 
			if( this.areColumnHeadersInSeparateArea )
			{                
				// Headers in a separate area: the indicator is pinned to the drag element's own
				// top-left.
				dropRect.Y = dragElement.Rect.Y;
				dropRect.X = dragElement.Rect.X;
			}

			//Get the work area coordinates.
			dropRect = gridBagLayoutDragManager.Control.RectangleToScreen( dropRect);
            
			//If the changes are to be previewed, then paint a drop indicator.
			if (false == performDrop)
			{
				// A move only previews the drop; the constraints change only on a drop.
				this.dragDropIndicatorManager.ShowDropIndicator( dropRect, IndicatorAlignment.Center );
				return;
			}
			else
			{
				//perform span change , set the appropriate constraints to 
				//the header and column drag items
				this.gridBagLayoutDragManager.SetSpanGC( draggedItem, 
					columnSpanX, columnSpanY, 
					headerSpanX, headerSpanY, 
					headerWidth, headerHeight, 
					columnWidth, columnHeight );
			}
		}

		#endregion // DragSpanHelper

		#region ViolatesMovingRestrictions
		/// <summary>
		/// Determines if a LayoutItems original constraint and the new contraint (i.e. newLayoutItemDimensions) 
		/// violates the user's allowance for moving.
		/// </summary>
		/// <param name="newLayoutHash">Hashtable containing the group constraints of all the visible LayoutItems.</param>
		/// <returns>Returns true if the new layout violates the moving allowances or if it is not geometrically different from the old constraints</returns>
		private bool ViolatesMovingRestrictions( Hashtable newLayoutHash )
		{
			// global properties
			bool allowOriginXChange = true;
			bool allowOriginYChange = true;

			// local flag to know if there are geometrical changes
			bool geometricChanges = false;

			//Loop through the LayoutItems contained in the LayoutContainer being resized.
			Hashtable oldLayoutHash = this.gridBagLayoutDragManager.GetResolvedGCs();
			// Every key of the resolved set must also be in newLayoutHash; otherwise newConstraint
			// is null and reading its origin throws.
			foreach ( ILayoutItem ili in oldLayoutHash.Keys)
			{
				// get the orignial constraint 
				GridBagConstraint originalConstraint = (GridBagConstraint)oldLayoutHash[ili];
				
				// and the proposed constraint
				GridBagConstraint newConstraint = (GridBagConstraint) newLayoutHash[ili];

				// Note if there are geometrical layout changes
				// NOTE - local variable to avoid the repeated lookups
				if (false == geometricChanges)
				{
					// An invisible item counts as a geometric change even when its origin is
					// unchanged.
					if (originalConstraint.OriginX != newConstraint.OriginX || originalConstraint.OriginY != newConstraint.OriginY || 	false == ili.IsVisible) 
						geometricChanges = true;
				}

				// Determine if LayoutItems allow horizontal and vertical change
				// GlobalResolution - get the reconcilled AllowMoving property for the layout item
				GridBagLayoutAllowMoving allowMovingResolved = GridBagLayoutDragManager.GetAllowMovingResolved( ili ) ;

				// The flags are set again for each item, so one item's allowance does not carry
				// over to the next item whose value is handled here.
				switch (allowMovingResolved)
				{
					case (GridBagLayoutAllowMoving.None)       :
					{
						allowOriginXChange = false; allowOriginYChange = false; 
						break;
					}
					case (GridBagLayoutAllowMoving.AllowOriginXChange) :
					{
						allowOriginXChange = true; allowOriginYChange = false; 
						break;
					}
					case (GridBagLayoutAllowMoving.AllowOriginYChange) :
					{
						allowOriginXChange = false; allowOriginYChange = true; 
						break;
					}
					case (GridBagLayoutAllowMoving.AllowAll) :
					{
						// AllowAll skips the per-item check, because no origin change can break
						// it.
						continue;
					}
				}//end switch
				
				// Only origin changes are checked here; span changes are not tested.
				if ( ViolatesMovingRestrictions( originalConstraint, newConstraint, allowOriginXChange, allowOriginYChange ) )
					return true;
			}//end foreach

			// Return true if no geometrical layout changes are made to the LayoutContainer
			return !geometricChanges;
		}
		#endregion // ViolatesMovingRestrictions

		#region ViolatesMovingRestrictions

		/// <summary>
		/// Determines if LayoutItems Original Constraint and New Contraint (i.e. newLayoutItemDimensions) 
		/// Violates User's Allowance For Moving.
		/// </summary>
		/// <param name="originalConstraint">The original constraint position .</param>
		/// <param name="newConstraint">The new constraint position (new Layout)</param>
		/// <param name="allowOriginXChange">Whether OriginX change is allowed</param>
		/// <param name="allowOriginYChange">Whether OriginY change is allowed</param>
		/// <returns>Returns true if IGridBagLayoutDragMode.AllowMoving is false to reflect that the new gridbaglayout is different from the old .</returns>
		private bool ViolatesMovingRestrictions( GridBagConstraint originalConstraint, GridBagConstraint newConstraint, 
			bool allowOriginXChange, bool allowOriginYChange )
		{

			// User is changing the X coordinates , and its not allowed
			if ( false == allowOriginXChange && originalConstraint.OriginX != newConstraint.OriginX )
				return true;

			// User is changing the Y coordinates , and its not allowed
			if ( false == allowOriginYChange && originalConstraint.OriginY != newConstraint.OriginY )
				return true;

			return false;
		}

		/// <summary>
		/// Determines if LayoutItems Original Constraint and New Contraint violates the resolved moving allowance.
		/// </summary>
		/// <param name="originalConstraint">The original constraint position .</param>
		/// <param name="newConstraint">The new constraint position (new Layout)</param>
		/// <param name="allowMovingResolved">The resolved moving allowance of the LayoutItem.</param>
		/// <returns>Returns true if the change is not allowed.</returns>
		private bool ViolatesMovingRestrictions( GridBagConstraint originalConstraint, GridBagConstraint newConstraint, 
			GridBagLayoutAllowMoving allowMovingResolved )
		{
			bool allowOriginXChange;
			bool allowOriginYChange;
			this.GetGridBagLayoutAllowMoving( allowMovingResolved, out allowOriginXChange, out allowOriginYChange );

			// User is changing the X coordinates , and its not allowed
			if ( false == allowOriginXChange && originalConstraint.OriginX != newConstraint.OriginX )
				return true;

			// User is changing the Y coordinates , and its not allowed
			if ( false == allowOriginYChange && originalConstraint.OriginY != newConstraint.OriginY )
				return true;

			return false;
		}
		#endregion //ViolatesMovingRestrictions
		
		#region GetGridBagLayoutAllowMoving
		/// <summary>
		/// Convert the GridBagAllowMoving enum to 2 bool values, allowOriginXChange and allowOriginYChange.
		/// </summary>
		/// <param name="allowMovingResolved">The GridBagLayoutAllowMoving enumeration which identifies allowed directions for layout item movement.</param>
		/// <param name="allowOriginXChange">Whether OriginX change is allowed.</param>
		/// <param name="allowOriginYChange">Whether OriginY change is allowed.</param>
		private void GetGridBagLayoutAllowMoving(GridBagLayoutAllowMoving allowMovingResolved, out bool allowOriginXChange, out bool allowOriginYChange)
		{
			switch (allowMovingResolved)
			{
				case (GridBagLayoutAllowMoving.AllowAll)                   :
				{
					allowOriginXChange = true;
					allowOriginYChange = true;
					break;
				}
				case (GridBagLayoutAllowMoving.AllowOriginXChange)         :
				{
					allowOriginXChange = true;
					allowOriginYChange = false;
					break;
				}
				case (GridBagLayoutAllowMoving.AllowOriginYChange)         :
				{
					allowOriginXChange = false;
					allowOriginYChange = true;
					break;
				}
				default:
				{
					allowOriginXChange = false;
					allowOriginYChange = false;
					break;
				}
			}
		}
		#endregion //GetGridBagLayoutAllowMoving

		#region HasAnyChanges
		/// <summary>
		/// Determines if the user has repositioned any LayoutItems.
		/// </summary>
		/// <param name="newLayoutHash">Hashtable containing the group constraints of all the visible LayoutItems.</param>
		/// <returns>Returns true if the user has repositioned any LayoutItems, else returns false.</returns>
		private bool HasAnyChanges( Hashtable newLayoutHash)
		{
			//Loop through the LayoutItems contained in the LayoutContainer being resized.
			Hashtable oldLayoutHash = this.gridBagLayoutDragManager.GetResolvedGCs();
			foreach ( ILayoutItem ili in oldLayoutHash.Keys)
			{
				GridBagConstraint originalConstraint = (GridBagConstraint)oldLayoutHash[ ili ];
				GridBagConstraint newConstraint = (GridBagConstraint)newLayoutHash[ ili ];

				// if change was made between the two constraints.
				if ( originalConstraint.OriginX != newConstraint.OriginX || originalConstraint.OriginY != newConstraint.OriginY )
					return true;
			}
			return false;
		}
		#endregion //HasAnyChanges
		#region Base Class Overrides

		#region OnDispose
		/// <summary>
		/// Called when component is disposed
		/// </summary>
		protected override void OnDispose()
		{
			// The indicator is disposed only if it has not been disposed already.
			if ( this.dragDropIndicatorManager != null && this.dragDropIndicatorManager.Disposed == false )
				this.dragDropIndicatorManager.Dispose();

			base.Dispose();
		}
		#endregion // OnDispose

		#endregion Base Class Overrides

		#region Static Helper Methods
		#region GetBoundingRect

		/// <summary>
		/// Returns the rectange holding all the uiElements.
		/// </summary>
		/// <param name="elements">The UIElements which need to be included in the rectangle.</param>
		/// <returns>Rectangle bounding the uiElements.</returns>
		public static Rectangle GetBoundingRect( UIElement[] elements )
		{
			// Null or empty input gives Rectangle.Empty, which the drop path treats as no target.
			if ( elements == null || elements.Length == 0 )
				return Rectangle.Empty;

			Rectangle boundRect = elements[ 0 ].Rect;

			for ( int i = 1 ; i < elements.Length ; i ++ )
				boundRect = Rectangle.Union( boundRect, elements[i].Rect );

			return boundRect;
		}
		#endregion // GetBoundingRect

		#endregion Static Helper Methods


		#region Properties (Public)
		#region GridBagLayoutDragManager
		/// <summary>
		/// Gets a value of the reference to the <see cref="IGridBagLayoutDragManager"/>
		/// </summary>
		public IGridBagLayoutDragManager GridBagLayoutDragManager
		{
			get { return this.gridBagLayoutDragManager; }
		}
		#endregion //GridBagLayoutDragManager
		#endregion Properties (Public)


	}
}
