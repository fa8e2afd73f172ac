/*
 * Draws a straight line in the pressed button's colour from the press point to the current mouse
 * point; DrawShapeBase resets and redraws it on each move.
 */
namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for DrawLineState.
	/// </summary>
	internal class DrawLineState : DrawShapeBase
	{
		public DrawLineState( UltraImageEditor owner ) : base( owner )
		{
		}
		
		protected override void DrawShape( System.Drawing.Point virtualPosition )
		{
			owner.DrawLineOnEditImage( this.drawingColor, this.mouseDownPosition, virtualPosition );
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.DrawLine; }
		}
	}
}
