/*
 * Base for every editing tool: the owner passes mouse and key events in virtual coordinates that
 * index the edit image, and each derived state overrides the handlers it needs. By default a
 * release with no buttons left down commits unless the gesture was cancelled, and Escape resets
 * the edit image before the state-specific EscapeKeyPressed runs. The repaint helpers convert
 * virtual rectangles to PMagView pixels and invalidate and update that view at once.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for EditState.
	/// </summary>
	internal abstract class EditStateBase
	{
		/// <summary>
		/// Set when a gesture is abandoned; MouseUp clears it once every button is up, so the next
		/// press starts fresh.
		/// </summary>
		protected bool		isCancelled;
	
		protected Point		mouseDownPosition;

		protected UltraImageEditor owner;

		public EditStateBase( UltraImageEditor owner )
		{
			this.isCancelled = false;
			this.owner = owner;
		}

		// Some states need to know their info before setting edit mode. They can hook into these
		// events to supply that.
		public virtual void AfterEditInfoApplied( EditInfo ei ) {}
		public virtual void BeforeEditInfoApplied() {}
		
		public virtual void KeyDown( KeyEventArgs e )
		{
			if( e.KeyData == Keys.Escape )
			{
				owner.ResetEditImage();
				this.EscapeKeyPressed();
				owner.UpdateCursor();
			}
		}
		
		public virtual void KeyUp( KeyEventArgs e ){}

		public virtual void MouseDown( Point virtualPosition ){}

		public virtual void MouseMove( Point virtualPosition ){}

		public virtual void MouseUp( Point virtualPosition )
		{
			if( Control.MouseButtons == MouseButtons.None )
			{
				if( !this.isCancelled )
				{
					owner.CommitChanges();
				}
				this.isCancelled = false;
			}
		}

		public virtual void PopulateEditInfo( EditInfo ei )
		{
			ei.ChangeState = true;
		}

		public virtual void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition ){}

		// This is virtual so classes can override and change functionality of Escape.
		protected virtual void EscapeKeyPressed()
		{
			// If mouse is down then stop drawing.
			if( Control.MouseButtons != MouseButtons.None )
			{
				this.isCancelled = true;
				owner.ResetEditImage();
				owner.RepaintMagView();
				owner.FireDuringImageEdit();
			}
		}

		protected void RepaintRealRectangle( Rectangle r )
		{
			owner.PMagView.Invalidate( r );
			owner.PMagView.Update();
		}

		/// <summary>
		/// With padEdges one extra real pixel is added on each side of the converted bounds.
		/// </summary>
		protected void RepaintVirtualRectangle( Rectangle r, bool padEdges )
		{
			int vPad = padEdges ? 1 : 0;

			RepaintRealRectangle( Rectangle.FromLTRB( owner.GetRealXPixel( r.Left ) - vPad, owner.GetRealYPixel( r.Top ) - vPad,
				owner.GetRealXPixel( r.Right ) + vPad, owner.GetRealYPixel( r.Bottom ) + vPad ) );

		}

		protected void RepaintVirtualRectangleOutline( Rectangle r )
		{
			// The left and right columns span the full height, while the top and bottom rows run
			// between them, so the corners are not repainted twice.
			RepaintVirtualRectangle( Rectangle.FromLTRB( r.Left, r.Top, r.Left + 1, r.Bottom ), false );
			RepaintVirtualRectangle( Rectangle.FromLTRB( r.Right - 1, r.Top, r.Right, r.Bottom ), false );
			RepaintVirtualRectangle( Rectangle.FromLTRB( r.Left + 1, r.Top, r.Right - 1, r.Top + 1 ), false );
			RepaintVirtualRectangle( Rectangle.FromLTRB( r.Left + 1, r.Bottom - 1, r.Right - 1, r.Bottom ), false );
		}
		
		protected void ReversePixelsInLine( Point oldVirtualPosition, Point virtualPosition )
		{
			// Only need to fool with the array if we are over the blowup.
			if( owner.IsMouseOverBlowUp )
			{
				for( int i = 0; i < owner.ReversePixel.GetLength( 0 ); i++ )
				{
					for( int j = 0; j < owner.ReversePixel.GetLength( 1 ); j++ )
					{
						// XOR marks the crosshair without its centre: at (4,2), cells (4,0) and
						// (1,2) are true while (4,2) itself and (1,0) are false.
						owner.ReversePixel[i, j] = (i == virtualPosition.X) ^ (j == virtualPosition.Y);
					}
				}
			}

			// Repaints every column between the old and new X and every row between the old and
			// new Y, so the previous crosshair is erased too.
			RepaintVirtualRectangle( Rectangle.FromLTRB( Math.Min( virtualPosition.X, oldVirtualPosition.X ), 0,
				Math.Max( virtualPosition.X, oldVirtualPosition.X ) + 1, owner.EditImage.GetLength(1) ), false );

			RepaintVirtualRectangle( Rectangle.FromLTRB( 0, Math.Min( virtualPosition.Y, oldVirtualPosition.Y ),
				owner.EditImage.GetLength(0), Math.Max( virtualPosition.Y, oldVirtualPosition.Y ) + 1 ), false );
		}

		public abstract bool	Undo();

		public virtual Cursor	Cursor
		{
			get{ return Cursors.Arrow; }
		}

		public abstract ImageEditMode EditMode
		{
			get;
		}
	}
}
