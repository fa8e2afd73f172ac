using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Collections;
using System.Drawing.Design;
using System.ComponentModel;
using System.Diagnostics;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Class that handles all the ClienSideEvents
	/// </summary>
	public class ClientSideEvents : IStateManager
	{
		/// <summary>
		/// Move is kept under this short key rather than its property name; changing it loses
		/// values saved in existing view state.
		/// </summary>
		const string MoveID = "A";
		private const string ClientSideEventEditor= "Infragistics.WebUI.Design.ClientSideEventEditor" + ", " + AssemblyRef.Design;

		#region ClientSideEvents properties

        /// <summary>
        /// Specifies what client-side code is invoked when an item is clicked. 
        /// </summary>
        [ DefaultValue( "" )]
        [ Editor(ClientSideEventEditor,typeof(System.Drawing.Design.UITypeEditor) )]
        [ClientSideEventArguments("oToolbar, oButton, oEvent")]
        [ LocalizedDescription("LD_ClientSideEvents_P_Click")]
		[NotifyParentProperty(true)]
        public String Click
        {
            get
            {
                object tmp = ViewState[ "Click" ];
                // A missing or non-string value reads as an empty string, never null.
                return( tmp is String ? (String) tmp : string.Empty );
            }
            set
            {
                ViewState[ "Click" ] = value;
            }
        }

        /// <summary>
        /// Specifies what client-side code is invoked when the toolbar is initialized. 
        /// </summary>
        [ DefaultValue( "" )]
        [ Editor(ClientSideEventEditor,typeof(System.Drawing.Design.UITypeEditor) )]
        [ClientSideEventArguments("oToolbar, oEvent")]
        [ LocalizedDescription("LD_ClientSideEvents_P_InitializeToolbar")]
		[NotifyParentProperty(true)]
        public String InitializeToolbar
        {
            get
            {
                object tmp = ViewState[ "InitializeToolbar" ];
                return( tmp is String ? (String) tmp : string.Empty );
            }
            set
            {
                ViewState[ "InitializeToolbar" ] = value;
            }
        }

        /// <summary>
        /// Specifies what client-side code occurs when the mouse moves over the item. 
        /// </summary>
        [Editor(ClientSideEventEditor,typeof(System.Drawing.Design.UITypeEditor) )]
		[ClientSideEventArguments("oToolbar, oItem, oEvent")]
		[LocalizedDescription("LD_ClientSideEvents_P_MouseOver")]
        [DefaultValue( "" )]
        [NotifyParentProperty(true)]
        public String MouseOver
        {
            get
            {
                object tmp = ViewState[ "MouseOver" ];
                return( tmp is String ? (String) tmp : string.Empty );
            }
            set
            {
                ViewState[ "MouseOver" ] = value;
            }
        }

        /// <summary>
        /// Specifies what client-side code occurs when the mouse moves away from the item. 
        /// </summary>
		[DefaultValue( "" )]
		[ClientSideEventArguments("oToolbar, oButton, oEvent")]
		[LocalizedDescription("LD_ClientSideEvents_P_MouseOut")]
        [Editor(ClientSideEventEditor,typeof(System.Drawing.Design.UITypeEditor) )]
		[NotifyParentProperty(true)]
        public String MouseOut
        {
            get
            {
                object tmp = ViewState[ "MouseOut" ];
                return( tmp is String ? (String) tmp : string.Empty );
            }
            set
            {
                ViewState[ "MouseOut" ] = value;
            }
        }
        
		/// <summary>
        /// Returns or sets the JavaScript event to be executed when the toolbar or one of its 
		/// items is dragged directly to another location other than the default toolbar position. 
        /// </summary>
		[LocalizedDescription("LD_ClientSideEvents_P_Move")]
        [DefaultValue( "" )]
        [Editor(ClientSideEventEditor,typeof(System.Drawing.Design.UITypeEditor) )]
		[ClientSideEventArguments("oToolbar, x, y, oEvent")]
		[NotifyParentProperty(true)]
        public String Move
        {
            get
            {
                object tmp = ViewState[ MoveID ];
                return( tmp is String ? (String) tmp : string.Empty );
            }
            set
            {
                ViewState[ MoveID ] = value;
            }
        }

		public override string ToString()
		{
			string strRef = string.Empty;
			// Returns the resource text only when at least one handler is set; with none, or if
			// the resource is missing, the result is empty.
			if(Click.Length > 0 || InitializeToolbar.Length > 0 || Move.Length > 0
				|| MouseOut.Length > 0 || MouseOver.Length > 0)
				//we know this won't be null, but better to be safe and prevent errors
				try { strRef = SR.GetString("ToString_HasData"); }
				catch(System.Resources.MissingManifestResourceException){}
			
			return strRef;
		}
        #endregion

        #region ClientSideEvents"Constructors" and methods

		/// <summary>
		/// Clears the ViewState of this object
		/// </summary>
		public void Reset()
		{
			_viewState = null;
		}

		/// <summary>
		/// Copies all the values of the passed in object into this instance
		/// </summary>
		/// <param name="passin">A ClientSideEvents class</param>
		/// <returns>This ClientSideEvents object with properties that have equal values to those of passin</returns>
		public ClientSideEvents CopyFrom(ClientSideEvents passin)
		{
			// Copying from itself is skipped; values are copied through the setters, so they are
			// tracked as changes when tracking is on.
			if (passin == this) 
				return this;
			 
			Click = passin.Click;
			InitializeToolbar = passin.InitializeToolbar;
			MouseOver = passin.MouseOver;
			MouseOut = passin.MouseOut;
			Move = passin.Move;
			return this;
		}

        #endregion

		#region IStateManager "interface"
		// Following code reimplements IStateManager, including its extensions to track the dirty state
		// of the object and its members.
		private bool isTrackingViewState;
		private StateBag _viewState;

		protected bool IsTrackingViewState 
		{
			get {return this.isTrackingViewState;}
			set {this.isTrackingViewState = value;}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		protected StateBag ViewState 
		{
			get 
			{
				if (_viewState == null)
				{
					// create view state bag without enableing view state tracking
					// view state tracking will be enabled later on.
					_viewState = new StateBag(false);
					// A bag created lazily after tracking started must begin tracking itself, or
					// changes made now would not be saved.
					if (IsTrackingViewState)
						((IStateManager)_viewState).TrackViewState();
				}
				return _viewState;
			}
		}

		/// <summary>
		/// Marks every stored key dirty so the whole bag is written to view state even when values
		/// were set before tracking.
		/// </summary>
		internal void SetDirty()
		{
			if ( _viewState != null )
			{
				System.Collections.ICollection  coll;
				System.Collections.IEnumerator  enumerator;
			
				coll = _viewState.Keys;
				Debug.Assert( coll != null );

				enumerator = coll.GetEnumerator();
				while (enumerator.MoveNext())
					_viewState.SetItemDirty((string)enumerator.Current, true);
			}
		}
		
		bool IStateManager.IsTrackingViewState
		{
			get { return IsTrackingViewState; }
		}

		void IStateManager.LoadViewState(object savedState)
		{
			if (null != savedState)
				((IStateManager)ViewState).LoadViewState(savedState);
		}

		object IStateManager.SaveViewState()
		{
			object state = null;
			// A bag that was never touched saves as null, adding nothing to the page's view state.
			if (_viewState != null)
			{
				state = ((IStateManager)_viewState).SaveViewState();
				return state;
			}
			return null;
		}

		void IStateManager.TrackViewState()
		{
			this.IsTrackingViewState = true;
			if (_viewState != null)
				((IStateManager)_viewState).TrackViewState();
		}

		#endregion
	}
}
