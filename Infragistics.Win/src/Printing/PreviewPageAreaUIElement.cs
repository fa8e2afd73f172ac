/*
 * Lays out and drives the page area of a print preview. It walks the visible rows that the
 * control's metrics report. For each visible page it places a frame element, plus page-number
 * elements when that style is on. While a mouse action is active, the mouse-down fields are read
 * by ProcessMouseMove and OnMouseUp and then reset together in OnPreviewMouseActionEnded. During a
 * selection drag outside the element, a timer keeps scrolling and re-running ProcessMouseMove.
 * After a snapshot or clipboard copy, a dark overlay with text is painted over the captured area
 * until a one-shot timer clears it.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Win.Misc;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// UI Element used to draw the page area for the PrintPreviewControl
	/// </summary>
	public class PreviewPageAreaUIElement : UIElement
	{
		/// <summary>
		/// Delay in milliseconds before the first auto-scroll tick; OnTimerTick then lowers the
		/// interval to ScrollTimerInterval, so later ticks repeat every 20 ms while the cursor
		/// stays outside.
		/// </summary>
		private const int InitialTimerInterval = 500;
		private const int ScrollTimerInterval = 20;

		/// <summary>
		/// None means no drag is in progress, and OnMouseMove only forwards moves to
		/// ProcessMouseMove while it is something else.
		/// </summary>
		private PreviewMouseAction  currentMouseAction = PreviewMouseAction.None;
		/// <summary>
		/// Auto-scroll timer owned by this element: StartTimer creates it, and StopTimer disposes
		/// it and sets it back to null. ProcessMouseMove relies on that null to tell whether one is
		/// running.
		/// </summary>
		private System.Windows.Forms.Timer	timer = null;

		/// <summary>
		/// Values recorded at mouse down and reset to these defaults by OnPreviewMouseActionEnded;
		/// OnMouseUp compares them with the current values to tell a plain click from a drag,
		/// scroll or zoom.
		/// </summary>
		private Point					mouseDownLocation	= Point.Empty;
		private int						mouseDownScrollValueX;
		private int						mouseDownScrollValueY;
		private double					mouseDownZoom		= 0;
		/// <summary>
		/// Selection in control client coordinates, drawn dotted by OnAfterDraw; an empty size
		/// means nothing is drawn.
		/// </summary>
		private Rectangle				mouseSelectionRect	= Rectangle.Empty;
		private int						mouseDownPageNumber	= -1;

		/// <summary>
		/// Per-action data handed back to the metrics: snapshotInfo bounds and processes a snapshot
		/// selection, maxScrollRange limits timer scrolling, and pageOffsetInfo repositions the
		/// view during dynamic zoom.
		/// </summary>
		private SnapshotInfo			snapshotInfo;
		private ScrollRange				maxScrollRange;
		private PageOffsetInfo			pageOffsetInfo;
		private TextUIElement			textElement;
		/// <summary>
		/// Area darkened after a snapshot or clipboard copy; an empty size means no overlay is
		/// drawn.
		/// </summary>
		private Rectangle				overlayRect			= Rectangle.Empty;

		public PreviewPageAreaUIElement( UltraPrintPreviewControlUIElement parent ) : base(parent) {}

		private UltraPrintPreviewControlBase PreviewControl
		{
			get { return this.Control as UltraPrintPreviewControlBase; }
		}

		/// <summary>
		/// Lazily created text child reused for the page area message; it is centered, multi-line
		/// and wrapped, and no mouse button focuses it.
		/// </summary>
		private TextUIElement TextElement
		{
			get
			{
				if ( this.textElement == null )
				{
					this.textElement = new TextUIElement( this, string.Empty );
					this.textElement.TextHAlign = Infragistics.Win.HAlign.Center;
					this.textElement.TextVAlign = Infragistics.Win.VAlign.Middle;

					this.textElement.FocusableMouseButtons = MouseButtons.None;
					this.textElement.MultiLine = true;
					this.textElement.WrapText = true;
				}

				return this.textElement;
			}
		}

		internal PreviewMouseAction CurrentMouseAction
		{
			get { return this.currentMouseAction; }
		}

		#region InitAppearances

		/// <summary>
		/// The preview control resolves the page area appearance before the base fills in the rest.
		/// </summary>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			this.PreviewControl.ResolvePageAreaAppearance( ref appearance, ref requestedProps );
			
			// call the base class implemenation of this method so the base class 
			// can resolve any properties which weren't set above
			//
			base.InitAppearance( ref appearance, ref requestedProps );
		}

		#endregion InitAppearances

		#region PositionChildElements

		protected override void PositionChildElements()
		{
			#region Recycle Elements

			// The old children become a pool. ExtractExistingElement pulls matching page-number
			// and frame elements out of it for reuse, and anything not extracted is not added
			// back, because the collection is reset before layout.
			ArrayList recyclableElements = this.childElementsCollection != null ? this.childElementsCollection : null;
			this.childElementsCollection = null;

			#region External

			#endregion External

			#endregion Recycle Elements

			#region Init

			// An empty area lays out nothing, so the element is left with no children.
			Rectangle displayRect = this.RectInsideBorders;
			if ( displayRect.Width <= 0 || displayRect.Height <= 0 )
				return;

			UltraPrintPreviewControlBase control = this.PreviewControl;
			// With no control or no pages, only the message element, if there is a message, is
			// shown.
			if ( control == null || control.PageCount == 0 )
			{
				this.AddPageAreaMessageElement();
				return;
			}

			PreviewMetrics metrics		= control.Metrics;
			Size borderSize				= control.PageBorderSize;

			int firstVisibleRow			= metrics.FirstVisibleRow;
			int maximumVisibleRow		= metrics.MaximumVisibleRow;
			float zoom					= (float)metrics.VisibleZoom;
			Size rowAreaSize			= metrics.VisibleRowAreaSize;
			int horizontalOffset		= metrics.HorizontalOffset;
			
			int horizontalPageGap		= 0;

			// The usable area is inset 4 pixels on the left and top and 2 on the right and bottom.
			// When the rows are narrower, the leftover width is split in half; for example, a
			// width of 800 and a row area of 600 give a gap of 100.
			Rectangle rect				= Rectangle.FromLTRB( displayRect.Left + 4,displayRect.Top + 4, displayRect.Right - 2, displayRect.Bottom - 2 );
			if ( rowAreaSize.Width < rect.Width )
				horizontalPageGap		= ( rect.Width - rowAreaSize.Width ) / 2;

			// The first row starts at its vertical offset, so a partly scrolled row can begin
			// above the top; rows shorter than the area are centered vertically.
			int y						= displayRect.Top + metrics.FirstVisibleRowVerticalOffset;

			if ( rowAreaSize.Height < rect.Height )
				y += ( rect.Height - rowAreaSize.Height ) / 2;

			// Fixed to true, so every frame gets 2 pixels of shadow room and its shadow
			// rectangles.
			bool		pageLayout		= true;

			int			pageNumberExtraWidth = metrics.PageNumberExtraRowWidth;
			int			pageNumberExtraHeight = metrics.PageNumberExtraRowHeight;
			Size		pageNumberSize	= metrics.PageNumberTextSize;
			// Page numbers either sit under each page, inside the frame element, or as one element
			// per row at the row's start; pageNumberRight is true for the LeftOfRow style. The
			// extra width and height from the metrics reserve room for them.
			bool		pageNumberBelow = control.Settings.PageNumberDisplayStyle == PageNumberDisplayStyle.BelowEachPage;
			bool		pageNumberRight = control.Settings.PageNumberDisplayStyle == PageNumberDisplayStyle.LeftOfRow;

			#endregion Init

			// Rows are stacked top to bottom with 6 pixels between them; a row ending at or above
			// the display's top is skipped but still advances y.
			for ( int row = firstVisibleRow; row <= maximumVisibleRow; row++ )
			{
				Size rowSize	= metrics.GetRowSize( row );
				if ( y + rowSize.Height > displayRect.Y )
				{
					int firstPageInRow			= metrics.GetFirstPageInRow( row );
					int lastPageInRow			= metrics.GetLastPageInRow( row );
					int x						= horizontalOffset + displayRect.Left;

					if ( pageNumberRight )
					{
						// Each row gets one number element showing its first page's number,
						// vertically centered in the row; for example, a row 200 high and a number
						// 20 high put it 90 below the row top.
						PreviewPageNumberUIElement pageNumberElement = UIElement.ExtractExistingElement( recyclableElements, typeof( PreviewPageNumberUIElement ), true ) as PreviewPageNumberUIElement;
						int pageNumber = control.GetPreviewPage( firstPageInRow ).PageNumber;

						if ( pageNumberElement == null )
							pageNumberElement = new PreviewPageNumberUIElement( this, pageNumber );
						else
							pageNumberElement.Initialize( pageNumber );

						int pageNumberY = y + ( rowSize.Height - pageNumberSize.Height ) / 2;
						pageNumberElement.Rect = new Rectangle( x, pageNumberY, pageNumberSize.Width, pageNumberSize.Height );

						this.ChildElements.Add( pageNumberElement );
					}

					// Pages start after the reserved number width and the horizontal gap, and a
					// row narrower than the widest row is then centered within it.
					x += pageNumberExtraWidth;
					x += horizontalPageGap;
					
					if ( rowSize.Width < rowAreaSize.Width )
						x += ( rowAreaSize.Width - rowSize.Width ) / 2;

					for ( int i = firstPageInRow; i <= lastPageInRow; i++ )
					{
						UltraPreviewPageInfo pageInfo	= control.GetPreviewPage( i );
						// The frame size is the physical page size scaled by the zoom, truncated
						// to whole pixels, plus the control's page border size.
						SizeF convertedPhysicalSize		= metrics.ConvertToDisplaySize( pageInfo.PhysicalSize, zoom );
						Size pageFrameSize				= new Size( (int)convertedPhysicalSize.Width,(int)convertedPhysicalSize.Height );

						pageFrameSize					+= borderSize;

						Rectangle pageFrameRect			= new Rectangle( x, y, pageFrameSize.Width, pageFrameSize.Height );

						if ( pageLayout )
						{	// This adds room for the shadow
							pageFrameRect.Width			+= 2;
							pageFrameRect.Height		+= 2;
						}

						// pageFrameRectPlus is the frame element's bounds including any number
						// below the page; pageFrameRect stays the page plus its shadow.
						Rectangle pageFrameRectPlus		= pageFrameRect;

						if ( pageNumberBelow )
							pageFrameRectPlus.Height += pageNumberExtraHeight;

						// Frames shorter than the row are centered vertically in it, and both
						// rectangles move by the same offset; for example, a row of 300 and a
						// frame of 260 give an offset of 20.
						if ( pageFrameRectPlus.Height < rowSize.Height )
						{	
							int offset					= ( rowSize.Height - pageFrameRectPlus.Height ) / 2;
							pageFrameRectPlus.Y			+= offset;
							pageFrameRect.Y				+= offset;
						}

						// We need to use the Rect we are creating for the frame since that contains
						// the rect of the page plus indicator.
						//
						if ( this.RectInsideBorders.IntersectsWith( pageFrameRectPlus ) )
						{
							// pageRect leaves out the 2-pixel shadow margin, so the page fills the
							// frame's top-left and the shadows fall to its right and below.
							Rectangle pageRect			= new Rectangle( x, pageFrameRect.Y, pageFrameSize.Width, pageFrameSize.Height );

							// Frames are looked up in the pool with pageInfo as the context, and a
							// reused frame is re-initialized with that page.
							PreviewPageFrameUIElement pageFrameElement = 
								UIElement.ExtractExistingElement( recyclableElements, 
								typeof( PreviewPageFrameUIElement ), true, pageInfo ) 
								as PreviewPageFrameUIElement;

							if ( pageFrameElement == null )
								pageFrameElement		= new PreviewPageFrameUIElement( this, pageInfo );
							else
								pageFrameElement.Initialize( pageInfo );

							pageFrameElement.Rect		= pageFrameRectPlus;
							pageFrameElement.PageRect	= pageRect;

							// The number is centered horizontally, with its bottom edge 8 pixels
							// above the frame's bottom.
							if ( pageNumberBelow )
								pageFrameElement.PageNumberRect = new Rectangle( 
									pageFrameRectPlus.Left + (pageFrameRectPlus.Width - pageNumberSize.Width ) / 2, 
									pageFrameRectPlus.Bottom - ( pageNumberSize.Height + 8 ),
									pageNumberSize.Width,
									pageNumberSize.Height );
							else
								pageFrameElement.PageNumberRect = Rectangle.Empty;

							if ( pageLayout )
							{
								// The shadows are 2-pixel strips along the right and bottom edges,
								// starting 2 pixels in from the page's top and left.
								pageFrameElement.ShadowRightRect	= new Rectangle( pageFrameRect.Right - 2, pageFrameRect.Top + 2, 2, pageFrameSize.Height );
								pageFrameElement.ShadowBottomRect	= new Rectangle( pageFrameRect.Left + 2, pageFrameRect.Bottom - 2, pageFrameSize.Width, 2 );
							}
							else
							{
								pageFrameElement.ShadowRightRect	= Rectangle.Empty; 
								pageFrameElement.ShadowBottomRect	= Rectangle.Empty; 
							}

							this.ChildElements.Add( pageFrameElement );
						}
						// Step past the frame and its shadow plus a 6-pixel gap; the row stops
						// once x reaches the display width.
						x	+= pageFrameRect.Width;
						x	+= 6;

						if ( x >= displayRect.Width )
							break;
					}
				}
				y			+= rowSize.Height;
				y			+= 6;

				// Stop once the next row would start at or below the display's bottom.
				if ( y >= displayRect.Bottom )
					break;
			}

			// The message, if any, covers the whole element and is added after the pages.
			this.AddPageAreaMessageElement();
		}

		#endregion PositionChildElements

		#region Panning

		/// <summary>
		/// Children are clipped to this element, so partly visible pages do not draw outside the
		/// page area.
		/// </summary>
		protected override bool ClipChildren
		{
			get { return true; }
		}

		/// <summary>
		/// Panning is allowed only when the control exists and supports it; the pan deltas are then
		/// handed to the control.
		/// </summary>
		protected override bool SupportsHorizontalMousePanning
		{
			get 
			{
				UltraPrintPreviewControlBase control = this.PreviewControl;
				return control != null && control.SupportsHorizontalMousePanning;
			}
		}

		protected override bool SupportsVerticalMousePanning
		{
			get 
			{ 
				UltraPrintPreviewControlBase control = this.PreviewControl;
				return control != null && control.SupportsVerticalMousePanning; 
			}
		}

		protected override void OnMousePanHorizontal( int delta )
		{
			this.PreviewControl.ProcessHorizontalMousePan( delta );
		}

		protected override void OnMousePanVertical(int delta)
		{
			this.PreviewControl.ProcessVerticalMousePan( delta );
		}

		#endregion Panning

		#region Mouse
		// Mouse

		protected override void OnMouseMove(System.Windows.Forms.MouseEventArgs e)
		{
			// Moves only matter while a mouse action is active.
			if ( this.currentMouseAction != PreviewMouseAction.None )
				this.ProcessMouseMove( e.X, e.Y );

			base.OnMouseMove (e);
		}

		protected override bool OnMouseUp(System.Windows.Forms.MouseEventArgs e)
		{
			// Completes the active action and then always resets the action state through
			// OnPreviewMouseActionEnded before the base handles the release.
			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null )
				return false;

			switch ( this.currentMouseAction )
			{
				case PreviewMouseAction.Snapshot :
				{
					this.overlayRect = Rectangle.Empty;

					// A snapshot click with no mouse movement and no scrolling copies the whole
					// element; any other snapshot gesture turns the dragged selection into a
					// snapshot.
					if ( this.mouseDownLocation == new Point( e.X,e.Y ) && 
						this.mouseDownScrollValueX == control.Metrics.HorizontalScrollInfo.Value && 
						this.mouseDownScrollValueY == control.Metrics.VerticalScrollInfo.Value )
					{
						// copy the element to the clipboard
						if ( control.Metrics.CopyElementToClipboard( this ) )
							this.overlayRect = this.Rect;
					}
					else
					{
						// process the snapshot
						Rectangle rc = this.mouseSelectionRect;
						// The selection is made relative to this element's top-left before the
						// metrics use it; the zoom cases do the same.
						rc.Offset( -this.Rect.Left, -this.Rect.Top );
						this.overlayRect = control.Metrics.ProcessSnapshot(this.snapshotInfo, rc);
					}

					// When something was captured, an 800 ms timer later clears the overlay; each
					// mouse up creates its own timer, and OnOverlayTimerTick disposes it.
					if ( !this.overlayRect.Size.IsEmpty )
					{
						System.Windows.Forms.Timer timer = Utilities.CreateTimer();
						timer.Tick += new EventHandler( this.OnOverlayTimerTick );
						timer.Interval = 800;
						timer.Start();
					}
					break;
				}

				case PreviewMouseAction.ZoomIn :
				{
					Rectangle normalRect = this.mouseSelectionRect;
					normalRect.Offset( -this.Rect.Left, -this.Rect.Top );
					control.Metrics.ProcessZoomIn( normalRect );
					break;
				}

				case PreviewMouseAction.ZoomOut :
				{
					Rectangle normalRect = this.mouseSelectionRect;
					normalRect.Offset( -this.Rect.Left, -this.Rect.Top );
					control.Metrics.ProcessZoomOut( normalRect );
					break;
				}

				case PreviewMouseAction.Hand:
				case PreviewMouseAction.DynamicZoom:
				{
					// Hand and dynamic zoom add a view history entry only if the location, the
					// zoom or either scroll value changed, so a click with no effect adds nothing.
					if ( this.mouseDownLocation != new Point( e.X, e.Y ) || 
						this.mouseDownZoom != control.Metrics.VisibleZoom || 
						this.mouseDownScrollValueX != control.Metrics.HorizontalScrollInfo.Value || 
						this.mouseDownScrollValueY != control.Metrics.VerticalScrollInfo.Value )
					{
						control.Metrics.AddToViewHistory();
					}
					break;
				}
			}

			this.OnPreviewMouseActionEnded();
			return base.OnMouseUp (e);
		}

		/// <summary>
		/// Runs once per timer: it unhooks, stops and disposes the sender, then clears the overlay
		/// and repaints.
		/// </summary>
		private void OnOverlayTimerTick( object sender, EventArgs e )
		{
			System.Windows.Forms.Timer timer = sender as System.Windows.Forms.Timer;
			timer.Tick -= new EventHandler( this.OnOverlayTimerTick );
			timer.Stop();
			timer.Dispose();

			this.overlayRect = Rectangle.Empty;
			this.Invalidate();
		}

		/// <summary>
		/// Losing capture resets the action like a mouse up does, but without carrying it out.
		/// </summary>
		protected override void OnCaptureAborted()
		{
			this.OnPreviewMouseActionEnded();
			base.OnCaptureAborted();
		}

		/// <summary>
		/// Escape cancels capture for zoom in, zoom out, snapshot and any other action, but not for
		/// hand or dynamic zoom.
		/// </summary>
		public override bool CancelCaptureOnEscape
		{
			get 
			{ 
				switch(this.currentMouseAction)
				{
					case Printing.PreviewMouseAction.DynamicZoom:
					case Printing.PreviewMouseAction.Hand:
						return false;

					case Printing.PreviewMouseAction.ZoomIn:
					case Printing.PreviewMouseAction.ZoomOut:
					case Printing.PreviewMouseAction.Snapshot:
						return true;
				}

				return true;
			}
		}

		protected override void OnAfterDraw(ref Infragistics.Win.UIElementDrawParams defaultDrawParams)
		{
			// The selection is drawn as a dotted frame, limited to the invalid area.
			if ( !this.mouseSelectionRect.Size.IsEmpty )
			{
				defaultDrawParams.DrawBorders(UIElementBorderStyle.Dotted,
					Border3DSide.All,
					SystemColors.WindowFrame,
					SystemColors.WindowFrame,
					this.mouseSelectionRect,
					defaultDrawParams.InvalidRect );
			}

			if ( !this.overlayRect.Size.IsEmpty )
			{
				// draw the background
				AppearanceData appearance = new AppearanceData();
				// An alpha of 170 out of 255 darkens the overlay while leaving the page visible
				// through it.
				appearance.BackColor = Color.FromArgb( 170, 0, 0, 0 );
				defaultDrawParams.DrawBackColor( 
					ref appearance, 
					this.overlayRect, 
					Rectangle.Intersect( this.overlayRect, defaultDrawParams.InvalidRect ), 
					this.Enabled, 
					null );

				// draw the text above it
				string text = Shared.SR.GetString( "PrintPreview_Snapshot_Text" );
				// The text comes from the shared string resources; with no text, only the dark
				// overlay is drawn.
				if ( text != null && text.Length > 0 )
				{
					SizeF size = DrawUtility.MeasureString( 
						defaultDrawParams.Graphics, 
						text,
						defaultDrawParams.Font,
						this.overlayRect.Size );

					// The box gets 8 pixels of width padding and 4 of height padding. On each axis
					// it is centered in the overlay only if it is smaller there; for example, an
					// overlay 100 high and a box 24 high move it down 38.
					size.Height += 4;
					size.Width += 8;

					// if it's taller than the snapshot, dont bother to adjust it
					Rectangle textRect = this.overlayRect;

					if ( size.Height < textRect.Height )
					{
						textRect.Y += (textRect.Height - (int)size.Height ) / 2;
						textRect.Height = (int)size.Height;
					}

					if ( size.Width < textRect.Width )
					{
						textRect.X += ( textRect.Width - (int)size.Width ) / 2;
						textRect.Width = (int)size.Width;
					}

					// The text box is painted opaque black, and the white text is inset 3 pixels
					// right and 2 down.
					appearance.BackColor = Color.FromArgb( 255, 0, 0, 0 );
					defaultDrawParams.DrawBackColor( 
						ref appearance, 
						textRect, 
						Rectangle.Intersect( textRect, defaultDrawParams.InvalidRect ),
						this.Enabled, 
						null );					

					textRect.Offset( 3, 2 );

					DrawUtility.DrawString(
						defaultDrawParams.Graphics,
						text,
						defaultDrawParams.Font,
						Brushes.White,
						textRect );
				}
			}

			base.OnAfterDraw (ref defaultDrawParams);
		}

		/// <summary>
		/// Does nothing when no action is active; otherwise it resets every mouse-down field, the
		/// selection and the per-action data, repaints and stops the auto-scroll timer.
		/// </summary>
		private void OnPreviewMouseActionEnded()
		{
			if ( this.currentMouseAction == PreviewMouseAction.None )
				return;

			// reset all
			this.mouseSelectionRect = Rectangle.Empty;
			this.mouseDownZoom		= 0;
			this.mouseDownLocation	= Point.Empty;
			this.mouseDownScrollValueX = this.mouseDownScrollValueY = 0;
			this.currentMouseAction = Printing.PreviewMouseAction.None;
			this.maxScrollRange		= ScrollRange.Empty;
			this.snapshotInfo		= null;
			this.mouseDownPageNumber = -1;
			this.pageOffsetInfo		= null;

			this.Invalidate( false );

			this.StopTimer();
		}

		/// <summary>
		/// Any running timer is replaced, and the first tick comes after 500 ms.
		/// </summary>
		private void StartTimer()
		{
			this.StopTimer();

			this.timer = Utilities.CreateTimer();
			this.timer.Tick += new EventHandler(this.OnTimerTick);
			this.timer.Interval = InitialTimerInterval;
			this.timer.Start();
		}

		/// <summary>
		/// Scrolls one line toward each side the cursor is past, within maxScrollRange, then
		/// re-runs ProcessMouseMove so the selection follows the scrolled content; it does nothing
		/// if the control is gone or disposed.
		/// </summary>
		private void OnTimerTick( object sender, EventArgs e )
		{
			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null || control.IsDisposed )
				return;

			if ( this.timer.Interval == InitialTimerInterval )
				this.timer.Interval = ScrollTimerInterval;

			// Control.MousePosition is in screen coordinates, so it is converted to client
			// coordinates before it is compared with Rect.
			Point pt = control.PointToClient( Control.MousePosition );
			Rectangle rc = this.Rect;
			if ( pt.X < rc.Left )
				control.Metrics.ScrollHorizontal( ScrollBarAction.ButtonPrevLineClick, this.maxScrollRange );
			else if ( pt.X >= rc.Right )
				control.Metrics.ScrollHorizontal( ScrollBarAction.ButtonNextLineClick, this.maxScrollRange );

			if ( pt.Y < rc.Top )
				control.Metrics.ScrollVertical( ScrollBarAction.ButtonPrevLineClick, this.maxScrollRange );
			else if ( pt.Y >= rc.Bottom )
				control.Metrics.ScrollVertical( ScrollBarAction.ButtonNextLineClick, this.maxScrollRange );

			this.ProcessMouseMove( pt.X, pt.Y );
		}

		/// <summary>
		/// Does nothing when no timer exists, so it can be called repeatedly.
		/// </summary>
		private void StopTimer()
		{
			if ( this.timer == null )
				return;

			this.timer.Stop();
			this.timer.Tick -= new EventHandler(this.OnTimerTick);
			this.timer.Dispose();
			this.timer = null;
		}

		/// <summary>
		/// The auto-scroll timer is stopped before the element is disposed.
		/// </summary>
		protected override void OnDispose()
		{
			this.StopTimer();
			base.Dispose ();
		}

		/// <summary>
		/// Acts only while this element holds mouse capture; x and y are in control client
		/// coordinates.
		/// </summary>
		private void ProcessMouseMove( int x, int y )
		{
			ControlUIElementBase ctrlUI = this.ControlElement;
			if ( ctrlUI != null && ctrlUI.ElementWithMouseCapture == this )
			{
				UltraPrintPreviewControlBase control = ctrlUI.Control as UltraPrintPreviewControlBase;
				switch( this.currentMouseAction )
				{
					case PreviewMouseAction.Hand :
					{
						// Dragging moves the content with the mouse, so the scroll becomes the
						// mouse-down scroll plus the distance moved against the drag; for example,
						// a press at y 100 with scroll 50 and the cursor at y 70 give a scroll of
						// 80.
						int deltaX		= this.mouseDownLocation.X - x;
						int deltaY		= this.mouseDownLocation.Y - y;

						int scrollXValue = this.mouseDownScrollValueX + deltaX;
						int scrollYValue = this.mouseDownScrollValueY + deltaY;

						this.PreviewControl.Metrics.Scroll( scrollXValue, scrollYValue, true );
						break;
					}

					case PreviewMouseAction.DynamicZoom :
					{
						// Moving up zooms geometrically toward MaximumZoom and moving down toward
						// MinimumZoom, reaching the limit after a move as tall as the primary
						// screen. For example, zoom 1, maximum 4, a 1000-pixel screen and a move
						// up of 500 give 1 × 4^0.5 = 2.
						int deltaY = this.mouseDownLocation.Y - y;
						if ( deltaY == 0 )
							break;

						double newZoom;
						if ( deltaY > 0 )
							newZoom = this.mouseDownZoom * Math.Pow( control.MaximumZoom / this.mouseDownZoom, deltaY / (double)Screen.PrimaryScreen.Bounds.Height );
						else
							newZoom = this.mouseDownZoom * Math.Pow( control.MinimumZoom / this.mouseDownZoom, Math.Abs( deltaY ) / (double)Screen.PrimaryScreen.Bounds.Height );

						this.PreviewControl.Metrics.SetZoom( newZoom );
						// After the zoom changes, the view is scrolled using pageOffsetInfo to
						// reposition it for the new zoom.
						this.PreviewControl.Metrics.ScrollUsingPageOffsetInfo( this.pageOffsetInfo );

						// Manually update since some layouts are slow to repaint
						control.Update();
						break;
					}

					// For selection actions the auto-scroll timer stops inside the element, and
					// outside it one is started if none is running.
					case PreviewMouseAction.Snapshot :
					case PreviewMouseAction.ZoomIn :
					case PreviewMouseAction.ZoomOut :
					{
						// handle the timer
						if ( this.Rect.Contains( x, y ) )
							this.StopTimer();
						else if ( this.timer == null )
							this.StartTimer();

						// The anchor moves against any scrolling since mouse down, and the size
						// grows by that scroll plus the cursor move, so the selection stays fixed
						// to the content. For example, a press at (100,100), a scroll of 30 down
						// and the cursor at (150,120) give location (100,70) and size (50,50).
						Size deltaScroll		= new Size(
							control.Metrics.HorizontalScrollInfo.Value - this.mouseDownScrollValueX,
							control.Metrics.VerticalScrollInfo.Value - this.mouseDownScrollValueY );

						Size normalSize			= new Size(
							deltaScroll.Width + ( x - this.mouseDownLocation.X ),
							deltaScroll.Height + ( y - this.mouseDownLocation.Y ) );
	
						Point normalLocation	= new Point( this.mouseDownLocation.X - deltaScroll.Width, this.mouseDownLocation.Y - deltaScroll.Height );
						Rectangle normalRect	= new Rectangle( normalLocation, normalSize );
						
						// Zoom selections keep any negative width or height, while snapshot
						// selections are normalized and clipped to the largest area the snapshot
						// allows.
						if ( this.currentMouseAction != PreviewMouseAction.Snapshot )
						{
							this.mouseSelectionRect = normalRect;
						}
						else
						{
							Rectangle maxRect = control.Metrics.GetMaxSelectionRect( this.snapshotInfo );
							this.mouseSelectionRect = Rectangle.Intersect( Infragistics.Win.Misc.Utilities.Normalize( normalRect ), maxRect );
						}
						control.Invalidate();
						break;
					}
				}
			}
		}

		/// <summary>
		/// Shows the control's page area message over the whole element only when the message is
		/// non-empty, reusing the single text element.
		/// </summary>
		private void AddPageAreaMessageElement()
		{
			string message = this.PreviewControl.PageAreaMessage;
			if ( message != null && message.Length > 0 )
			{
				this.TextElement.Text = message;
				this.TextElement.Rect = this.Rect;

				this.ChildElements.Add( this.TextElement );
			}
		}
		#endregion Mouse
	}
}
