/*
 * A designer dialog that edits a toolbar's item collection. It lists the items held in rp, shows
 * the selected one in a PropertyGrid, and lets the user add, remove and reorder items. Each add,
 * remove or move changes rp.Items and the list box at the same index, so their orders stay
 * matched. The RenderProps setter must run before the form loads, because Load reads rp.tbar and
 * rp.Items. Load also keeps a clone of the items, which Cancel puts back; under a WebNavBar parent
 * only item properties can be edited.
 */
#region Using directives

using System;
using Infragistics.WebUI.UltraWebToolbar;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Web.UI;

#endregion

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Form used by the designer extensibility
	/// to edit a <b>collection</b>.
	/// </summary>
	public partial class ToolbarEditorForm : System.Windows.Forms.Form
	{
		
		#region Private Members

		private System.Windows.Forms.Label lblTbar;
		private System.Windows.Forms.Label lblProps;
		private System.Windows.Forms.Button cmdRemove;
		private System.Windows.Forms.Button cmdOK;
		private System.Windows.Forms.Button cmdCancel;
		private System.Windows.Forms.PropertyGrid propTbarItem;
		private System.Windows.Forms.ListBox lbTbarItems;
		private System.Windows.Forms.MenuItem mnuAddButton;
		private System.Windows.Forms.MenuItem mnuAddCheckTBButtonGroup;
		private System.Windows.Forms.MenuItem mnuAddLabel;
		private System.Windows.Forms.MenuItem mnuAddTextBox;
		private System.Windows.Forms.MenuItem mnuAddSeparator;
		private System.Windows.Forms.MenuItem mnuAddCustom;
		private System.Windows.Forms.ContextMenu mnuAddItems;
		private System.Windows.Forms.Button cmdAddTbarItem;
		/// <summary>
		/// Clone of rp.Items taken in Load before any edit; cmdCancel_Click assigns it back to
		/// rp.items.
		/// </summary>
		private Items oldItems;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Button button2;
		internal RenderProps RenderProps 
		{
			set
			{
				// A null value clears rp but leaves the grid's previous Site in place.
				this.rp = value;
				if( this.rp != null)
				{
					// Gives the PropertyGrid the toolbar control's design-time site.
					this.propTbarItem.Site = ((System.Web.UI.Control)this.rp.tbar).Site;
				}
			}
		}
		private RenderProps rp = null;
		private System.ComponentModel.Container components = null;
		#endregion



		#region Public Constructors

		/// <summary>
		/// Public constructor.
		/// </summary>
		public ToolbarEditorForm()
		{
			this.InitializeComponent();
		}
		#endregion



		#region Protected Methods

		/// <summary>
		/// Releases the resources used by the form.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if (this.components != null)
				{
					this.components.Dispose();
				}
			}

			base.Dispose(disposing);
		}
		#endregion



		#region Private Methods

		/// <summary>
		/// Throws if rp was never set, since rp.tbar is read with no null check.
		/// </summary>
		private void ToolbarEditorForm_Load(object sender, System.EventArgs e)
		{
			this.lbTbarItems.SelectionMode = SelectionMode.One;
			this.propTbarItem.Site = ((System.Web.UI.Control)this.rp.tbar).Site;
			// Taken before the list is filled or edited, so it holds the collection as it was when
			// the dialog opened.
			this.oldItems = (Items)rp.Items.Clone();
			for( int i = 0 ; i < this.rp.Items.Count; i++)
			{
				this.lbTbarItems.Items.Add(this.rp.Items[i]);
			}

			// The match is on the end of the parent's type name, so a parent whose type is any
			// class named WebNavBar hides all four edit buttons.
			if (((System.Web.UI.Control)this.rp.tbar).Parent != null && ((System.Web.UI.Control)this.rp.tbar).Parent.GetType().FullName.EndsWith("WebNavBar"))
			{
				this.cmdAddTbarItem.Enabled = false;
				this.button1.Enabled = false;
				this.cmdRemove.Enabled = false;
				this.button2.Enabled = false;
				this.cmdAddTbarItem.Visible = false;
				this.button1.Visible = false;
				this.cmdRemove.Visible = false;
				this.button2.Visible = false;
				this.Text = String.Format(SR.GetString("EDIT_TOOLBAR_ITEMS"), SR.GetString("EDIT_NAVBAR_ITEMS_INCLUDE"));
			}
			else
				this.Text = String.Format(SR.GetString("EDIT_TOOLBAR_ITEMS"), SR.GetString("EDIT_TOOLBAR_ITEMS_INCLUDE"));
		}
		private void lbTbarItems_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if( this.lbTbarItems.SelectedItem != null)
			{
				// Custom items go to the grid as they are. Any other item is cast to TBObject
				// below, and that cast throws for an object that is not one.
				if( this.lbTbarItems.SelectedItem is TBCustom )
				{
					this.propTbarItem.SelectedObject = (TBCustom) this.lbTbarItems.SelectedItem;
					return;
				}

				TBObject tbObject = (TBObject)this.lbTbarItems.SelectedItem;
				if( tbObject != null)
				{
					this.propTbarItem.SelectedObject = tbObject;
				}
			}
		}

		private void lbTbarItems_PropertyValueChanged(object sender, PropertyValueChangedEventArgs e)
		{
			// Assigns the current item to the grid again after a property edit.
			lbTbarItems_SelectedIndexChanged(sender, e);
		}

		private void cmdAddTbarItem_Click(object sender, System.EventArgs e)
		{
			// The point is relative to the button, so the menu opens just under its bottom edge.
			System.Drawing.Point pt = new Point( 0, this.cmdAddTbarItem.Height);
			this.mnuAddItems.Show( this.cmdAddTbarItem, pt);
		}

		private void mnuAddButton_Click(object sender, System.EventArgs e)
		{
			TBarButton tbBtn = null;

			// Asks the toolbar's own factory for the new button. A plain TBarButton is used only
			// when rp is null.
			if (this.rp != null)
			{
				ITBarButton button = ((IButtonFactory)this.rp.tbar).Create();
				tbBtn = button.Button;

			}
			else
				tbBtn = new TBarButton();

			addAndSelect( tbBtn);
		}
		private void mnuAddCheckTBButtonGroup_Click(object sender, System.EventArgs e)
		{
			addAndSelect( new TBButtonGroup());
		}

		private void mnuAddLabel_Click(object sender, System.EventArgs e)
		{
			addAndSelect( new TBLabel());
		}

		private void mnuAddSeparator_Click(object sender, System.EventArgs e)
		{
			addAndSelect( new TBSeparator());
		}

		private void mnuAddTextBox_Click(object sender, System.EventArgs e)
		{
			addAndSelect( new TBTextBox());
		}

		private void mnuAddCustom_Click(object sender, System.EventArgs e)
		{
			addAndSelect( new TBCustom());
		}



		// Adds a new item to list
		private void addAndSelect(object o)
		{
			this.rp.Items.Add(o);
			this.lbTbarItems.Items.Add(o);
			this.lbTbarItems.SelectedItem = o;
		}

		/// <summary>
		/// After a removal the same index stays selected, or the last item is if the index is now
		/// past the end. For example, removing index 2 of 3 leaves 2 items, so index 1 is selected.
		/// With no items left, SelectedIndex becomes -1 and the grid is cleared.
		/// </summary>
		private void cmdRemove_Click(object sender, System.EventArgs e)
		{
			int idx = this.lbTbarItems.SelectedIndex;
			if( idx >= 0 )
			{
					this.rp.Items.Remove(this.lbTbarItems.SelectedItem);
					this.lbTbarItems.Items.Remove(this.lbTbarItems.SelectedItem);
					int count = this.lbTbarItems.Items.Count;
					if( idx < count)
					{
						this.lbTbarItems.SelectedIndex = idx;
					}
					else
					{
						this.lbTbarItems.SelectedIndex = count - 1;
					}
					if( count == 0 )
					{
						this.propTbarItem.SelectedObject = null;
					}
					else
					{
						// Called directly so the grid shows whichever item now sits at the
						// selected index.
						lbTbarItems_SelectedIndexChanged(this, null);
					}
					this.lbTbarItems.Refresh();
			}
		}

		private void cmdCancel_Click(object sender, System.EventArgs e)
		{
			// Puts the snapshot back into the field; items added during the session are dropped
			// with it.
			this.rp.items = this.oldItems;
		}

		private void mnuAddItems_Popup(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Moves the selected item up one place. Index 0 and no selection are skipped. For example,
		/// index 3 is removed from both lists and inserted at 2, and 2 is then selected.
		/// </summary>
		private void button1_Click(object sender, System.EventArgs e)
		{			
			int selectedIndex = this.lbTbarItems.SelectedIndex;
			if( selectedIndex > 0)
			{
				this.lbTbarItems.Items.RemoveAt( selectedIndex);
				object o = this.rp.Items[selectedIndex];
				this.rp.Items.RemoveAt(selectedIndex);
				this.rp.Items.Insert(selectedIndex - 1, o);
				this.lbTbarItems.Items.Insert( selectedIndex - 1, o);
				this.lbTbarItems.SelectedIndex = selectedIndex - 1;
			}
		}

		/// <summary>
		/// Moves the selected item down one place. The last item and no selection are skipped. For
		/// example, with 5 items, index 1 moves to 2, but index 4 stays put.
		/// </summary>
		private void button2_Click(object sender, System.EventArgs e)
		{
			int selectedIndex = this.lbTbarItems.SelectedIndex;
			if( selectedIndex >= 0 && selectedIndex < this.lbTbarItems.Items.Count - 1)
			{
				this.lbTbarItems.Items.RemoveAt( selectedIndex);
				object o = this.rp.Items[selectedIndex];
				this.rp.Items.RemoveAt(selectedIndex);
				this.rp.Items.Insert(selectedIndex + 1, o);
				this.lbTbarItems.Items.Insert( selectedIndex + 1, o);
				this.lbTbarItems.SelectedIndex = selectedIndex + 1;
			}
		}
		#endregion
	}
}
