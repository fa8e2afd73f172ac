/*
 * Two ellipse tools driven by DrawShapeBase: one fills the box between the press point and the
 * current point with the pressed button's colour, the other fills it with the second colour and
 * then outlines it in the first. Both build the box with inclusive corners, so a plain click still
 * yields a 1×1 box.
 */
using System;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawFilledEllipseState.
	/// </summary>
	internal class DrawFilledEllipseState : DrawShapeBase
	{
		public DrawFilledEllipseState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			// A left press fills with the fore colour and a right press with the back colour, as
			// chosen in DrawShapeBase.MouseDown.
			owner.DrawFilledEllipseOnEditImage( this.drawingColor, new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 ) );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawFilledEllipse; }
		}
	}

	/// <summary>
	/// Summary description for DrawFilledEllipseWithOutlineState.
	/// </summary>
	internal class DrawFilledEllipseWithOutlineState : DrawShapeBase
	{
		public DrawFilledEllipseWithOutlineState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		/// <summary>
		/// The fill is drawn first so the outline painted afterwards lies on top of its edge
		/// pixels; drawingColor2 is the colour of the other mouse button.
		/// </summary>
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			// Fill in the secondary color.
			owner.DrawFilledEllipseOnEditImage( this.drawingColor2, new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 ), true );

			// Draw the outline in the primary color.
			owner.DrawEllipseOutlineOnEditImage( this.drawingColor, new System.Drawing.Rectangle(
				Math.Min( virtualPosition.X, this.mouseDownPosition.X ),
				Math.Min( virtualPosition.Y, this.mouseDownPosition.Y ),
				Math.Abs( virtualPosition.X - this.mouseDownPosition.X ) + 1,
				Math.Abs( virtualPosition.Y - this.mouseDownPosition.Y ) + 1 ) );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawFilledEllipseWithOutline; }
		}
	}
}
