using System;
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Shared;
using System.Windows.Forms;
using System.Security.Permissions;

namespace Infragistics.Win.Printing
{
	#region PreviewPageViewBoxUIElement Class

	/// <summary>
	/// The UI element for the 'view box' in a <see cref="UltraPrintPreviewThumbnail"/> control
	/// </summary> 
	public partial class PreviewPageViewBoxUIElement : AdjustableUIElement
	{
		/// <summary>
		/// Snapshot taken when a drag starts. The scroll values are compared on mouse up to decide
		/// whether the move goes into view history.
		/// </summary>
		Point mouseDownLocation;
		int mouseDownScrollValueX;
		int mouseDownScrollValueY;
		Rectangle mouseDownInsideBorderRect;
		Point lastMousePoint;
		ScrollRange mouseDownPreviewScrollRange;
		/// <summary>
		/// While true, the closed-hand cursor is shown, Escape cannot release capture, and mouse up
		/// or capture loss ends the reposition.
		/// </summary>
		bool viewBeingRepositioned = false;

		/// <summary>
		/// Creates a new instance of PreviewPageViewBoxUIElement
		/// </summary> 
		public PreviewPageViewBoxUIElement( PreviewPageUIElement parent )
			: base( parent, true, true )
		{
		}

		#region PreviewControl

		private UltraPrintPreviewControlBase PreviewControl
		{
			get
			{
				return this.Control as UltraPrintPreviewControlBase;
			}
		}

		#endregion PreviewControl

		#region Page

		private UltraPreviewPageInfo Page
		{
			get
			{
				// The parent is always a PreviewPageUIElement (see the constructor), so the direct
				// cast cannot fail for elements built here.
				return ( (PreviewPageUIElement)this.Parent ).Page;
			}
		}

		#endregion // Page

		#region BorderStyle


		/// <summary>
		/// Throws a <see cref="NotSupportedException" />.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			// The border is fixed at Solid. RectInsideBorders and DrawBorders assume it, which is
			// why the setter refuses changes.
			get
			{
				return UIElementBorderStyle.Solid;
			}
			set
			{
				throw new NotSupportedException();
			}
		}

		#endregion // BorderStyle

		#region InitAppearance

		/// <summary>
		/// Called when the <see cref="UIElement.Appearance"/> is resolved.
		/// </summary>
		/// <param name="appearance"></param>
		/// <param name="requestedProps"></param>
		protected override void InitAppearance( ref Infragistics.Win.AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			UltraPrintPreviewThumbnail thumbnail = this.PreviewControl as UltraPrintPreviewThumbnail;
			if ( thumbnail != null )
				thumbnail.ResolveViewBoxAppearance( ref appearance, ref requestedProps );

			if ( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.Cursor ) )
			{
				if ( viewBeingRepositioned )
				{
					appearance.Cursor = PreviewControl.GetCursor( CursorType.HandClosed );
				}
				else
				{
					// Only show the open hand pointer if the user can actually drag the view box
					ViewBoxDragMode dragMode = thumbnail == null ? ViewBoxDragMode.None : thumbnail.ViewBoxDragModeResolved;
					// With RestrictWithinPage the box can move only if it does not cover the whole
					// page. If the page interior lies entirely inside the box, the intersection
					// equals the page interior and no open hand is shown.
					if ( dragMode == ViewBoxDragMode.Free
					  || ( dragMode == ViewBoxDragMode.RestrictWithinPage && Rectangle.Intersect( this.RectInsideBorders, this.Parent.RectInsideBorders ) != this.Parent.RectInsideBorders )
						)
					{
						appearance.Cursor = PreviewControl.GetCursor( CursorType.HandOpen );
					}
				}

				// If we set the cursor, remove it from the requested properties
				if ( appearance.Cursor != null )
					requestedProps &= ~AppearancePropFlags.Cursor;
			}

