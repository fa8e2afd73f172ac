namespace Infragistics.Win.UltraWinListBar
{
	using System;
	using System.Drawing.Design;
	using Infragistics.Win;
	using System.Security.Permissions;
	/// <summary>
	/// A ControlDesigner class for the UltraListBar class. It provides design-time services for the UltraListBar
	/// like adding and removing groups and items through designer verbs.
	/// </summary>
	public class UltraListBarDesigner : Infragistics.Win.UltraControlDesigner
	{

		#region Verbs

		/// <summary>
		/// Verbs allows for the extra property item in the property grid for a specific control.
		/// </summary>
		public override System.ComponentModel.Design.DesignerVerbCollection Verbs
		{
			get
			{
				System.ComponentModel.Design.DesignerVerbCollection verbs = base.Verbs;

				// first check to see if we've already added custom verbs, because we don't want to
				// add the same verbs twice.
				if ( false == this.customVerbsAdded && null != verbs )
				{
					// The three verbs are appended to the collection returned by the base, once
					// per designer instance; the flag below stops each later read of Verbs from
					// adding them again.
					verbs.Add( new System.ComponentModel.Design.DesignerVerb( Shared.SR.GetString("GroupContextMenuAddGroup"),      new EventHandler(this.AddGroup ) ) );
					verbs.Add( new System.ComponentModel.Design.DesignerVerb( Shared.SR.GetString("GroupContextMenuAddItem"),  new EventHandler(this.AddItem ) ) );
					verbs.Add( new System.ComponentModel.Design.DesignerVerb( Shared.SR.GetString("GroupContextMenuRemoveGroup"),   new EventHandler(this.RemoveGroup ) ) );

					this.customVerbsAdded = true;
				}


						
				return verbs;
			}
		}
		#region Custom Verbs Handlers
		private void AddGroup( object sender, EventArgs e )
		{
			UltraListBar listbar = this.Control as UltraListBar;
			listbar.Groups.Add();
		}

		/// <summary>
		/// Removes the selected group only while more than one group exists, so the designer never
		/// leaves the list bar empty; otherwise an error message is shown instead.
		/// </summary>
		private void RemoveGroup( object sender, EventArgs e )
		{
			UltraListBar listbar = this.Control as UltraListBar;
			if( listbar.Groups.Count > 1 )
			{
				listbar.Groups.Remove( listbar.SelectedGroup );
			}
			else
			{
				// show a message box
				//
				System.Windows.Forms.MessageBox.Show( Shared.SR.GetString("LDR_UltraListBar_CantDeleteCurrentGroup_Message"),
					Shared.SR.GetString("LDR_UltraListBar_CantDeleteCurrentGroup_Title"),
					System.Windows.Forms.MessageBoxButtons.OK,
					System.Windows.Forms.MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// The new item goes into the currently selected group, so this relies on SelectedGroup
		/// being set.
		/// </summary>
		private void AddItem( object sender, EventArgs e )
		{
			UltraListBar listbar = this.Control as UltraListBar;
			listbar.SelectedGroup.Items.Add();
		}
		#endregion Custom Verbs Handlers
		#endregion Verbs

		#region Data

		/// <summary>
		/// Set once the custom verbs have been added to the base verb collection; never reset.
		/// </summary>
		private bool customVerbsAdded = false;
		#endregion Data
	}
}
