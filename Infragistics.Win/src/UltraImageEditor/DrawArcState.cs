using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawArcState.
	/// </summary>
	internal class DrawArcState : EditStateBase
	{
		/// <summary>
		/// An arc takes three releases: the end point, the first control point and the second
		/// control point, with a commit after the last.
		/// </summary>
		private enum ArcStage
		{
			NotStarted,
			DrawLine,
			PickBezierPoint1,
			PickBezierPoint2
		}

		private ImageEditColorType drawingColor;
		private ArcStage		currentStage;
		private Point			arcEndPoint;
		private Point			bezierControlPointOne;

		public DrawArcState( UltraImageEditor owner ) : base( owner )
		{
			this.currentStage = ArcStage.NotStarted;
		}

		private void DrawArc( Point currentMousePosition )
		{
			if( this.currentStage != ArcStage.NotStarted )
			{
				owner.ResetEditImage();

				// Refresh the drawing color if this is the start.
				if( this.currentStage == ArcStage.DrawLine )
				{
					if( Control.MouseButtons == MouseButtons.Left )
					{
						this.drawingColor = ImageEditColorType.ForeColor;
					}
					else if( Control.MouseButtons == MouseButtons.Right )
					{
						this.drawingColor = ImageEditColorType.BackColor;
					}
				}
				else
				{
					// After the line stage the same button must keep being used; switching buttons
					// cancels the arc.
					if( Control.MouseButtons == MouseButtons.Left && this.drawingColor != ImageEditColorType.ForeColor )
					{
						this.isCancelled = true;
						return;
					}

					if( Control.MouseButtons == MouseButtons.Right && this.drawingColor != ImageEditColorType.BackColor )
					{
						this.isCancelled = true;
						return;
					}
				}

				if( this.currentStage == ArcStage.DrawLine )
				{
					if( this.mouseDownPosition == currentMousePosition )
					{
						// A single click paints one pixel in the colour of the button that was used.
						owner.EditImage[currentMousePosition.X, currentMousePosition.Y] = ( this.drawingColor == ImageEditColorType.BackColor ? owner.DrawingBackColor : owner.DrawingForeColor ).ToArgb();
					}
					else
					{
						owner.DrawLineOnEditImage( this.drawingColor, this.mouseDownPosition, currentMousePosition );
					}
				}
				// Bezier editing
				else if( this.currentStage == ArcStage.PickBezierPoint1 )
				{
					// Use current mouse position for the second control point for an arc with one point.
					owner.DrawBezierOnEditImage( this.drawingColor,this.mouseDownPosition, currentMousePosition, currentMousePosition, this.arcEndPoint );
				}
				else
				{
					// Set the second control point to bezierControlPointOne for an arc with 2 points.
					owner.DrawBezierOnEditImage( this.drawingColor, this.mouseDownPosition, this.bezierControlPointOne, currentMousePosition, this.arcEndPoint );
				}

				owner.RepaintMagView();
				owner.FireDuringImageEdit();
			}
		}

		protected override void EscapeKeyPressed()
		{
			this.isCancelled = true;
			owner.ResetEditImage();
			owner.RepaintMagView();
			owner.FireDuringImageEdit();

			// Escape drops the whole arc, not just the current step.
			this.currentStage = ArcStage.NotStarted;
		}
		
		public bool IsDrawing()
		{
			return this.currentStage != ArcStage.NotStarted;
		}

		public override void MouseDown( Point virtualPosition )
		{
			if( !this.isCancelled && owner.IsMouseOverBlowUp )
			{
				// If we are not drawing then start drawing
				if( this.currentStage == ArcStage.NotStarted )
				{
					this.mouseDownPosition = virtualPosition;
					this.currentStage = ArcStage.DrawLine;
				}
				// We want to draw no matter what the stage
				this.DrawArc( virtualPosition );
			}
		}

		public override void MouseMove( Point virtualPosition )
		{
			if( !this.isCancelled )
			{
				this.DrawArc( virtualPosition );
			}
		}

		public override void MouseUp( Point virtualPosition )
		{
			if( !this.isCancelled )
			{
				switch( this.currentStage )
				{
					case ArcStage.DrawLine:
						// Capture mouse
						owner.Capture = true;
						arcEndPoint = virtualPosition;
						currentStage = ArcStage.PickBezierPoint1;
						break;
					case ArcStage.PickBezierPoint1:
						// Capture mouse
						owner.Capture = true;
						bezierControlPointOne = virtualPosition;
						currentStage = ArcStage.PickBezierPoint2;
						break;
					case ArcStage.PickBezierPoint2:
						// Finish arcing
						mouseDownPosition = arcEndPoint = bezierControlPointOne = Point.Empty;
						currentStage = ArcStage.NotStarted;
						owner.CommitChanges();
						break;
				}
			}

			// The cancel flag is cleared on every release, so a cancelled arc allows a fresh start
			// on the next press.
			this.isCancelled = false;
		}
		
		public void Reset()
		{
			this.currentStage = ArcStage.NotStarted;
		}

		public override bool Undo()
		{
			// If we are drawing
			if( this.currentStage != ArcStage.NotStarted )
			{
				owner.ResetEditImage();
				this.currentStage = ArcStage.NotStarted;
				return true;
			}

			return false;
		}

		public override void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition )
		{
			// Show the mouse cursor
			if( this.currentStage == ArcStage.NotStarted )
			{
				ReversePixelsInLine( oldVirtualPosition, virtualPosition );
			}
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawArc; }
		}
	}
}
