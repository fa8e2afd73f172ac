using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.SessionState;
using System.Web;


namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Base class for Infragistics Components that are not controls.
	/// </summary>
	public class WebComponentBase : IStateManager, ISupportRollback
	{
		private StateBag		backupCopy;
		private bool			isTrackingViewState			= false;
		private StateBag		_viewState;

		#region Constructors and Finalizers

		// Explicit default constructor for the sake of doc tool
		public WebComponentBase()
		{
		}

		#endregion Constructors and Finalizers

		[Browsable(false),EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never),System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]	
		public virtual bool HasChanges
		{
			get
			{
				foreach (string key in this.ViewState.Keys)
				{
					if (this.ViewState.IsItemDirty(key))
						return true;
				}

				return false;
			}
		}
		
		#region IViewState Implementation

		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public virtual void CreateBackup()
		{
			// Copies every item into a new bag and then makes that copy live; the original becomes
			// the backup that Rollback restores.
			this.backupCopy     = new StateBag();
	
			// make sure all items are copied
			foreach(string keyValuePair in this.ViewState.Keys)
			{
				this.backupCopy[keyValuePair]                  = this.ViewState[keyValuePair];
			}
		
			// Swap views
			StateBag swp		= this.ViewState;
			this._viewState     = this.backupCopy;
			this.backupCopy     = swp;

			((IStateManager)this.ViewState).TrackViewState();
		}
		
		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public virtual void Commit()
		{
			StateBag swp    = ViewState;
			// The backup becomes live again and receives the edited values through save and load,
			// so the bag kept stays the same.
			this._viewState = this.backupCopy;
			
			// copy all values, not just the references
			((IStateManager)this.ViewState).LoadViewState(((IStateManager)swp).SaveViewState());
		}
		
		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public virtual void Rollback()
		{
			// Discards edits by restoring the pre-backup bag. A second Rollback without
			// CreateBackup sets the state to null, and the next access creates an empty bag.
			this._viewState   = this.backupCopy;
			this.backupCopy   = null;
		}

		// Override the ToString method to prevent the type name from
		// being displayed in the design time property browser.
		public override string ToString()
		{
			return "";
		}

		/// <summary>
		/// Resets the object to the default state.
		/// </summary>
		public virtual void Reset()
		{
			this._viewState	= null;
		}

		[BrowsableAttribute(false), System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected virtual StateBag ViewState
		{
			get
			{
				if (this._viewState == null)
				{
					// A bag created lazily starts tracking at once if tracking was already
					// enabled, so later changes are marked dirty.
					this._viewState = new StateBag(false);
					if ( this.IsTrackingViewState )
						((IStateManager)this._viewState).TrackViewState();
				}
				return this._viewState;
			}
		}
		
		// Summary:
        //     Gets a value indicating whether the state management is tracking view
        //     state changes in the page.
        //
        // Returns:
        //     An System.Boolean that indicates whether tracking has started in the page.
		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual bool IsTrackingViewState
		{
		
			get { return this.isTrackingViewState;}
		}
		
		// if savedState is null there is nothing to load
		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public virtual void LoadViewState(object savedState)
		{
			if( savedState != null )
					((IStateManager)this.ViewState).LoadViewState(savedState);
		}


		// Base method for saving state information
        [EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public virtual object SaveViewState()
		{
			Object savedState = null;
			// Null when no state was ever touched, which keeps an unused component out of the
			// saved view state.
			if ( this._viewState != null )
			{
				savedState = ((IStateManager)this._viewState).SaveViewState();

				return savedState;
			}

			return null;
		}


		// Enables state tracking for this instance
		public virtual void TrackViewState()
		{
			this.isTrackingViewState = true;

			if ( this._viewState != null )
				((IStateManager)this._viewState).TrackViewState();
		}

		#endregion IViewState Implementation
	}
}
