using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinProgressBar
{
	/// <summary>
	/// The fill portion of the ProgressBar.
	/// </summary>
	public partial class ProgressBarFillUIElement: UIElement
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressBarFillUIElement"/> class.
		/// </summary>
		/// <param name="parent">Parent element</param>
		public ProgressBarFillUIElement( ProgressBarUIElement parent ) : base( parent )
		{
		}

		/// <summary>
		/// Text element.
		/// </summary>
		TextUIElement textElement = null;
		/// <summary>
		/// Text retrieval property.
		/// </summary>
		private TextUIElement TextElement
		{
			get
			{
				// Created once and reused, so alignment and text set in InitAppearance persist
				// across layouts.
				if ( this.textElement == null )
				{
					// Use the custom UIElement that clips the region when drawing to 
					// prevent the text from spilling outside
					// 
					this.textElement = new ProgressFillTextUIElement( this, String.Empty );
				}
				return this.textElement;
			}
		}
		
		/// <summary>
		/// Initializes the appearance of this element.
		/// </summary>
		/// <param name="appearance">Appearance data for element</param>
		/// <param name="requestedProps">Requested properties</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;
			if( pbar == null)
				return;

			// The flags are read before resolving because ResolveFillAppearance may clear the bits
			// it satisfies from requestedProps.
			bool fillTextHAlign = (requestedProps & AppearancePropFlags.TextHAlign ) != 0;
			bool fillTextVAlign = (requestedProps & AppearancePropFlags.TextVAlign ) != 0;

			// Resolve appearance
			//
			if(pbar.ProgressInfo != null)
			{
				pbar.ProgressInfo.ResolveFillAppearance( ref appearance, ref requestedProps );
			}

			if ( fillTextHAlign )
				this.TextElement.TextHAlign = appearance.TextHAlign;

			if ( fillTextVAlign )
				this.TextElement.TextVAlign = appearance.TextVAlign;

			// Get text.
			//
			if( string.Compare( pbar.Text, this.TextElement.Text, false, System.Globalization.CultureInfo.CurrentCulture ) != 0)
			{				
				// Text is only assigned when it differs, to avoid needless invalidation of the
				// text element.
				this.TextElement.Text = pbar.Text;
			}

			// Set Orientation
			//
			bool vertical = pbar.ProgressInfo.Orientation == Orientation.Vertical;
			// Vertical bars draw their text rotated; both flags are set only on change.
			if(vertical != this.TextElement.Vertical)
				this.TextElement.Vertical = vertical;
			if(vertical != this.TextElement.Rotated)
				this.TextElement.Rotated = vertical;

		}

		/// <summary>
		/// Sets child element rects.
		/// </summary>
		protected override void PositionChildElements()
		{						
			// The child list is rebuilt on each layout so it always holds exactly the one text
			// element.
			this.ChildElements.Clear();
			this.TextElement.Rect = this.RectInsideBorders;
			this.ChildElements.Add( this.TextElement );

			
		}

		/// <summary>
		/// Draws the theme background appearance of this element.
		/// </summary>
		/// <param name="drawParams">Drawing parameters</param>
		/// <returns>True if element has been drawn</returns>
		protected override bool DrawTheme( ref UIElementDrawParams drawParams )
		{
			// Get ProgressBar UIElement
			//
			ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;
			if( pbar == null )
				return false;			

			return XPThemes.ProgressBar.DrawProgressBarFill( 
				pbar.ProgressInfo.Orientation
				, ref drawParams
				, this.Rect
				, drawParams.InvalidRect
				, pbar.Percent 
				, true );
		}

		/// <summary>
		/// Returns a set of progress bar area rectangles.
		/// </summary>
		/// <param name="rect">A rectangle representing the total area.</param>
		/// <returns>A rectangle array representing the progress area.</returns>
		private Rectangle[] GetProgressAreaRects( Rectangle rect )
		{
			IProgressBarInfo info = this.ProgressInfo;
			if ( null == info )
				return null;

			// Uses the bar's orientation and style so the split into areas matches how the fill is
			// drawn.
			return GetProgressAreaRects( info.Orientation, rect, info.Style, info );
		}
		
		/// <summary>
		/// Returns the parts of each full area not covered by the filled areas, or null when no
		/// area rects can be computed.
		/// </summary>
		internal Rectangle[] GetUnfilledAreaRects()
		{
			Rectangle rect = this.RectInsideBorders;
			Rectangle[] fullRects = this.GetProgressAreaRects( rect );

			if ( null == fullRects || fullRects.Length == 0 )
				return null;

			IProgressBarInfo info = this.ProgressInfo;
			bool isVertical = info != null && info.Orientation == Orientation.Vertical;
			

			// Filled areas are measured over the clipped fill rect, so they line up index by index
			// with the full areas.
			Rectangle[] filledRects = this.GetProgressAreaRects( this.ClipRectChildren );

			// With nothing filled, the whole of every area is unfilled.
			if ( null == filledRects || filledRects.Length == 0 )
				return fullRects;

			System.Collections.ArrayList unfilledRectsList = new System.Collections.ArrayList();
			
			for ( int i = 0; i < fullRects.Length; i++ )
			{
				// Areas past the last filled one are entirely unfilled.
				if ( i >= filledRects.Length )
				{
					unfilledRectsList.Add( fullRects[i] );
					continue;
				}

				if ( filledRects[i] == fullRects[i] )
					continue;

				// Vertical fills grow from the bottom, so the unfilled part keeps the top of the
				// area; e.g. a 100 high area with 30 filled leaves the top 70.
				if ( isVertical )
				{					
					Rectangle r = fullRects[i];
					r.Height -= filledRects[i].Height;
					unfilledRectsList.Add( r );
				}
				else
				{					
					// Horizontal fills grow from the left, so the unfilled part is moved to the
					// right end; e.g. X=0, width 100 with 30 filled gives X=30, width 70.
					Rectangle r = fullRects[i];
					r.Width -= filledRects[i].Width;
					r.X = fullRects[i].Right - r.Width;
					unfilledRectsList.Add( r );
				}
			}

			return (Rectangle[])unfilledRectsList.ToArray( typeof( Rectangle ) );
		}

		/// <summary>
		/// If this is true then clipping is performed around the child element.
		/// <seealso cref="ClipRectSelf"/>
		/// </summary>
		protected override bool ClipSelf
		{
			get
			{
				return true;
			}
		}

		/// <summary>
		/// Returns a non-rectangular region used to redering sibling elements within the same control.
		/// This property returns null is the underling element is a rect.
		/// </summary>
		public override System.Drawing.Region Region
		{
			get
			{
				ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;

				if( pbar == null )
					return base.Region;

				// The region follows the clipped fill rect so siblings are drawn only outside the
				// filled part.
				Rectangle rectClip = this.ClipRectChildren;

				if ( pbar.ProgressInfo.Style == ProgressBarStyle.Continuous )
					return new Region( rectClip );

				Rectangle[] rects = this.GetProgressAreaRects( pbar.ProgressInfo.Orientation, rectClip, pbar.ProgressInfo.Style, pbar.ProgressInfo );

				// A zero-sized first area means nothing is filled, so an empty region is returned
				// rather than one built from it.
				if ( null == rects || rects.Length == 0 ||
					 rects[0].Width == 0 || rects[0].Height == 0 )
					return new Region( Rectangle.Empty );

				Region region = new Region( rects[0] );
				for ( int i = 1; i < rects.Length; i++ )
				{
					// Combined with Xor, so any overlap between areas is excluded from the region.
					region.Xor( rects[i] );
				}

				return region;
			}
		}

		/// <summary>
		/// Indicates if child elements should be clipped whenever they are rendered. Default is true
		/// </summary>        
		protected override bool ClipChildren
		{
			get
			{
				return true;
			}
		}

		private IProgressBarInfo ProgressInfo
		{
			get
			{
				ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;
				if( pbar == null )
					return null;

				return pbar.ProgressInfo;
			}
		}

		/// <summary>
		/// Returns the rectangle enclosing all of the child elements.  Clip depending on
		/// chldren can pre-determine this.
		/// </summary>
		protected override Rectangle ClipRectChildren
		{
			get
			{
				ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;

				if (pbar == null || pbar.ProgressInfo == null)
					return base.ClipRectChildren;
			
				Rectangle rect = this.RectInsideBorders;

				// A full bar needs no trimming, which also skips whole-segment rounding at 100
				// percent.
				if ( pbar.Percent == 100 )
					return rect;

				float ratio = (float)pbar.Percent / 100f;

				IProgressBarInfo info = pbar.ProgressInfo;

				// Calculate proper clip rect based on the orientation of the progress bar.
				//
				if(pbar.ProgressInfo.Orientation == Orientation.Horizontal)
				{
					// Segmented fills are rounded down to whole segments; the default segment is
					// two thirds of the height, capped at a fifth of the width and at least 1,
					// unless the info sets SegmentWidth. E.g. width 200, height 30, 47 percent:
					// segment 20, 94 px fits 4 segments, so width 80.
					if ( pbar.ProgressInfo.Style == ProgressBarStyle.Segmented && ratio < 1 )
					{
						int height = rect.Height;
						int segmentWidth = height * 2 / 3;
						segmentWidth = Math.Min( Math.Max( rect.Width / 5, 1 ), segmentWidth );
						if ( null != info && info.SegmentWidth != -1 )
							segmentWidth = info.SegmentWidth;
						// Kept at least 1 so the division below never divides by zero.
						segmentWidth = Math.Max( segmentWidth, 1 );
						int numSegments = (int)(rect.Width * ratio) / segmentWidth;
						rect.Width = numSegments * segmentWidth;
					}
					else
						rect.Width = (int)(rect.Width * ratio);
				}
				else
				{					
					// Same rounding for vertical bars with width and height swapped; the fill is
					// anchored to the bottom.
					if ( pbar.ProgressInfo.Style == ProgressBarStyle.Segmented && ratio < 1 )
					{
						int width = rect.Width;
						int segmentHeight = width * 2 / 3;
						segmentHeight = Math.Min( Math.Max( rect.Height / 5, 1 ), segmentHeight );
						if ( null != info && info.SegmentWidth != -1 )
							segmentHeight = info.SegmentWidth;
						segmentHeight = Math.Max( segmentHeight, 1 );
						int numSegments = (int)(rect.Height * ratio) / segmentHeight;
						segmentHeight *= numSegments;
						rect.Y = rect.Bottom - segmentHeight;
						rect.Height = segmentHeight;
					}
					else
					{
						int height = (int)(rect.Height * ratio);
						rect.Y = rect.Bottom - height;
						rect.Height = height;
					}
				}

				// A zero width or height is returned as Rectangle.Empty so callers can test for
				// empty consistently.
				if ( rect.Width == 0 || rect.Height == 0 )
					return Rectangle.Empty;

				return rect;
			}
		}
	}

	/// <summary>
	/// Text element for progress bar fill.
	/// </summary>
	public class ProgressFillTextUIElement : TextUIElement
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="ProgressFillTextUIElement"/> class.
		/// </summary>
		/// <param name="parent">Parent</param>
		/// <param name="text">Text to display</param>
		public ProgressFillTextUIElement( ProgressBarFillUIElement parent, string text )
			: base( parent, text )
		{
		}

		/// <summary>
		/// Draws the element within the specified clipping region
		/// </summary>
		/// <param name="drawParams">Reference to the UIElement drawing parameters object</param>       
		protected override void DrawForeground( ref UIElementDrawParams drawParams )
		{						
			ProgressBarUIElement pbar = this.GetAncestor(typeof(ProgressBarUIElement)) as ProgressBarUIElement;
			// Segmented fills clip to a non-rectangular region; the text is drawn with the clip
			// reset to its bounding rectangle, then the old clip is restored and disposed.
			if ( null != pbar && pbar.ProgressInfo.Style != ProgressBarStyle.Continuous )
			{
				Region oldRegion = drawParams.Graphics.Clip;
				Region newRegion = new Region( drawParams.Graphics.ClipBounds );
				if ( null != newRegion )
				{
					drawParams.Graphics.Clip = newRegion;
					newRegion.Dispose();
				}

				base.DrawForeground( ref  drawParams );

				if ( null != oldRegion )
				{
					drawParams.Graphics.Clip = oldRegion;
					oldRegion.Dispose();
				}

				return;
			}

			base.DrawForeground( ref  drawParams );
		}
	}

	/// <summary>
	/// ProgressBar UIElement class.
	/// </summary>
	public class ProgressBarUIElement: UIElement
	{	
		private IProgressBarInfo progressInfo = null;
		private TextUIElement textElement = null;
		private ProgressBarFillUIElement fillElement = null;
		private Infragistics.Shared.SubObjectPropChangeEventHandler subObjectPropChangeHandler = null;

		/// <summary>
		/// Initializes a new instance of <see cref="ProgressBarUIElement"/>
		/// </summary>
		/// <param name="parent">The parent UIElement</param>
		/// <param name="info">Instance of an object that supports IProgressBarInfo.</param>
		public ProgressBarUIElement( UIElement parent, IProgressBarInfo info ) : base(parent)
		{
			// ProgressInfo is dereferenced without checks in several members, so a null info is
			// refused.
			if(info == null)
				throw new ArgumentNullException();

			this.progressInfo = info;
		}

		/// <summary>
		/// Allows setting the progress info after construction.
		/// </summary>
		/// <param name="progressInfo">Object that supports IProgressBarInfo.</param>
		public void Initialize(IProgressBarInfo progressInfo)
		{
			
			if(progressInfo == null)
				throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_147"));

			this.progressInfo = progressInfo;
		}

		/// <summary>
		/// Returns the ProgressInfo object.
		/// </summary>
		protected internal IProgressBarInfo ProgressInfo
		{
			get
			{
				return this.progressInfo;
			}
		}

		/// <summary>
		/// Returns the Text of the ProgressBarText element;
		/// </summary>
		public string Text
		{
			get
			{
				return this.TextElement.Text;
			}
		}

		/// <summary>
		/// Returns the percent value based on ProgressInfo information.
		/// </summary>
		public int Percent
		{
			get
			{
				IProgressBarInfo info = this.ProgressInfo;				
				if(null == info)
					return 0;

				// Percent is (Value - Minimum) / (Maximum - Minimum) * 100, truncated; a zero
				// range gives 0. E.g. min 10, max 60, value 35 gives 50.
				decimal range = (Decimal)( info.Maximum - info.Minimum );
				decimal percent = range == 0 ? 0 : (decimal)( info.Value - info.Minimum ) / range;
				
				int ret = (int)((decimal)percent * 100.0M);
				return ret;
			}

		}

		/// <summary>
		/// Handles the receipt of SubObjectPropChange events.
		/// </summary>
		/// <param name="propChangeInfo">Provides information about the source and type of change.</param>
		private void OnSubObjectPropChange(PropChangeInfo propChangeInfo)
		{
			this.DirtyChildElements();
		}


		private TextUIElement TextElement
		{
			get
			{
				if ( this.textElement == null )
				{
					this.textElement = new TextUIElement( this, String.Empty );
				}
				return this.textElement;
			}
		}
		private ProgressBarFillUIElement FillElement
		{
			get
			{
				if ( this.fillElement == null )
				{
					this.fillElement = new ProgressBarFillUIElement( this );
				}
				return this.fillElement;
			}
		}

		// Returns a SubObjectPropChangeEventHandler delegate to hook up to
		// objects implementing the ISubObjectPropChangeNotifier interface.
		//
		private Infragistics.Shared.SubObjectPropChangeEventHandler SubObjectPropChangeHandler
		{
			get
			{
				if ( this.subObjectPropChangeHandler == null )
				{
					this.subObjectPropChangeHandler = new Infragistics.Shared.SubObjectPropChangeEventHandler( OnSubObjectPropChange );
				}
				return this.subObjectPropChangeHandler;
			}
		}

		// Sets the Text element text
		private void InitializeText()
		{
			string text = UltraProgressBar.FormatText( this.ProgressInfo, null );

			// Only assigned when the formatted text differs, to avoid needless invalidation.
			if( string.Compare( text, this.TextElement.Text, false, System.Globalization.CultureInfo.CurrentCulture ) != 0)
			{
				this.TextElement.Text = text;
			}
		}

		/// <summary>
		/// Initializes the appearance of this element.
		/// </summary>
		/// <param name="appearance">Appearance to initialize</param>
		/// <param name="requestedProps">Requested properties</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{				
			bool textHAlign = (requestedProps & AppearancePropFlags.TextHAlign ) != 0;
			bool textVAlign = (requestedProps & AppearancePropFlags.TextVAlign ) != 0;

			// Resolve appearance
			//
			if( null != this.ProgressInfo )
			{
				this.ProgressInfo.ResolveAppearance( ref appearance, ref requestedProps );
			}

			if ( textHAlign )
				this.TextElement.TextHAlign = appearance.TextHAlign;

			if ( textVAlign )
				this.TextElement.TextVAlign = appearance.TextVAlign;

			// Set text.
			//
			this.InitializeText();

			// Set Orientation
			//
			bool vertical = this.ProgressInfo.Orientation == Orientation.Vertical;
			if ( this.TextElement.Vertical != vertical )
				this.TextElement.Vertical = vertical;
			if ( this.TextElement.Rotated != vertical )
				this.TextElement.Rotated = vertical;
		}

		/// <summary>
		/// Sets child element rects.
		/// </summary>
		protected override void PositionChildElements()
		{
			Rectangle rect = this.RectInsideBorders;

			// The text element is added before the fill so the fill and its own text are layered
			// after the bar's text.
			this.ChildElements.Clear();
			this.TextElement.Rect = rect;
			this.ChildElements.Add( this.TextElement );

			this.FillElement.Rect = rect; 				
			this.ChildElements.Add( this.FillElement );
		}

		/// <summary>
		/// Draws the theme backcolor for this element.
		/// </summary>
		/// <param name="drawParams">Drawing parameters</param>
		/// <returns>True if element is drawn with XPThemes</returns>
		protected override bool DrawTheme( ref UIElementDrawParams drawParams )
		{			
			return XPThemes.ProgressBar.DrawProgressBarBorder( 
				this.ProgressInfo.Orientation
				, ref drawParams
				, this.Rect
				, drawParams.InvalidRect );
		}

		/// <summary>
		/// Returns the border style of the progress bar.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				return this.ProgressInfo.BorderStyle;
			}
		}

		/// <summary>
		/// Draws the backcolor only for this element
		/// </summary>
		/// <param name="drawParams">The drawing parameters</param>
		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
			base.DrawBackColor( ref  drawParams );
		}
	}// ProgressBarUIElement 

}
