using System.ComponentModel;
using System.ComponentModel.Design;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms.Design;
using Infragistics.Win.Layout;
using Infragistics.Shared;
using Infragistics.Win.UltraWinDock;

using Infragistics.Win;
using Infragistics.Shared.Serialization;

namespace Infragistics.Win
{
	#region DropIndicatorControl Class

	[
	ToolboxItem(false),
	DesignTimeVisible(false)
	]
	public class DropIndicatorControl : Control, ILayoutItem, IDockingAreaEx, IDockingArea
	{
		#region Private/Internal Vars

		private Size				itemSize				= Size.Empty;
		private Orientation			orientation				= Orientation.Vertical;
        private Brush               brush                   = null;
        private DragDropIndicatorManager.ArrowSize dropIndicatorArrowSize = DragDropIndicatorManager.ArrowSize.Small;
        private DragDropIndicatorManager.IndicatorShape dropIndicatorShape = DragDropIndicatorManager.IndicatorShape.Arrows;
		
		#endregion //Private/Internal Vars

		#region Constructor

		/// <summary>
		///	Default constructor of the <see cref="DropIndicatorControl"/> class
		/// </summary>
		public DropIndicatorControl()
		{
			this.SetStyle(ControlStyles.DoubleBuffer, true);
			this.SetStyle(ControlStyles.Selectable, false);
			this.SetStyle(ControlStyles.StandardClick, false);
			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			this.SetStyle(ControlStyles.Opaque, true);
			this.SetStyle(ControlStyles.SupportsTransparentBackColor, false);
			this.SetStyle(ControlStyles.UserPaint, true);
			this.SetStyle(ControlStyles.FixedWidth, true);
			this.SetStyle(ControlStyles.FixedHeight, true);
		}

		#endregion //Constructor

		#region Public Properties

		#region ItemSize

		public Size ItemSize
		{
			get { return this.itemSize; }
			set
			{
				if (this.itemSize == value)
					return;

				this.itemSize = value;
				this.UpdateRegion();
			}
		}

		#endregion //ItemSize	
	
		#region Orientation

		[DefaultValue(Orientation.Vertical)]
		public Orientation Orientation
		{
			get { return this.orientation; }
			set
			{
				if (this.orientation == value)
					return;

				this.orientation = value;
				this.UpdateRegion();
			}
		}

		#endregion //Orientation

		#region Brush

		public System.Drawing.Brush Brush
		{
			get { return this.brush; }
			set
			{
				if ( this.brush == value )
					return;

				// The brush is cloned, so the caller keeps ownership of the brush it passed in.
				this.brush = value != null ? value.Clone() as Brush : null;
			}
		}

		#endregion //Brush

        #region DropIndicatorArrowSize

        public DragDropIndicatorManager.ArrowSize DropIndicatorArrowSize
        {
            get { return this.dropIndicatorArrowSize; }
            set
            {
                if ( this.dropIndicatorArrowSize == value )
                    return;

                this.dropIndicatorArrowSize = value;
                this.UpdateRegion();
            }
        }

        #endregion //DropIndicatorArrowSize

        #region DropIndicatorShape

        public DragDropIndicatorManager.IndicatorShape DropIndicatorShape
        {
            get { return this.dropIndicatorShape; }
            set
            {
                if ( this.dropIndicatorShape == value )
                    return;

                this.dropIndicatorShape = value;
                this.UpdateRegion();
            }
        }

        #endregion //DropIndicatorShape

		#endregion //Public Properties
		
        #region Protected Methods

        #region UpdateRegion

        /// <summary>
		/// Updates the region of the control.
		/// </summary>
		protected virtual void UpdateRegion()
		{
			// do not generate the region unless the control 
			// has actually been created
			//
			if (!this.Created)
				return;

			Region region = null;
            if ( DragDropIndicatorManager.IndicatorShape.Arrows == this.DropIndicatorShape )
            {
                region = GetArrowRegion(this.ItemSize, this.Orientation, this.GetArrowSizeResolved() );
            }
            else
            {
                region = DropIndicatorControl.GetRectangleRegion( this.ItemSize );
            }

			// Used only if the region bounds cannot be measured; the bounds below set the control
			// size.
			Size size = this.DisplayRectangle.Size;

			Graphics graphics = null;
			try
			{
				RectangleF bounds;

				graphics = DrawUtility.GetCachedGraphics(this);

				bounds = region.GetBounds(graphics);

				// Rounding the bounds up means the control is never smaller than its region. For
				// example, the bounds 0,0 to 9.4 x 30 give 10 x 30.
				size = Rectangle.Ceiling(bounds).Size;
			}
			finally
			{
				DrawUtility.ReleaseCachedGraphics(graphics);
			}

			// Setting Size before Region keeps the control just large enough to hold the shape.
			this.Size = size;
			this.Region = region;

			this.Invalidate();
		}

		#endregion //UpdateRegion	
	
        #region GetDownArrowPoints

        private static Point[] GetDownArrowPoints( Size size )
		{
			int width = size.Width;
			// The arrow shaft is the middle third of the width. For a 9 x 9 arrow, blockWidth is
			// 3, blockWidth2 is 6 and halfHeight is 4; the shaft spans x 3 to 6 and the head runs
			// from y 4 to the tip at 8.
			int blockWidth = width / 3;
			int blockWidth2 = blockWidth * 2;
			int height = size.Height;
			int halfHeight = height / 2;

            Point[] points = new Point[]
				{
					new Point(0, halfHeight),
					new Point(blockWidth, halfHeight),
					new Point(blockWidth, 0),
					new Point(blockWidth2, 0),
					new Point(blockWidth2, halfHeight),
					new Point(width, halfHeight),
					new Point(width / 2 - 1, height),
					new Point(0, halfHeight)
				};
	
			return points;
		}

		#endregion //GetDownArrowPoints	
    
        #region GetUpArrowPoints

