/*
 * Stores, for each listbar event, the name of a client-side script handler, keeping every value in
 * a private StateBag under a key equal to the property name. The bag is made only on first access,
 * and the tracking flag is kept apart from it so that a bag made after TrackViewState still starts
 * tracking. The owning control saves, loads and tracks this state through IStateManager, and
 * SetDirty forces every stored key into the next save. An instance whose properties were never
 * touched saves as null.
 */
using System.ComponentModel;
using System.Web.UI.Design;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing.Design;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Names of the client-side script handlers for the listbar's events.
	/// </summary>
	public class ClientSideEvents : IStateManager
	{
		#region Data Members

		/// <summary>
		/// Given as a string so this class does not reference the design assembly at compile time;
		/// every property's Editor attribute uses it.
		/// </summary>
		private const string ClientSideEventEditor = "Infragistics.WebUI.Design.ClientSideEventEditor, " + AssemblyRef.Design;
		/// <summary>
		/// Remembered apart from the bag because the bag may not exist yet when TrackViewState is
		/// called; the ViewState getter reads this flag when it makes the bag.
		/// </summary>
		private bool isTrackingViewState = false;
		/// <summary>
		/// Left null until a property is read or written or a non-null state is loaded.
		/// </summary>
		private StateBag _viewState = null;

		#endregion Data Members

		#region Properties

		/// <summary>
		/// reference the BeforeItemSelected event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oItem, oEvent" )]
		[LocalizedDescription( "LD_CSEBeforeItemSelected" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string BeforeItemSelected
		{
			get
			{
				// Keys are the property names and the bag is case-sensitive, so a handler is found
				// only under this exact spelling; a key never set reads as null.
				object obj = this.ViewState["BeforeItemSelected"];
				// The cast needs a string; any other type stored under this key would throw
				// InvalidCastException.
				return obj != null ? (string)obj : null;
			}

			set
			{
				// Whether this write is saved depends on tracking: a value written before
				// TrackViewState is not marked dirty and is left out of SaveViewState unless
				// SetDirty runs afterwards.
				this.ViewState["BeforeItemSelected"] = value;
			}
		}
		/// <summary>
		/// reference the AfterItemSelected event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oItem, oEvent" )]
		[LocalizedDescription( "LD_CSEAfterItemSelected" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string AfterItemSelected
		{
			get
			{
				object obj = this.ViewState["AfterItemSelected"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["AfterItemSelected"] = value;
			}
		}
		/// <summary>
		/// reference the BeforeGroupSelected event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEBeforeGroupSelected" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string BeforeGroupSelected
		{
			get
			{
				object obj = this.ViewState["BeforeGroupSelected"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["BeforeGroupSelected"] = value;
			}
		}
		/// <summary>
		/// reference the AfterGroupSelected event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEAfterGroupSelected" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string AfterGroupSelected
		{
			get
			{
				object obj = this.ViewState["AfterGroupSelected"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["AfterGroupSelected"] = value;
			}
		}
		/// <summary>
		/// reference the InitializeListbar event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oEvent" )]
		[LocalizedDescription( "LD_CSEInitializeListbar" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string InitializeListbar
		{
			get
			{
				object obj = this.ViewState["InitializeListbar"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["InitializeListbar"] = value;
			}
		}
		/// <summary>
		/// reference the BeforeGroupExpanded event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEBeforeGroupExpanded" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string BeforeGroupExpanded
		{
			get
			{
				object obj = this.ViewState["BeforeGroupExpanded"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["BeforeGroupExpanded"] = value;
			}
		}
		/// <summary>
		/// reference the AfterGroupExpanded event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEAfterGroupExpanded" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string AfterGroupExpanded
		{
			get
			{
				object obj = this.ViewState["AfterGroupExpanded"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["AfterGroupExpanded"] = value;
			}
		}
		/// <summary>
		/// reference the BeforeGroupCollapsed event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEBeforeGroupCollapsed" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string BeforeGroupCollapsed
		{
			get
			{
				object obj = this.ViewState["BeforeGroupCollapsed"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["BeforeGroupCollapsed"] = value;
			}
		}
		/// <summary>
		/// reference the AfterGroupCollapsed event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEAfterGroupCollapsed" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string AfterGroupCollapsed
		{
			get
			{
				object obj = this.ViewState["AfterGroupCollapsed"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["AfterGroupCollapsed"] = value;
			}
		}
		/// <summary>
		/// reference the MouseOver event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oSource, oEvent" )]
		[LocalizedDescription( "LD_CSEMouseOver" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string MouseOver
		{
			get
			{
				object obj = this.ViewState["MouseOver"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["MouseOver"] = value;
			}
		}
		/// <summary>
		/// reference the MouseOut event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oSource, oEvent" )]
		[LocalizedDescription( "LD_CSEMouseOut" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string MouseOut
		{
			get
			{
				object obj = this.ViewState["MouseOut"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["MouseOut"] = value;
			}
		}
		/// <summary>
		/// reference the BeforeGroupMove event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEBeforeGroupMove" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string BeforeGroupMove
		{
			get
			{
				object obj = this.ViewState["BeforeGroupMove"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["BeforeGroupMove"] = value;
			}
		}
		/// <summary>
		/// reference the AfterGroupMove event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEAfterGroupMove" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string AfterGroupMove
		{
			get
			{
				object obj = this.ViewState["AfterGroupMove"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["AfterGroupMove"] = value;
			}
		}
		/// <summary>
		/// reference the GroupDrag event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEGroupDrag" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string GroupDrag
		{
			get
			{
				object obj = this.ViewState["GroupDrag"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["GroupDrag"] = value;
			}
		}
		/// <summary>
		/// reference the HeaderClick event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEHeaderClick" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string HeaderClick
		{
			get
			{
				object obj = this.ViewState["HeaderClick"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["HeaderClick"] = value;
			}
		}

		/// <summary>
		/// reference the HeaderDoubleClick event.
		/// </summary>
		[Editor( ClientSideEventEditor, typeof( UITypeEditor ) )]
		[ClientSideEventArguments( "oListbar, oGroup, oEvent" )]
		[LocalizedDescription( "LD_CSEHeaderDoubleClick" )]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		public string HeaderDoubleClick
		{
			get
			{
				object obj = this.ViewState["HeaderDoubleClick"];
				return obj != null ? (string)obj : null;
			}

			set
			{
				this.ViewState["HeaderDoubleClick"] = value;
			}
		}
		#endregion Properties

		#region Protected Members

		/// <summary>
		/// Returns true if the object's settings are being tracked.
		/// </summary>
		protected bool IsTrackingViewState
		{
			get
			{
				return isTrackingViewState;
			}

			// Settable by derived classes; setting it true here does not start tracking on a bag
			// that already exists, unlike IStateManager.TrackViewState.
			set
			{
				isTrackingViewState = value;
			}
		}

		/// <summary>
		/// Private viewstate targeted in this class.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		protected StateBag ViewState
		{
			get
			{
				// Every property getter and setter in this class comes through here, so even
				// reading a handler name is enough to create the bag.
				if ( _viewState == null )
				{
					// Passing false makes keys case-sensitive.
					_viewState = new StateBag( false );
					// Catches up with a TrackViewState call that came before the bag existed;
					// without it, values set after tracking began would not be marked dirty and
					// would be missing from the saved state.
					if ( isTrackingViewState )
						( (IStateManager)_viewState ).TrackViewState();
				}
				return _viewState;
			}
		}

		#endregion Protected Members

		#region Internal Members

		/// <summary>
		/// Marks every key now in the bag dirty so the next SaveViewState writes all of them,
		/// including values set before tracking started; with no bag yet there is nothing to mark
		/// and it returns at once.
		/// </summary>
		internal void SetDirty()
		{
			if ( this._viewState != null )
			{
				System.Collections.ICollection keys = this._viewState.Keys;

				foreach( string key in keys )
				{
					// Only each item's dirty flag changes, not the set of keys, so enumerating
					// Keys while doing this is allowed.
					this._viewState.SetItemDirty( key, true );
				}

			}//end if
		}//end SetDirty()

		#endregion Internal Members

		#region IStateManager Members

		/// <summary>
		/// Explicit implementation exposes the protected flag to the page framework only through
		/// the interface.
		/// </summary>
		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return IsTrackingViewState;
			}
		}
		void IStateManager.LoadViewState(object savedState)
		{
			// A null saved state means nothing was saved, so no bag is created for it; otherwise
			// the ViewState getter makes the bag if needed and loads into it.
			if ( savedState != null )
			{
				( (IStateManager)ViewState ).LoadViewState( savedState );
			}
		}

		object IStateManager.SaveViewState()
		{
			object retObject = null;

			// Reads the field rather than the property, so saving never creates a bag; null tells
			// the caller there is no state to keep.
			if ( _viewState != null )
			{
				retObject = ( (IStateManager)_viewState ).SaveViewState();
				return retObject;
			}
			return null;
		}

		void IStateManager.TrackViewState()
		{
			// The flag is set first so that a bag created later by the ViewState getter also
			// starts tracking.
			IsTrackingViewState = true;

			if ( _viewState != null )
				( (IStateManager)_viewState ).TrackViewState();

		}

		#endregion IStateManager Members
	}
}
