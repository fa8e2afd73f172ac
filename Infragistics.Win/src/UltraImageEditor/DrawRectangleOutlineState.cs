using System;
using System.Drawing;

namespace Infragistics.Win.UltraImageEditor
{
	#region DrawRectangleOutlineState

    /// <summary>
    /// Draws an outline rectangle.
    /// </summary>
    internal class DrawRectangleOutlineState : DrawShapeBase
	{
		#region Constructor

        /// <summary>The DrawRectangleOutlineState</summary>
        /// <param name="owner"></param>
        public DrawRectangleOutlineState(UltraImageEditor owner) : base(owner)
		{
		}
		#endregion Constructor


		#region Methods

        /// <summary>Draws the class shape at the rectangle.</summary>
        /// <param name="virtualPosition"></param>
        protected override void DrawShape(Point virtualPosition)
		{
			// The corners are normalised so a drag in any direction works, and both end pixels are
			// inclusive: from (5,2) to (2,4) gives X 2, Y 2, width 4, height 3.
			owner.DrawRectangleOutlineOnEditImage(drawingColor, new Rectangle(
				Math.Min(virtualPosition.X, mouseDownPosition.X),
				Math.Min(virtualPosition.Y, mouseDownPosition.Y),
				Math.Abs(virtualPosition.X - mouseDownPosition.X) + 1,
				Math.Abs(virtualPosition.Y - mouseDownPosition.Y) + 1));
		}

		#endregion Methods


		#region Properties

        /// <summary>The enum value that represents this edit state.</summary>
        public override ImageEditMode EditMode
		{
			get
			{
				return ImageEditMode.DrawRectangleOutline;
			}
		}

		#endregion Properties
	}

	#endregion DrawRectangleOutlineState
}