        private static Point[] GetUpArrowPoints( Size size )
		{
			int width = size.Width;
			int blockWidth = width / 3;
			int blockWidth2 = blockWidth * 2;
			int height = size.Height;
			int halfHeight = height / 2;

            // Starting at x -1 and with the tip at y -2, the head sits one to two pixels outside
            // the box, so a region built from it can reach negative coordinates.
            Point[] points = new Point[]
				{
					new Point(-1, halfHeight),
					new Point(width / 2 - 1, -2),
					new Point(width, halfHeight),
					new Point(blockWidth2, halfHeight),
					new Point(blockWidth2, height),
					new Point(blockWidth, height),
					new Point(blockWidth, halfHeight),
					new Point(0, halfHeight)
				};
	
			return points;
		}

		#endregion //GetUpArrowPoints 
    
        #region GetArrowRegion

        private static Region GetArrowRegion( Size itemSize, Orientation orientation, Size arrowSize )
		{
			Matrix matrix = null;
			Matrix transformationMatrix = null;
			GraphicsPath path = null;
			Region region = null;

			// if the Orientation is horizontal (the cursor is over
			// the row containing the active cell, we want the 
			// drop/insertion indicator to be oriented vertically
			//
			bool horizontalOrientation = orientation == Orientation.Horizontal;

			// The points named for the down arrow go into the variable named upArrowPoints, and
			// the other way round; the top marker points down at the item and the bottom marker
			// points away from it.
			Point[] upArrowPoints = DropIndicatorControl.GetDownArrowPoints(arrowSize);

			// if the orientation is not vertical, reduce the size of the down arrow 
			// which is above the indicator rectangle
			if (horizontalOrientation)
				upArrowPoints[7].X -= 1;

			Point[] downArrowPoints = DropIndicatorControl.GetUpArrowPoints(arrowSize);

			// if the orientation is not vertical, reduce the size of the up arrow 
			// which is below the indicator rectangle
			if (horizontalOrientation)
				downArrowPoints[1].Y += 1;

			try
			{
				path = new GraphicsPath();
				matrix = new Matrix();

				path.AddPolygon(upArrowPoints);

				// The lower arrow is pushed down by the item length plus the arrow height plus
				// one. For a small arrow over a 100 pixel item, that is 100 + 9 + 1 = 110.
				if (horizontalOrientation)
					matrix.Translate(0, itemSize.Width + arrowSize.Height + 1, MatrixOrder.Append);
				else
					matrix.Translate(0, itemSize.Height + arrowSize.Height + 1, MatrixOrder.Append);

				matrix.TransformPoints(downArrowPoints);
				path.AddPolygon(downArrowPoints);

				region = new Region(path);

				// if the orientation is horizontal (the cursor is over
				// the row containing the active cell, we want the 
				// drop/insertion indicator to be drawn rotated 90 degrees
				//
				if (horizontalOrientation)
				{
					// This matrix swaps x and y, reflecting across the diagonal. That turns the
					// vertical stack of arrows into a horizontal one, placed to the left and right
					// of the item.
					transformationMatrix = new Matrix(0, 1.0f, 1.0f, 0, 0, 0);
					region.Transform(transformationMatrix);
				}
			}
			finally
			{
				if (null != matrix)
					matrix.Dispose();

				if (null != transformationMatrix)
					transformationMatrix.Dispose();

				if (null != path)
					path.Dispose();
			}

			return region;
		}

		#endregion //GetArrowRegion

        #region GetResolvedArrowSize

        private Size GetArrowSizeResolved()
        {
            switch ( this.dropIndicatorArrowSize )
            {
                case DragDropIndicatorManager.ArrowSize.Large:
                    // Width 18 and height 32, matching the Large enum summary; these sizes feed
                    // both the region and GetDropIndicatorLocation.
                    return new Size( 18, 32 );

                case DragDropIndicatorManager.ArrowSize.Small:
                default:
                    return new Size( 9, 9 );
            }
        }
        #endregion //GetResolvedArrowSize
        
        #region GetRectangleRegion

        private static Region GetRectangleRegion( Size itemSize )
        {
            Region result = null;

            Rectangle outerRectangle = new Rectangle( Point.Empty, itemSize );
            Rectangle innerRectangle = new Rectangle( Point.Empty, itemSize );
            // Shrinking by 2 on each side leaves a 2 pixel frame. An item of width or height 4 or
            // less leaves no hole.
            innerRectangle.Inflate( -2, -2 );

            result = new Region( outerRectangle );
            
            // Make a hole in the middle of the rectangle
            //
            result.Exclude( innerRectangle );

            return result;
        }

        #endregion //GetRectangleRegion
        #endregion //Protected Methods
		
		#region Base Class Overrides

        #region OnPaint

        /// <summary>
		/// Called when painting the control
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
            Brush brush = this.brush;

			// With no brush set, red is used; the Opaque style means every pixel must be painted.
			if ( brush == null )
				brush = Brushes.Red;

			if (null != brush)
				e.Graphics.FillRectangle(brush, e.ClipRectangle);

			base.OnPaint(e);
		}

		#endregion //OnPaint	
        
		#region OnCreateControl

		/// <summary>
		/// Called when a control is created (for the first time).
		/// </summary>
		protected override void OnCreateControl()
		{
			base.OnCreateControl();

			// now that the control has been created, we can
			// generate the region
			//
			this.UpdateRegion();
		}

		#endregion //OnCreateControl	
		
		#endregion //Base Class Overrides

        #region Public Methods

        #region GetDropIndicatorLoaction

