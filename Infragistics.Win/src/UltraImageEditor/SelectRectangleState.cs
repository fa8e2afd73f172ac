using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	#region SelectRectangleState

    /// <summary>
    /// This is the state to allow the selection of a rectangle.
    /// </summary>
    internal class SelectRectangleState : EditStateBase
	{
        /// <summary>Position type enum holder.</summary>
        internal enum PositionType
        {
            /// <summary>
            /// New
            /// </summary>
            NewSelect,
            /// <summary>
            /// Move
            /// </summary>
            Move,
            /// <summary>
            /// SizeNSTop
            /// </summary>
            SizeNSTop,
            /// <summary>
            /// SizeNSBottom
            /// </summary>
            SizeNSBottom,
            /// <summary>
            /// SizeWELeft
            /// </summary>
            SizeWELeft,
            /// <summary>
            /// SizeWERight
            /// </summary>
            SizeWERight,
            /// <summary>
            /// SizeNWSETopLeft
            /// </summary>
            SizeNWSETopLeft,
            /// <summary>
            /// SizeNWSEBottomRight
            /// </summary>
            SizeNWSEBottomRight,
            /// <summary>
            /// SizeNESWTopRight
            /// </summary>
            SizeNESWTopRight,
            /// <summary>
            /// SizeNESWBottomLeft
            /// </summary>
            SizeNESWBottomLeft,
        }

		#region Member Variables

		/// <summary>
		/// A copy of the original working image.
		/// </summary>
		protected int[,]				originalWorkingImage;

		/// <summary>
		/// A copy of the working image.
		/// </summary>
		protected int[,]				workingImage;
		
		/// <summary>
		/// The copy of the selection on the original image.
		/// </summary>
		/// <remarks>
		/// This is a copy and not a direct reference.</remarks>
		protected int[,]				copyImage;
		
		
		/// <summary>
		/// A copy of the original copy image.
		/// </summary>
		protected int[,]				originalCopyImage;
		

		/// <summary>
		/// A copy of the original selection rectangle.
		/// </summary>
		protected Rectangle				originalSelectRect;
		
		/// <summary>
		/// The selection rectangle.
		/// </summary>
		protected Rectangle				selectRect;
		
		/// <summary>
		/// The cursor used at this edit state.
		/// </summary>
		private Cursor					currentCursor;
		
		/// <summary>
		/// A switch to indicate the move or resize type.
		/// </summary>
		private UltraImageEditor.ResizeType	resizeType;
		
		/// <summary>
		/// A switch to indicate if the state is shifting the image.
		/// </summary>
		private bool					isShifting;		


		/// <summary>The edit mode of this state.</summary>
		protected SelectionMode			mode;

		#endregion Member Variables

		#region Constructor

        /// <summary>
        /// The SelectRectangleState
        /// </summary>
        /// <param name="owner"></param>
        public SelectRectangleState(UltraImageEditor owner) : base(owner)
		{
			isShifting = false;
			mode = SelectionMode.NoSelection;
			currentCursor = Cursors.Arrow;
		}

		#endregion Constructor

		#region Enum

        /// <summary>
        /// Describes the modes of this edit state.
        /// </summary>
        protected enum SelectionMode
        {
            /// <summary>
            /// No selection exists.
            /// </summary>
            NoSelection,
            /// <summary>
            /// The selection is being dragged with the mouse.
            /// </summary>
            DraggingSelection,
            /// <summary>
            /// The selection exists.
            /// </summary>
            Selection,
            /// <summary>
            /// The selection is being moved with the mouse.
            /// </summary>
            MoveSelection,
            /// <summary>
            /// The selection is being resized with the mouse.
            /// </summary>
            ResizeSelection
        }

		#endregion Enum

		#region Methods

        /// <summary>Called after an EditInfo has been applied to the image edit control.</summary>
        /// <param name="ei"></param>
        public override void AfterEditInfoApplied(EditInfo ei)
		{
			SRSEditInfo srsei = ei.AdditionInfo as SRSEditInfo;

			if (srsei != null)
			{
				// Original and current fields share the same arrays here, so later in-place edits
				// to copyImage also change originalCopyImage until CommitChanges or a
				// reassignment.
				this.originalCopyImage = this.copyImage = srsei.CopyImage;
				this.originalWorkingImage = this.workingImage = srsei.WorkingImage;

				this.originalSelectRect = this.selectRect = srsei.SelectRect;

				if (this.selectRect != Rectangle.Empty)
				{
					this.mode = SelectionMode.Selection;
				}
				else
				{
					this.mode = SelectionMode.NoSelection;
				}
			}
		}


        /// <summary>Called before an EditInfo has been applied to the image edit control.</summary>
        public override void BeforeEditInfoApplied()
		{
			// This snapshots the current state so PopulateEditInfo records it as the state to
			// return to.
			this.originalCopyImage = this.copyImage;
			this.originalWorkingImage = this.workingImage;
			this.originalSelectRect = this.selectRect;
		}


        /// <summary>The escape key pressed event handler.</summary>
        protected override void EscapeKeyPressed()
        {
            // If a mouse button is pressed
            if (Control.MouseButtons != MouseButtons.None)
            {
                // if currently dragging a selection
                if (this.mode == SelectionMode.DraggingSelection)
                {
                    // Reset the selection
                    this.ResetSelection(false);
                }
                else
                {
                    // restore original copy, original rect.
                    this.copyImage = this.originalCopyImage;
                    this.workingImage = this.originalWorkingImage;
                    // Restores the pre-drag rect and copy and redraws them over workingImage.
                    this.selectRect = this.originalSelectRect;
                    this.DrawCopyOnEditImage();
                    this.mode = SelectionMode.Selection;
                    this.owner.DarkRect = Rectangle.Empty;

                }
                // This makes the coming MouseUp skip its commit, and that MouseUp clears the flag
                // again.
                this.isCancelled = true;
                owner.RepaintMagView();
            }
            else
            {
                // With no button down, Escape drops the selection and commits, leaving the
                // floating copy where it is.
                this.ResetSelection();
            }
        }


        /// <summary>The key down event handler.</summary>
        /// <param name="e"></param>
        public override void KeyDown(KeyEventArgs e)
		{
			Keys key = e.KeyData;

			switch (key)
			{
				case Keys.Delete:
					this.DeleteSelection();
					break;

				default:
					base.KeyDown(e);
					break;
			}
		}


        /// <summary>The key up event handler.</summary>
        /// <param name="e"></param>
        public override void KeyUp(System.Windows.Forms.KeyEventArgs e)
		{
			// Shift moves made with waitForKeyUp are committed here as one step when a key is
			// released.
			if (this.isShifting)
			{
				this.isShifting = false;
				this.CommitChanges();
			}
		}

        /// <summary>The mouse down event handler.</summary>
        /// <param name="virtualPosition"></param>
        public override void MouseDown(Point virtualPosition)
		{
			this.mouseDownPosition = virtualPosition;

			if (this.mode == SelectionMode.Selection)
			{
				PositionType positionType;
				
				// Get the current mouse position
				Point mouse = owner.PointToClient(Control.MousePosition);

				// Get the type of position on the select rect resizable area.
				positionType = GetPositionType(mouse);

				// Outside the selection
				if (positionType == PositionType.NewSelect)
				{
					// Clicking outside discards the selection without committing; the new drag
					// then starts from this mouse-down position.
					this.ResetSelection(false);
				}
				else if (positionType == PositionType.Move)
				{
					// On the rect, go into move mode.
					this.mode = SelectionMode.MoveSelection;
					// DarkRect marks where the selection was while it is moved.
					this.owner.DarkRect = this.selectRect;

					// Allow for shift if shift, was pressed on mouse down.
					if ((Control.ModifierKeys & Keys.Shift) != 0)
					{
						// With Shift held, the background is re-captured from the current image,
						// so the pixels under the selection stay behind as a stamped copy.
						this.workingImage = (int[,])owner.EditImage.Clone();
					}
				}
				else
				{
					this.mode = SelectionMode.ResizeSelection;

					switch (positionType)
					{
						case PositionType.SizeNESWBottomLeft:
							this.resizeType = UltraImageEditor.ResizeType.BottomLeftCorner;
							break;
						case PositionType.SizeNESWTopRight:
							this.resizeType = UltraImageEditor.ResizeType.TopRightCorner;
							break;
						case PositionType.SizeNSBottom:
							this.resizeType = UltraImageEditor.ResizeType.BottomCenter;
							break;
						case PositionType.SizeNSTop:
							this.resizeType = UltraImageEditor.ResizeType.TopCenter;
							break;
						case PositionType.SizeNWSEBottomRight:
							this.resizeType = UltraImageEditor.ResizeType.BottomRightCorner;
							break;
						case PositionType.SizeNWSETopLeft:
							this.resizeType = UltraImageEditor.ResizeType.TopLeftCorner;
							break;
						case PositionType.SizeWELeft:
							this.resizeType = UltraImageEditor.ResizeType.LeftCenter;
							break;
						case PositionType.SizeWERight:
							this.resizeType = UltraImageEditor.ResizeType.RightCenter;
							break;
					}
					// Allow for shift if shift, was pressed on mouse down.
					if ((Control.ModifierKeys & Keys.Shift) != 0)
					{
						this.workingImage = (int[,])owner.EditImage.Clone();
					}
				}
			}
		}



        /// <summary>The mouse up event handler.</summary>
        /// <param name="virtualPosition"></param>
        public override void MouseUp(Point virtualPosition)
		{
			// A MouseUp ending a cancelled gesture only clears isCancelled, so the next gesture
			// starts fresh.
			if (!isCancelled && Control.MouseButtons == MouseButtons.None)
			{
				// Finish dragging
				if (this.mode == SelectionMode.MoveSelection)
				{
					this.mode = SelectionMode.Selection;

					// Finish dragging
					selectRect.Offset(
						virtualPosition.X - mouseDownPosition.X,
						virtualPosition.Y - mouseDownPosition.Y);

					// Bounds of the whole image, used to tell whether the moved rect still touches
					// it.
					Rectangle allEditImage = new Rectangle(new Point(0,0),new Size(owner.EditImage.GetLength(0),owner.EditImage.GetLength(1)));

					// If the selection was moved totally away, undo the selection.
					if (!allEditImage.IntersectsWith(selectRect))
					{
						ResetSelection();
					}
					// Runs after ResetSelection as well; by then originalSelectRect already equals
					// the empty rect, so no second commit follows.
					this.CommitChangesIfSelectionMoved();
					this.owner.DarkRect = Rectangle.Empty;
				}
				else if (this.mode == SelectionMode.ResizeSelection)
				{
					this.mode = SelectionMode.Selection;

					// Stretch the copyImage to the new size
					this.copyImage = this.StretchImage(this.selectRect.Size, this.copyImage);
					this.CommitChangesIfSelectionMoved();
				}

				else if (this.mode == SelectionMode.DraggingSelection)
				{
					// Only valid if mouse started inside.
					if (mouseDownPosition.X >= 0 &&
						mouseDownPosition.X < owner.EditImage.GetLength(0) &&
						mouseDownPosition.Y >= 0 &&
						mouseDownPosition.Y < owner.EditImage.GetLength(1))
					{
						if (this.selectRect != Rectangle.Empty)
						{
							this.mode = SelectionMode.Selection;

							// Snapshot the image before clearing, so the selected pixels stay
							// visible in EditImage while workingImage holds the cleared
							// background.
							this.workingImage = (int[,])owner.EditImage.Clone();

							this.copyImage = GetImagePortion(this.selectRect);

							// Clear the selected area on the working image.
							int right = System.Math.Min(this.selectRect.Right, owner.RealImage.GetLength(0));
							int bottom = System.Math.Min(this.selectRect.Bottom, owner.RealImage.GetLength(1));
							for (int x=System.Math.Max(0,this.selectRect.X); x<right; x++)
								for (int y=System.Math.Max(0,this.selectRect.Y); y<bottom; y++)
									this.workingImage[x,y] = owner.DrawingBackColor.ToArgb();
						}
						else
						{
							this.mode = SelectionMode.NoSelection;
						}

						CommitChanges();

						// Clears the inverted outline pixels used to show the selection while
						// dragging.
						for (int x=0; x<owner.ReversePixel.GetLength(0); x++)
							for (int y=0; y<owner.ReversePixel.GetLength(1); y++)
								this.owner.ReversePixel[x,y] = false;
					}
				}
				this.owner.RepaintMagView();
			}
			else
			{
				isCancelled = false;
			}
		}


        /// <summary>Populates an EditInfo given the image edit control.</summary>
        /// <param name="ei"></param>
        public override void PopulateEditInfo(EditInfo ei)
		{
			// Stores the committed state, not the live one, as what the undo record restores.
			ei.AdditionInfo = new SRSEditInfo(this.originalCopyImage, this.originalWorkingImage, this.originalSelectRect);
			ei.ChangeState = true;
		}



        /// <summary>The escape key pressed event handler.</summary>
        /// <returns></returns>
        public override bool Undo()
		{
			// If in the middle of dragging a selection
			if (this.mode == SelectionMode.DraggingSelection)
			{
				this.ResetSelection(false);
				// The dragged outline lives in ReversePixel, so it must be cleared by hand;
				// ResetSelection does not touch it.
				for (int x=0; x<owner.EditImage.GetLength(0); x++)
					for (int y=0; y<owner.EditImage.GetLength(1); y++)
						this.owner.ReversePixel[x,y] = false;
				isCancelled = true;

				return true;

			}
			// If in the middle of moving or resizing
			else if (this.mode == SelectionMode.MoveSelection ||
				this.mode == SelectionMode.ResizeSelection)
			{
				this.mode = SelectionMode.Selection;
				// Returns to the last committed rect, copy and background, dropping the move or
				// resize in progress.
				this.selectRect = this.originalSelectRect;
				this.copyImage = this.originalCopyImage;	
				this.workingImage = this.originalWorkingImage;
				this.owner.DarkRect = Rectangle.Empty;
				
				DrawCopyOnEditImage();
				isCancelled = true;

				return true;
			}

			return false;
		}


        /// <summary>Draws the copy image on the edit image.</summary>
        private void DrawCopyOnEditImage()
		{
			DrawCopyOnEditImage(new Point(0,0));
		}

        /// <summary>Gets the position type givent he select rect.</summary>
        /// <param name="realPosition"></param>
        /// <returns></returns>
        private PositionType GetPositionType(Point realPosition)
		{

			// The rect is clipped to the image first, so handles on a partly off-image selection
			// lie on its visible edge.
			return this.GetPositionType(realPosition, 
				Rectangle.FromLTRB(Math.Max(0, this.selectRect.Left),
				Math.Max(0, this.selectRect.Top),
				Math.Min(owner.EditImage.GetLength(0), this.selectRect.Right),
				Math.Min(owner.EditImage.GetLength(1), this.selectRect.Bottom))
				);

		}


        /// <summary>Gets the portion of a given rectangle from the edit image.</summary>
        /// <param name="r"></param>
        /// <returns></returns>
        protected int[,] GetImagePortion(Rectangle r)
		{
			int[,] ret = new int[r.Width,r.Height];
			for (int x=0; x<r.Width; x++)
				for (int y=0; y<r.Height; y++)
					ret[x,y] = owner.EditImage[x+selectRect.X, y+selectRect.Y];

			return ret;
		}

		#region DrawCopyOnEditImage

        /// <summary>Draws the copy image on the edit image at a given offset.</summary>
        /// <param name="offsetFromSelectRect"></param>
        protected virtual void DrawCopyOnEditImage(Point offsetFromSelectRect)
		{
			// If in the middle of resizing
			if (this.mode == SelectionMode.ResizeSelection)
			{
				// During a resize, copyImage keeps its original size and is stretched afresh on
				// each draw, so repeated resizes do not lose detail.
				int[,] strecthedCopy = this.StretchImage(this.selectRect.Size, this.copyImage);

				for (int x=0; x<workingImage.GetLength(0); x++)
					for (int y=0; y<workingImage.GetLength(1); y++)
						
						if (selectRect.Contains(x - offsetFromSelectRect.X, y - offsetFromSelectRect.Y))
							owner.EditImage[x,y] = strecthedCopy[x-selectRect.X-offsetFromSelectRect.X, y-selectRect.Y-offsetFromSelectRect.Y];
						else
							owner.EditImage[x,y] = workingImage[x,y];

			}
			else
			{
				for (int x=0; x<workingImage.GetLength(0); x++)
					for (int y=0; y<workingImage.GetLength(1); y++)
				
				
						if (selectRect.Contains(x - offsetFromSelectRect.X, y - offsetFromSelectRect.Y))
							owner.EditImage[x,y] = copyImage[x-selectRect.X-offsetFromSelectRect.X, y-selectRect.Y-offsetFromSelectRect.Y];
				
						else
							owner.EditImage[x,y] = workingImage[x,y];
			}
		}

		#endregion DrawCopyOnEditImage


		#region SelectionDragged

        /// <summary>Draws the selection of dragged.</summary>
        /// <param name="virtualPosition"></param>
        protected virtual void SelectionDragged(Point virtualPosition)
		{
			int left, top, right, bottom;
			// The rect spans both corners inclusive and is clamped to the image; the +1 on right
			// and bottom makes the end pixel part of it.
			left = Math.Max(0, Math.Min(virtualPosition.X, mouseDownPosition.X));
			top  = Math.Max(0, Math.Min(virtualPosition.Y, mouseDownPosition.Y));
			right  = Math.Min(owner.EditImage.GetLength(0), Math.Max(virtualPosition.X, mouseDownPosition.X) + 1);
			bottom = Math.Min(owner.EditImage.GetLength(1), Math.Max(virtualPosition.Y, mouseDownPosition.Y) + 1);

			// The old rect is kept so its outline is repainted as well as the new one.
			Rectangle invalidated = selectRect;
			selectRect = Rectangle.FromLTRB(left, top, right, bottom);
			
			for (int x=selectRect.Left; x<selectRect.Right; x++)
			{
				// Only the border pixels are marked, drawing the drag outline in inverted colours.
				owner.ReversePixel[x,selectRect.Top] = true;
				owner.ReversePixel[x,selectRect.Bottom-1] = true;
			}
			for (int y=selectRect.Top; y<selectRect.Bottom; y++)
			{
				owner.ReversePixel[selectRect.Left,y] = true;
				owner.ReversePixel[selectRect.Right-1,y] = true;
			}



			RepaintVirtualRectangleOutline(selectRect);
			RepaintVirtualRectangleOutline(invalidated);
		}

		#endregion SelectionDragged


		#region SetImageSize

                /// <summary>Stretches an image.</summary>
                /// <param name="newSize"></param>
                /// <param name="originalImage"></param>
                /// <returns></returns>
                protected int[,] StretchImage(Size newSize, int[,]originalImage)
		{
			float originalWidth  = originalImage.GetLength(0);
			float originalHeight = originalImage.GetLength(1);
		
			int[,] img = new int[newSize.Width, newSize.Height];			
			for (int x=0; x<newSize.Width; x++)
				for (int y=0; y<newSize.Height; y++)
					img[x,y] = originalImage[
						(int)(originalWidth *(x + 0.5)/ newSize.Width),
						(int)(originalHeight*(y + 0.5)/ newSize.Height)];
			
			return img;
		}
		
		#endregion SetImageSize

		#region Operations

        /// <summary>Changes the color at the class.</summary>
        /// <param name="existingColor"></param>
        /// <param name="newColor"></param>
        public void ChangeColor(Color existingColor, Color newColor)
		{
			int existingArgb1 = existingColor.ToArgb();
			int newArgb1      = newColor.ToArgb();
			
			// Only exact ARGB matches change, alpha included.
			for (int x=0; x<copyImage.GetLength(0); x++)
				for (int y=0; y<copyImage.GetLength(1);y++)
					if (copyImage[x,y] == existingArgb1)
						copyImage[x,y] = newArgb1;
						
			DrawCopyOnEditImage();
			CommitChanges();
			RepaintVirtualRectangle(selectRect, false);
		}
		

        /// <summary>Commits the changes.</summary>
        public virtual void CommitChanges()
		{
			owner.CommitChanges();

			// After the owner commits, the current state becomes the baseline for Escape, Undo and
			// the next undo record.
			this.originalSelectRect = this.selectRect;
			this.originalWorkingImage = this.workingImage;
			this.originalCopyImage = this.copyImage;
		}


        /// <summary>Commits the changes if the selection is moved.</summary>
        public void CommitChangesIfSelectionMoved()
		{
			// Plain clicks on the selection add no undo step; for a resize this compares rects, so
			// a same-size resize also commits nothing.
			if (this.originalSelectRect != this.selectRect)
				this.CommitChanges();
		}


        /// <summary>Deletes the selected area.</summary>
        public void DeleteSelection()
		{
			// The background without the selected pixels becomes the image, then the selection is
			// dropped and committed.
			if (this.mode == SelectionMode.NoSelection)
				return;
			owner.EditImage = (int[,])workingImage.Clone();
			ResetSelection();
		}


        /// <summary>Flips the image horizontally.</summary>
        public void FlipHorizontally()
		{
			int[,] tmpImage = (int[,])copyImage.Clone();
			for (int x=0; x<copyImage.GetLength(0);	x++)
				for (int y=0; y<copyImage.GetLength(1); y++)
					tmpImage[(copyImage.GetLength(0) - 1 - x), y] = copyImage[x,y];

			copyImage = tmpImage;
			DrawCopyOnEditImage();
			CommitChanges();
			RepaintVirtualRectangle(selectRect, false);
		}


        /// <summary>Flips the image vertically.</summary>
        public void FlipVertically()
		{
			int[,] tmpImage = (int[,])copyImage.Clone();
			for (int x=0; x<copyImage.GetLength(0); x++)
				for (int y=0; y<copyImage.GetLength(1); y++)
					tmpImage[x, (copyImage.GetLength(1) - 1 - y)] = copyImage[x,y];
			
			copyImage = tmpImage;
			DrawCopyOnEditImage();
			CommitChanges();
			RepaintVirtualRectangle(selectRect, false);
		}

		#endregion Operations


        /// <summary>Gets the current position type, given the visible select rectangle.</summary>
        /// <param name="realPosition"></param>
        /// <param name="visibleSelectRect"></param>
        /// <returns></returns>
        public PositionType GetPositionType(Point realPosition, Rectangle visibleSelectRect)
		{
			Point virtualPosition = owner.GetVirtualPosition(realPosition);

			Rectangle temp = visibleSelectRect;
			// Handles lie one virtual pixel outside the rect, so the hit area is grown by one on
			// each side.
			temp.Inflate(1,1); // To check one outside the rectangle

			if (temp.Contains(virtualPosition))
			{
				if (virtualPosition.X == visibleSelectRect.Left - 1)
				{
					// Check for corners
					if (virtualPosition.Y == visibleSelectRect.Top - 1)
					{
						return PositionType.SizeNWSETopLeft;
					}
					else if (virtualPosition.Y == visibleSelectRect.Bottom)
					{
						return PositionType.SizeNESWBottomLeft;
					}
						// Check for the center
					else
					{
						// The side handle covers only the real-pixel span of the middle virtual
						// row, found by mapping the half-row bounds to client coordinates.
						int top = owner.GetRealYPixel((float)(visibleSelectRect.Top + visibleSelectRect.Bottom - 1) / 2) + owner.PMagView.Location.Y;
						int bottom = owner.GetRealYPixel((float)(visibleSelectRect.Top + visibleSelectRect.Bottom + 1) / 2) + owner.PMagView.Location.Y;

						if (realPosition.Y >= top && realPosition.Y < bottom)
						{
							return PositionType.SizeWELeft;
						}
					}
				}
				else if (virtualPosition.X == visibleSelectRect.Right)
				{
					// Check for corners
					if (virtualPosition.Y == visibleSelectRect.Top - 1)
					{
						return PositionType.SizeNESWTopRight;
					}
					else if (virtualPosition.Y == visibleSelectRect.Bottom)
					{
						return PositionType.SizeNWSEBottomRight;
					}
						// Check for the center
					else
					{
						int top = owner.GetRealYPixel((float)(visibleSelectRect.Top + visibleSelectRect.Bottom - 1) / 2) + owner.PMagView.Location.Y;
						int bottom = owner.GetRealYPixel((float)(visibleSelectRect.Top + visibleSelectRect.Bottom + 1) / 2) + owner.PMagView.Location.Y;

						if (realPosition.Y >= top && realPosition.Y < bottom)
						{
							return PositionType.SizeWERight;
						}
					}
				}
					// Check for vertical center
				else if (virtualPosition.Y == visibleSelectRect.Top - 1 ||
					virtualPosition.Y == visibleSelectRect.Bottom)
				{
					// The top or bottom handle works like the side handles, but takes the middle
					// virtual column.
					int left = owner.GetRealXPixel((float)(visibleSelectRect.Left + visibleSelectRect.Right - 1) / 2) + owner.PMagView.Location.X;
					int right = owner.GetRealXPixel((float)(visibleSelectRect.Left + visibleSelectRect.Right + 1) / 2) + owner.PMagView.Location.X;

					if (realPosition.X >= left && realPosition.X < right)
					{
						if (virtualPosition.Y == visibleSelectRect.Top - 1)
						{
							return PositionType.SizeNSTop;
						}
						else
						{
							return PositionType.SizeNSBottom;
						}
					}

				}

				// Anything inside the grown rect that is not a handle, the border ring included,
				// counts as a move.
				return PositionType.Move;
			}
			else
			{
				return PositionType.NewSelect;
			}
		}


        /// <summary>Inverts the image colors.</summary>
        public virtual void InvertColors()
		{
			for (int x=0; x<copyImage.GetLength(0); x++)
				for (int y=0; y<copyImage.GetLength(1); y++)
				{
					Color color = Color.FromArgb(copyImage[x,y]);
					// Each colour channel is inverted and alpha kept: (200,10,20,30) becomes
					// (200,245,235,225).
					copyImage[x,y] = Color.FromArgb(
						color.A,
						255 - color.R, 
						255 - color.G, 
						255 - color.B).ToArgb();
				}
			DrawCopyOnEditImage();

			RepaintVirtualRectangle(selectRect, false);
			CommitChanges();
		}

        /// <summary>Imouse move event fires per-real pixel.</summary>
        /// <param name="virtualPosition"></param>
        /// <param name="realPosition"></param>
        public void MouseMovePerRealPixel(Point virtualPosition, Point realPosition)
		{
			// Only change the cursor if the mouse is up and there is a selection.
            if (Control.MouseButtons == MouseButtons.None)
			{
				// The cursor only follows the mouse when no button is down, so it stays fixed
				// during a drag.
				if (this.mode != SelectionMode.NoSelection)
				{
					PositionType positionType = this.GetPositionType(realPosition);


					switch (positionType)
					{
						case PositionType.NewSelect:
							this.currentCursor = Cursors.Arrow;
							break;
						case PositionType.Move:
							this.currentCursor = Cursors.SizeAll;
							break;
						case PositionType.SizeNESWBottomLeft:
						case PositionType.SizeNESWTopRight:
							this.currentCursor = Cursors.SizeNESW;
							break;
						case PositionType.SizeNSBottom:
						case PositionType.SizeNSTop:
							this.currentCursor = Cursors.SizeNS;
							break;
						case PositionType.SizeNWSEBottomRight:
						case PositionType.SizeNWSETopLeft:
							this.currentCursor = Cursors.SizeNWSE;
							break;
						case PositionType.SizeWELeft:
						case PositionType.SizeWERight:
							this.currentCursor = Cursors.SizeWE;
							break;
						default:
							break;
					}
				}
				else
				{
					this.currentCursor = Cursors.Arrow;
				}
			}
		}

        /// <summary>Offsets the selected area.</summary>
        /// <param name="offset"></param>
        /// <param name="waitForKeyUp"></param>
        public void OffsetSelection(Point offset, bool waitForKeyUp)
		{
			// Change the Image
			this.selectRect.Offset(offset);
			DrawCopyOnEditImage();

			// The repaint covers both the old and new positions, grown by one for the handles
			// drawn outside the rect.
			Rectangle totalRect = originalSelectRect;
			totalRect = Rectangle.Union(totalRect, selectRect);
			totalRect.Inflate(1,1);
			RepaintVirtualRectangle(totalRect, false);

			if (waitForKeyUp)
			{
				// The commit waits for KeyUp so that a run of arrow-key moves forms a single undo
				// step.
				this.isShifting = true;
			}
			else
			{
				this.CommitChanges();
			}
		}


        /// <summary>Resets the selected rectangle.</summary>
        public void ResetSelection()
		{
			this.ResetSelection(true);
		}


        /// <summary>Resets the selected rectangle.</summary>
        /// <param name="commitChanges"></param>
        public virtual void ResetSelection(bool commitChanges)
		{
			this.mode = SelectionMode.NoSelection;

			this.selectRect = Rectangle.Empty;
			// With copyImage null, CopyImage and the operations that use it must not run until a
			// new selection is made.
			this.copyImage = null;
			this.currentCursor = Cursors.Arrow;

			if (commitChanges)
				this.CommitChanges();
			
			this.owner.RepaintMagView();
		}

		#region Properties

		/// <summary>
		/// Returns the Copy image.  Null if no selection exists.
		/// </summary>
        /// <value></value>
        public int[,] CopyImage
		{
			get
			{
				// An empty rect means no selection even if a copy array is still held.
				if (selectRect == Rectangle.Empty)
					return null;

				return copyImage;
			}
			set
			{
				copyImage = value;
			}
		}


        /// <summary>The cursor at the edit state.</summary>
        /// <value></value>
        public override Cursor Cursor
		{
			get
			{
				return currentCursor;
			}
		}


        /// <summary>The enum value the represents this edit state.</summary>
        /// <value></value>
        public override ImageEditMode EditMode
		{
			get
			{
				return ImageEditMode.SelectRectangle;
			}
		}


        /// <summary>Indicates if a selection has been made.</summary>
        /// <value></value>
        public bool IsSelectionMade
		{
			get
			{
				return this.mode != SelectionMode.NoSelection;
			}
		}


        /// <summary>The selected area.</summary>
        /// <value></value>
        public Rectangle SelectRect
		{
			get
			{
				return selectRect;
			}
			set
			{
				selectRect = value;

				// Setting the rect also sets the mode, so an empty rect always means NoSelection.
				if (selectRect == Rectangle.Empty)
				{
					this.mode = SelectionMode.NoSelection;
				}
				else
				{
					this.mode = SelectionMode.Selection;
				}
			}
		}


        /// <summary>Indicates the select rect should be drawn.</summary>
        /// <value></value>
        public bool ShouldDrawSelectRect
		{
			get
			{
				return this.mode == SelectionMode.Selection || // Done with drag
					this.mode == SelectionMode.ResizeSelection;   // Doing resize
			}
		}

		#endregion Properties

		#region EditInfo Internal Class

        /// <summary>
        /// Internal class.
        /// </summary>
        protected class SRSEditInfo
		{
			#region Member Variables

			private int[,]			copyImage;
			private int[,]			workingImage;
			private Rectangle	selectRect;

			#endregion Member Variables

			#region Constructor

            /// <summary>
            /// Internal class.
            /// </summary>
            /// <param name="copyImage"></param>
            /// <param name="workingImage"></param>
            /// <param name="selectRect"></param>
            public SRSEditInfo(int[,]				copyImage,
				int[,]				workingImage,
				Rectangle		selectRect)
			{
				this.copyImage					= copyImage;
				this.workingImage				= workingImage;
				this.selectRect					= selectRect;
			}

			#endregion Constructor

			#region Properties

            /// <summary>
            /// Internal class.
            /// </summary>
            public int[,] CopyImage
			{
				get
				{
					return this.copyImage;
				}
			}

            /// <summary>
            /// Internal class.
            /// </summary>
            public Rectangle SelectRect
			{
				get
				{
					return this.selectRect;
				}
			}

            /// <summary>
            /// Internal class.
            /// </summary>
            public int[,] WorkingImage
			{
				get
				{
					return this.workingImage;
				}
			}

			#endregion Properties
		}

		#endregion EditInfo Internal Class

		#endregion Methods
	}

	#endregion SelectRectangleState
}
