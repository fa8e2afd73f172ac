using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawAirbrushState.
	/// </summary>
	internal class DrawAirbrushState : EditStateBase
	{
		private int			drawingColor;
		private Cursor		airbrushCursor;
		private int			airbrushSize;

		public DrawAirbrushState( UltraImageEditor owner ) : base( owner )
		{
			Type type = typeof( UltraControlBase );
			Stream airbrushStream = type.Module.Assembly.GetManifestResourceStream( type, "UltraImageEditor.Cursors.Airbrush.cur" );
			this.airbrushCursor = new Cursor( airbrushStream );
			airbrushStream.Close();

			airbrushSize = 7;
		}

		public void Dispose()
		{
			airbrushCursor.Dispose();
		}

		/// <summary>
		/// Sprays random pixels inside an ellipse centred on the point. With size 7 the box starts
		/// 3 pixels left and up of the mouse, and about a quarter of eligible pixels are painted
		/// each call.
		/// </summary>
		private void DrawAirBrush( Point virtualPosition )
		{
			// A new Random per call is seeded from the clock, so calls close together can repeat
			// the same pattern.
			Random random = new Random();

			// Find all pixels that should be colored.
			Rectangle r = new Rectangle( virtualPosition.X - airbrushSize / 2, virtualPosition.Y - airbrushSize / 2, airbrushSize, airbrushSize );

			// Clipped to the image on the right and bottom here, and on the left and top in the
			// loop starts.
			int	xMax = Math.Min( owner.EditImage.GetLength(0), r.Right );
			int yMax = Math.Min( owner.EditImage.GetLength(1), r.Bottom );

			double a = Math.Pow( r.Width / 2.0, 2 );
			double b = Math.Pow( r.Height / 2.0, 2 );

			double xCenter = r.X + r.Width / 2.0;
			double yCenter = r.Y + r.Height / 2.0;

			double intensity = 1.0;

			for( int i = Math.Max( 0, r.Left ); i < xMax; i++ )
			{
				for( int j = Math.Max( 0, r.Top ); j < yMax; j++ )
				{
					// We will compute how many of the 4 corners of the pixel are in the circle.
					// The pixel may be drawn only if at least two are.
					int numCornersInCircle = 0;
					numCornersInCircle += ( ( Math.Pow( i - xCenter, 2 ) / a + Math.Pow ( j - yCenter, 2 ) / b ) < intensity ) ? 1 : 0;
					numCornersInCircle += ( ( Math.Pow( i - xCenter + 1.0, 2 ) / a + Math.Pow ( j - yCenter, 2 ) / b ) < intensity ) ? 1 : 0;
					numCornersInCircle += ( ( Math.Pow( i - xCenter, 2 ) / a + Math.Pow ( j - yCenter + 1.0, 2 ) / b ) < intensity ) ? 1 : 0;
					numCornersInCircle += ( ( Math.Pow( i - xCenter + 1.0, 2 ) / a + Math.Pow ( j - yCenter + 1.0, 2 ) / b ) < intensity ) ? 1 : 0;

					if( numCornersInCircle > 1 && random.Next( 100 ) <= 25 )
					{
						// With no button down this is a hover preview in the fore colour, which
						// the next reset erases.
						owner.EditImage[i,j] = ( Control.MouseButtons == MouseButtons.None ) ? owner.DrawingForeColor.ToArgb() : drawingColor;
					}
				}
			}

			this.RepaintVirtualRectangle( r, false );
		}

		public override void MouseDown( Point virtualPosition )
		{
			if( owner.IsMouseOverBlowUp )
			{
				if( Control.MouseButtons == MouseButtons.Left )
				{
					drawingColor = owner.DrawingForeColor.ToArgb();
				}
				else if( Control.MouseButtons == MouseButtons.Right )
				{
					drawingColor = owner.DrawingBackColor.ToArgb();
				}
				// If we were not cancelled yet and the mouse is down, stop drawing
				else if( Control.MouseButtons != MouseButtons.None )
				{
					this.isCancelled = true;
					return;
				}

				// Starts the stroke from the untouched image, wiping the hover preview.
				owner.ResetEditImage();
			}
		}

		public override void MouseMove( Point virtualPosition )
		{
			// If we are not cancelled and the mouse is not down, reset the array to what it was.
			if( !this.isCancelled && Control.MouseButtons == MouseButtons.None )
			{
				owner.ResetEditImage();
			}
		}

		public override bool Undo()
		{
			// Undo only applies while a stroke is being sprayed.
			if( !this.isCancelled && Control.MouseButtons != MouseButtons.None )
			{
				owner.ResetEditImage();
				isCancelled = true;
				return true;
			}

			return false;
		}

		public override void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition )
		{
			// We will fire an event if we draw something new while dragging.
			bool fireDIE = false;
			
			if( !isCancelled )
			{
				// Reset the erasure.
				if( Control.MouseButtons == MouseButtons.None )
				{
					// While hovering, the previous preview is wiped before the new one is drawn;
					// while dragging, paint accumulates.
					owner.ResetEditImage();
				}
		
				// If the mouse is down draw always.  Otherwise don't draw if we are outside the rectangle.
				if( Control.MouseButtons != MouseButtons.None || owner.IsMouseOverBlowUp )
				{
					this.DrawAirBrush( virtualPosition );

					// Fire event only if we are dragging
					fireDIE = Control.MouseButtons != MouseButtons.None;
				}
			}
			else
			{
                owner.ResetEditImage();
			}
			
			// Repaints around the old position, where the last spray or preview sits.
			this.RepaintVirtualRectangle( new Rectangle( oldVirtualPosition.X - airbrushSize / 2, oldVirtualPosition.Y - airbrushSize / 2, airbrushSize, airbrushSize ), false );
			
			if( fireDIE )
			{
				owner.FireDuringImageEdit();
			}
		}

		public override Cursor	Cursor
		{
			get{ return this.airbrushCursor; }
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawAirbrush; }
		}
	}
}
