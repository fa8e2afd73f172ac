#region Using directives

using System;
using System.ComponentModel;
using System.Web.UI;
using System.Security.Permissions;
using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Design;
using System.Drawing.Design;
#endregion


namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Summary description for ClientSideEvents.
	/// </summary>
	public class ClientSideEvents : IStateManager 
	{ 
		/// <summary>
		/// Resolved by name at design time, so the runtime assembly does not need a direct
		/// reference to the design assembly.
		/// </summary>
		private const string ClientSideEventEditor = "Infragistics.WebUI.Design.ClientSideEventEditor, " + global::AssemblyRef.Design;
		private bool isTrackingViewState;
		private StateBag _viewState;

		#region Constructor
		public ClientSideEvents()
		{
		}
		#endregion

		#region Properties

		#region BeforeItemSelected

		/// <summary>
		/// Specifies the client side script function to execute before an item in the Listbar is selected.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oItem, oEvent"),
		LocalizedDescription("LD_CSEBeforeItemSelected")
		]
		public string BeforeItemSelected
		{
			get
			{
				// A missing or non-string entry reads as an empty string, which counts as no
				// handler in IsEmpty.
				object s = ViewState["BeforeItemSelected"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				// Assigning null removes nothing here; the getter then yields an empty string
				// because null is not a string.
				ViewState["BeforeItemSelected"] = value;
			}
		}
		#endregion

		#region AfterItemSelected

		/// <summary>
		/// Specifies the client side script function to execute after an item in the Listbar is selected.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oItem, oEvent"),
		LocalizedDescription("LD_CSEAfterItemSelected")
		]
		public string AfterItemSelected
		{
			get
			{
				object s = ViewState["AfterItemSelected"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["AfterItemSelected"] = value;
			}
		}
		#endregion

		#region BeforeGroupSelected

		/// <summary>
		/// Specifies the client side script function to execute before a group in the Listbar is selected.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEBeforeGroupSelected")
		]
		public string BeforeGroupSelected
		{
			get
			{
				object s = ViewState["BeforeGroupSelected"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["BeforeGroupSelected"] = value;
			}
		}
		#endregion

		#region AfterGroupSelected

		/// <summary>
		/// Specifies the client side script function to execute after a group in the Listbar is selected.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEAfterGroupSelected")
		]
		public string AfterGroupSelected
		{
			get
			{
				object s = ViewState["AfterGroupSelected"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["AfterGroupSelected"] = value;
			}
		}
		#endregion

		#region InitializeListbar

		/// <summary>
		/// Specifies the client side script function to execute when the Listbar is initialized.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oEvent"),
		LocalizedDescription("LD_CSEInitializeListbar")
		]
		public string InitializeListbar
		{
			get
			{
				object s = ViewState["InitializeListbar"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["InitializeListbar"] = value;
			}
		}
		#endregion

		#region BeforeGroupExpanded

		/// <summary>
		/// Specifies the client side script function to execute before a group in the Listbar is expanded.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEBeforeGroupExpanded")
		]
		public string BeforeGroupExpanded
		{
			get
			{
				object s = ViewState["BeforeGroupExpanded"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["BeforeGroupExpanded"] = value;
			}
		}
		#endregion

		#region AfterGroupExpanded

		/// <summary>
		/// Specifies the client side script function to execute after a group in the Listbar is expanded.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEAfterGroupExpanded")
		]
		public string AfterGroupExpanded
		{
			get
			{
				object s = ViewState["AfterGroupExpanded"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["AfterGroupExpanded"] = value;
			}
		}
		#endregion

		#region BeforeGroupCollapsed

		/// <summary>
		/// Specifies the client side script function to execute before a group in the Listbar is collapsed.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEBeforeGroupCollapsed")
		]
		public string BeforeGroupCollapsed
		{
			get
			{
				object s = ViewState["BeforeGroupCollapsed"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["BeforeGroupCollapsed"] = value;
			}
		}
		#endregion

		#region AfterGroupCollapsed

		/// <summary>
		/// Specifies the client side script function to execute after a group in the Listbar is collapsed.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEAfterGroupCollapsed")
		]
		public string AfterGroupCollapsed
		{
			get
			{
				object s = ViewState["AfterGroupCollapsed"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["AfterGroupCollapsed"] = value;
			}
		}
		#endregion

		#region MouseOver

		/// <summary>
		/// Specifies the client side script function to execute when the mouse passes over an item in the Element
		/// </summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oSource, oEvent"),
		LocalizedDescription("LD_CSEMouseOver")
		]
		public string MouseOver
		{
			get
			{
				object s = ViewState["MouseOver"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["MouseOver"] = value;
			}
		}
		#endregion

		#region MouseOut

		/// <summary>
		/// Specifies the client side script function to execute when the mouse leaves an item in the Element
		/// </summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oSource, oEvent"),
		LocalizedDescription("LD_CSEMouseOut")
		]
		public string MouseOut
		{
			get
			{
				object s = ViewState["MouseOut"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["MouseOut"] = value;
			}
		}
		#endregion

		#region BeforeGroupMove

		/// <summary>
		/// Specifies the client side script function to execute before a group is moved within the Listbar. NOTE: The group will not move if this function
		/// returns false.
		/// </summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEBeforeGroupMove")
		]
		public string BeforeGroupMove
		{
			get
			{
				object s = ViewState["BeforeGroupMove"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["BeforeGroupMove"] = value;
			}
		}
		#endregion

		#region AfterGroupMove

		/// <summary>
		/// Specifies the client side script function to execute after a group is moved within the Listbar.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEAfterGroupMove")
		]
		public string AfterGroupMove
		{
			get
			{
				object s = ViewState["AfterGroupMove"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["AfterGroupMove"] = value;
			}
		}
		#endregion

		#region GroupDrag

		/// <summary>
		/// Specifies the client side script function to execute after a group is dragged in the Listbar. NOTE: The group will not move if this function
		/// returns false.
		/// </summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEGroupDrag")
		]
		public string GroupDrag
		{
			get
			{
				object s = ViewState["GroupDrag"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["GroupDrag"] = value;
			}
		}
		#endregion

		#region HeaderClick

		/// <summary>
		/// Specifies the client side script function to execute when the Header of a group in the Listbar is clicked.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEHeaderClick")
		]
		public string HeaderClick
		{
			get
			{
				object s = ViewState["HeaderClick"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["HeaderClick"] = value;
			}
		}
		#endregion

		#region HeaderDoubleClick

		/// <summary>
		/// Specifies the client side script function to execute when the Header of a group in the Listbar is double clicked.</summary>
		[
		NotifyParentProperty(true),
		Editor(ClientSideEventEditor, typeof(UITypeEditor)),
		DefaultValue(""),
		ClientSideEventArguments("oListbar, oGroup, oEvent"),
		LocalizedDescription("LD_CSEHeaderDoubleClick")
		]
		public string HeaderDoubleClick
		{
			get
			{
				object s = ViewState["HeaderDoubleClick"];
				return (s is string) ? (string)s : String.Empty;
			}
			set
			{
				ViewState["HeaderDoubleClick"] = value;
			}
		}
		#endregion



		#region StateBag Members

		/// <summary>Returns a boolean that determines whether or not state tracking is enabled.</summary>
		protected bool IsTrackingViewState
		{
			get
			{
				return isTrackingViewState;
			}
			set
			{
				isTrackingViewState = value;
			}
		}

		/// <summary>
		/// Used internally to track the state of each client side event
		/// when EnableViewState is set to True
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected StateBag ViewState
		{
			get
			{
				if (_viewState == null) 
				{
					// Created on first use so an object with no handlers carries no state;
					// tracking is switched on late if TrackViewState already ran, otherwise values
					// set afterwards would not be saved.
					_viewState = new StateBag(false);
                    if (IsTrackingViewState)
                    {
                        ((IStateManager)_viewState).TrackViewState();
                    }
				}
				return _viewState;
			}
		}
		/// <summary>
		/// Marks every stored handler dirty so all of them are saved again, even ones set before
		/// tracking began.
		/// </summary>
		internal void SetDirty()
		{
			// With no bag there is nothing to mark, and reading ViewState here would create an
			// empty one.
			if (_viewState != null)
			{
				System.Collections.ICollection keyCol = _viewState.Keys;
				foreach (string key in keyCol)
					_viewState.SetItemDirty(key, true); 
			}
		}
		#endregion
		#endregion
		#region IStateManager Members
		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return IsTrackingViewState;
			}
		}



		void IStateManager.LoadViewState(object savedState) 
		{
			// A null saved state leaves the bag unmade, so a later SaveViewState still returns
			// null.
			if (savedState != null) 
			{
				((IStateManager)ViewState).LoadViewState(savedState);
			}
		}

		object IStateManager.SaveViewState() 
		{
			object savedState = null;
			// Uses the field rather than the property so saving never creates an empty bag.
			if (_viewState != null) 
			{
				savedState = ((IStateManager)_viewState).SaveViewState();
				return savedState;
			}
			return null;
		}
		void IStateManager.TrackViewState() 
		{ 
			// The flag is recorded even with no bag, so a bag made later starts tracking at once.
			IsTrackingViewState = true;

			if (_viewState != null)
				((IStateManager)_viewState).TrackViewState();
		}
		#endregion
		#region ToString Method
		///<Summary>Returns a string that represents the current object.</Summary>
		public override string ToString()
		{
			string s = string.Empty;
			if (!IsEmpty())
				try { s = SR.GetString("ToString_HasData"); }
					// Misspelled resource id, catch statement required.
				catch(System.Resources.MissingManifestResourceException) { }

			return s;
		}
		#endregion
		#region Miscellaneous
		internal void Reset()
		{
			// Dropping the bag clears every handler; the next read makes a fresh bag, which tracks
			// only if tracking is already on.
			_viewState = null;
		}

		///<Summary>Not accessible to the Page Developer.  Used by the Render Engine.</Summary>
		///<Remarks>Used to determine whether the markup for the ClientSideEvents object need be rendered.</Remarks>
		internal bool IsEmpty()
		{

			// Every handler must be added here; if one is left out, markup is skipped when only
			// that handler is set.
			return (AfterGroupCollapsed.Length == 0 && AfterGroupExpanded.Length == 0 &&
				AfterGroupMove.Length == 0 && AfterGroupSelected.Length == 0 &&
				AfterItemSelected.Length == 0 && BeforeGroupCollapsed.Length == 0 &&
				BeforeGroupExpanded.Length == 0 && BeforeGroupMove.Length == 0 && 
				BeforeGroupSelected.Length == 0 && BeforeItemSelected.Length == 0 &&
				GroupDrag.Length == 0 && HeaderClick.Length == 0 &&
				HeaderDoubleClick.Length == 0 &&
				InitializeListbar.Length == 0 && MouseOut.Length == 0 &&
				MouseOver.Length == 0);
		}
		#endregion

	}
}
