using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Displays foreground and background colors and allows for changing the color that is displayed.
	/// </summary>
	[ToolboxItem(false)]
	public class SelectedColorIndicator : Control
	{
		/// <summary>
		/// The minimum overlap that the fore and background boxes can have.  This is just a visual effect.
		/// </summary>
		private static readonly int MinOverlap = 3;
		/// <summary>
		/// This is the minimum extent of the arrow that's drawn to indicate that the colors can be swapped
		/// </summary>
		private static readonly int MinArrowExtent = 8;
		/// <summary>
		/// The minimum border extent of the fore and background color boxes. 
		/// There is a theoretical border that's 1 pixel inside the color box and 1 pixel outside.
		/// </summary>
		private static readonly int MinColorBoxBorderExtent = 8;
		
		#region Private Members

		private EventHandler onBackColorChangedHandler;
		private EventHandler onForeColorChangedHandler;
		private EventHandler onColorsSwitchedHandler;

		private Color selectedBackColor = Color.White;
		private Color selectedForeColor = Color.Black;
		private int maximumBoxSize = 0;
		private int maximumArrowExtent = 0;
		private bool autoSize = true;

		// how much space to leave between our border and the drawing area
		private static readonly int InnerRectPadding = 4;

		#endregion //Private Members
	
		#region Constructor

		/// <summary>
		/// Initializes a new <see cref="SelectedColorIndicator"/>
		/// </summary>
		public SelectedColorIndicator() : base()
		{
			this.SetStyle( 
				ControlStyles.DoubleBuffer | 
				ControlStyles.AllPaintingInWmPaint | 
				ControlStyles.SupportsTransparentBackColor | 
				ControlStyles.UserPaint | 
				ControlStyles.ResizeRedraw | 
				( ControlStyles.UserMouse ), true );
			// The control is not selectable, so clicking it does not take focus away from other
			// controls.
			this.SetStyle( ControlStyles.Selectable, false );
		}


		#endregion //Constructor
	
		#region Public Properties

		#region SelectedBackColor

		/// <summary>
		/// Returns/Sets the value of the back color that's displayed
		/// </summary>
		
		[DefaultValue( typeof( Color ), "White" )]
		public Color SelectedBackColor
		{
			get
			{ 
				return this.selectedBackColor; 
			}
			set
			{
				if ( this.selectedBackColor == value )
					return;

				this.selectedBackColor = value;

				// Invalidate is only called once a handle exists, but the changed event is still
				// raised before the control is created.
				if ( this.IsHandleCreated )
					this.Invalidate();

				this.OnSelectedBackColorChanged( EventArgs.Empty );
			}
		}

		#endregion //SelectedBackColor	
	
		#region SelectedForeColor

		/// <summary>
		/// Returns/Sets the value of the fore color that's displayed
		/// </summary>
		
		[DefaultValue( typeof( Color ), "Black" )]
		public Color SelectedForeColor
		{
			get
			{ 
				return this.selectedForeColor; 
			}
			set
			{
				if ( this.selectedForeColor == value )
					return;

				this.selectedForeColor = value;

				if ( this.IsHandleCreated )
					this.Invalidate();

				this.OnSelectedForeColorChanged( EventArgs.Empty );
			}
		}

		#endregion //SelectedForeColor
	
		#region MaximumBoxSize

		/// <summary>
		/// Returns/Sets the maximum size of the displayed fore/back color boxes.  The default value of '0' indicates
		/// that the size is unconstrained.
		/// </summary>
		/// <remarks>
		/// <p class="body">Depending upon the <see cref="AutoSize"/> setting, the control can expand as well.</p>
		/// </remarks>
		[DefaultValue( 0 )]
		public int MaximumBoxSize
		{
			get
			{
				return this.maximumBoxSize;
			}
			set
			{
				if ( this.maximumBoxSize == value )
					return;

				this.maximumBoxSize = value;

				if ( this.IsHandleCreated )
					this.Invalidate();
			}
		}

		#endregion //MaximumBoxSize	
	
		#region MaximumArrowExtent
		/// <summary>
		/// Returns/Sets the maximum extent of the switch-colors arrow displayed in the middle of the 
		/// control.  The default value of '0' indicates
		/// that the size is unconstrained.
		/// </summary>
		/// <remarks>
		/// <p class="body">Depending upon the <see cref="AutoSize"/> setting, the control can expand as well.</p>
		/// <seealso cref="MinArrowExtent"/>
		/// </remarks>
		[DefaultValue( 0 )]
		public int MaximumArrowExtent
		{
			get
			{
				return this.maximumArrowExtent;
			}
			set
			{
				if ( this.maximumArrowExtent == value )
					return;
			
				// Only the default can be zero. Any value assigned that differs from the current
				// one must be at least MinArrowExtent, so setting zero again after another value
				// throws.
				if ( value < MinArrowExtent )
					throw new System.ArgumentOutOfRangeException();
			
				this.maximumArrowExtent = value;

				if ( this.IsHandleCreated )
					this.Invalidate();
			}
		}
		#endregion //MaximumArrowExtent	
	
		#region AutoSize

		/// <summary>
		/// Returns/Sets a value that specifies that the control will keep its width and height equal.
		/// </summary>
		[DefaultValue( true )]
		public bool AutoSize
		{
			get
			{
				return this.autoSize; 
			}
			set
			{
				if ( value == this.autoSize )
					return;

				this.autoSize = value;

				// Setting the current bounds again lets SetBoundsCore square the control as soon
				// as AutoSize is switched on.
				if ( this.Created )
					SetBoundsCore( this.Left, this.Top, this.Width, this.Height, BoundsSpecified.Size );
			}

		}
		#endregion //AutoSize
	
		#region ForeColorRect

		private Rectangle ForeColorRect
		{
			get
			{
				Rectangle innerDisplayRect = this.InnerDisplayRect;
				Size colorBoxSize = this.ColorBoxSize;

				if ( colorBoxSize.IsEmpty )
					return Rectangle.Empty;

				Rectangle foreRect = new Rectangle( innerDisplayRect.Location, colorBoxSize );

				// make sure that they overlap partially
				if ( innerDisplayRect.Width / 2 + innerDisplayRect.Left > foreRect.Right - SelectedColorIndicator.MinOverlap )
					foreRect.X = innerDisplayRect.Width / 2 + innerDisplayRect.Left - ( colorBoxSize.Height - SelectedColorIndicator.MinOverlap );
				// X is moved using the box Height because the box is always square, so Height
				// equals Width here.
				if ( innerDisplayRect.Height / 2 + innerDisplayRect.Top > foreRect.Bottom - SelectedColorIndicator.MinOverlap )
					foreRect.Y = innerDisplayRect.Height / 2 + innerDisplayRect.Top - ( colorBoxSize.Height - SelectedColorIndicator.MinOverlap );
			
				return foreRect;
			}
		}
		#endregion //ForeColorRect

		#region BackColorRect
		private Rectangle BackColorRect
		{
			get
			{
				Rectangle innerDisplayRect = this.InnerDisplayRect;
				Size colorBoxSize = this.ColorBoxSize;

				if ( colorBoxSize.IsEmpty )
					return Rectangle.Empty;

				Rectangle backRect = new Rectangle( innerDisplayRect.Location, colorBoxSize );

				DrawUtility.AdjustHAlign( HAlign.Right, ref backRect, innerDisplayRect );
				DrawUtility.AdjustVAlign( VAlign.Bottom, ref backRect, innerDisplayRect );

				// make sure that they overlap partially
				if ( innerDisplayRect.Width / 2 + innerDisplayRect.Left < backRect.Left + SelectedColorIndicator.MinOverlap )
					backRect.X = innerDisplayRect.Width / 2 + innerDisplayRect.Left - SelectedColorIndicator.MinOverlap;
				if ( innerDisplayRect.Height / 2 + innerDisplayRect.Top < backRect.Top + SelectedColorIndicator.MinOverlap )
					backRect.Y = innerDisplayRect.Height / 2 + innerDisplayRect.Top - SelectedColorIndicator.MinOverlap;
			
				return backRect;
			}
		}
		#endregion //BackColorRect

		#region InnerDisplayRect
		private Rectangle InnerDisplayRect
		{
			get
			{
				Rectangle mainRect = new Rectangle( Point.Empty, this.ClientSize );
				mainRect.Inflate( ( -SelectedColorIndicator.InnerRectPadding ), ( -SelectedColorIndicator.InnerRectPadding ) );

				return mainRect;
			}
		}
		#endregion //InnerDisplayRect

		#region ColorBoxSize
		private Size ColorBoxSize
		{
			get
			{
				Rectangle innerDisplayRect = this.InnerDisplayRect;

				// try a size of 70% of the width or the height.  And we'll make the other axis match it
				int colorBoxExtent = (int)( ( innerDisplayRect.Width * .70f ) );
				int otherAxisBoxExtent = (int)( ( innerDisplayRect.Height * .70f ) );
					
				if ( otherAxisBoxExtent > colorBoxExtent )
					otherAxisBoxExtent = colorBoxExtent;
				else
					colorBoxExtent = otherAxisBoxExtent;

				// An inner rect with no usable area returns Size.Empty, and every rect built from
				// it then returns Rectangle.Empty, so nothing is drawn and no click is matched.
				if ( colorBoxExtent <= 0 )
					return Size.Empty;

				// A MaximumBoxSize of zero or less leaves the box size unconstrained.
				if ( colorBoxExtent > this.maximumBoxSize && this.maximumBoxSize > 0 )
					otherAxisBoxExtent = colorBoxExtent = this.maximumBoxSize;

				// we shouldn't allow the overlap of fore and back boxes to constitutue more than 33%
				if ( colorBoxExtent > (int)( innerDisplayRect.Width * .66f ) )
					otherAxisBoxExtent = colorBoxExtent = (int)( innerDisplayRect.Width * .66f );
				// Both axes are always forced to the same extent, so the boxes stay square. For
				// example, a 40x40 client gives a 32x32 inner rect; 70% is 22 and 66% is 21, so
				// each box is 21x21.
				if ( otherAxisBoxExtent > (int)( innerDisplayRect.Height * .66f ) )
					colorBoxExtent = otherAxisBoxExtent = (int)( innerDisplayRect.Height * .66f );

				return new Size( colorBoxExtent, otherAxisBoxExtent );
			}
		}
		#endregion //ColorBoxSize	

		#region ArrowRect
		private Rectangle ArrowRect
		{
			get
			{
				Rectangle foreRect = this.ForeColorRect;
				Rectangle backRect = this.BackColorRect;

				// The middle area runs from the right edge of the fore box to the right edge of
				// the back box. It is widened by the padding and lifted by it, so the arrow may
				// extend into the padding band.
				Rectangle middleRect = new Rectangle( foreRect.Right, foreRect.Top - SelectedColorIndicator.InnerRectPadding, backRect.Right - foreRect.Right + SelectedColorIndicator.InnerRectPadding, backRect.Top - foreRect.Top + SelectedColorIndicator.InnerRectPadding );
				int arrowExtent = middleRect.Width;

				// we're going to try to match the arrow's extent to our color-box size
				int otherAxisArrowExtent = middleRect.Height;					
					
				// try to pick the same width as the box
				if ( arrowExtent > otherAxisArrowExtent )
					arrowExtent = otherAxisArrowExtent;
				
				// A MaximumArrowExtent of zero means the arrow is capped at 13 pixels.
				int defaultedMaxArrowExtent = this.maximumArrowExtent == 0 ? 13/*default*/ : this.maximumArrowExtent;
 
				// we really need to make sure that we have a minimal arrow so that the user has a clue (about 8 pixels)
				// this is set using our formula that modifies the available middleRect size by both the max 
				// arrow extent and the min arrow extent
				int adjustedMax = System.Math.Min( System.Math.Min( defaultedMaxArrowExtent, middleRect.Width ), System.Math.Max( SelectedColorIndicator.MinArrowExtent, (int)( System.Math.Min( middleRect.Width, middleRect.Height ) / 1.5f ) ) );

				if ( arrowExtent > adjustedMax )
					arrowExtent = otherAxisArrowExtent = adjustedMax;

				// An arrow smaller than MinArrowExtent is dropped completely rather than drawn too
				// small to read.
				if ( arrowExtent < SelectedColorIndicator.MinArrowExtent )
					return Rectangle.Empty;

				Rectangle arrowRect = new Rectangle( middleRect.Left, middleRect.Bottom - otherAxisArrowExtent, arrowExtent, otherAxisArrowExtent );

				DrawUtility.AdjustHAlign( HAlign.Center, ref arrowRect, middleRect );
				DrawUtility.AdjustVAlign( VAlign.Middle, ref arrowRect, middleRect );

				return arrowRect;
			}
		}

		#endregion //ArrowRect

		#endregion //Public Properties
	
		#region Events

		/// <summary>
		/// Invoked when the <see cref="SelectedBackColor"/> is changed.
		/// </summary>
		public event EventHandler SelectedBackColorChanged
		{
			add
			{
				this.onBackColorChangedHandler += value;
			}
			remove
			{
				this.onBackColorChangedHandler -= value;
			}
		}

		/// <summary>
		/// Invoked when the <see cref="SelectedForeColor"/> is changed.
		/// </summary>
		public event EventHandler SelectedForeColorChanged
		{
			add
			{
				this.onForeColorChangedHandler += value;
			}
			remove
			{
				this.onForeColorChangedHandler -= value;
			}
		}

		/// <summary>
		/// Invoked when the <see cref="SelectedBackColor"/> and the <see cref="SelectedForeColor"/> are flipped.
		/// </summary>
		public event EventHandler ColorsSwitched
		{
			add
			{
				this.onColorsSwitchedHandler += value;				
			}
			remove
			{
				this.onColorsSwitchedHandler -= value;
			}
		}
		#endregion //Events

		#region On* methods

		/// <summary>
		/// Invoked when the <see cref="SelectedBackColor"/> is changed.
		/// </summary>
		protected virtual void OnSelectedBackColorChanged( EventArgs e )
		{
			if ( null != this.onBackColorChangedHandler )
				this.onBackColorChangedHandler( this, e );
		}

		/// <summary>
		/// Invoked when the <see cref="SelectedForeColor"/> is changed.
		/// </summary>
		protected virtual void OnSelectedForeColorChanged( EventArgs e )
		{
			if ( null != this.onForeColorChangedHandler )
				this.onForeColorChangedHandler( this, e );
		}

		/// <summary>
		///  Invoked when the <see cref="SelectedBackColor"/> and the <see cref="SelectedForeColor"/> are flipped.
		/// </summary>
		protected virtual void OnColorsSwitched( EventArgs e )
		{
			if ( null != this.onColorsSwitchedHandler )
				this.onColorsSwitchedHandler( this, e );
		}
		#endregion //On* methods

		#region Overrides

		#region OnPaint
		/// <summary>
		/// Called when the control needs to be drawn
		/// </summary>
		/// <param name="e"></param>
		protected override void OnPaint( PaintEventArgs e )
		{
			// draw the color boxes that represent the selected fore and back colors
			this.DrawColorBox( e.Graphics, e.ClipRectangle, false );
			// The back box is drawn first and the fore box second, so the fore box covers the
			// shared corner where the two overlap.
			this.DrawColorBox( e.Graphics, e.ClipRectangle, true );

			this.DrawSwitchArrow( e.Graphics, e.ClipRectangle );

			base.OnPaint (e);
		}
		#endregion //OnPaint	
		
		#region SetBoundsCore
		/// <summary>
		/// Called when size or position of the control changes to keep the control square
		/// while <see cref="AutoSize"/> is set.
		/// </summary>
		/// <param name="left"></param>
		/// <param name="top"></param>
		/// <param name="width"></param>
		/// <param name="height"></param>
		/// <param name="specified"></param>
		protected override void SetBoundsCore( int left, int top, int width, int height, BoundsSpecified specified )
		{
			// only apply the autosizing if we're created and fully ready to go.
			if ( this.Created &&
				this.AutoSize &&
				0 != ( specified & ( BoundsSpecified.Width | BoundsSpecified.Height ) ) )
			{
				if ( height != width )// make sure we're really changing
				{
					// The larger side is used, so the control only grows. For example, a request
					// of 30x40 becomes 40x40.
					width = height = System.Math.Max( width, height );
				}
			}
			
			base.SetBoundsCore( left, top, width, height, specified );
		}
		#endregion //SetBoundsCore
		
		#region OnMouseDown

		/// <summary>
		/// Handles mouse down on the control
		/// </summary>
		/// <param name="e"></param>
		protected override void OnMouseDown( MouseEventArgs e )
		{
			base.OnMouseDown (e);
			this.ProcessMouseDown( e );
		}

		#endregion //OnMouseDown

		#region OnCreateControl
		/// <summary>
		/// Creates the control and performs some initial processing
		/// </summary>
		protected override void OnCreateControl()
		{
			// we need to set up the size once the control is created
			if ( this.AutoSize )
				this.SetBoundsCore( this.Left, this.Top, this.Width, this.Height, BoundsSpecified.Size );

			base.OnCreateControl ();
		}
		#endregion //OnCreateControl	

		#endregion //Overrides	
	
		#region Private Methods

		#region DrawColorBox
		private void DrawColorBox( Graphics g, Rectangle clipRect, bool foreColor )
		{
			Rectangle dropPointRect = foreColor ? this.ForeColorRect : this.BackColorRect;

			if ( dropPointRect.IsEmpty )
				return;
						
			if ( !dropPointRect.IntersectsWith( clipRect ) )
				return;

			// Boxes of MinColorBoxBorderExtent or less get no border, so the fill uses the whole
			// box.
			if ( dropPointRect.Width > SelectedColorIndicator.MinColorBoxBorderExtent )
			{
				// draw a border
				g.DrawRectangle( Pens.Black, dropPointRect.X, dropPointRect.Y, dropPointRect.Width - 1, dropPointRect.Height - 1 );
				// Each inflate of -1 shrinks the rect by one pixel on every side. After the black
				// and white rings the fill area is 4 pixels smaller in each dimension.
				dropPointRect.Inflate( -1, -1 );
				g.DrawRectangle( Pens.White, dropPointRect.X, dropPointRect.Y, dropPointRect.Width - 1, dropPointRect.Height - 1 );
				dropPointRect.Inflate( -1, -1 );
			}
				
			Color colorToFill = foreColor ? this.SelectedForeColor : this.SelectedBackColor;
			// An empty colour leaves the box unfilled; only its border is drawn.
			if ( colorToFill.IsEmpty )
				return;

			// indicate a transparent color by using a hatch pattern.  
			// This way you can see which color is transparent and which is not, no matter what colors 
			// are selected
			if ( colorToFill.A == 0 )
			{
				// A fully transparent colour (alpha 0) is shown as a green and white hatch, not a
				// fill that would paint nothing.
				using ( HatchBrush hb = new HatchBrush( System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Green, Color.White ) )
				{
					g.FillRectangle( hb, dropPointRect );
				}
			}
			else
			{
				using ( SolidBrush sb = new SolidBrush( colorToFill ) )
				{
					g.FillRectangle( sb, dropPointRect );
				}
			}
		}
		#endregion //DrawColorBox	

		#region DrawSwitchArrow

		private void DrawSwitchArrow( Graphics g, Rectangle clipRect )
		{
			Rectangle arrowRect = this.ArrowRect;

			if ( arrowRect.IsEmpty || arrowRect.Width < MinArrowExtent )
				return;

			if ( !arrowRect.IntersectsWith( clipRect ) )
				return;
			
			// draw a bent arrow: a horizontal segment pointing to the left,
			// a short diagonal joint and a vertical segment pointing down
			int verticalExtent = arrowRect.Width - 5;
			// With an arrow width of 13, the vertical extent is 8, so the left-pointing segment is
			// 8 pixels long and the downward segment runs 8 pixels from y1 + 2.
			int horizontalExtent = 2;

			int x1 = arrowRect.X;
			int y1 = arrowRect.Y + horizontalExtent;
			int x2 = arrowRect.X + verticalExtent + horizontalExtent;
			int y2 = y1 + horizontalExtent;

			// the height of the arrow caps
			float scaleAdjust = 1.5f;

			Pen myPen = new Pen( Brushes.Black, 1.0f );
			// The two caps differ in width, 3 against 2.5. The pen, which owns neither cap,
			// disposes them separately after drawing.
			CustomLineCap myArrow = new AdjustableArrowCap( 3f, scaleAdjust, true );
			CustomLineCap myArrow2 = new AdjustableArrowCap( 2.5f, scaleAdjust, true );
			myPen.StartCap = LineCap.Custom;
			myPen.CustomStartCap = myArrow;
			g.DrawLine( myPen, new Point( x1, y1 ), new Point( x1 + verticalExtent, y1 ) );
			g.DrawLine( Pens.Black, new Point( x1 + verticalExtent, y1 ), new Point( x2, y2 ) );
			// The start cap is reset before the last segment, so only its end gets an arrow head.
			myPen.StartCap = LineCap.Flat;
			myPen.EndCap = LineCap.Custom;
			myPen.CustomEndCap = myArrow2;
			g.DrawLine( myPen, new Point( x2, y2 ), new Point( x2, y2 + verticalExtent ) );
			myArrow.Dispose();
			myArrow2.Dispose();
			myPen.Dispose();
		}
		

		#endregion //DrawSwitchArrow	
	
		#region ProcessMouseDown

		/// <summary>
		/// The fore box is tested first, so a click in the area where the two boxes overlap opens
		/// the picker for the fore colour, the box painted on top.
		/// </summary>
		private void ProcessMouseDown( MouseEventArgs e )
		{
			if ( this.ForeColorRect.Contains( e.X, e.Y ) )
				this.ShowCustomColorBox( true );
			else if ( this.BackColorRect.Contains( e.X, e.Y ) )
				this.ShowCustomColorBox( false );
			else if ( this.ArrowRect.Contains( e.X, e.Y ) )
			{
				// The old back colour is held in a local because the next line overwrites it. Each
				// setter raises its own changed event, so a swap of two different colours raises
				// SelectedBackColorChanged, then SelectedForeColorChanged, then ColorsSwitched.
				Color temp = this.selectedBackColor;
				this.SelectedBackColor = this.selectedForeColor;
				this.SelectedForeColor = temp;

				this.Invalidate();
				// The MouseEventArgs is passed on as the plain EventArgs of the ColorsSwitched
				// event.
				this.OnColorsSwitched( e );
			}
		}

		private void ShowCustomColorBox( bool foreColor )
		{
			using ( ColorChooser colorChooser = new ColorChooser() )
			{
				colorChooser.Color = foreColor ? this.SelectedForeColor : this.SelectedBackColor;

				// The colour is only changed when the dialog returns OK. Setting the same colour
				// raises no changed event.
				if ( System.Windows.Forms.DialogResult.OK == colorChooser.ShowDialog( this ) )
				{
					if ( foreColor )
						this.SelectedForeColor = colorChooser.Color;
					else
						this.SelectedBackColor = colorChooser.Color;
				}
			}
		}
		#endregion //ProcessMouseDown	

		#endregion //Private Methods	
	}
}