        public virtual Point GetDropIndicatorLocation( Rectangle itemBounds, IndicatorAlignment alignment )
        {
            // A rectangle marker lies exactly over the item, so its top-left corner is the item's
            // location.
            if ( this.DropIndicatorShape == DragDropIndicatorManager.IndicatorShape.Rectangle )
            {
                return itemBounds.Location;
            }

            Size resolvedArrowSize = this.GetArrowSizeResolved();

            if ( this.orientation == Orientation.Horizontal )
            {
                // For horizontal orientation the region is rotated, so width and height are
                // swapped to match.
                resolvedArrowSize = new Size( resolvedArrowSize.Height, resolvedArrowSize.Width );
            }

            int arrowWidth = resolvedArrowSize.Width;
            int arrowHeight = resolvedArrowSize.Height;

            int halfWidth = arrowWidth / 2;
            int halfHeight = arrowHeight / 2;

            switch ( alignment )
            {
                case IndicatorAlignment.Near:
                default:
                {
                    if ( this.orientation == Orientation.Vertical )
                        return new Point( itemBounds.Left - halfWidth, itemBounds.Top - arrowHeight );
                    
                    return new Point( itemBounds.Left - arrowWidth, itemBounds.Top - halfHeight );
                }

                case IndicatorAlignment.Far:
                {
                    if ( this.orientation == Orientation.Vertical )
                        return new Point( itemBounds.Left + itemBounds.Width - (halfWidth + 1), itemBounds.Top - arrowHeight );
                    
                    return new Point( itemBounds.Left - arrowWidth, itemBounds.Top + itemBounds.Height - (halfHeight + 1) );
                }

                case IndicatorAlignment.Center:
                {
                    if ( this.orientation == Orientation.Vertical )
                        return new Point( itemBounds.Left + ( itemBounds.Width / 2 ) - halfWidth, itemBounds.Top - arrowHeight );
                    
                    return new Point( itemBounds.Left - arrowWidth, itemBounds.Top + ( itemBounds.Height /2 ) - halfHeight );
                }
            }
        }

        #endregion // GetDropIndicatorLoaction
        
        #endregion Public Methods

		#region IDockingArea Members

		int IDockingArea.PriorityLevel
		{
			// The drop marker reports 10 and the drag image reports 9.
			get { return 10; }
		}

		#endregion

		#region IDockingAreaEx Members

		DockingAreaPosition IDockingAreaEx.Position
		{
			get { return DockingAreaPosition.Front; }
		}

		#endregion

		#region ILayoutItem Members

		bool ILayoutItem.IsVisible
		{
			// Not visible to layout and of zero size, so a layout engine gives the indicator no
			// space.
			get { return false; }
		}

		Size ILayoutItem.MinimumSize
		{
			get { return Size.Empty; }
		}

		Size ILayoutItem.PreferredSize
		{
			get { return Size.Empty; }
		}

