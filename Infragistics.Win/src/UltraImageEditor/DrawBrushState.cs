using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawBrushState.
	/// </summary>
	internal class DrawBrushState : EditStateBase
	{
		
		protected int		brushSize;
		protected BrushType	brushType;

		public DrawBrushState( UltraImageEditor owner ) : base( owner )
		{
			this.brushSize = 5;
			this.brushType = BrushType.Circle;
		}
		
		/// <summary>
		/// Any button other than left or right maps to None.
		/// </summary>
		protected virtual ImageEditColorType GetColorType( MouseButtons button )
		{
			// If left button is down use fore color.
			if( button == MouseButtons.Left )
			{
				return ImageEditColorType.ForeColor;
			}
			// If right button is down use back color
			else if( button == MouseButtons.Right )
			{
				return ImageEditColorType.BackColor;
			}

			return ImageEditColorType.None;
		}

		public override bool Undo()
		{
			if( !this.isCancelled && Control.MouseButtons != MouseButtons.None )
			{
				owner.ResetEditImage();
				owner.DarkRect = Rectangle.Empty;
				isCancelled = true;
				return true;
			}

			return false;
		}

		public override void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition )
		{
			if( !this.isCancelled )
			{
				// We will fire an event if we draw something new while dragging.
				bool fireDIE = false;
			
				// Default to the color of the left mouse button even if not pressed yet.
				MouseButtons mouseButton = MouseButtons.Left;

				// Reset the erasure.
				if( Control.MouseButtons == MouseButtons.None )
				{
					owner.ResetEditImage();
				}
				else
				{
					mouseButton = Control.MouseButtons;
				}

				// Clears the square highlight; only a square brush sets it again below.
				owner.DarkRect = Rectangle.Empty;
		
				// If the mouse is down draw always.  Otherwise don't draw if we are outside the rectangle.
				if( owner.IsMouseOverBlowUp || Control.MouseButtons != MouseButtons.None )
				{
					fireDIE = Control.MouseButtons != MouseButtons.None;
				
					// The brush box is centred on the mouse: size 5 starts 2 pixels left and up.
					owner.DrawBrushOnEditImage( GetColorType( mouseButton ), brushType, new Point( virtualPosition.X - brushSize / 2, virtualPosition.Y - brushSize / 2 ), brushSize );

					// Highlight area under mouse.
					if( this.brushType == BrushType.Square )
					{
						owner.DarkRect = new Rectangle( virtualPosition.X - brushSize / 2, virtualPosition.Y - brushSize / 2, brushSize, brushSize );
					}
				}

				// The padded repaint of both new and old boxes erases the previous brush outline.
				this.RepaintVirtualRectangle( new Rectangle( virtualPosition.X - brushSize / 2, virtualPosition.Y - brushSize / 2, brushSize, brushSize ), true );
				this.RepaintVirtualRectangle( new Rectangle( oldVirtualPosition.X - brushSize / 2, oldVirtualPosition.Y - brushSize / 2, brushSize, brushSize ), true );
			
				if( fireDIE )
				{
					owner.FireDuringImageEdit();
				}
			}
		}

		public int BrushSize
		{
			get{ return this.brushSize; }
			set{ this.brushSize = value; }
		}

		public BrushType BrushType
		{
			get{ return brushType; }
			set{ brushType = value; }
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawBrush; }
		}
	}
}
