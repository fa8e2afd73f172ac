using System;
using System.ComponentModel;
using System.Resources;
using System.Web.UI;

using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Class which is used to indicate different auto postback settings.
	/// </summary>
	public class AutoPostBack
	{
		#region Viewstate constants internal

		/// <summary>
		/// These short keys share the owner's StateBag, so they must stay distinct from every other
		/// key the owner stores there.
		/// </summary>
		internal const string GroupExpandedID = "APB_A";
		internal const string GroupCollapsedID = "APB_B";
		internal const string GroupClickedID = "APB_C";
		internal const string ItemClickedID = "APB_D";

		#endregion Viewstate constants internal

		#region private memebers

		private StateBag viewState;

		#endregion private members

		#region constructors

		/// <summary>
		/// The bag belongs to the owning control, so settings are saved and restored with the
		/// control's own view state.
		/// </summary>
		internal AutoPostBack( StateBag viewState )
		{
			this.viewState = viewState;
		}

		#endregion constructors

		#region Private Members

		/// <summary>
		/// Viewstate associated with the control.
		/// </summary>
		private StateBag ViewState
		{
			get
			{
				return this.viewState;
			}
		}

		#endregion Private Members

		#region Public Methods

		#region GroupExpanded
		/// <summary>
		/// Indicator for whether post back will occur when a group is expanded
		/// </summary>
		[LocalizedDescription( "LD_AutoPostBack_GroupExpanded" )]
		[DefaultValue( true )]
		[NotifyParentProperty( true )]
		public bool GroupExpanded
		{
			get
			{
				object obj = this.ViewState[GroupExpandedID];
				// A missing or non-bool entry reads as true, which matches DefaultValue(true);
				// change both together.
				return (obj is bool) ? (bool)obj : true;
			}
			set
			{
				this.ViewState[GroupExpandedID] = value;
			}
		}
		#endregion GroupExpanded

		#region GroupCollapsed
		/// <summary>
		/// Indicator for whether post back will occur when a group is collapsed
		/// </summary>
		[LocalizedDescription( "LD_AutoPostBack_GroupCollapsed" )]
		[DefaultValue( true )]
		[NotifyParentProperty( true )]
		public bool GroupCollapsed
		{
			get
			{
				object obj = this.ViewState[GroupCollapsedID];
				return (obj is bool) ? (bool)obj : true;
			}
			set
			{
				this.ViewState[GroupCollapsedID] = value;
			}
		}
		#endregion GroupCollapsed

		#region GroupClicked
		/// <summary>
		/// Indicator for whether post back will occur when a group is clicked
		/// </summary>
		[LocalizedDescription( "LD_AutoPostBack_GroupClicked" )]
		[DefaultValue( true )]
		[NotifyParentProperty( true )]
		public bool GroupClicked
		{
			get
			{
				object obj = this.ViewState[GroupClickedID];
				return (obj is bool) ? (bool)obj : true;
			}
			set
			{
				this.ViewState[GroupClickedID] = value;
			}
		}
		#endregion GroupClicked

		#region ItemClicked
		/// <summary>
		/// Indicator for whether post back will occur when an item is clicked
		/// </summary>
		[LocalizedDescription( "LD_AutoPostBack_ItemClicked" )]
		[NotifyParentProperty( true )]
		[DefaultValue( true )]
		public bool ItemClicked
		{
			get
			{
				object obj = this.ViewState[ItemClickedID];
				return (obj is bool) ? (bool)obj : true;
			}
			set
			{
				this.ViewState[ItemClickedID] = value;
			}
		}
		#endregion ItemClicked

		#region ToString
		/// <summary>
		/// Overridden. Displays the state of the item.
		/// </summary>
		/// <returns>"Has Data"; otherwise empty string.</returns>
		public override string ToString()
		{
			// Returns an empty string when every setting is off, and also when the resource string
			// is missing.
			string str = String.Empty;
			if( !this.IsEmpty() )
			{
				try
				{
					//Return a string we can use to indicate this item has data.
					str = Shared.SR.GetString( "ToString_HasData" );
				}
				catch( MissingManifestResourceException )
				{
				}
			}
			return str;
		}
		#endregion ToString

		#region Reset
		/// <summary>
		/// Resets the state to its default status.
		/// </summary>
		public void Reset()
		{
			//Remove entries from viewstate.
			if( this.ViewState[GroupExpandedID] != null )
				this.ViewState.Remove( GroupExpandedID );

			if( this.ViewState[GroupCollapsedID] != null )
				this.ViewState.Remove( GroupCollapsedID );

			if( this.ViewState[GroupClickedID] != null )
				this.ViewState.Remove( GroupClickedID );

			if( this.ViewState[ItemClickedID] != null )
				this.ViewState.Remove( ItemClickedID );
		}
		#endregion Reset

		#region IsEmpty
		/// <summary>
		/// Internal method which determines whether all auto postback settings are turned off.
		/// </summary>
		/// <returns>True when no setting causes a post back.</returns>
		internal bool IsEmpty()
		{
			// Unset entries read as true, so a fresh instance is never empty.
			return ( !this.GroupExpanded && !this.GroupCollapsed && !this.GroupClicked && !this.ItemClicked );
		}
		#endregion IsEmpty

		#endregion Public Methods
	}
}