			// Base runs last so it only fills properties the thumbnail appearance and cursor logic
			// left unresolved.
			base.InitAppearance( ref appearance, ref requestedProps );
		}

		#endregion // InitAppearance

		#region RectInsideBorders

		/// <summary>
		/// Returns a rectangle inside the UIElement that is inside the borders.
		/// </summary>
		public override Rectangle RectInsideBorders
		{
			get
			{
				Rectangle r = this.Rect;
				// A two-pixel inset matches the two border lines: the base border at the outer
				// edge and a second one drawn one pixel in. For example, a 100x80 rect at (10,10)
				// gives 96x76 at (12,12).
				r.Inflate( -2, -2 );
				return r;
			}
		}

		#endregion // RectInsideBorders
		
		#region DrawBorders

		/// <summary>
		/// Draws the borders for the specified UIElements
		/// based on the specification in the UIElementDrawParams.
		/// </summary>
		/// <param name="drawParams"></param>
		protected override void DrawBorders( ref UIElementDrawParams drawParams )
		{
			base.DrawBorders( ref drawParams );

			// A second border one pixel inside the first makes the view box outline two pixels
			// thick.
			drawParams.DrawBorders( this.BorderStyle, this.BorderSides, Rectangle.Inflate( this.Rect, -1, -1 ) );
		}		

		#endregion // DrawBorders

		#region SupportsLeftRightAdjustmentsFromLeftBorder

		/// <summary>
		/// Returns true if left and right resizing is available when the
		/// mouse is close to the left border of the element.
		/// </summary>
		protected override bool SupportsLeftRightAdjustmentsFromLeftBorder
		{
			get
			{
				return true;
			}
		}

		#endregion // SupportsLeftRightAdjustmentsFromLeftBorder

		#region SupportsUpDownAdjustmentsFromTopBorder

		/// <summary>
		/// Returns true if up and down resizing is available when the
		/// mouse is close to the top border of the element.
		/// </summary>
		protected override bool SupportsUpDownAdjustmentsFromTopBorder
		{
			get
			{
				return true;
			}
		}

		#endregion // SupportsUpDownAdjustmentsFromTopBorder

		#region DrawAdjustmentBarWhileSizing

		/// <summary>
		/// Returns True if the border is allowing adjustments, and we are in the process
		/// of adjusting, and we should draw the adjustment bar.
		/// </summary>
		protected override bool DrawAdjustmentBarWhileSizing
		{
			get
			{
				return false;
			}
		}

		#endregion // DrawAdjustmentBarWhileSizing

		#region Adjustable

		/// <summary>
		/// Returns true if the UIElements are adjustable
		/// </summary>
		public override bool Adjustable
		{
			get
			{
				return false;
			}
		}

		#endregion // Adjustable

		#region OnMouseDown

		/// <summary>
		/// Called when a left mouse button click is in this element (and not captured by a child). If adjustableArea is true, the mouse down is in the area to start resizing this element.
		/// </summary>
		/// <param name="e"></param>
		/// <param name="adjustableArea">true if the mouse down was in the adjustable area, false otherwise.</param>
		/// <param name="captureMouseForElement"></param>
		/// <returns>True if the mouse down was processed and no other action should be taken.</returns>
		protected override bool OnMouseDown( MouseEventArgs e, bool adjustableArea, ref UIElement captureMouseForElement )
		{
			// InternalProcessMouseDown gets the first chance at the click. Base adjustment
			// handling runs only if it returns false.
			if ( this.InternalProcessMouseDown( e, adjustableArea, ref captureMouseForElement ) == true )
				return true;

			return base.OnMouseDown( e, adjustableArea, ref captureMouseForElement );
		}

		#endregion // OnMouseDown

		#region OnMouseUp

		/// <summary>
		/// Called when the mouse button is released.
		/// </summary>
		/// <param name="e"></param>
		/// <returns></returns>
		protected override bool OnMouseUp( MouseEventArgs e )
		{
			if ( this.viewBeingRepositioned )
			{
				// The history entry is added only when the drag actually changed a scroll
				// position, so a click without movement adds nothing.
				UltraPrintPreviewThumbnail thumbnail = this.ControlElement.Control as UltraPrintPreviewThumbnail;

				// Added back scroll positions to metrics history
				if ( thumbnail != null && thumbnail.PreviewControl != null )
					if ( this.mouseDownScrollValueX != thumbnail.PreviewControl.Metrics.HorizontalScrollInfo.Value ||
						this.mouseDownScrollValueY != thumbnail.PreviewControl.Metrics.VerticalScrollInfo.Value )
						thumbnail.PreviewControl.Metrics.AddToViewHistory();

				// This runs before OnRepositionEnded so the thumbnail scrolls to the current page
				// while the drag state is still set.
				if ( thumbnail != null )
					thumbnail.EnsureCurrentPreviewPageIsInView();

				this.OnRepositionEnded();
			}

			return base.OnMouseUp( e );
		}

		#endregion // OnMouseUp

		#region OnCaptureAborted

		/// <summary>
		/// Invoked when the capture on this element aborted.
		/// </summary>
		protected override void OnCaptureAborted()
		{
			if ( this.viewBeingRepositioned )
				this.OnRepositionEnded();

			base.OnCaptureAborted();
		}

		#endregion // OnCaptureAborted

		#region CancelCaptureOnEscape

		/// <summary>
		/// Returns a boolean indicating whether the element allows for the capture to be released when
		/// escape is pressed.
		/// </summary>
		public override bool CancelCaptureOnEscape
		{
			get
			{
				// During a drag, Escape must not drop capture, so the drag can end only through
				// mouse up or a capture abort.
				if ( viewBeingRepositioned )
					return false;

				return true;
			}
		}

		#endregion // CancelCaptureOnEscape
	}

	#endregion // PreviewPageViewBoxUIElement Class
}
