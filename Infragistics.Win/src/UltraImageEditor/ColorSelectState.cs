/*
 * Picks drawing colours from the edit image: a left press or drag over the blow-up copies the
 * pixel under the mouse into the fore colour, a right press into the back colour, and each pick
 * raises the colour-selected event. MouseMove reuses MouseDown so dragging keeps sampling, and the
 * empty MouseUp means no CommitChanges is made for a pick.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for ColorSelectState.
	/// </summary>
	internal class ColorSelectState : EditStateBase
	{
		private Cursor colorSelectorCursor;

		public ColorSelectState( UltraImageEditor owner ) : base( owner )
		{
			// Set up our cursors
			Type type = typeof( UltraControlBase );
			// The resource name is resolved relative to the namespace of UltraControlBase, and the
			// stream is closed once the Cursor has been built from it.
			Stream colourSelectorStream = type.Module.Assembly.GetManifestResourceStream( type, "UltraImageEditor.Cursors.ColorSelector.cur" );
			this.colorSelectorCursor = new Cursor( colourSelectorStream );
			colourSelectorStream.Close();
		}
		
		public void Dispose()
		{
			colorSelectorCursor.Dispose();
		}

		public override void MouseDown( Point virtualPosition )
		{
			// Choose the color.
			if( owner.IsMouseOverBlowUp )
			{
				// Equality means exactly one button is down, so pressing left and right together
				// picks nothing.
				if( Control.MouseButtons == MouseButtons.Left )
				{
					owner.DrawingForeColor = Color.FromArgb( owner.EditImage[virtualPosition.X, virtualPosition.Y] );
					owner.FireColorSelectColorChanged(new ColorSelectedEventArgs(owner.DrawingForeColor, ImageEditColorType.ForeColor ) );
				}
				else if( Control.MouseButtons == MouseButtons.Right )
				{
					owner.DrawingBackColor = Color.FromArgb( owner.EditImage[virtualPosition.X, virtualPosition.Y] );
					owner.FireColorSelectColorChanged( new ColorSelectedEventArgs( owner.DrawingBackColor, ImageEditColorType.BackColor ) );
				}
			}
		}

		public override void MouseMove( Point virtualPosition )
		{
            // Yes Mouse down here, we want to still allow drag here
			this.MouseDown( virtualPosition );
		}

		public override void MouseUp( Point virtualPosition )
		{
		}

		public override bool Undo()
		{
			return false;
		}

		public override Cursor	Cursor
		{
			get{ return owner.IsMouseOverBlowUp ? this.colorSelectorCursor : Cursors.Arrow; }
		}

		public override ImageEditMode EditMode
		{
			get{ return ImageEditMode.ColorSelect; }
		}
	}
}
