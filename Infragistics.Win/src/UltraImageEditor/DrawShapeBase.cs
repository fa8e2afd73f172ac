using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawShapeBase.
	/// </summary>
	internal abstract class DrawShapeBase : EditStateBase
	{
		private bool shouldDrawShape;
		private bool	pixelsWereReversed;
		protected ImageEditColorType	drawingColor;
		protected ImageEditColorType	drawingColor2;
		
		private Point	oldVirtualPosition;

		protected abstract void DrawShape( Point virtualPosition );

		public DrawShapeBase( UltraImageEditor owner ) : base( owner )
		{
			this.shouldDrawShape = false;
			this.pixelsWereReversed = false;
		}
		
		public override void MouseDown( Point virtualPosition )
		{
			if( owner.IsMouseOverBlowUp )
			{
				this.mouseDownPosition = virtualPosition;

				if( Control.MouseButtons == MouseButtons.Left )
				{
					// The left button draws in the fore colour with the back colour as secondary;
					// the right button swaps them.
					this.drawingColor = ImageEditColorType.ForeColor;
					this.drawingColor2 = ImageEditColorType.BackColor;
				}
				else if( Control.MouseButtons == MouseButtons.Right )
				{
					this.drawingColor = ImageEditColorType.BackColor;
					this.drawingColor2 = ImageEditColorType.ForeColor;
				}
				else if( Control.MouseButtons != MouseButtons.None )
				{
					this.mouseDownPosition = Point.Empty;
					this.isCancelled = true;
					owner.ResetEditImage();
					owner.RepaintMagView();
					return;
				}

				this.shouldDrawShape = true;

				// Draw the shape at the mouse down point then repaint the best we can
				// This gives the user instant feedback for their click.
				this.DrawShape( virtualPosition );
				this.RepaintVirtualRectangle( new Rectangle( virtualPosition, new Size( 1, 1 ) ), false );

				this.owner.FireDuringImageEdit();
			}
		}

		public override void MouseMove( Point virtualPosition )
		{
			if( !this.isCancelled && this.shouldDrawShape )
			{
				// Each move redraws from the untouched image so the shape follows the mouse
				// instead of accumulating.
				owner.ResetEditImage();
				
				DrawShape( virtualPosition );

				// Repaint the whole rectangle of possible change (from the start to the mouse position
				// and from the start to the old mouse position).
				RepaintVirtualRectangle( Rectangle.FromLTRB( Math.Min( mouseDownPosition.X, virtualPosition.X ),
					Math.Min( mouseDownPosition.Y, virtualPosition.Y ), Math.Max( mouseDownPosition.X + 1, virtualPosition.X + 1 ),
					Math.Max( mouseDownPosition.Y + 1, virtualPosition.Y + 1 ) ), false );
				// The old rectangle is repainted too, so pixels left over from a larger previous
				// shape are cleared.
				RepaintVirtualRectangle( Rectangle.FromLTRB( Math.Min( mouseDownPosition.X, oldVirtualPosition.X ),
					Math.Min( mouseDownPosition.Y, oldVirtualPosition.Y ), Math.Max( mouseDownPosition.X + 1, oldVirtualPosition.X + 1 ),
					Math.Max( mouseDownPosition.Y + 1, oldVirtualPosition.Y + 1 ) ), false );
				
				this.owner.FireDuringImageEdit();
			}
		}

		public override void MouseUp( Point virtualPosition )
		{
			if( Control.MouseButtons == MouseButtons.None )
			{
				if( !this.isCancelled && this.shouldDrawShape )
				{
					owner.CommitChanges();
				}

				this.shouldDrawShape = false;
				this.isCancelled = false;
			}
		}
		
		/// <summary>
		/// Undo during a drag only discards the shape in progress; it returns false when there is
		/// nothing pending.
		/// </summary>
		public override bool Undo()
		{
			if( !this.isCancelled && this.shouldDrawShape )
			{
				owner.ResetEditImage();
				this.shouldDrawShape = false;
				isCancelled = true;
				return true;
			}
			
			return false;
		}

		public override void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition )
		{
			// Update our state
			this.oldVirtualPosition = virtualPosition;
			
			// If we are not cancelled and not drawing then show the pixel lines.
			if( !this.isCancelled && Control.MouseButtons == MouseButtons.None )
			{
				ReversePixelsInLine( oldVirtualPosition, virtualPosition );
				this.pixelsWereReversed = true;
			}
			// We are not drawing any more, but yet the array still has the mouse cross in it somewhere.  Reset the array and repaint.
			else if( this.pixelsWereReversed )
			{
				// Reset the flag.
				this.pixelsWereReversed = false;
				// Erases the last crosshair by repainting its column and row once the drag has
				// started or been cancelled.
				RepaintVirtualRectangle( Rectangle.FromLTRB( oldVirtualPosition.X, 0, oldVirtualPosition.X + 1,
					owner.EditImage.GetLength(1) ), false );
				RepaintVirtualRectangle( Rectangle.FromLTRB( 0, oldVirtualPosition.Y,
					owner.EditImage.GetLength(0), oldVirtualPosition.Y + 1 ), false );
			}
		}
	}
}
