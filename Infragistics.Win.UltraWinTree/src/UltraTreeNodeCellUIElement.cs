using System;
using System.ComponentModel;
using System.Drawing;
using System.Diagnostics;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// The ui element which represents an UltraTreeNodeCell in the user interface.
	/// </summary>
	public class UltraTreeNodeCellUIElement : Infragistics.Win.UltraWinTree.AdjustableUIElement
	{
		#region Members
		
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;
		private UltraTree treeControl = null;
		private object calculatedBorderSides = null;
		#endregion Members

		#region Contructor
		/// <summary>
		/// The constructor.
		/// </summary>
		/// <param name="parent">The parent of this element.</param>
		/// <param name="column">The column this element represents.</param>
		public UltraTreeNodeCellUIElement( NodeSelectableAreaUIElement parent, UltraTreeNodeColumn column) : base(parent, true, true)
		{
			this.Initialize( parent.Node, column );
		}
		#endregion Contructor

		#region Initialize

		/// <summary>
		/// Initializes the element with the node and column it represents.
		/// </summary>
		/// <param name="node">The node this element represents.</param>
		/// <param name="column">The column this element represents.</param>
		public void Initialize( Infragistics.Win.UltraWinTree.UltraTreeNode node, UltraTreeNodeColumn column )
		{		
			this.node = node;
			this.column = column;
			this.calculatedBorderSides = null;

			// set our primary context to the cell if there is one.
			// if there is no cell in col then this will get the primary
			// from one of our parents like node selectable area element
			if ( this.node.Cells.HasCell( this.DataColumn ) )
				this.PrimaryContext = this.Cell;

			// Make sure to set the Enabled property to retain naming compatibility
			// with other UIElements
			this.Enabled = this.column.SettingsResolved.IsCellEnabled( this.node );
		}

		#endregion Initialize

		#region Properties

		/// <summary>
		/// Returns the node this element represents
		/// </summary>
		public UltraTreeNode Node
		{
			get
			{
				return this.node;
			}
		}

		/// <summary>
		/// Returns the UltraTreeNodeCell this element represents
		/// </summary>
		public UltraTreeNodeCell Cell
		{
			get
			{
				UltraTreeNodeCell cell = this.node.Cells[ this.DataColumn ];

				// set our primary context to the column if none was set yet 
				// (ie there was no col) and the column prvoides us to a primary context
				if ( this.PrimaryContext == null )
					this.PrimaryContext = cell;

				return cell;
			}
		}

		/// <summary>
		/// Returns the column this element represents
		/// </summary>
		public UltraTreeNodeColumn Column
		{
			get
			{
				return this.column;
			}
		}

		internal UltraTreeNodeColumn DataColumn
		{
			get
			{
				UltraTreeColumnSet columnSet = this.column.ColumnSet;
				return this.node.GetDataColumnFromDisplayColumn( this.column );
			}
		}

		/// <summary>
		/// Returns the UltraTree associated with this cell.
		/// </summary>
		public UltraTree UltraTree
		{
			get
			{
				if ( this.treeControl == null )
					this.treeControl = this.Control as UltraTree;

				return this.treeControl;
			}
		}

		#region DesignMode

		internal bool DesignMode
		{
			get
			{
				return this.column.DesignMode;
			}
		}

		#endregion DesignMode

		/// <summary>
		/// Returns the side that the border will be drawn on.
		/// </summary>
		public override Border3DSide BorderSides
		{

			get
			{
				// The result is cached until Initialize runs again, because it depends on layout
				// settings and on Rect.
				if ( this.calculatedBorderSides == null ) 
				{
					Border3DSide sides = Border3DSide.All;

					bool nodeDisplaysHeaderArea = this.node.DisplaysHeaderArea;
					bool displaysHeaderArea = this.column.ColumnSet == null ||
						this.column.ColumnSet.SettingsResolved.LabelStyle == NodeLayoutLabelStyle.Separate;
					NodeLayoutLabelPosition headerLabelPosition = this.column.SettingsResolved.LabelPosition;
					bool labelOnLeftOrRight = displaysHeaderArea ||
						headerLabelPosition == NodeLayoutLabelPosition.Left ||
						headerLabelPosition == NodeLayoutLabelPosition.Right ||
						headerLabelPosition == NodeLayoutLabelPosition.None;
					bool headersLineUpVertically = this.HeadersLineUpVertically;
					bool hasNodeSpacingBefore = this.column.LayoutInfo.CellInsets.Top > 0;
					// The top border is dropped when a header row directly above already draws
					// that line. The bottom border is dropped when the cell reaches the bottom of
					// its parent and there is no spacing after the node.
					if ( labelOnLeftOrRight )
					{
						if ( nodeDisplaysHeaderArea )
						{
							if ( headersLineUpVertically && ! hasNodeSpacingBefore )
								sides = (Border3DSide)(sides & ~Border3DSide.Top);
						}

						// This is designed to fix the missing borders at the bottom of nodes when node style is set to Outlook Express
						// They are overdrawn when the node is selected/active.
						if( this.node.NodeSpacingAfterResolvedRaw == 0 )
						{
							if( this.Rect.Bottom == this.Parent.Rect.Bottom )
							{	
								// In Outlook Express view the last viewable sibling keeps its
								// bottom border so that the node is still closed off.
								if( ! ( this.UltraTree.IsViewStyleOutlookExpress && this.node.IsLastViewableSibling ) )
									sides = (Border3DSide)( sides & ~Border3DSide.Bottom );
							}
						}
					
					}
					else if ( false == displaysHeaderArea 
						&& (  headerLabelPosition == NodeLayoutLabelPosition.Top )
						&& ! hasNodeSpacingBefore )
					{	
						sides = (Border3DSide)( sides & ~Border3DSide.Top );
					}

					this.calculatedBorderSides = sides;
				}

				return (Border3DSide)this.calculatedBorderSides;
			}
		}

		/// <summary>
		/// Returns the cell border style
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				return this.column.SettingsResolved.BorderStyleCell;
			}
		}

		/// <summary>
		/// Determines whether the children are clipped within the rectangle of this element
		/// </summary>
		protected override bool ClipSelf
		{
			get{ return true; }
		}

		#region Adjustable

		#region Adjustable

		/// <summary>
		/// Returns true if we can provide a custom adjustment cursor
		/// </summary>
		public override bool Adjustable
		{
			get
			{
				return true;
			}
		}

		#endregion //Adjustable
		
		#region AllowResize

		private bool AllowResize
		{
			get
			{
				return this.column.SettingsResolved.AllowCellSizing != LayoutSizing.None;
			}
		}

		#endregion //AllowResize

		#region AllowSpanResize

		private bool AllowSpanResize
		{
			get
			{
				return this.column.SettingsResolved.AllowCellSpanSizing != Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
			}
		}

		#endregion //AllowSpanResize

		#region AdjustableLayoutItem

		private IAdjustableLayoutItem AdjustableLayoutItem
		{
			get
			{
				return this.column;
			}
		}

		#endregion //AdjustableLayoutItem



		#region HeadersLineUpVertically

		/// <summary>
		/// Returns whether there is at least one column with a header in the
		/// resolved column set, and all headers in the columnset that have headers
		/// line up next to each other.
		/// </summary>
		private bool HeadersLineUpVertically
		{
			get
			{
				UltraTreeColumnSet colSet = this.node.DisplayColumnSetResolved;

				VisibleColumnsCollection visibleColumns = colSet.VisibleColumns;

				// -2 marks that no column has been seen yet. If there are no visible columns the
				// result is true.
				int y0 = -2;
				int h0 = -2;

				for ( int i = 0; i < visibleColumns.Count; i++ )
				{
					int y = visibleColumns[i].LayoutInfo.OriginY;
					if ( y0 != -2 &&
						 y != y0 )
						return false;

					int h = visibleColumns[i].LayoutInfo.SpanY;
					if ( h0 != -2 &&
						 h != h0 )
						return false;

					y0 = y;
					h0 = h;
				}

				return true;
			}
		}

		#endregion //HeadersLineUpVertically

		#region DrawsFocusRect

		/// <summary>
		/// Overridden. Returns whether the element is drawing a focus rect.
		/// </summary>
		protected override bool DrawsFocusRect
		{
			get
			{
				UltraTree tree = this.UltraTree;

				if ( tree.HasActiveCell )
				{
					bool active = tree.IsActiveCell( this.node, this.DataColumn );
					bool editMode = this.UltraTree.IsCellInEditMode;

					return active && !editMode;
				}
				else
					return false;
			}
		}

		#endregion DrawsFocusRect

		#region SelectableItem

		/// <summary>
		/// The ISelectableItem that this ui element represents.
		/// </summary>
		public override Infragistics.Shared.ISelectableItem SelectableItem
		{
			get
			{
				if ( !this.column.SettingsResolved.CanActivateCell(this.node ) )
					return null;

				return base.SelectableItem;
			}
		}

		#endregion SelectableItem

		#region ShouldDisplayTooltip

		private bool ShouldDisplayTooltip
		{
			get
			{
				UltraTree tree = this.UltraTree;

				if ( tree.IsCellInEditMode )
					return false;
				
				if ( this.column.SettingsResolved.DisplaysCellTooltips )
				{
					EmbeddableUIElementBase embeddableElement = 
						this.GetDescendant(typeof(EmbeddableUIElementBase)) as EmbeddableUIElementBase;

					if (embeddableElement != null)
						return !embeddableElement.IsDataFullyVisible;
				} 

				return false;
			}
		}

		#endregion ShouldDisplayTooltip

		#endregion Adjustable

		#endregion Properties

		#region Methods

		/// <summary>
		/// Allows the element to apply it's appearance settings to the passed in AppearanceData instance.
		/// </summary>
		/// <param name="appearance">An appearance object whose settings get updated.</param>
		/// <param name="requestedProps">Flags specifying which members of appearance should be resolved. These can be used to avoid resolving properties that &quot;value traits&quot; which can increase performance when only a subset of the properties of the appearance will be used.</param>
		protected override void InitAppearance(ref AppearanceData appearance, 
			ref AppearancePropFlags requestedProps)
		{			
			this.column.SettingsResolved.ResolveCellAppearance( this.node, ref appearance, ref requestedProps );
		}

		/// <summary>
		/// positions the embedable element
		/// </summary>
		protected override void PositionChildElements()
		{
			// always use node as context
			UltraTreeNode node = this.Node;
			UltraTreeNodeColumn column = this.Column;

			UltraTree ultraTree = this.UltraTree as UltraTree;

			// get the rect to position the embeddable element with
			//
			Rectangle rect = this.RectInsideBorders;

			// get the editor to display
			EmbeddableEditorBase embeddableEditor = null;
			// HasCell is checked first so that laying out an empty cell does not create a cell
			// object.
			UltraTreeNodeCell nodeCell = node.Cells.HasCell(this.DataColumn) ? node.Cells[this.DataColumn] : null;
			embeddableEditor = column.SettingsResolved.GetEditor( nodeCell );
			Debug.Assert( embeddableEditor != null );

			// get the child elements
			//
			UIElementsCollection childElements = this.ChildElements;
			// The old children were taken into childElements, and the reused elements are pulled
			// from it below. Anything that is not extracted is dropped.
			this.childElementsCollection = null;


			// get an embeddable uielement from the appropriate editor. If one was
			// previously used for this editor and element then it will be retruned,
			// otherwise a new one will be created for us
			//
			bool fEnterEditMode = column.SettingsResolved.CanCellEnterEditMode( node );
			// We should always extract the element and continue so we
			// don't accidentally position another element in the same
			// place.
			//
			EmbeddableUIElementBase embeddableElement =
				(EmbeddableUIElementBase)UIElement.ExtractExistingElement(
				childElements, embeddableEditor.GetEmbeddableElementType(), true );

			embeddableElement = embeddableEditor.GetEmbeddableElement( 
				this, column.EditorOwner, this, fEnterEditMode, fEnterEditMode, false, embeddableElement );

			// Row-Cell-Area-Connections
			//
			Rectangle rectEmbeddableElement = rect;

			// We must always reserve an amount of area for the expansion indicator on
			// each cell so that the Outlook Express element is placed correctly
			if ( ultraTree.IsViewStyleOutlookExpress && column.IsExpansionIndicatorColumn )
			{
				// Example: at Level 1 with an Indent of 16, the content is shifted 32 pixels. The
				// 9-pixel indicator then fills pixels 23 to 32.
				int leftIndent = (node.Level + 1) * ultraTree.Indent;
				if (node.HasExpansionIndicator)
				{
					// Create an instance of our class for the expansion indicator
					const int expansionSize = 9;
					Rectangle rectIndicator = rectEmbeddableElement;
					rectIndicator.X += leftIndent - expansionSize;
					rectIndicator.Y = rect.Top + rect.Height / 2 - expansionSize / 2;
					rectIndicator.Width = expansionSize;
					rectIndicator.Height = expansionSize;

					//	Only display the expansion element if it will be visible
					if (rectIndicator.Left < rect.Right)
					{
						
						ExpansionIndicatorUIElement oeEle = null;
						oeEle = UIElement.ExtractExistingElement(childElements, typeof(ExpansionIndicatorUIElement), true) as ExpansionIndicatorUIElement;
						if ( null == oeEle )	
							oeEle = new ExpansionIndicatorUIElement( this );

						oeEle.Rect = rectIndicator;
						this.ChildElements.Add( oeEle );
					}

					// Make the rect of the embeddable element start after the indicator.
					//
					rectEmbeddableElement.X = rectIndicator.Right;
					rectEmbeddableElement.Width = rect.Right - rectIndicator.Right;
				}
				else
				{
					rectEmbeddableElement.X += leftIndent;
					rectEmbeddableElement.Width -= leftIndent;
				}
			}
			
			// position the embeddable element after we've made sure it's not null
			//
			if ( rectEmbeddableElement.Left < rect.Right )
			{
				embeddableElement.Rect = rectEmbeddableElement;
				this.ChildElements.Add( embeddableElement );
			}

			
		}
		
		#region MyBase Overrides

		#region GetDescendant

		/// <summary>
		/// Overridden. Returns the descendant element for the specified type and contexts.
		/// </summary>
		/// <param name="type">The type of descendant element that should be returned</param>
		/// <param name="contexts">The contexts associated with the descendant element</param>
		/// <returns>A UIElement instance or null if the descendant doesn't exist.</returns>
		public override UIElement GetDescendant(System.Type type, object[] contexts)
		{
			if (type != null && 
				(type == this.GetType() ||
				type.IsSubclassOf( this.GetType() )))
			{
				if (contexts != null)
				{
					// Matches only when the context pair is exactly this node and this column, in
					// either order. Any other request goes on to the base search.
					if (contexts.Length == 2)
					{
							UltraTreeNode node = null;
						
							// Note that derived elements can pass the contexts is any order

							if (contexts[0] is UltraTreeNode)
							{
								node = contexts[0] as UltraTreeNode;
							
							}
							else if (contexts[1] is UltraTreeNode)
							{
								node = contexts[1] as UltraTreeNode;
							}

							UltraTreeNodeColumn column = null;

							if (contexts[0] is UltraTreeNodeColumn)
							{
								column = contexts[0] as UltraTreeNodeColumn;
							
							}
							else if (contexts[1] is UltraTreeNodeColumn)
							{
								column = contexts[1] as UltraTreeNodeColumn;
							}


							if (node != null && node == this.node &&
								column != null && column == this.column)
								return this;
						}
				}
			}
			return base.GetDescendant (type, contexts);
		}

		#endregion GetDescendant

		#region GetContext

		/// <summary>
		/// Overridden. Returns the instance that is associated with the specified type.
		/// </summary>
		/// <param name="type">The type of context being requested. This type must be one of the  AvailableContexts.  Typically the type will be derived from one of the available contexts.</param>
		/// <param name="checkParentElementContexts">If <b>true</b>, and the contexts were not found on this element then the parent elements will also be searched.</param>
		/// <returns>An instance of the specified context type or <b>null</b> the contexts aren't found on this element or the parent elements.</returns>
		public override object GetContext(System.Type type, bool checkParentElementContexts) 
		{
			if ( type != null )
			{
				if ( type == typeof(UltraTreeNodeCell) ||
					type.IsSubclassOf(typeof(UltraTreeNodeCell)))
				{
					// always return cell from node in case a different node
					// is being displayed
					//
					return this.Cell;
				}
			}

			// Return the column
			if (type != null)
			{
				if ( type == typeof (UltraTreeNodeColumn) ||
					type.IsSubclassOf( typeof( UltraTreeNodeColumn )))
				{
					return this.Column;
				}

			}
			
			return base.GetContext (type, checkParentElementContexts);
		}

		#endregion GetContext

		#region SupportsLeftRightAdjustmentsFromPoint

		/// <summary>
		/// Overridden. Returns true if the specified point returns true for SupportsAdjustmentsFromPoint and can only be
		/// resized left/right
		/// </summary>
		/// <param name="point"></param>
		public override bool SupportsLeftRightAdjustmentsFromPoint( Point point ) 
		{	
			if ( !this.AdjustableLayoutItem.SupportsLeftRightAdjustmentsFromPoint( point, false ) )
				return false;

			return base.SupportsLeftRightAdjustmentsFromPoint( point );
		}

		#endregion //SupportsLeftRightAdjustmentsFromPoint

		#region SupportsUpDownAdjustmentsFromPoint

		/// <summary>
		/// Overridden. Returns true if the specified point returns true for SupportsAdjustmentsFromPoint and can only be
		/// resized up/down
		/// </summary>
		public override bool SupportsUpDownAdjustmentsFromPoint(Point point) 
		{	
			if ( !this.AdjustableLayoutItem.SupportsUpDownAdjustmentsFromPoint( point, false ) )
				return false;

			return base.SupportsUpDownAdjustmentsFromPoint( point );
		}
		#endregion //SupportsUpDownAdjustmentsFromPoint

		#region ApplyAdjustment

		/// <summary>
		/// Overridden. Applies the adjustment by the specified number of pixels in both the x and y direction.
		/// </summary>
		/// <param name="delta"></param>
		public override void ApplyAdjustment(Point delta)
		{
			// Adjustment behavior is handled by the item.
			//
			this.AdjustableLayoutItem.ApplyAdjustment( delta, this );
		}

		#endregion ApplyAdjustment
		
		#region GetAdjustmentRange

		/// <summary>
		///  Overridden. Evaluates the adjustment range of the element.
		/// </summary>
		/// <param name="point"></param>
		/// <param name="range"></param>
		public override void GetAdjustmentRange( 
			Point point, 
			out UIElementAdjustmentRangeParams range )
		{
			bool lr = this.SupportsLeftRightAdjustmentsFromPoint(point);
			bool ud = this.SupportsUpDownAdjustmentsFromPoint(point);

			
			// Vertical is used when neither direction applies.
			LayoutItemResizeDirection direction =
				( lr && ud ) ?
				LayoutItemResizeDirection.Both :
				( lr ) ?
				LayoutItemResizeDirection.Horizontal :
				LayoutItemResizeDirection.Vertical;

			// Adjustment behavior is handled by the item.
			//
			this.AdjustableLayoutItem.GetAdjustmentRange( 
				point, 
				out range, 
				this, 
				direction );
		}

		#endregion GetAdjustmentRange

		#region OnMouseDown

		/// <summary>
		/// Overridden. Called when the mouse button is clicked within the rect of the element.
		/// </summary>
		protected override bool OnMouseDown(System.Windows.Forms.MouseEventArgs e, bool adjustableArea, ref UIElement captureMouseForElement)
		{
			// Merged Cell
			//
			if ( adjustableArea && this.AllowSpanResize && 
				this.UltraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
				captureMouseForElement = this;
			// Merged Cell


			EmbeddableUIElementBase embeddableElement =
				this.GetDescendant(typeof(EmbeddableUIElementBase)) as EmbeddableUIElementBase;

			// Calculate the `suppressEditModeInvoke' parameter passed into
			// CellMouseDownInfo constructor.
			//
			Point pt = new Point( e.X, e.Y );
			// A click on the editor area does not enter edit mode unless the point lies on a
			// resize edge.
			bool suppressEditModeInvoke = 
				embeddableElement != null && 
				embeddableElement.Rect.Contains( pt ) &&
				! this.SupportsLeftRightAdjustmentsFromPoint( pt ) &&
				! this.SupportsUpDownAdjustmentsFromPoint( pt );				

			// While dragging adjustable elements, we handle the mouse down to remember the point
			// on where the mouse went down before dragging or spanning.
			//
			CellMouseDownInfo mouseDownInfo = new CellMouseDownInfo( e, this, suppressEditModeInvoke );
			node.OnCellMouseDown( mouseDownInfo );

			return base.OnMouseDown (e, adjustableArea, ref captureMouseForElement);
		}

		#endregion OnMouseDown

		#region OnDoubleClick

		/// <summary>
		/// Overridden. Called when the element is double clicked within the rect boundaries.
		/// </summary>
		protected override void OnDoubleClick(bool adjustableArea)
		{
			// A double-click on the resize area auto-sizes the column instead of doing the normal
			// double-click handling.
			if ( adjustableArea && this.column.SettingsResolved.CanResizeCellHorizontal )
			{
				this.column.PerformAutoResize( );
				return;
			}			
			
			base.OnDoubleClick (adjustableArea);
		}

		#endregion OnDoubleClick

		#region CanStartAdjustment

		/// <summary>
		/// Overridden. Called to determine whether an adjustment operation should begin (e.g. when a drag starts)
		/// </summary>
		/// <param name="e"></param>
		/// <returns></returns>
		protected override bool CanStartAdjustment(System.Windows.Forms.MouseEventArgs e)
		{
			Point point = new Point(e.X, e.Y);

			Orientation orient = 
				this.SupportsLeftRightAdjustmentsFromPoint(point) ?
				Orientation.Horizontal : Orientation.Vertical;

			return AdjustableLayoutItem.CanStartAdjustment(e, this.AllowSpanResize, orient, this);
		}

		#endregion CanStartAdjustment

		#region OnNewDeltaX

		/// <summary>
		/// Overridden. Called when a new delta in the x has been applied to this element
		/// </summary>
		/// <param name="newDeltaX"></param>
		protected override void OnNewDeltaX(int newDeltaX)
		{
			this.AdjustableLayoutItem.OnNewDeltaX( newDeltaX, this );
			base.OnNewDeltaX(newDeltaX);
		}

		#endregion OnNewDeltaX

		#region OnNewDeltaY

		/// <summary>
		/// Overridden. Called when a new delta in the y has been applied to this element
		/// </summary>
		/// <param name="newDeltaY"></param>
		protected override void OnNewDeltaY(int newDeltaY)
		{
			this.AdjustableLayoutItem.OnNewDeltaY( newDeltaY, this );
			base.OnNewDeltaY(newDeltaY);
		}

		#endregion OnNewDeltaY

		#region GetAdjustableCursor

		/// <summary>
		/// Overridden. Returns the appropriate mouse cursor based on the specified point and the internal state of the element.
		/// </summary>
		/// <param name="point"></param>
		/// <returns></returns>
		public override System.Windows.Forms.Cursor GetAdjustableCursor(Point point)
		{
			bool horizontal = this.SupportsLeftRightAdjustmentsFromPoint(point);
			bool vertical = this.SupportsUpDownAdjustmentsFromPoint(point);

			LayoutItemResizeDirection direction =
				( horizontal && vertical ) ?
				LayoutItemResizeDirection.Both :
				( horizontal ) ?
				LayoutItemResizeDirection.Horizontal :
				LayoutItemResizeDirection.Vertical;

			// Adjustment behavior is handled by the item.
			//
			Cursor curs = AdjustableLayoutItem.GetAdjustableCursor(
				point, this.AllowSpanResize, direction );

			if ( curs != null )
				return curs;

			return base.GetAdjustableCursor (point);
		}

		#endregion GetAdjustableCursor

		#region OnElementAdjustmentAborted

		/// <summary>
		/// Override. Clean up when the adjustment has been aborted.
		/// </summary>
		public override void OnElementAdjustmentAborted()
		{
			// Adjustment behavior is handled by the item.
			//
			this.AdjustableLayoutItem.OnElementAdjustmentAborted();
		}
		#endregion OnElementAdjustmentAborted

		#region OnMouseHover

		/// <summary>
		/// Called when the mouse has hovered over the area encompassed by this element.
		/// </summary>
		protected override void OnMouseHover()
		{
			UltraTree treeControl = this.UltraTree;
			ToolTip toolTip = treeControl.ToolTip;

			// Convert this element's screen rect from control to screen coords
			// before passing it to the tooltip so that we can compare mouse
			// screen coords to the tooltip rect 
			Rectangle screenRect = treeControl.RectangleToScreen(this.Rect);

			// show the tooltip 
			// 
			EmbeddableUIElementBase embeddableElement =
				this.GetDescendant(typeof(EmbeddableUIElementBase)) as EmbeddableUIElementBase;

			if (embeddableElement != null)
				toolTip.Show(screenRect, true, true, true, Rectangle.Empty, false, false, embeddableElement.Editor, embeddableElement.Owner, this);
			

			// call base method
			base.OnMouseHover();
		}

		#endregion OnMouseHover

		#region OnMouseLeave

		/// <summary>
		/// Called when the mouse has left the area encompassed by this element.
		/// </summary>
		protected override void OnMouseLeave()
		{

			// get the toolTip
			UltraTree treeControl = this.UltraTree;
			ToolTip toolTip = treeControl.ToolTip;

			// hide the tooltip
			toolTip.Hide();

			// call the base method
			base.OnMouseLeave();
		}

		#endregion OnMouseLeave

		#region WantsMouseHoverNotification

		/// <summary>
		/// Overridden. Retruns true if we should be notified when the mouse is hovered over this element's rect.
		/// </summary>
		protected override bool WantsMouseHoverNotification
		{
			get
			{
				// Hover is only tracked while the cell's editor content is cut off and no cell is
				// in edit mode. This stops the tooltip from showing for text that is fully
				// visible.
				return this.ShouldDisplayTooltip;
			}
		}

		#endregion WantsMouseHoverNotification

		#region IsAccessibleElement

		/// <summary>
		/// Indicates whether this element should be exposed to acccessibility services.
		/// </summary>
		public override bool IsAccessibleElement
		{
			get
			{
				return true;
			}
		}

		#endregion IsAccessibleElement

		#region AccessibilityInstance

		/// <summary>
		/// Returns the Accessibility Object for this element.
		/// </summary>
		public override AccessibleObject AccessibilityInstance
		{
			get
			{
				return this.Cell.AccessibilityObject;
			}
		}

		#endregion AccessibilityInstance

		#endregion

		#endregion Methods
	}
}
