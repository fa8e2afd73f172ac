using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	#region DrawPointState

    /// <summary>
    /// Draws A Point.
    /// </summary>
    internal class DrawPointState : EditStateBase
	{
		/// <summary>
		/// The pencil cursor.
		/// </summary>
		private Cursor pencilCursor;

		#region Constructor

        /// <summary>
        /// The DrawPointState
        /// </summary>
        /// <param name="owner"></param>
        public DrawPointState(UltraImageEditor owner) : base(owner)
		{
			// The cursor is read from the manifest resources of the assembly that defines
			// UltraControlBase, scoped by that type's namespace.
			System.Type type = typeof(UltraControlBase);
			System.IO.Stream stream = type.Module.Assembly.GetManifestResourceStream(type,
				"UltraImageEditor.Cursors.Pencil.cur");
			// The stream is closed straight after the Cursor is built, so the cursor must not need
			// it afterwards.
			pencilCursor = new Cursor(stream);
			stream.Close();
		}

		#endregion Constructor

		#region Methods

		public void Dispose()
		{
			pencilCursor.Dispose();
		}

		public override void MouseDown(Point virtualPosition)
		{
			// After a cancel, further moves with the button still held draw nothing until the
			// state is reset elsewhere.
			if (!isCancelled && owner.IsMouseOverBlowUp)
			{
				if (Control.MouseButtons == MouseButtons.Left)
				{
					// Assign foreground color to pixel.
					this.owner.EditImage[virtualPosition.X, virtualPosition.Y] = this.owner.DrawingForeColor.ToArgb();
				}
				else if (Control.MouseButtons == MouseButtons.Right)
				{					
					// Assign background color to pixel.
					this.owner.EditImage[virtualPosition.X, virtualPosition.Y] = this.owner.DrawingBackColor.ToArgb(); 					
				}
				else
				{
					// No button or more than one button pressed, cancel painting
					if (Control.MouseButtons != MouseButtons.None)
					{
						// A chord of buttons discards the whole stroke by restoring the edit
						// image, not just the current pixel.
						isCancelled = true;
						this.owner.ResetEditImage();
						this.owner.RepaintMagView();
						this.owner.FireDuringImageEdit();

						return;
					}

					// No button pressed, no point drawing
					return;
				}

				// The repaint rectangle is one virtual pixel: right and bottom are exclusive, so
				// X+1 and Y+1 cover just that pixel.
				RepaintVirtualRectangle(
					Rectangle.FromLTRB(
						virtualPosition.X,
						virtualPosition.Y,
						virtualPosition.X + 1,
						virtualPosition.Y + 1),
					false);

				this.owner.FireDuringImageEdit();
			}
		}

		public override void MouseMove(Point virtualPosition)
		{
			// Dragging paints the same way as pressing, so every move event sets the pixel under
			// the mouse.
			MouseDown(virtualPosition);
		}


		public override bool Undo()
		{
			// Undo only acts during a stroke; with no button down it returns false so the owner
			// can handle it.
			if (!isCancelled && Control.MouseButtons != MouseButtons.None)
			{
				this.owner.ResetEditImage();
				isCancelled = true;

				return true;
			}

			return false;
		}

		#endregion Methods
		
		#region Properties

        /// <summary>The cursor at this edit state.</summary>
		public override Cursor Cursor
		{
			get
			{
				if (!owner.IsMouseOverBlowUp)
					return Cursors.Arrow;
				return pencilCursor;
			}
		}


        /// <summary>The class edit state mode.</summary>
        public override ImageEditMode EditMode
		{
			get
			{
				return ImageEditMode.DrawPoint;
			}
		}

		#endregion Properties
	}

	#endregion DrawPointState
}
