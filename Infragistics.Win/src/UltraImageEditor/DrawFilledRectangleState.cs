/*
 * Two rectangle tools driven by DrawShapeBase: a solid rectangle in the pressed button's colour,
 * and one outlined in that colour and filled inside with the other button's colour. The box spans
 * the press point and the current point with both corners included.
 */
using System;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawFilledRectangleState.
	/// </summary>
	internal class DrawFilledRectangleState : DrawShapeBase
	{
		public DrawFilledRectangleState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			owner.DrawFilledRectangleOnEditImage( this.drawingColor, new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 ) );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawFilledRectangle; }
		}
	}

	/// <summary>
	/// Summary description for DrawFilledRectangleWithOutlineState.
	/// </summary>
	internal class DrawFilledRectangleWithOutlineState : DrawShapeBase
	{
		public DrawFilledRectangleWithOutlineState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			// Dragging from (5,4) to (2,2) gives a box at (2,2) sized 4×3; the +1 keeps both end
			// pixels.
			System.Drawing.Rectangle r = new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 );

			// Draw the outline in primary color.
			owner.DrawRectangleOutlineOnEditImage( this.drawingColor, r );

			// Reduce the size of the rectangle to account for the outline already drawn.
			r.Inflate( -1, -1 );

			// After Inflate(-1,-1) that 4×3 box becomes 2×1 at (3,3), so the fill touches only the
			// interior and leaves the outline in place.
			owner.DrawFilledRectangleOnEditImage( this.drawingColor2, r );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawFilledRectangleWithOutline; }
		}
	}
}