		#endregion

	}

	#endregion //DropIndicatorControl Class
	
	#region DragIndicatorControl

	[ToolboxItem(false), DesignTimeVisible(false)]
	public class DragIndicatorControl : Control, ILayoutItem, IDockingAreaEx, IDockingArea 
	{
		#region Private/Internal Vars

		private System.Drawing.Image image				= null;
		private System.Drawing.Image imageToDispose		= null;

		#endregion //Private/Internal Vars

		#region Constructor

		/// <summary>
		///	Default constructor of the <see cref="DragIndicatorControl"/> class
		/// </summary>
		public DragIndicatorControl()
		{
			this.SetStyle(ControlStyles.DoubleBuffer, true);
			this.SetStyle(ControlStyles.Selectable, false);
			this.SetStyle(ControlStyles.StandardClick, false);
			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			this.SetStyle(ControlStyles.SupportsTransparentBackColor, false);
			this.SetStyle(ControlStyles.UserPaint, true);
			this.SetStyle(ControlStyles.FixedWidth, true);
			this.SetStyle(ControlStyles.FixedHeight, true);
		}

		#endregion //Constructor
		
		#region Public Methods
		
		/// <summary>
		/// Initializes the drag indicator control
		/// </summary>
		/// <param name="element"></param>
		public void Initialize( UIElement element )
		{
			this.Initialize( element == null ? (UIElement[]) null : new UIElement[] { element } );
		}

		/// <summary>
		/// Initializes the drag indicator control.
		/// </summary>
		/// <param name="elements"></param>
		public void Initialize( UIElement[] elements )
		{
			if (null == elements || 0 == elements.Length)
			{
				// With no elements, the image is cleared and the control keeps its old size.
				this.Initialize( (Image) null );
				return;
			}


			// The bitmap covers the union of the element rectangles, so its size is the size of
			// the drag image.
			Rectangle rectBounds = GridBagLayoutDragStrategy.GetBoundingRect(elements);

			Bitmap bitmap = null;
			Graphics graphics = null;
			Matrix transform = null;
			Region region = null;

			try
			{
				// create a bitmap large enough
				//
				bitmap = new Bitmap(rectBounds.Width, rectBounds.Height);

				// pass to the graphics
				//
				graphics = Graphics.FromImage(bitmap);

				// Moving by minus the bounds origin draws each element at its own Rect but
				// relative to the bitmap. For example, bounds at 40,60 draw an element at 45,70 at
				// 5,10.
				transform = new Matrix(1, 0, 0, 1, -rectBounds.X, -rectBounds.Y);
				graphics.RenderingOrigin = new Point(rectBounds.X, rectBounds.Y);
				graphics.Transform = transform;

				// iterate elements
				foreach (UIElement element in elements)
				{
					element.Draw( graphics, element.Rect, false, AlphaBlendMode.Optimized );

					if (null == region)
						region = element.Region;
					else
						region.Union(element.Region);
				}
			}
			finally
			{
				if ( graphics != null )
					graphics.Dispose();
                
				if ( transform != null )
					transform.Dispose();

					if ( region != null ) 
					{
                        // compute offset
                        region.Translate(-rectBounds.X, -rectBounds.Y);
                        this.Region = region;
					}
			}

            // This goes through Initialize(image, null), which sets Region to null again and
            // replaces the region set just above.
            this.Initialize( bitmap );
		}

		/// <summary>
		/// Initializes the drag indicator control
		/// </summary>
		/// <param name="image"></param>
		public void Initialize( Image image )
		{
			this.Initialize( image, (Region)null );
		}
		
		/// <summary>
		/// Initializes the drag indicator control.
		/// </summary>
		/// <param name="image"></param>
		/// <param name="imageRegion"></param>
		public void Initialize( Image image, Region imageRegion )
		{
			this.image = image;

			// A null image leaves the size unchanged, and OnPaint draws nothing.
			if (null != this.image)
				this.Size = this.image.Size;

			// set the cliping region
			this.Region = imageRegion;
			
			this.Invalidate();
		}

		#endregion //Public Methods
	
		#region Base Class Overrides

		#region OnPaint

		/// <summary>
		/// Called when painting the control.
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);

			// is it ok to paint?
			if (null != this.image)
			{
				e.Graphics.DrawImageUnscaled(this.image, 0, 0);
			}
		}

		#endregion //OnPaint	

		#region Dispose

		/// <summary>
		/// Overridden; Called when the control is being disposed.
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose(bool disposing)
		{
			// free/release managed resources
			//
			if (disposing)
			{
				if ( this.imageToDispose != null )
				{
					this.imageToDispose.Dispose();
					this.imageToDispose = null;
				}

				this.image = null;
			}

			base.Dispose( disposing );
		}

		#endregion //Dispose		

		#endregion //Base Class Overrides

		#region IDockingArea Members

		int IDockingArea.PriorityLevel
		{
			get { return 9; }
		}

		#endregion

		#region IDockingAreaEx Members

		DockingAreaPosition IDockingAreaEx.Position
		{
			get { return DockingAreaPosition.Front; }
		}

		#endregion

		#region ILayoutItem Members

		bool ILayoutItem.IsVisible
		{
			get { return false; }
		}

		Size ILayoutItem.MinimumSize
		{
			get { return Size.Empty; }
		}

		Size ILayoutItem.PreferredSize
		{
			get { return Size.Empty; }
		}

		#endregion

	}	
	
	#endregion //DragIndicatorControl

    #region DragDropIndicatorManager

	/// <summary>
	/// Manages the drag and drop indicators.
	/// </summary>
	public class DragDropIndicatorManager : Infragistics.Shared.DisposableObject
	{
		#region Private Vars

		private DragIndicatorControl dragIndicator							= null;
		private DropIndicatorControl dropIndicator							= null;
		private Point				 offset									= Point.Empty;
		
		private Control				 indicatorParent							= null;
		private System.Windows.Forms.Form dropIndicatorForm					= null;
		private System.Windows.Forms.Form dragIndicatorForm					= null;
		private Orientation			 indicatorOrientation					= Orientation.Vertical;
		private Control				 dropSource								= null;
		private bool				 hasDropSourceChanged					= true;
		private Rectangle			 dropItemRect							= Rectangle.Empty;

        private ArrowSize            dropIndicatorArrowSize                 = ArrowSize.Small;
        private IndicatorShape       dropIndicatorShape                     = IndicatorShape.Arrows;

		#endregion //Private Vars
	
		#region Constructor

		/// <summary>
		/// Initializes a new instance of the <see cref="DragDropIndicatorManager"/> class
		/// </summary>
		/// <param name="offset">The offset from the current cursor position to place the drag indicator.</param>
		/// <param name="element">The underlying element which is represented as the drag indicator.</param>
		/// <param name="indicatorOrientation">The orientation of the drop indicator. Horizontal orientation will show the indicator above/below the specified item while vertical orientation will show the indicator to the left/right of the specified item.</param>
		/// <param name="dropSource">The parent item hosting the items (e.g. The grid).</param>
		/// <seealso cref="DragIndicatorOffset"/>
		/// <seealso cref="DropIndicatorOrientation"/>
		/// <seealso cref="DropSource"/>
		public DragDropIndicatorManager( Point offset, UIElement element, Orientation indicatorOrientation, System.Windows.Forms.Control dropSource ) : 
			this(offset, element == null ? (UIElement[]) null : new UIElement[]{ element }, indicatorOrientation, dropSource )
		{ 
		}
		
		/// <summary>
		/// Initializes a new instance of the DragDropIndicatorManager class.
		/// </summary>
		/// <param name="offset">The offset from the current cursor position to place the drag indicator.</param>
		/// <param name="elements">The underlying elements which is represented as the drag indicator.</param>
		/// <param name="indicatorOrientation">The orientation of the drop indicator. Horizontal orientation will show the indicator above/below the specified item while vertical orientation will show the indicator to the left/right of the specified item.</param>
		/// <param name="dropSource">The parent item hosting the items (e.g. The grid).</param>
		/// <seealso cref="DragIndicatorOffset"/>
		/// <seealso cref="DropIndicatorOrientation"/>
		/// <seealso cref="DropSource"/>
		public DragDropIndicatorManager( Point offset, UIElement[] elements, Orientation indicatorOrientation, System.Windows.Forms.Control dropSource )
		{
			this.offset							= offset;
			// The drag image is built before dropSource is set; this is fine because the control
			// is not parented until the first Show call.
			this.InitializeDragIndicator(elements);
			this.indicatorOrientation			= indicatorOrientation;
			this.dropSource						= dropSource;
		}

		#endregion //Constructor

		#region Public Properties
		
		#region DragIndicatorOffset

		/// <summary>
		///	Returns/sets the offset relative to the cursor where the indicator should be displayed.
		/// </summary>

		public Point DragIndicatorOffset
		{
			get 
			{ 
				return this.offset;
			}			
			set 
			{ 
				if (this.offset == value)
					return;
                
				this.offset = value;
			}
		}

		#endregion //DragIndicatorOffset
	
		#region DropIndicatorOrientation

		/// <summary>
		/// Gets or sets the orientation of the drop indicator.
		/// </summary>
		public Orientation DropIndicatorOrientation
		{
			get 
			{ 
				return this.indicatorOrientation;
			}			
			set 
			{ 
				if (value == this.indicatorOrientation)
					return;

				this.indicatorOrientation = value;
			}
		}

		#endregion //DropIndicatorOrientation

		#region DropControl

		/// <summary>
		/// Returns/sets the control which will act as the parent of the drag/drop indicators
		/// </summary>
		public Control DropSource				
		{
			get 
			{ 
				return dropSource;
			}			
			set 
			{ 
				if (value == this.dropSource)
					return;

				this.dropSource			= value;
				// The cached parent is cleared so that VerifyParent finds the new root control.
				this.indicatorParent	= null;
				this.hasDropSourceChanged	= true;
			}
		}

		#endregion //DropControl
		
        #region DropIndicatorArrowSize
    
        public DragDropIndicatorManager.ArrowSize DropIndicatorArrowSize
        {
            get { return this.dropIndicatorArrowSize; }
            set
            {
                if ( this.dropIndicatorArrowSize == value )
                    return;

                this.dropIndicatorArrowSize = value;
            }
        }    
        #endregion //DropIndicatorArrowSize

        #region DragIndicator
		
		/// <summary>
		/// Returns the drag indicator control
		/// </summary>
		protected DragIndicatorControl DragIndicator
		{
			get
			{
				if (this.dragIndicator == null)
				{
					this.dragIndicator = this.CreateDragIndicatorControl();

					dragIndicator.Visible	= false;
				}

				return this.dragIndicator;
			}
		}

		#endregion //DragIndicator

        #region DropIndicator
		
		/// <summary>
		/// Returns the drop indicator control
		/// </summary>
		protected DropIndicatorControl DropIndicator
		{
			get
			{
				if (this.dropIndicator == null)
				{
					this.dropIndicator = this.CreateDropIndicatorControl();

					dropIndicator.Visible	= false;
				}

				return this.dropIndicator;
			}
		}

		#endregion //DropIndicator

		#region IsDragIndicatorVisible
		
		/// <summary>
		/// Indicates whether the drag indicator is currently visible.
		/// </summary>
		public bool IsDragIndicatorVisible
		{
			get
			{
				if (this.dragIndicator == null)
					return false;

				// When a form hosts the indicator, the form's visibility is what counts, because
				// Hide only toggles the form.
				if (this.dragIndicatorForm != null)
					return this.dragIndicatorForm.Visible;

				return this.dragIndicator.Visible;
			}
		}
		
		#endregion //IsDragIndicatorVisible	
	
		#region IsDropIndicatorVisible
		
		/// <summary>
		/// Indicates whether the drop indicator is currently visible.
		/// </summary>
		public bool IsDropIndicatorVisible
		{
			get
			{
				if (this.dropIndicator == null)
					return false;

				if (this.dropIndicatorForm != null)
					return this.dropIndicatorForm.Visible;

				return this.dropIndicator.Visible;
			}
		}
		
		#endregion //IsDropIndicatorVisible		

		#region DragIndicatorRectangle
	
		/// <summary>
		/// Returns the bounding rectangle of the drag indicator
		/// </summary>
		public Rectangle DragIndicatorRectangle
		{
			get
			{
				if (!this.IsDragIndicatorVisible)
					return Rectangle.Empty;

				if (this.dragIndicatorForm != null)
					return this.dragIndicatorForm.Bounds;

				if (null == this.indicatorParent || this.indicatorParent.Disposing || this.indicatorParent.IsDisposed)
					return Rectangle.Empty;

				// A control-hosted indicator has client bounds, so they are converted to screen
				// coordinates to match form bounds.
				return this.indicatorParent.RectangleToScreen(dragIndicator.Bounds);
			}
		}
		
		#endregion //DragIndicatorRectangle

		#region DropIndicatorRectangle
	
		/// <summary>
		/// Returns the bounding rectangle of the drop indicator
		/// </summary>
		public Rectangle DropIndicatorRectangle
		{
			get
			{
				if (!this.IsDropIndicatorVisible)
					return Rectangle.Empty;

				if (this.dropIndicatorForm != null)
					return this.dropIndicatorForm.Bounds;

                if (null == this.indicatorParent || this.indicatorParent.Disposing || this.indicatorParent.IsDisposed)
                    return Rectangle.Empty;

                return this.indicatorParent.RectangleToScreen(dropIndicator.Bounds);
			}
		}
		
		#endregion //DropIndicatorRectangle
        
        #region DropIndicatorShape

        public DragDropIndicatorManager.IndicatorShape DropIndicatorShape
        {
            get { return this.dropIndicatorShape; }
            set
            {
                if ( this.dropIndicatorShape == value )
                    return;

                this.dropIndicatorShape = value;
            }
        }

        #endregion //DropIndicatorShape

        #endregion //Public Properties
	
		#region Methods
		
		#region Public Methods
		
		#region ShowDragIndicator

		/// <summary>
		/// Shows the drag indicator at the current Control.MousePosition
		/// </summary>
		/// <seealso cref="HideDragIndicator"/>
		/// <seealso cref="InitializeDragIndicator(UIElement)"/>
		public void ShowDragIndicator()
		{
			this.ShowDragIndicator( System.Windows.Forms.Control.MousePosition );
		}

		/// <summary>
		/// Shows the drag indicator at the specified cursor location. The DragIndicatorOffset will be used to offset the indicator.
		/// </summary>
		/// <param name="mouseLocation"></param>
		/// <seealso cref="DragIndicatorOffset"/>
		/// <seealso cref="HideDragIndicator"/>
		/// <seealso cref="InitializeDragIndicator(UIElement)"/>
		public void ShowDragIndicator( Point mouseLocation )
		{
				// This parents the drag control on first use, either into its own form or into the
				// root control of the drop source.
				this.VerifyParent(this.DragIndicator);

			Point location = mouseLocation;

			// With its own form, indicatorParent can still be null, and the point then stays in
			// screen coordinates, which is what a top-level form uses.
			if (indicatorParent != null)
				location = this.indicatorParent.PointToClient(location);
			
			// The offset is added after the client conversion, so it moves the image away from the
			// cursor in pixels.
			location.Offset(this.offset.X, this.offset.Y);

			if ( this.dragIndicatorForm != null )
            {
                if ( !this.dragIndicatorForm.Visible )
                {
                    // The form takes the size of the drag control; ShowForm also stacks it, which
                    // a plain Location change would not.
                    this.ShowForm( this.dragIndicatorForm, new Rectangle( location, this.dragIndicator.Size ) );
                    this.dragIndicatorForm.Visible = true;
                }
                else if ( this.dragIndicatorForm.Location != location )
                {
                    this.dragIndicatorForm.Location = location;
                }

                // The drag image region is copied to the form only once, the first time the form
                // has none.
                if (this.dragIndicatorForm.Region == null && this.dragIndicator.Region != null)
                {
                    // The copy is cloned so the control and the form never share one Region.
                    Region region = this.dragIndicator.Region.Clone() as Region;
                    this.dragIndicatorForm.Region = region;
                } 
            }
			else
			{
				if ( this.dragIndicator.Location != location )
					this.dragIndicator.Location = location;
			}

			// The inner control must be visible as well, or the form would show empty.
			if (!this.dragIndicator.Visible)
			{
				this.dragIndicator.Visible = true;
			}
		}
		
		#endregion //ShowDragIndicator	
	
		#region ShowDropIndicator

		/// <summary>
		/// Shows the drop indicator within the specified bounds of the dropSource control 
		/// </summary>
		/// <param name="dropRect"></param>
		/// <param name="alignment"></param>
		public void ShowDropIndicator(Rectangle dropRect, IndicatorAlignment alignment)
		{
            // Re-verify the parent.
            //
			this.VerifyParent(this.DropIndicator);
			
			// True whenever any setting that shapes the region differs from the current control,
			// so the form's region is copied again below.
			bool initialized = 
                this.DropIndicatorOrientation != this.DropIndicator.Orientation || 
                this.DropIndicator.ItemSize != dropRect.Size || 
                this.DropIndicator.DropIndicatorArrowSize != this.DropIndicatorArrowSize ||
                this.DropIndicator.DropIndicatorShape != this.DropIndicatorShape;

			if (initialized)
			{
				// The form is hidden before its region and size are changed, so the old shape is
				// never shown at the new size.
				if (this.dropIndicatorForm != null)
					this.dropIndicatorForm.Visible = false;

                this.DropIndicator.DropIndicatorArrowSize = this.DropIndicatorArrowSize;
                this.DropIndicator.DropIndicatorShape = this.DropIndicatorShape;
				this.DropIndicator.Orientation = this.DropIndicatorOrientation;
				// ItemSize is set last; each of these setters rebuilds the region, and only the
				// last rebuild sees every new value.
				this.DropIndicator.ItemSize = dropRect.Size; 
			}

			// This location is computed from dropRect and then passed through PointToClient, so
			// dropRect is treated as screen coordinates.
			Point location = this.DropIndicator.GetDropIndicatorLocation( dropRect, alignment );

			if (this.indicatorParent != null)
				location = this.indicatorParent.PointToClient(location);

			if (this.dropIndicatorForm != null)
			{
                if ( initialized ||
                    ( this.dropIndicatorForm.Region == null && this.dropIndicator.Region != null ) )
                {
                    if (this.dropIndicator.Region != null)
                    {
                        // The form gets a clone, so the form and the control each own a separate
                        // Region.
                        Region region = this.dropIndicator.Region.Clone() as Region;
                        this.dropIndicatorForm.Region = region;
                    }
				}

				if (!this.dropIndicatorForm.Visible)
				{
					this.ShowForm( this.dropIndicatorForm, new Rectangle( location, this.dropIndicator.Size ) );
					
					// ShowForm may already have made the form visible through the native call;
					// Visible is set only if it did not.
					if (!this.dropIndicatorForm.Visible)
						this.dropIndicatorForm.Visible = true;
				}
				else
				{
					// An already visible form is moved and resized directly, which also takes up a
					// new size after the region changes.
					Rectangle bounds = new Rectangle( location, this.dropIndicator.Size );

					if (bounds != this.dropIndicatorForm.Bounds)
						this.dropIndicatorForm.Bounds = bounds;
				}
			}
			else
			{
				if (this.dropIndicator.Location != location)
					this.dropIndicator.Location = location;
			}
			
			if (!this.dropIndicator.Visible)
			{
				this.dropIndicator.Visible = true;
			}
		}

		/// <summary>
		/// Shows the drop indicator within the specified bounds of the dropSource control and sets the drop indicator orientation before showing the indicator.
		/// </summary>
		/// <param name="dropRect">The rectangle relative to the dropSource control of the 'hovered' item</param>
		/// <param name="alignment">The alignment of the indicator relative to the item</param>
		/// <param name="orientation"></param>
		public void ShowDropIndicator(Rectangle dropRect, IndicatorAlignment alignment, Orientation orientation)
		{
			this.DropIndicatorOrientation = orientation;
			this.ShowDropIndicator( dropRect, alignment );
		}
		
		#endregion //ShowDropIndicator	
	
		#region HideDragIndicator
		
		/// <summary>
		/// Hides the currently visible drag indicator.
		/// </summary>
		/// <seealso cref="ShowDragIndicator()"/>
		/// <seealso cref="ShowDragIndicator(Point)"/>
		public void HideDragIndicator()
		{
			if ( this.dragIndicatorForm != null )
				this.dragIndicatorForm.Visible = false;
			else if ( this.dragIndicator != null )
				this.dragIndicator.Visible = false;
		}
		
		#endregion //HideDragIndicator	
	
		#region HideDropIndicator

		/// <summary>
		/// Hides the currently visible drop indicator.
		/// </summary>
		public void HideDropIndicator()
		{
			if ( this.dropIndicatorForm != null )
				this.dropIndicatorForm.Visible = false;
			else if ( this.dropIndicator != null )
				this.dropIndicator.Visible = false;
		}
		
		#endregion //HideDropIndicator

		#region InitializeDragIndicator( UIElement element )
		
		/// <summary>
		/// Initializes the drag indicator
		/// </summary>
		/// <remarks>The contents of the specified element is used as the drag indicator.</remarks>
		/// <param name="element">The element who's content is used as the drag indicator</param>
		public void InitializeDragIndicator(UIElement element)
		{
			// This avoids creating the drag control only to clear it; once the control exists, a
			// null element still passes on to clear the image.
			if ( element == null && this.dragIndicator == null )
				return;

			this.DragIndicator.Initialize(element);
		}

		/// <summary>
		/// Initializes the drag indicator
		/// </summary>
		/// <remarks>The contents of the specified elements are used as the drag indicator.</remarks>
		/// <param name="elements">The elements who's content is used as the drag indicator</param>
		public void InitializeDragIndicator(UIElement[] elements)
		{
			if ( null == elements || 0 == elements.Length )
			{
				if ( this.dragIndicator == null )
					return;			
			}


			this.DragIndicator.Initialize(elements);
		}

		/// <summary>
		/// Initializes the drag indicator
		/// </summary>
		public void InitializeDragIndicator(Image image)
		{
			this.InitializeDragIndicator( image, (Region)null );
		}
		
		/// <summary>
		/// Initializes the drag indicator
		/// </summary>
		public void InitializeDragIndicator(Image image, Region imageRegion )
		{
			// The control is created only when there is something to show, or when an existing one
			// needs to be cleared.
			if ( image != null || imageRegion != null || this.dragIndicator != null )
				this.DragIndicator.Initialize(image, imageRegion );
		}

		#endregion //InitializeDragIndicator
		
		#region InitializeDropIndicator
		
		/// <summary>
		/// Initializes the drag indicator
		/// </summary>
		/// <param name="brush"></param>
		public void InitializeDropIndicator( Brush brush )
		{
            this.DropIndicator.Brush = brush;
		}
		
		#endregion //InitializeDropIndicator

		#endregion //Public Methods
		
		#region Private Methods
		
		#region CreateDragIndicatorControl
		/// <summary>
		/// Called to create a new instance of a drag indicator.
		/// </summary>
		/// <returns>A drag indicator instance.</returns>
		protected virtual DragIndicatorControl CreateDragIndicatorControl()
		{
			return new DragIndicatorControl();
		}
		#endregion //CreateDragIndicatorControl	
        
		#region CreateDropIndicatorControl
		/// <summary>
		/// Called to create a new instance of a drop indicator.
		/// </summary>
		/// <returns>A drop indicator instance.</returns>
		protected virtual DropIndicatorControl CreateDropIndicatorControl()
		{
			return new DropIndicatorControl();
		}
		#endregion //CreateDropIndicatorControl

		private System.Windows.Forms.Form CreateForm()
		{
			try
			{
				// Positioning the indicator forms calls native window functions, so unmanaged code
				// permission is asserted before the form is created; if the assert throws, the
				// control stays parented inside the drop source's window.
				SecurityPermission perm = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
				perm.Assert();
				return this.CreateIndicatorForm();
			}
			catch (SecurityException)
			{
				// this is expected in medium trust (e.g. when the application
				// does not have unmanaged code permission)
				return null;
			}
		}

		private System.Windows.Forms.Form CreateIndicatorForm()
		{
			return new IndicatorForm();
		}
		
		private static Control GetRootParentControl( Control sourceControl )
		{
			if (null == sourceControl)
				return null;

			Control parent = null;

			try
			{
				parent = sourceControl.FindForm();
			}
			catch (SecurityException)
			{
				// this is expected in medium trust (e.g. when the application
				// does not have window permissions)
			}

			// The dropSource may not be hosted in a form such as
			// when it is in a user control. Previously we assumed
			// that it belonged to a Form and if we didn't have 
			// sufficient window permission this could cause us
			// to lose the drop indicator.
			//
			if (null == parent)
			{
				// Falls back to the topmost control ancestor when no form is found, for example
				// when FindForm is refused or the source sits outside a form.
				parent = sourceControl;

				try
				{
					while (parent.Parent != null)
					{
						parent = parent.Parent;
					}
				}
				catch (SecurityException)
				{
					// this is expected in medium trust (e.g. when the application
					// does not have unmanaged code permission)
				}
			}

			return parent;
		}

		#region IsInSeparateForm
		private bool IsInSeparateForm(Control indicatorControl)
		{
			if (indicatorControl == this.dragIndicator)
				return this.dragIndicatorForm != null;

			return this.dropIndicatorForm != null;
		}
		#endregion //IsInSeparateForm

        #region ShowForm
        private void ShowForm( System.Windows.Forms.Form form, Rectangle rect )
		{
			try
			{
				// The native show path needs unmanaged code permission; when it is refused, the
				// catch below falls back to setting the form's bounds.
				SecurityPermission perm = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
				perm.Assert();
				this.ShowFormUnsafe( form, rect );
			}
			catch (SecurityException)
			{
                // If we don't have unmanagedcode permission then we will not be
                // able to use the form to position it using a window as a parent
                // so we will just use the bounds like it is a control on the form
                // Since in this situation the form will always be our IndicatorForm
                // simply move the form into position.
                // 
                if ( form != null && !form.IsDisposed && !form.Disposing )
                    form.Bounds = rect;
			}
		}
        #endregion //ShowForm

		#region ShowFormUnsafe
		private void ShowFormUnsafe( System.Windows.Forms.Form form, Rectangle rect )
		{
			IndicatorForm dif = form as IndicatorForm;
			
			if (null == dif)
				return;
			
			// The drop marker is stacked right after the drag image window only while that window
			// exists, has a handle and is visible; otherwise -1 is passed as the insert-after
			// handle.
			if (form == this.dragIndicatorForm ||
				this.dragIndicatorForm == null ||
				this.dragIndicatorForm.IsHandleCreated == false ||
				this.dragIndicatorForm.Visible == false)
			{
				dif.Show( rect, -1 );
			}
			else
			{
				// The drop marker goes directly behind the drag image window, so the image under
				// the cursor stays on top of the marker.
				dif.Show( rect, this.dragIndicatorForm.Handle.ToInt32() );
			}
		}
        #endregion //ShowFormUnsafe

		#region VerifyParent
		private void VerifyParent(Control indicatorControl)
		{
			// Nothing is reparented when the drop source is unchanged and the control is already
			// in its own form or still under the cached parent.
			if (!this.hasDropSourceChanged)
			{
				if (IsInSeparateForm(indicatorControl) ||
                    (this.indicatorParent != null && indicatorControl.Parent == indicatorParent))
				{
					// the drag/drop indicators are are still parented to the correct object
					return;
				}
			}

			// A control that has been moved into its own form stays there even after the drop
			// source changes.
			if (IsInSeparateForm(indicatorControl))
				return;

			// A separate form is tried only for a control that has no parent yet; one already
			// placed in a window keeps it.
			if (indicatorControl.Parent == null)
			{
                System.Windows.Forms.Form form = this.CreateForm();

				if (null != form)
				{
					indicatorControl.Parent = form;
					// The form takes the size the control has now; later sizes are applied through
					// ShowForm.
					form.Size = indicatorControl.Size;

					if (indicatorControl == this.dragIndicator)
						this.dragIndicatorForm	= form;
					else
						this.dropIndicatorForm = form;

					// Returning here leaves hasDropSourceChanged set, but the IsInSeparateForm
					// checks above return early for this control on every later call.
					return;
				}
			}
			

			// The root parent is looked up lazily and cached; setting DropSource clears it so the
			// next call finds it again.
			if (this.indicatorParent == null)
				this.indicatorParent = GetRootParentControl(this.dropSource);

			if (indicatorControl.Parent == null || indicatorParent.Parent != indicatorParent)
				indicatorControl.Parent = indicatorParent;

			// Brought to the front so that sibling controls inside the parent window do not cover
			// the indicator.
			indicatorControl.BringToFront();                       
            
			this.hasDropSourceChanged = false;
		}
		#endregion //VerifyParent

		#endregion //Private Methods
				
		#endregion //Methods

		#region Base class overridables

		#region OnDispose

		/// <summary>
		/// Overrides <see cref="DisposableObject.OnDispose">DisposableObject.OnDispose</see>
		/// </summary>
		protected override void OnDispose()
		{
			// Dispose of the indicator forms and controls.
			//
			if (this.dropIndicatorForm != null)
			{
				// Each form is disposed before its control; since the control is the form's child,
				// the IsDisposed check below skips disposing it a second time.
				dropIndicatorForm.Dispose();
				dropIndicatorForm = null;
			}

			if (this.dropIndicator != null)
			{
				if (!this.dropIndicator.IsDisposed && !this.dropIndicator.Disposing)
					this.dropIndicator.Dispose();

				this.dropIndicator = null;
			}

			if (this.dragIndicatorForm != null)
			{
				dragIndicatorForm.Dispose();
				dragIndicatorForm = null;
			}

			if (this.dragIndicator != null)
			{
				if (!this.dragIndicator.IsDisposed && !this.dragIndicator.Disposing)
					this.dragIndicator.Dispose();

				this.dragIndicator = null;
			}


			this.dropSource = null;
			this.indicatorParent = null;
		}
		
		#endregion //OnDispose	

        #endregion //Base class overridables

        #region ArrowSize
        public enum ArrowSize
        {
            /// <summary>
            /// Small arrow of 9w x 9h
            /// </summary>
            Small,

            /// <summary>
            /// Large arrow of 18w x 32h
            /// </summary>
            Large
        }    
        #endregion //ArrowSize

        #region IndicatorShape
        public enum IndicatorShape
        {
            /// <summary>
            /// Down arrow pointing at indicator and up arrow pointing away from indiactor
            /// </summary>
            Arrows,

            /// <summary>
            /// Hollow rectangle
            /// </summary>
            Rectangle
        }    
        #endregion //IndicatorShape
	
		#region IndicatorForm Class

		#region IndicatorForm (Class)
		private class IndicatorForm : System.Windows.Forms.Form
		{
			#region Constructor

			internal IndicatorForm()
			{
				this.ControlBox = false;
				this.ShowInTaskbar = false;
				this.MaximizeBox = false;
				this.MinimizeBox = false;
				this.HelpButton = false;
				this.FormBorderStyle = FormBorderStyle.None;

				this.SetStyle(ControlStyles.Selectable, false);
				this.SetStyle(ControlStyles.StandardClick, false);
				// UserMouse together with non-selectable, no-click styles means the marker window
				// does not react to clicks.
				this.SetStyle(ControlStyles.UserMouse, true);
				this.SetStyle(ControlStyles.Opaque, true);
				this.SetStyle(ControlStyles.UserPaint, true);
				this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			}

			#endregion //Constructor

			#region InternalShow

			internal void Show(Rectangle rect, int insertAfter)
			{
				if (this.Visible)
				{
					if (rect == this.Bounds)
						return;
				}

				if (rect.Size != this.Size)
				{ 
					// A size change moves and resizes in one call; with the flag 0x0010 the marker
					// window never takes focus away from the control being dragged over.
					NativeWindowMethods.SetWindowPos(this.Handle.ToInt32(), insertAfter, rect.X, rect.Y, rect.Width, rect.Height, 
						0x0010 /* NOACTIVATE */);
				} 
				else
				{
					// The size already matches, so only the position is passed and the flag 0x0001
					// keeps the current size; the zero width and height here are ignored.
					NativeWindowMethods.SetWindowPos(this.Handle.ToInt32(), insertAfter, rect.X, rect.Y, 0, 0, 
						0x0010 | 0x0001 /* NOACTIVATE | NOSIZE */ );
				} 
				// The window is shown with the flag 8 rather than through Visible, so it appears
				// without being activated and the drag source keeps the focus.
				NativeWindowMethods.ShowWindow(this.Handle.ToInt32(), 8 /* SW_SHOWNA */);
				
			}

			#endregion  //InternalShow
		}
		#endregion //IndicatorForm (Class)
		
		#endregion //IndicatorForm Class
    }
    #endregion //DragDropIndicatorManager
}
