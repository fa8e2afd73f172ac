/*
 * Context menu for the masked editor offering Cut, Copy, Paste and Select All. Each item's click
 * handler forwards to the matching ContextMenu_ method on the EditorWithMask passed to the
 * constructor. Just before the menu shows, OnPopup enables each item from the editor's current
 * edit state and the clipboard.
 */
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
	internal class EditContextMenu : ContextMenu
	{
		// Private member variables
		//
		private EditorWithMask maskedEdit = null;
		private MenuItem cutMenuItem = null;
		private MenuItem copyMenuItem = null;
		private MenuItem pasteMenuItem = null;
		private MenuItem selectAllMenuItem = null;

		internal EditContextMenu( EditorWithMask maskedEdit )
		{
			this.maskedEdit = maskedEdit;

			// Each item is also kept in a field at creation, so OnPopup can change its Enabled
			// state later.
			this.MenuItems.Add( cutMenuItem = new MenuItem( Shared.SR.GetString("EditContextMenuCut"),         new System.EventHandler( CutEventHandler ) ) );
			this.MenuItems.Add( copyMenuItem = new MenuItem( Shared.SR.GetString("EditContextMenuCopy"),       new System.EventHandler( CopyEventHandler) ) );
			this.MenuItems.Add( pasteMenuItem = new MenuItem( Shared.SR.GetString("EditContextMenuPaste"),     new System.EventHandler( PasteEventHandler) ) );
			// A menu item whose text is "-" shows as a separator line between the clipboard
			// commands and Select All.
			this.MenuItems.Add( "-" );
			this.MenuItems.Add( selectAllMenuItem = new MenuItem( Shared.SR.GetString("EditContextMenuSelectAll"),   new System.EventHandler( SelectAllEventHandler ) ) );
		}

		private void CutEventHandler( object sender, EventArgs e )
		{
			this.MaskedEdit.ContextMenu_CutEventHandler();
		}

		private void CopyEventHandler( object sender, EventArgs e )
		{
			this.MaskedEdit.ContextMenu_CopyEventHandler();
		}

		private void PasteEventHandler(object sender, EventArgs e)
		{
			this.MaskedEdit.ContextMenu_PasteEventHandler();
		}

		private void SelectAllEventHandler(object sender, EventArgs e)
		{
			this.MaskedEdit.ContextMenu_SelectAllEventHandler();
		}

		#region MaskedEdit

		private EditorWithMask MaskedEdit
		{
			get
			{
				return maskedEdit;
			}
		}

		#endregion MaskedEdit

		#region OnPopup
		protected override void OnPopup( EventArgs e )
		{
			if ( null != this.pasteMenuItem )
			{
				// Any exception while reading the clipboard or the editor's edit state simply
				// leaves Paste disabled. Paste also needs clipboard data, edit mode, an EditInfo
				// and a writable editor.
				try
				{
					this.pasteMenuItem.Enabled = null != Clipboard.GetDataObject()  &&
						this.MaskedEdit.IsInEditMode &&
						null != this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo &&
						!this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.ReadOnly;
				}
				catch
				{
					this.pasteMenuItem.Enabled = false;
				}
			}

			if ( null != this.copyMenuItem )
			{
				try
				{
					// Copy needs only edit mode and a non-empty selection, so it stays available
					// in read-only editors.
					this.copyMenuItem.Enabled = 
						this.MaskedEdit.IsInEditMode &&
						null != this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo &&
						this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.IsAnyTextSelected;
				}
				catch
				{
					this.copyMenuItem.Enabled = false;
				}
			}

			if ( null != this.cutMenuItem )
			{
				try
				{
					// Cut combines Copy's conditions with Paste's read-only check, because it
					// removes the selected text.
					this.cutMenuItem.Enabled = 
						this.MaskedEdit.IsInEditMode &&
						null != this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo &&
						this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.IsAnyTextSelected &&
						!this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.ReadOnly;
				}
				catch
				{
					this.cutMenuItem.Enabled = false;
				}
				
			}


			if ( null != this.selectAllMenuItem )
			{
				// Select All is enabled only when something is left unselected. With 10 display
				// chars, start 0 and length 10 disable it, while start 0 with length 4, or start
				// 2, enable it.
				this.selectAllMenuItem.Enabled = 
					this.MaskedEdit.IsInEditMode &&
					null != this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo && 
					this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.IsInitialized &&
					( this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.SelectionStart > 0 ||
					this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.SelectionLength < this.MaskedEdit.MaskedEditElementBeingEdited.EditInfo.GetTotalNumberOfDisplayChars() );
			}

			// Called after every item's state is set, so anything that handles the popup sees the
			// final Enabled values.
			base.OnPopup( e );


		}
		#endregion OnPopup

	}
}
