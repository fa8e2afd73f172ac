using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for ChooseHotSpotState.
	/// </summary>
	internal class ChooseHotSpotState : EditStateBase
	{
		// The CHSS state requires some information. It needs to know the hotspot from 
		// a new EI update.
		private class CHSSEditInfo
		{
			private Point	hotSpot;
			
			public CHSSEditInfo( Point hotSpot )
			{
				this.hotSpot = hotSpot;
			}

			public Point HotSpot
			{
				get{ return this.hotSpot; }
			}
		}

		private Point			hotSpot;
		// Needs to remember where hotspot was at MouseDown, so we can check it at MouseUp.
		private Point			originalHotSpot;

		public ChooseHotSpotState( UltraImageEditor owner ) : base( owner )
		{
		}

		/// <summary>
		/// Restores the hotspot recorded with the undo entry and takes it as the new baseline.
		/// </summary>
		public override void AfterEditInfoApplied( EditInfo ei )
		{
			// Set our internal structure.
			CHSSEditInfo chssei = ei.AdditionInfo as CHSSEditInfo;

			if( chssei != null )
			{
				originalHotSpot = this.hotSpot = chssei.HotSpot;
			}
		}

		public override void BeforeEditInfoApplied()
		{
			this.originalHotSpot = this.hotSpot;
		}

		/// <summary>
		/// Escape is ignored; there is no stroke to cancel.
		/// </summary>
		protected override void EscapeKeyPressed()
		{}

		public override void MouseDown( Point virtualPosition )
		{
			this.originalHotSpot = this.hotSpot;
			UpdateHotSpot( virtualPosition );
		}

		public override void MouseMove( Point virtualPosition )
		{
			// If we are dragging we need to update also
			if( Control.MouseButtons != MouseButtons.None )
			{
				this.UpdateHotSpot( virtualPosition );
			}
		}

		public override void MouseUp( Point virtualPosition )
		{
			if( Control.MouseButtons == MouseButtons.None )
			{
				// If we changed the hotspot and we weren't cancelled then fire the edit event.
				if( !this.isCancelled && this.originalHotSpot != this.hotSpot )
				{
					owner.CommitChanges();
					this.originalHotSpot = this.hotSpot;
				}
				this.isCancelled = false;
			}
		}

		public override void PopulateEditInfo( EditInfo ei )
		{
			// Stores the pre-change hotspot so undo returns to it.
			ei.AdditionInfo = new CHSSEditInfo( originalHotSpot );
			base.PopulateEditInfo (ei);
		}
		
		public override bool Undo()
		{
			return false;
		}

		public override void ShowMousedOverPixel( Point oldVirtualPosition, Point virtualPosition )
		{
			// Don't reverse colors in array, just show a darker pixel.
			if( owner.IsMouseOverBlowUp )
			{
				owner.DarkRect = new Rectangle( virtualPosition, new Size( 1, 1 ) );
			}
			else
			{
				owner.DarkRect = Rectangle.Empty;
			}

			owner.RepaintMagView();
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.ChooseHotSpot; }
		}

		public Point HotSpot
		{
			get{ return this.hotSpot; }
			set{ this.hotSpot = value; }
		}

		/// <summary>
		/// Ignored once cancelled or when outside the blowup.
		/// </summary>
		private void UpdateHotSpot( Point virtualPosition )
		{
			if( !this.isCancelled && owner.IsMouseOverBlowUp )
			{
				this.hotSpot = virtualPosition;
				// The hotspot property always raises an event when it is set (sic)
				// so we don't want to have it raise one when the mouse up happens 
				// and the value stays the same, so we are using an internal structure here
				// and setting it only in methods above
				this.owner.FireHotSpotChangedEvent();
			}
		}
	}
}
