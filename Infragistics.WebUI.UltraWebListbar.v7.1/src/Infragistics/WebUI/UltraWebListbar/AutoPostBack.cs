/*
 * Holds four boolean switches in a StateBag that the caller supplies, so the values persist
 * wherever that bag is saved. Each getter returns true unless a bool has been stored under its
 * key. Reset removes the keys so the getters fall back to true. IsEmpty reports whether all four
 * are still true, and ToString returns a resource string only when at least one switch is false.
 */
#region Using directives

using System.ComponentModel;
using System.Web.UI;
using Infragistics.WebUI.Shared;
using Infragistics.WebUI.UltraWebListbar;

#endregion

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Summary description for AutoPostBack.
	/// </summary>
	public class AutoPostBack
	{
		#region Private Variables
			/// <summary>
			/// These keys share the caller's StateBag, so another entry stored under one of them
			/// would be read back as this setting.
			/// </summary>
			internal const string GroupExpandedID	= "APB_A";
			internal const string GroupCollapsedID	= "APB_B";
			internal const string GroupClickedID	= "APB_C";
			internal const string ItemClickedID		= "APB_D";

			private StateBag viewState = null;
		#endregion

		#region Constructors
			/// <summary>
			/// Only the reference is kept, so every setter writes straight into the caller's bag.
			/// </summary>
			internal AutoPostBack(StateBag viewState)
			{
				this.viewState = viewState;
			}

		#endregion

		#region Properties

			private StateBag ViewState
			{
				get 
				{
					return viewState;
				}
			}

			[ LocalizedDescription("LD_AutoPostBack_GroupExpanded")]			
				[DefaultValue(true)]
				[NotifyParentProperty(true)]
				public bool GroupExpanded 
				{
					get 
					{
						object oAPB = ViewState[GroupExpandedID];
						// A missing key or a non-bool value falls back to true, matching
						// DefaultValue(true). For example, after Reset the lookup returns null and
						// the getter yields true.
						if (oAPB is bool)
							return (bool)oAPB;
						return true;
					}
					set 
					{
						// Storing true still creates an entry, so the key stays in the bag until
						// Reset removes it.
						ViewState[GroupExpandedID] = value;
					}
				}

			[ LocalizedDescription("LD_AutoPostBack_GroupCollapsed")]
				[DefaultValue(true)]
				[NotifyParentProperty(true)]
				public bool GroupCollapsed 
				{
					get 
					{
						object oAPB = ViewState[GroupCollapsedID];
						if (oAPB is bool)
							return (bool)oAPB;
						return true;
					}
					set 
					{
						ViewState[GroupCollapsedID] = value;
					}
				}

			[ LocalizedDescription("LD_AutoPostBack_GroupClicked")]
				[DefaultValue(true)]
				[NotifyParentProperty(true)]
				public bool GroupClicked 
				{
					get 
					{
						object oAPB = ViewState[GroupClickedID];
						if (oAPB is bool)
							return (bool)oAPB;
						return true;
					}
					set 
					{
						ViewState[GroupClickedID] = value;
					}
				}

			[ LocalizedDescription("LD_AutoPostBack_ItemClicked")]
				[DefaultValue(true)]
				[NotifyParentProperty(true)]
				public bool ItemClicked 
				{
					get 
					{
						object oAPB = ViewState[ItemClickedID];
						if (oAPB is bool)
							return (bool)oAPB;
						return true;
					}
					set 
					{
						ViewState[ItemClickedID] = value;
					}
				}

		#endregion


		#region ToString Method

		///<Summary>Returns a string that represents the current object.</Summary>
		public override string ToString()
		{
			string s = string.Empty;
			// If all four switches are true, s stays empty. Setting ItemClicked to false makes
			// IsEmpty false, so the resource string is fetched.
			if (!IsEmpty())
				try { s = SR.GetString("ToString_HasData"); }
					// Misspelled resource id, catch statement required.
				catch(System.Resources.MissingManifestResourceException) { }
			// If the resource lookup throws MissingManifestResourceException, s is still empty,
			// the same result as the default case.
			return s;
		}

		#endregion

		#region Reset Method

		///<Summary>Reset Method</Summary>
		///<Remarks>Restores an AutoPostBack object to its default empty state.</Remarks>
		public void Reset()
		{
			// Removing the keys, rather than storing true, leaves no entry behind for these
			// settings and lets the getters supply the default.
			if (ViewState[GroupExpandedID] != null)	ViewState.Remove(GroupExpandedID);
			if (ViewState[GroupCollapsedID] != null) ViewState.Remove(GroupCollapsedID);
			if (ViewState[GroupClickedID] != null) ViewState.Remove(GroupClickedID);
			if (ViewState[ItemClickedID] != null) ViewState.Remove(ItemClickedID);
		}

		#endregion

		#region IsEmpty Method
		///<Summary>Not accessible to the Page Developer.  Used by the Render Engine.</Summary>
		///<Remarks>Used to determine whether the markup for the AutoPostBack object need be rendered.</Remarks>
		internal bool IsEmpty()
		{
			// Empty means every switch reads true, not that no keys are stored. An explicitly
			// stored true still counts as empty, while GroupClicked = false makes this return
			// false.
			return (GroupExpanded && GroupCollapsed 
				&& GroupClicked && ItemClicked);
		}
		#endregion
	}
}
