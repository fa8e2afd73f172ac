/*
 * Draws an ellipse outline in the pressed button's colour, fitted to the box between the press
 * point and the current point.
 */
using System;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawEllipseOutlineState.
	/// </summary>
	internal class DrawEllipseOutlineState : DrawShapeBase
	{
		public DrawEllipseOutlineState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			// The +1 makes both corners inclusive: from (2,3) to (5,1) gives a box at (2,1) sized
			// 4×3.
			owner.DrawEllipseOutlineOnEditImage( this.drawingColor, new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 ) );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawEllipseOutline; }
		}
	}
}
