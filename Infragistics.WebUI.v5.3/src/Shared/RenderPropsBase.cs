using System;
using System.ComponentModel;
using System.Web.UI;
using System.Collections;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Contains render properties that are shared by JavaScript ComboBox and 
	/// outlook bar.
	/// </summary>
	public class RenderPropsBase : System.Web.UI.IStateManager
	{
		public RenderPropsBase()
		{
		}

		public const string DefDropDownJavaScript = "/ig_common/20053/scripts/ig_webdropdown.js";

		public const string DefDropDownJavaScriptCommon = "/ig_common/20053/scripts/ig_shared.js";

		public bool CompactRendering
		{
			get 
			{
				// Not being set means true, so storing false is the only way to turn compact
				// rendering off.
				object val = this.ViewState["CompactRendering"];;

				if ( val == null ) return true;
				
				return (bool)val;
			}
			set 
			{ 
				this.ViewState["CompactRendering"] = value; 
			}
		}



		public string JavaScriptFileName
		{
			get 
			{
				object val = this.ViewState["JSFileName"];;
				
				if ( val == null ) return RenderPropsBase.DefDropDownJavaScript;
				
				return (string)val;
			}
			set 
			{ 
				this.ViewState["JSFileName"] = value;
			}
		}

		public string JavaScriptFileNameCommon
		{
			get 
			{
				object val = this.ViewState["JavaScriptFileNameCommon"];;
				
				if ( val == null ) return RenderPropsBase.DefDropDownJavaScriptCommon;
				
				return (string)val;
			}
			set 
			{ 
				this.ViewState["JavaScriptFileNameCommon"] = value;
			}
		}

		private const string imageDirectoryDefault = "/ig_images2";
		/// <summary>
		/// Specifies where to look for the images needed to display the control.
		/// </summary>
		public string ImageDirectory
		{
			get 
			{
				object val = this.ViewState["ImageDir"];;
				
				if ( val == null ) return RenderPropsBase.imageDirectoryDefault;

				return (string)val;
			}
			set 
			{
				string imageDir = value;

				if (imageDir != null)
				{
					// Backslashes become forward slashes and a trailing '/' is added, so "img\\x"
					// is stored as "img/x/"; an empty or null string is stored unchanged.
					imageDir = imageDir.Replace('\\', '/');

					if (imageDir != null && imageDir.Length > 0 && !imageDir.EndsWith("\\") && !imageDir.EndsWith("/"))
						imageDir += "/";
				}

				// Assigning null to a StateBag entry removes it, so the getter falls back to the
				// default directory.
				this.ViewState["ImageDir"]		= imageDir; 
			}
		}

		private string name;

		/// <summary>
		/// Returns the name of the control.
		/// </summary>
		public string Name
		{
			get { return this.name; }
			set { this.name = value; }
		}


		private string uniqueID;

		/// <summary>
		/// Returns the unique id of the control.
		/// </summary>
		public string UniqueID
		{
			get { return this.uniqueID; }
			set { this.uniqueID = value; }
		}

		#region ViewState Addiions for Demo Version
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected StateBag ViewState
		{
			get 
			{
				// The bag is created lazily, and tracking starts at once if TrackViewState was
				// called before first use, so changes made after that are still saved.
				if( this._viewState == null )
				{
					this._viewState = new StateBag(false);
					if(this._isTrackingViewState)
						((IStateManager)this._viewState).TrackViewState();
				}

				return this._viewState;
			}
		}

		internal void SetDirty()
		{
			// Marking every key dirty makes SaveViewState include all current values, not only
			// those changed since tracking began.
			if( null != this._viewState )
			{
				System.Collections.ICollection keys = _viewState.Keys;

				foreach( string key in keys )
					_viewState.SetItemDirty( key, true );
			}
		}
		#endregion

		#region Version 4.3 Demo Addition -- For Viewstate
		protected bool demo = false;
		private bool _isTrackingViewState = false;
		private StateBag _viewState = null;

		/// <summary>
		/// Does the actual processing of managing the viewstate for the component.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void LoadViewState(object savedState)
		{
			// A null saved state is skipped, so values already set on the bag are left as they
			// are.
			if (savedState != null) ((IStateManager)this.ViewState).LoadViewState(savedState);
		}

		/// <summary>
		/// Does the actual processing of a control saving its viewstate.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual object SaveViewState()
		{
			object state = ((IStateManager)this.ViewState).SaveViewState();

			return state;
		}

		/// <summary>
		/// Returns if the ViewState attribute is tracking changes.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsTrackingViewState
		{
			get { return this._isTrackingViewState; }
		}

		/// <summary>
		/// Forces this control to track changes made to the ViewState property, which permits the
		/// saving and restoring of the control state property values.
		/// This is used by the VS.NET designer to restore state after attribute hideing and move
		/// from a regular style to CSS style and anyother state changes that go over the viewstate
		/// object provided it is being tracked.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void TrackViewState()
		{
			this._isTrackingViewState = true;
			// If the bag does not exist yet, the flag alone is kept, and the ViewState getter
			// applies it when the bag is created.
			if (this._viewState != null)
			{
				((IStateManager)this._viewState).TrackViewState();
			}
		}
		#endregion
	}
}
