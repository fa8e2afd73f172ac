using System;
using System.Windows.Forms;
using System.Drawing;

#pragma warning disable 1591

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// The <see cref="UIElement"/> which represents the header of a column
	/// </summary>
	public class UltraTreeNodeColumnHeaderUIElement : HeaderUIElementBase
	{
		#region Member Variables

		private UltraTreeNodeColumn column = null;
		private System.Windows.Forms.AccessibleObject accessibilityObject = null;

		#endregion //Member Variables

		#region Constructor

		/// <summary>
		/// Called by <see cref="NodeSelectableAreaUIElement"/> when parent is <see cref="NodeSelectableAreaUIElement"/>
		/// </summary>
		/// <param name="parent"></param>
		/// <param name="column">The column which this header represents</param>
		public UltraTreeNodeColumnHeaderUIElement( NodeSelectableAreaUIElement parent, UltraTreeNodeColumn column ) : base(parent, true, true)
		{
			Initialize(column);
		}

        #region Node Placement Support
        /// <summary>
        /// Called by <see cref="ColumnHeaderAreaUIElement"/> when parent is <see cref="ColumnHeaderAreaUIElement"/>.
        /// </summary>
        /// <param name="parent"></param>
        /// <param name="column">The column which this header represents</param>
        public UltraTreeNodeColumnHeaderUIElement(ColumnHeaderAreaUIElement parent, UltraTreeNodeColumn column)
            : base(parent, true, true)
        {
            this.Initialize(column);
        }
        #endregion //Node Placement Support

		#endregion //Constructor

        #region Initialize

        /// <summary>
		/// Initializes the element
		/// </summary>
		/// <param name="column">The column which this header represents</param>
		public void Initialize( UltraTreeNodeColumn column )
		{
			// Save away the column
			//
			this.column = column;

			// Set primary context
			//
			this.PrimaryContext = this.column;
		}

        #endregion //Initialize	
    
		#region Node

        /// <summary>
        /// Returns the parent node
        /// </summary>
        public UltraTreeNode Node
        {
            get
            {
                NodeSelectableAreaUIElement area = this.Parent as NodeSelectableAreaUIElement;
                if ( null == area )
                    return null;

                return area.Node;
            }
        }
        #endregion //Node

		#region Column

		/// <summary>
		/// Returns the column which this element represents
		/// </summary>
		public UltraTreeNodeColumn Column
		{
			get { return this.column; }
		}

		#endregion // Column

        #region UltraTree

        /// <summary>
        /// Returns the <see cref="UltraTree"/>
        /// </summary>
        public UltraTree UltraTree
        {
            get { return this.Control as UltraTree; }
        }

        #endregion //UltraTree

        #region DesignMode

        internal bool DesignMode
        {
            get { return this.Column.DesignMode; }
        }
        #endregion //DesignMode
        
        #region BorderSides
        /// <summary>
        /// Returns the sides of the element that should have a border.
        /// </summary>
        public override System.Windows.Forms.Border3DSide BorderSides
        {
            get
            {
                return System.Windows.Forms.Border3DSide.Left |
                    System.Windows.Forms.Border3DSide.Top |
                    System.Windows.Forms.Border3DSide.Right |
                    System.Windows.Forms.Border3DSide.Bottom |
					System.Windows.Forms.Border3DSide.Middle;
            }
        }
        #endregion //BorderSides

        #region BorderStyle

        /// <summary>
        /// Overriden. Border style of the header
        /// </summary>
        public override UIElementBorderStyle BorderStyle
        {
            get { return this.Column.SettingsResolved.BorderStyleColumnHeader; }
        }
        #endregion //BorderStyle

        #region ActiveThemeMouseTracking

        /// <summary>
        /// Overriden - Theme should track mouse position and state if
        /// ControlPart is interested in it.
        /// </summary>
        protected override bool ActiveThemeMouseTracking 
        { 
            get { return true; } 
        }
        #endregion //ActiveThemeMouseTracking

        #region Adjustable

        /// <summary>
        /// Returns true if this instance supports either direction of adjustment.
        /// </summary>
        public override bool Adjustable
        {
            get
            {
                return true;
            }
        }
        #endregion //Adjustable

        #region RequiresSeparator

        /// <summary>
        /// Overridden. Returns true if the element will cause a sibling separator element to be added before/after it when it does not 
        /// occupy the entire space in a direction that siblings are tiled in during positioning.
        /// </summary>
        protected override bool RequiresSeparator
        {
            get
            {
                return true;
            }
        }
        #endregion //RequiresSeparator
    
        #region ClipSelf

        /// <summary>
        /// Overridden. Returns true if we are to clip child elements to our rectangle.
        /// </summary>
        protected override bool ClipSelf
        {
            get { return true; }
        }
        #endregion //ClipSelf

        #region AllowSort

        private bool AllowSort
        {
            get
            {
                return this.column.SettingsResolved.AllowSorting;
            }
        }
        #endregion //AllowSort

        #region AllowResize

        private bool AllowResize
        {
            get
            {
                return this.column.SettingsResolved.AllowLabelSizing != LayoutSizing.None;
            }
        }
        #endregion //AllowResize

        #region AllowSpanResize

        private bool AllowSpanResize
        {
            get
            {
                return this.column.SettingsResolved.AllowLabelSpanSizing != Layout.GridBagLayoutAllowSpanSizing.Fixed;
            }
        }
        #endregion //AllowSpanResize

        #region AllowReposition

        private bool AllowReposition
        {
            get
            {
                return this.column.SettingsResolved.AllowMoving;
            }
        }
        #endregion //AllowReposition

        #region AdjustableLayoutItem

        private IAdjustableLayoutItem AdjustableLayoutItem
        {
            get { return this.Column as IAdjustableLayoutItem; }
        }
        #endregion //AdjustableLayoutItem
    
        #region HeaderStyle

        /// <summary>
        /// Returns the style of the header
        /// </summary>
        protected override HeaderStyle HeaderStyle
        {
            get { return this.Column.SettingsResolved.HeaderStyle; }
        }
        #endregion //HeaderStyle

        #region DrawTheme
        /// <summary>
        /// Overridden. Draws the theme for the element.
        /// </summary>
        /// <param name="drawParams">A <see cref="Infragistics.Win.UIElementDrawParams"/> instance that provides information about the drawing surface.</param>
        /// <returns>Returns true if a ControlPart subclass has drawn a theme.</returns>
        protected override bool DrawTheme(ref UIElementDrawParams drawParams)
        {
            if (!this.UltraTree.ThemesActive)
				return false;

			return base.DrawTheme (ref drawParams);
        }
		#endregion // DrawTheme
    
        #region InitAppearance

        /// <summary>
        /// Initializes the specified array with the appearance information this instance
        /// </summary>
        /// <param name="appearance">The appearance data</param>
        /// <param name="requestedProps">Specifies the appearance properties to resolve.</param>
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            this.column.SettingsResolved.ResolveColumnHeaderAppearance( ref appearance, ref requestedProps );
        }
        #endregion //InitAppearance

        #region PositionChildElements

        /// <summary>
        /// Positions the child elements of this element.
        /// </summary>
        protected override void PositionChildElements()
        {
            
           
            UltraTreeNodeColumn        column   = this.Column;
            ColumnSettingsResolved    settingsRes = column.SettingsResolved;
            
            UltraTree tree = this.UltraTree;

            Rectangle containingRect = this.RectInsideBorders;

            string text = column.SettingsResolved.Text;

            
            SortType sortType = this.column.SettingsResolved.SortType;

            bool showSortIndicator = settingsRes.ShowSortIndicators && sortType != SortType.None;

            UIElementsCollection oldElements = this.ChildElements;

            // Clearing the collection forces ChildElements to start empty, while oldElements keeps
            // the previous children so ExtractExistingElement can reuse them instead of allocating
            // new ones.
            this.childElementsCollection  = null;

            AppearanceData appData = new AppearanceData();

            AppearancePropFlags requestedProps =	AppearancePropFlags.TextVAlign | AppearancePropFlags.TextHAlign | 
                AppearancePropFlags.Image | AppearancePropFlags.ImageHAlign | AppearancePropFlags.ImageVAlign;


            // Only the alignment and image properties are requested, so the resolver leaves colors
            // and fonts untouched in appData.
            this.InitAppearance(ref appData, ref requestedProps);

            // The image is positioned against the full inner rectangle, before text padding and
            // the sort indicator are taken out, so it never moves when the sort state changes.
            ImageUIElement  newImageElement   = this.GetImageUIElement( oldElements, ref appData );

            Rectangle textRect = containingRect;
           
            if (newImageElement != null)
            {
                Size imagePadding = column.Metrics.HeaderMetrics.ImagePadding;

                // Horizontal alignment wins: a Left or Right image takes width from the text, and
                // only a centered image falls through to the vertical checks. For example, a
                // 16-pixel image with 2 pixels of padding, aligned left, moves the text 18 pixels
                // right and makes it 18 pixels narrower.
                if (appData.ImageHAlign == HAlign.Left )
                {
                    textRect.X += newImageElement.Rect.Width + imagePadding.Width;
                    textRect.Width -= newImageElement.Rect.Width + imagePadding.Width;
                }
                else if (appData.ImageHAlign == HAlign.Right)
                {
                    textRect.Width -= (newImageElement.Rect.Width + imagePadding.Width );
                }
                else if (appData.ImageVAlign == VAlign.Top )
                {
                    textRect.Y += newImageElement.Rect.Height + imagePadding.Height;
                    textRect.Height -= newImageElement.Rect.Height + imagePadding.Height;
                }
                else if (appData.ImageVAlign == VAlign.Bottom )
                {
                    textRect.Height -= (newImageElement.Rect.Height + imagePadding.Height );
                }
			}

			Size textPadding = column.Metrics.HeaderMetrics.TextPadding;
            // Inflating by negative padding shrinks every side, so a width of 100 with 3 pixels of
            // padding leaves 94.
            textRect.Inflate( -textPadding.Width, -textPadding.Height  );

            // The indicator sits at the right edge of the already padded text area and is
            // vertically centered on it; the text then loses that width so the two never overlap.
            if ( showSortIndicator )
            {
                Size indicatorSize = column.Metrics.HeaderMetrics.SortIndicatorSize;

                Size padding = column.Metrics.HeaderMetrics.SortIndicatorPadding;

                // The indicator box holds the glyph plus padding on both sides, so a 7x7 glyph
                // with 2x2 padding needs an 11x11 box.
                Size containingSize = new Size(indicatorSize.Width + padding.Width * 2, indicatorSize.Height + padding.Height * 2 );
                
                Rectangle indicatorRect = new Rectangle( textRect.Right - containingSize.Width, 
                    textRect.Top + (textRect.Height / 2) - containingSize.Height / 2,
                    containingSize.Width, containingSize.Height);
                    
                SortIndicatorUIElement indicatorElement = UIElement.ExtractExistingElement( oldElements, typeof( SortIndicatorUIElement ), true ) as SortIndicatorUIElement;

                if ( null == indicatorElement )
                    indicatorElement = new SortIndicatorUIElement( this, sortType );
                else
                indicatorElement.Initialize( sortType);

                indicatorElement.Rect = indicatorRect;
						
                this.ChildElements.Add( indicatorElement );

                // This runs after the indicator rectangle has been computed from the old width, so
                // the indicator stays at the right edge.
                textRect.Width -= containingSize.Width;
            }

            // The text element is built last because its rectangle depends on both the image and
            // the indicator having taken their space.
            TextUIElement  newTextElement   = this.GetTextUIElement( oldElements, textRect, ref appData );

            // Children are added in this order, so the indicator comes first, then the image, then
            // the text; any old element that was not extracted is dropped.
            if ( newImageElement != null )
                this.ChildElements.Add( newImageElement );

            if ( newTextElement != null )
                this.ChildElements.Add( newTextElement );
        }
        #endregion //PositionChildElements

        #region GetContext

        /// <summary>
        /// Overriden. Used to retrieve an object that is associated with this element that's descended from the type specified
        /// in the 'type' parameter. You can optionally check the parent element chain which is the default implementation.
        /// </summary>
        /// <param name="type">The type of object being requested from this element.</param>
        /// <param name="checkParentElementContexts">Flag that indicates if you would like to check the parent element chain to look for
        /// the object being requested if this element does not have one associated with it. Default implementation
        /// checks the parent chain.</param>
        /// <returns>An object type that matches the type requested or null if such an object is not associated with this element or its parents.</returns>
        /// <remarks>This method is here as a convenance to allow you to get a value associated with an element w/o having 
        /// to enumerate all the contexts tied to the element. For example you could as a column header element
        /// for an associated UltraGridColumn object by calling GetContext(typeof(UltraGridColumn)). If there are any 
        /// UltraGridColumn contexts associated with the element it would be returned.</remarks>
        public override object GetContext(Type type, bool checkParentElementContexts)
        {
            if ( null != type )
            {
                // Subclasses of the column type are answered with this header's column, without
                // walking the parent chain.
                if ( type == typeof(UltraTreeNodeColumn) || type.IsSubclassOf( typeof(UltraTreeNodeColumn) ))
                    return this.Column;			
            }

            return base.GetContext (type, checkParentElementContexts);
        }
        #endregion //GetContext
    
        #region GetDescendant

        /// <summary>
        /// Overriden. Used to recursively search the element hierachy for the first descendant of a certain type
        /// or with associated contexts
        /// </summary>
        /// <param name="type">Optional type of object to find, can set to null</param>
        /// <param name="contexts">Optional array of contexts (which includes element subclasses) to match or null.<br />
        /// Note: if you specify more than one context the first matching descendant will be returned.</param>
        /// <returns>UIElement or null</returns>
        public override UIElement GetDescendant(Type type, object[] contexts)
        {
            // A direct match is made only when the caller asks for this header type and passes
            // exactly two contexts, a node and a column in either order; anything else goes to the
            // base search.
            if ( null != type &&
                ( type == this.GetType() || type.IsSubclassOf(this.GetType()) ) )
            {
                if ( contexts != null && contexts.Length == 2 )
                {
                    UltraTreeNode n = contexts[0] as UltraTreeNode != null ? contexts[0] as UltraTreeNode : 
                        contexts[1] as UltraTreeNode != null ?  contexts[1] as UltraTreeNode : null;

                    UltraTreeNodeColumn col = contexts[0] as UltraTreeNodeColumn != null ? contexts[0] as UltraTreeNodeColumn : 
                        contexts[1] as UltraTreeNodeColumn != null ?  contexts[1] as UltraTreeNodeColumn : null;

                    // Node is null when the parent is a ColumnHeaderAreaUIElement, so such headers
                    // never match here and are found only through the base search.
                    if (  n != null && n == this.Node &&
                          col != null && col == this.Column )
                        return this;		
                }
            }
            return base.GetDescendant (type, contexts);
        }
        #endregion //GetDescendant

        #region SupportsLeftRightAdjustmentsFromPoint

        /// <summary>
        /// Returns true if the left or right edge of this instance supports being adjusted using the mouse.
        /// </summary>
        public override bool SupportsLeftRightAdjustmentsFromPoint( Point point ) 
        {
            // The column has to allow the edge under the point before the base check runs; a false
            // from the column always vetoes.
            if ( false == ((IAdjustableLayoutItem)this.Column).SupportsLeftRightAdjustmentsFromPoint( point, true ) )
                return false;

			return base.SupportsLeftRightAdjustmentsFromPoint (point);
        }
        #endregion //SupportsLeftRightAdjustmentsFromPoint

        #region SupportsUpDownAdjustmentsFromPoint

        /// <summary>
        /// Returns true if the top or bottom edge of this instance supports being adjusted using the mouse.
        /// </summary>
        public override bool SupportsUpDownAdjustmentsFromPoint( Point point ) 
        {
            if ( false == ((IAdjustableLayoutItem)this.Column).SupportsUpDownAdjustmentsFromPoint( point, true ) )
                return false;

			return base.SupportsUpDownAdjustmentsFromPoint (point);
        }
        #endregion //SupportsUpDownAdjustmentsFromPoint

        #region ApplyAdjustment

        /// <summary>
        /// Adjust the size and/or location of the item by the specifed amount in each direction.
        /// </summary>
        public override void ApplyAdjustment( System.Drawing.Point delta )
        {
            this.AdjustableLayoutItem.ApplyAdjustment( delta, this );
        }
        #endregion //ApplyAdjustment

        #region GetAdjustmentRange

        /// <summary>
        /// Provides information about the range of values that a specific element
        /// is adjustable between.
        /// </summary>
        /// <param name="point">The point the adjustment would be initiated at.</param>
        /// <param name="range">A structure that holds information about the ranges.</param>
        public override void GetAdjustmentRange(System.Drawing.Point point, out UIElementAdjustmentRangeParams range)
        {
            bool supportsLeftRight = this.SupportsLeftRightAdjustmentsFromPoint( point );
            bool supportsUpDown = this.SupportsUpDownAdjustmentsFromPoint( point );
            // When only up-down is supported, or neither, Vertical is the fallback, so a point
            // with no adjustable edge is reported as vertical.
            LayoutItemResizeDirection direction = supportsLeftRight && supportsUpDown ?
                LayoutItemResizeDirection.Both : supportsLeftRight ?
                LayoutItemResizeDirection.Horizontal : LayoutItemResizeDirection.Vertical;

            this.AdjustableLayoutItem.GetAdjustmentRange(point, out range, this, direction);
        }
        #endregion //GetAdjustmentRange

        #region OnMouseDown

        /// <summary>
        /// Overridden. Called when a mouse down event occurs.
        /// </summary>
        /// <param name="e">Event arguments describing the mouse event.</param>
        /// <param name="adjustableArea">True if the element is adjustable using the current mouse position.</param>
        /// <param name="captureMouseForElement">ref parameter that is initialized to null when this method is called and can be optionally set to an element
        /// reference to capture all subsequent mouse messages until a mouse up occurs</param>
        /// <returns>True if the mouse message should not be processed by the default implementation. A return
        /// value of false will allow the default implementation to process this message.</returns>
        protected override bool OnMouseDown( MouseEventArgs e, bool adjustableArea, ref UIElement captureMouseForElement )
        {		
            // A press outside the sizing edge selects the column, but only when it can be sorted
            // or moved; otherwise selection is left unchanged.
            if ( !adjustableArea )
            {
                if ( this.AllowSort || this.AllowReposition )
                {
                    UltraTree tree = this.Control as UltraTree;					                    

                    tree.SetSelectedColumn( column ); 
                }
            }

            // spans might be disjoint, so even though we're in adjustment mode, we handle this event.
            if ( adjustableArea &&
                this.AllowSpanResize &&
                this.UltraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
            {
                captureMouseForElement = this;			
            }	

			return base.OnMouseDown (e, adjustableArea, ref captureMouseForElement);
        }
        #endregion //OnMouseDown

        #region OnDoubleClick

        /// <summary>
        /// Overridden. Called when a mouse double-click occurs.
        /// </summary>
        /// <param name="adjustableArea">True if the element is adjustable using the current mouse position.</param>
        protected override void OnDoubleClick( bool adjustableArea )
        {
            // A double-click on the sizing edge auto-sizes and returns, so the base handler does
            // not also run; other double-clicks go to the base.
            if ( adjustableArea && 
				this.Column.SettingsResolved.CanResizeHeaderHorizontal )
            {
				ColumnAutoSizeMode autoSizeMode = this.Column.SettingsResolved.AutoSizeMode;
				
				this.Column.PerformAutoResize( autoSizeMode );

				return;
            }

            base.OnDoubleClick (adjustableArea);
        }
        #endregion //OnDoubleClick

        #region CanStartAdjustment

        /// <summary>
        /// Called from OnMouseDown to determine whether adjustment mode should be started.
        /// </summary>
        /// <param name="e">A MouseEventArgs that contains the event data.</param>
        /// <returns>True if adjustment should start.</returns>
        protected override bool CanStartAdjustment( MouseEventArgs e )
        {
            // get the direction to use
            System.Windows.Forms.Orientation orientation = this.SupportsLeftRightAdjustmentsFromPoint(new Point(e.X, e.Y)) ?
                System.Windows.Forms.Orientation.Horizontal : System.Windows.Forms.Orientation.Vertical;

            return this.AdjustableLayoutItem.CanStartAdjustment(e, this.AllowSpanResize, orientation, this);
        }
        #endregion //CanStartAdjustment

        #region OnNewDeltaX
        /// <summary>
        /// Called when the element is being adjusted horizontally using the mouse and the dimensions have been calculated.
        /// </summary>
        /// <param name="newDeltaX">Horizontal amount the element is being adjusted. May be negative when shrinking the element.</param>
        protected override void OnNewDeltaX( int newDeltaX )
        {
            // The column is told about the new delta first so its layout reflects it before the
            // base element reacts.
            this.AdjustableLayoutItem.OnNewDeltaX( newDeltaX, this );

			base.OnNewDeltaX (newDeltaX);
        }
        #endregion //OnNewDeltaX
    
        #region OnNewDeltaY
        /// <summary>
        /// Called when the element is being adjusted vertically using the mouse and the dimensions have been calculated.
        /// </summary>
        /// <param name="newDeltaY">Vertical amount the element is being adjusted. May be negative when shrinking the element.</param>
        protected override void OnNewDeltaY( int newDeltaY )
        {
            this.AdjustableLayoutItem.OnNewDeltaY( newDeltaY, this );

			base.OnNewDeltaY (newDeltaY);
        }
        #endregion //OnNewDeltaY

        #region GetAdjustableCursor

        /// <summary>
        /// Returns the cursor to use when performing adjustments in the area
        /// under the specified point clear that in the parent is displayed for all elements.
        /// </summary>
        public override System.Windows.Forms.Cursor GetAdjustableCursor( Point point )
        {
            bool supportsLeftRight = this.SupportsLeftRightAdjustmentsFromPoint( point );
            bool supportsUpDown = this.SupportsUpDownAdjustmentsFromPoint( point );
            LayoutItemResizeDirection direction = supportsLeftRight && supportsUpDown ?
                LayoutItemResizeDirection.Both : supportsLeftRight ?
                LayoutItemResizeDirection.Horizontal : LayoutItemResizeDirection.Vertical;
                
            Cursor cursor =this.AdjustableLayoutItem.GetAdjustableCursor(point, this.AllowSpanResize, direction);

            // The base cursor is used only when the column supplies none.
            return cursor != null ? cursor : base.GetAdjustableCursor (point);
        }
        #endregion //GetAdjustableCursor

        #region OnElementAdjustmentAborted

        /// <summary>
        /// Called when an adjustment is aborted by an element during an adjustment operation.
        /// </summary>
        public override void OnElementAdjustmentAborted()
        {
            this.AdjustableLayoutItem.OnElementAdjustmentAborted();
        }
        #endregion //OnElementAdjustmentAborted

        #region GetImageUIElement

        /// <summary>
        /// Returns null when no image resolves or the configured image size has a zero dimension; a
        /// reused element extracted from oldElements is then discarded.
        /// </summary>
        private ImageUIElement GetImageUIElement( UIElementsCollection oldElements, ref AppearanceData appData )
        {
            UltraTree tree = this.UltraTree;

            Image img = appData.GetImage( tree.ImageList );

            if ( null == img )
                return null;

            Rectangle rect = this.RectInsideBorders;
            
            Size padding = column.Metrics.HeaderMetrics.ImagePadding;
			
            ImageUIElement imageElem = UIElement.ExtractExistingElement( oldElements, typeof(ImageUIElement), true ) as ImageUIElement;

            if ( imageElem == null )
                imageElem = new ImageUIElement( this, img );
            else 
                imageElem.Image = img;

			Size elementSize	    = this.column.SettingsResolved.ColumnHeaderImageSize;

			// A zero width or height would make the aspect-ratio division below divide by zero.
			if (elementSize.Width == 0 || elementSize.Height == 0)
				return null;

			// The ratio is computed in floating point, so 40 by 16 gives 2.5.
			double aspectRatio		= (double)elementSize.Width / elementSize.Height;
			// The height is capped to the header's inner height less padding above and below; a
			// 30-pixel header with 2 pixels of padding allows at most 26.
			elementSize.Height		= System.Math.Min(elementSize.Height, rect.Height - padding.Height * 2);
			// When the capped height is smaller than the source image, the width is recomputed
			// from the height and ratio.
			if ( elementSize.Height < img.Height )
				elementSize.Width	= (int)(elementSize.Height * aspectRatio);			
			
			Point imageCenter   = new Point(rect.Left + rect.Width / 2, rect.Top + rect.Height / 2 );
            int left = appData.ImageHAlign == HAlign.Left ?
				rect.Left + padding.Width : 
                appData.ImageHAlign == HAlign.Center ?
                imageCenter.X - elementSize.Width / 2 :
                rect.Right - elementSize.Width - padding.Width;
            
            int top  = appData.ImageVAlign == VAlign.Top ? 
                rect.Top + padding.Height : 
                appData.ImageVAlign == VAlign.Middle ? 
                imageCenter.Y - elementSize.Height / 2 :
                rect.Bottom - elementSize.Height - padding.Height;
       
            imageElem.Rect = new Rectangle( new Point( left, top ), elementSize );
			
            Color tc  = tree.ImageTransparentColor;

            // A color map is set only when a transparent color is configured; that color is then
            // drawn as transparent.
            if ( tc != Color.Transparent )
            {
                imageElem.ColorMaps = new System.Drawing.Imaging.ColorMap[] {
																				new System.Drawing.Imaging.ColorMap() };
                imageElem.ColorMaps[0].NewColor = Color.Transparent;
                imageElem.ColorMaps[0].OldColor = tc;
            }

			// Scaling is switched off only when the final size equals the image's own size
			// exactly.
			imageElem.Scaled = !(elementSize.Width == img.Size.Width &&	elementSize.Height == img.Size.Height);

			return imageElem;
        }
        #endregion //GetImageUIElement

        #region GetTextUIElement

        private TextUIElement GetTextUIElement( UIElementsCollection oldElements, Rectangle containingRect, ref AppearanceData appData )
        {
            UltraTree tree = this.UltraTree;

            Rectangle bounds = this.RectInsideBorders;

            ColumnSettingsResolved settingsRes = column.SettingsResolved;
            
            string text = settingsRes.Text;

            // A null or empty caption produces no text element, so a reused one from oldElements
            // is dropped.
            if ( text == null || text.Length == 0 )
                return null;

            TextUIElement textElement = UIElement.ExtractExistingElement( oldElements, typeof( TextUIElement ), true ) as TextUIElement;

            if( null == textElement )
                textElement = new TextUIElement(this, text);
            else
                textElement.Text = text;

			textElement.Rect	  = containingRect;
			textElement.TextHAlign   = appData.TextHAlign;
			textElement.TextVAlign   = appData.TextVAlign;
			// MultiLine is always on, while wrapping follows the column settings, so explicit line
			// breaks show even when wrapping is off.
			textElement.MultiLine    = true;
			textElement.WrapText   = settingsRes.HeaderWrapText;

            return textElement;
        }
        #endregion //GetTextUIElement
    
        #region HeaderAccessibleObject

        /// <summary>
        /// Overriden. Returns true since this header supports accessibility.
        /// <seealso cref="HeaderAccessibleObject"/>
        /// </summary>
        public override bool IsAccessibleElement { get { return true; } }

        /// <summary>
        /// Returns the accessibility instance.
        /// </summary>
        public override System.Windows.Forms.AccessibleObject AccessibilityInstance
        {
            get { return this.AccessibilityObject; }
        }

        private System.Windows.Forms.AccessibleObject AccessibilityObject
        {
            get
            {
                // Created lazily and cached; while the element is not hosted in an UltraTree this
                // stays null and is retried on the next request.
                if ( this.accessibilityObject == null )
                {
                    UltraTree tree = this.Control as UltraTree;
                    if ( tree != null )
                    {
                        this.accessibilityObject = tree.CreateHeaderAccessibilityInstance( this );
                    }						
                }
                return this.accessibilityObject;				
            }
        }

        /// <summary>
        /// Provides accessibility information that the default AccessibleObject does not include.
        /// </summary>
        public class HeaderAccessibleObject : AccessibleObjectWrapper
        {
			private UltraTreeNodeColumnHeaderUIElement headerUIElement;

			/// <summary>
            /// Constructor
            /// </summary>
            /// <param name="headerUIElement">element that this accessibility object is representing</param>
            public HeaderAccessibleObject( UltraTreeNodeColumnHeaderUIElement headerUIElement ) : base()
			{
				if ( headerUIElement == null )
				{
					throw new ArgumentNullException( "headerUIElement" );
				}

				this.headerUIElement = headerUIElement;
			}

            /// <summary>
            /// Location and size of the object on the screen.
            /// </summary>
            /// <returns></returns>
            public override Rectangle Bounds
            {
                get
                {
                    UIElement element = this.headerUIElement;
                    // A header that is disposed or has no control reports empty bounds, which
                    // State turns into Offscreen.
                    if ( null == element || element.Disposed )
                        return Rectangle.Empty;

                    System.Windows.Forms.Control control = element.Control;
                    if ( null == control )
                        return Rectangle.Empty;

                    // ClipRect gives the visible part of the header, so a partly scrolled header
                    // reports only what is shown.
                    return control.RectangleToScreen( element.ClipRect );
                }
            }

            /// <summary>
            /// Property of the default action of the object.
            /// </summary>
            public override string DefaultAction
            {
                get
                {
					if ( this.headerUIElement.AllowSort )
						return Infragistics.Shared.SR.GetString( "DefaultAction_Sort" );

					return null;
                }
            }

            /// <summary>
            /// Perform the object's default action.
            /// </summary>
            public override void DoDefaultAction()
            {
                if ( this.headerUIElement.AllowSort )
                {
                    // Toggle the sortting
                    //

					bool extendToSiblingBands = true;

					// Any state other than Ascending, including None, moves to Ascending; only
					// Ascending flips to Descending.
					SortType sortType = headerUIElement.Column.SettingsResolved.SortType;

					// Advance
					//
					SortType newSortType = sortType == SortType.Ascending ? SortType.Descending : SortType.Ascending;

					this.headerUIElement.Column.ColumnSet.Sort( this.headerUIElement.Column, 
						newSortType, 
						(UltraTree)((UIElement)this.headerUIElement).Control,
						extendToSiblingBands ); 
                }
            }

            /// <summary>
            /// Returns the child accessibility object at the specified index.
            /// </summary>
            public override AccessibleObject GetChild(int index)
            {
                return null;
            }

            /// <summary>
            /// Returns the number of children belonging to the accessible object.
            /// </summary>
            /// <returns>0 since we never have any children</returns>
            public override int GetChildCount()
            {
                return 0;
            }

            /// <summary>
            /// If a child of the object currently has the keyboard focus, this property returns an IAccessible representing the 
            /// child object that currently has the focus. Otherwise, if the object itself has the focus, Focus returns the object 
            /// itself.
            /// </summary>
            /// <returns>this object if it has the focus or null</returns>
            public override AccessibleObject GetFocused()
            {
                // State never sets Focused or Selected, so GetFocused and GetSelected return null
                // as the code stands.
                return ( this.State & AccessibleStates.Focused ) == AccessibleStates.Focused ? this.AccessibleObject : null;
            }

            /// <summary>
            /// Returns the control that this header is in
            /// </summary>
            /// <returns>the control that this header is in</returns>
            protected override System.Windows.Forms.Control GetMarshallingControl()
            {
                return this.headerUIElement.Control;
            }

            /// <summary>
            /// Returns the child element that currently has the keyboard focus.
            /// </summary>
            public override AccessibleObject GetSelected()
            {
                return ( this.State & AccessibleStates.Selected ) == AccessibleStates.Selected ? this.AccessibleObject : null;
            }

            /// <summary>
            /// Returns the description of what the object does for the user.
            /// </summary>
            public override string Name
            {
                get
                {                    
                    string name = base.Name;

                    // An explicitly assigned name takes priority; the column's resolved text is
                    // used only when that name is null or empty.
                    return name != null && name.Length > 0 ? name : this.headerUIElement.Column.TextResolved;
                }
                set
                {
                    base.Name = value;
                }
            }

            /// <summary>
            /// Navigates to another accessible object.
            /// </summary>
            /// <param name="navdir"></param>
            /// <returns>The object navigated to or null if we can't navigate there</returns>
            public override AccessibleObject Navigate(AccessibleNavigation navdir)
            {
                // Next and Previous map to Right and Left, and only other column headers are valid
                // targets.
                switch ( navdir )
                {
                    // non-sensical directions
                    case AccessibleNavigation.FirstChild:								
                    case AccessibleNavigation.LastChild:										
                        return null;													

                    case AccessibleNavigation.Up:     
                    case AccessibleNavigation.Down:     
                    case AccessibleNavigation.Left:
                    case AccessibleNavigation.Right:												
                        return this.headerUIElement.Navigate( navdir, new Type[] { typeof( UltraTreeNodeColumnHeaderUIElement ) } );

                    case AccessibleNavigation.Next:
                        return this.headerUIElement.Navigate( AccessibleNavigation.Right, new Type[] { typeof( UltraTreeNodeColumnHeaderUIElement ) } );

                    case AccessibleNavigation.Previous:
                        return this.headerUIElement.Navigate( AccessibleNavigation.Left, new Type[] { typeof( UltraTreeNodeColumnHeaderUIElement ) } );

                    default:
                        return base.Navigate( navdir );
                }        
            }

			/// <summary>
            /// Returns the parent of this header which is the control it is displayed in
            /// </summary>
            public override AccessibleObject Parent
            {
                get
                {
                    return this.headerUIElement.Control.AccessibilityObject;
                }
            }

            /// <summary>
            /// Property for the object's role
            /// </summary>
            public override AccessibleRole Role
            {
                get
                {
                    return AccessibleRole.ColumnHeader;
                }
            }

            /// <summary>
            /// Returns the state of the object
            /// </summary>
            public override AccessibleStates State
            {
                get
                {
                    AccessibleStates state = AccessibleStates.None;

                    // Only Offscreen is ever reported, and only when Bounds is empty.
                    if ( this.Bounds.IsEmpty )
                        state |= AccessibleStates.Offscreen;

                    return state;	
                }
            }

            /// <summary>
            /// Returns the key of the column this header represents
            /// </summary>
			/// <remarks>
			/// <para class="body">This is here to handle the accessibility test tool. You wouldn't expect the header
			/// element to have a value but some tests fail if this is not provided.</para>
			/// </remarks>
            public override string Value
            {
                get
                {
					// Assignments to Value are ignored, so the column key can only be read here.
					return this.headerUIElement.column.Key;
                }
                set
                {
					// Do nothing
                }
            }

        }
        #endregion //HeaderAccessibleObject
    }
}
