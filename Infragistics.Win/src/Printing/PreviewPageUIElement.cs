/*
 * Draws a single preview page. The control resolves its appearance, the page image is drawn over
 * the background, and one view box child is placed where the metrics say. Left-button presses go
 * to the metrics, which may take capture. Accessibility is served through the metrics, and an int
 * context request returns the page number.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Shared;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// UIElement used to draw a page for a <see cref="PreviewPageFrameUIElement"/>
	/// </summary>
	public class PreviewPageUIElement : UIElement
	{
		private UltraPreviewPageInfo page;
		private PreviewPageViewBoxUIElement viewBoxElement;

		public PreviewPageUIElement( PreviewPageFrameUIElement parent, UltraPreviewPageInfo page ) : base( parent )
		{
			this.Initialize( page );
		}

		/// <summary>
		/// Returns the <see cref="UltraPreviewPageInfo"/> the element represents.
		/// </summary>
		public UltraPreviewPageInfo Page
		{
			get { return this.page; }
		}

		private UltraPrintPreviewControlBase PreviewControl
		{
			get { return this.Control as UltraPrintPreviewControlBase; }
		}

		/// <summary>
		/// Returns the <see cref="Rectangle"/> where the margins are drawn.
		/// </summary>
		private Rectangle MarginBounds
		{
			// The page margins are scaled by the visible zoom, each value is rounded to whole
			// pixels, and the result is moved by the inside-border location; it is empty when the
			// page or the control is missing.
			get 
			{ 
				UltraPrintPreviewControlBase control = this.PreviewControl;
				UltraPreviewPageInfo pageInfo = this.Page;

				if ( pageInfo == null || control == null )
					return Rectangle.Empty;

				RectangleF marginBounds = pageInfo.MarginBounds;
				marginBounds = control.Metrics.ConvertToDisplaySize( marginBounds, (float)control.Metrics.VisibleZoom );

				Rectangle rect = new Rectangle(
					(int)Infragistics.Win.Misc.Utilities.Round( (double)marginBounds.Left, false ),
					(int)Infragistics.Win.Misc.Utilities.Round( (double)marginBounds.Top, false ),
					(int)Infragistics.Win.Misc.Utilities.Round( (double)marginBounds.Width, false ),
					(int)Infragistics.Win.Misc.Utilities.Round( (double)marginBounds.Height, false ) );

				rect.Offset( this.RectInsideBorders.Location );
				
				return rect; 
			}
		}

		/// <summary>
		/// Created once and reused.
		/// </summary>
		internal PreviewPageViewBoxUIElement ViewBoxElement
		{
			get 
			{ 
				if ( this.viewBoxElement == null )
					this.viewBoxElement = new PreviewPageViewBoxUIElement( this );

				return this.viewBoxElement; 
			}
		}

		#region Initialize
		/// <summary>
		/// Stores the page both in the field and as PrimaryContext.
		/// </summary>
		internal void Initialize( UltraPreviewPageInfo page )
		{
			this.page = page;
			this.PrimaryContext = page;
		}

		#endregion Initialize

		#region PrintMarginOutline

		/// <summary>
		/// Calls to this method are dropped unless the PRINT_MARGIN_OUTLINE symbol is defined, so
		/// the margin outline is a build option.
		/// </summary>
		[Conditional("PRINT_MARGIN_OUTLINE")]
		private void DrawMarginOutline( Graphics g )
		{
			Rectangle r = this.MarginBounds;
			ControlPaint.DrawFocusRectangle( g, r, Color.Blue, Color.Red );
		}

		#endregion PrintMarginOutline

		#region BorderStyle
		/// <summary>
		/// The border is always solid, and setting it throws NotSupportedException.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				return UIElementBorderStyle.Solid;
			}
			set
			{
				throw new NotSupportedException();
			}
		}
		#endregion BorderStyle

		#region InitAppearance

		protected override void InitAppearance( ref AppearanceData appearance, 
			ref AppearancePropFlags requestedProps )
		{
			this.PreviewControl.ResolvePageAppearance( this.Page, ref appearance, ref requestedProps );

			// call the base class implemenation of this method so the base class 
			// can resolve any properties which weren't set above
			//
			base.InitAppearance( ref appearance, ref requestedProps );
		}

		#endregion InitAppearance

		#region DrawImageBackground

		/// <summary>
		/// The base background is drawn first, then the page's image is drawn over it as an image
		/// background.
		/// </summary>
		protected override void DrawImageBackground(ref UIElementDrawParams drawParams)
		{
			base.DrawImageBackground( ref drawParams );

			AppearanceData appData = new AppearanceData();
			appData.ImageBackground = this.Page.Image;
			DrawUtility.DrawImageBackground( 
				drawParams.Graphics, 
				ref appData,
				drawParams.AlphaBlendMode,
				drawParams.InvalidRect,
				this, null );
		}
		#endregion DrawImageBackground

		#region PositionChildElements

		protected override void PositionChildElements()
		{
			this.ChildElements.Clear();

			Rectangle viewRect = this.RectInsideBorders;
			if ( viewRect.Width <= 0 || viewRect.Height <= 0 )
				return;

			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null || control.PageCount == 0 )
				return;

			// An empty or negative view box is kept, as Rectangle.Empty, only while the view box
			// holds mouse capture, so a drag in progress keeps its element; otherwise no child is
			// added.
			Rectangle rc = control.Metrics.GetViewBoxRect( this.Page, this );
			if ( rc.Width <= 0 || rc.Height <= 0 )
			{
				if ( ((IUltraControlElement)control).MainUIElement.ElementWithMouseCapture == this.ViewBoxElement )
					rc = Rectangle.Empty;
				else
					return;
			}

			// A non-empty box grows 2 pixels on each side; for example, 100x50 becomes 104x54.
			if ( !rc.IsEmpty )
				rc.Inflate( 2, 2 );

			this.ViewBoxElement.Rect = rc;

			this.ChildElements.Add( this.ViewBoxElement );
		}

		#endregion PositionChildElements

		#region Panning

		protected override bool ClipChildren
		{
			get { return true; }
		}

		/// <summary>
		/// Children are clipped to the full Rect, border included, rather than to the area inside
		/// the borders.
		/// </summary>
		protected override Rectangle ClipRectChildren
		{
			get { return this.Rect; }
		}

		#endregion Panning

		#region Mouse


		/// <summary>
		/// A left press goes to the metrics first, and if they handle it the base is skipped.
		/// </summary>
		protected override bool OnMouseDown( MouseEventArgs e, bool adjustableArea, ref UIElement captureMouseForElement )
		{
			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null )
				return false;

			switch ( e.Button )
			{
				case System.Windows.Forms.MouseButtons.Left :
					if ( control.Metrics.ProcessPageMouseDown( this, e, ref captureMouseForElement ) )
						return true;

					break;
			}

			return base.OnMouseDown( e, adjustableArea, ref captureMouseForElement );
		}

		protected override bool OnMouseUp(System.Windows.Forms.MouseEventArgs e)
		{
			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null )
				return false;

			
			return base.OnMouseUp (e);
		}

		#endregion Mouse

		#region Accessability

		/// <summary>
		/// Returns true since the element has an AccessibleObject
		/// </summary>
		public override bool IsAccessibleElement
		{ 
			get { return true; }
		}

		public override System.Windows.Forms.AccessibleObject AccessibilityInstance
		{
			get
			{
				// Page numbers start at 1, while accessible objects are indexed from 0.
				return this.PreviewControl.Metrics.GetPageAccessibleObject(this.Page.PageNumber - 1);
			}
		}

		#endregion Accessability

		#region GetContext

		/// <summary>
		/// A request for an int context is answered with the page number.
		/// </summary>
		public override object GetContext(System.Type type, bool checkParentElementContexts)
		{
			if ( type == typeof( int ) )
				return this.Page.PageNumber;

			return base.GetContext (type, checkParentElementContexts);
		}
		#endregion GetContext
	}
}
