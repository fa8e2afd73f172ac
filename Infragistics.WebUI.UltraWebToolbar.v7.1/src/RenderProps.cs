/*
 * Holds the toolbar's render settings along with the styles, items and client-side events it
 * renders with, and saves and restores them across postbacks through IStateManager. Scalar
 * settings live in a lazily created StateBag and fall back to coded defaults when unset. The style
 * objects, the Items collection and ClientSideEvents each keep their own state. SaveViewState
 * packs the bag and nine child states into a fixed ten-slot array, and LoadViewState unpacks it by
 * the same positions. setReferences must supply the owning toolbar before any member that reads
 * tbar, such as IsFirefox, Position, Left or Top, is used.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
	using System;
	using System.Web;
	using System.Web.UI;
	using System.Web.UI.WebControls;
	using System.ComponentModel;
	using System.Drawing.Design;
    using System.Globalization;

	/// <summary>
	///	Represents all render properties.<br></br>
	/// </summary>
	[Serializable()]
	public class RenderProps : IStateManager
	{
		/// <summary>
		/// Owning toolbar, set by setReferences; until then it is null and the members that read it
		/// throw a NullReferenceException.
		/// </summary>
		internal UltraWebToolbar		tbar;
		internal Items					items;

		/// <summary>
		/// RenderProps contructor.
		/// </summary>
		public RenderProps()
		{
		}

		#region Indetification Keys in the Client
		/// <summary>
		/// False at design time, without a page, and for a request that carries no user agent.
		/// </summary>
		internal bool IsFirefox
		{
			get
			{
				bool bRet = false;
				Page page = this.tbar.Page;
				// Without a page the result stays false.
				if (null != page)
				{
					// Skipped in the designer, where there is no real browser request to inspect.
					if(page.Site == null || !page.Site.DesignMode)
					{
						System.Web.HttpRequest request = this.tbar.Page.Request;
						// Needs a browser capability name other than "IE" and a user agent that
						// contains "Firefox"; LastIndexOf > -1 is only a substring test.
						bRet = null != request && 
								request.Browser.Browser != "IE" && 
								request.UserAgent != null && request.UserAgent.LastIndexOf("Firefox") > -1;
					}
				}

				return bRet;
			}
		}

		public bool MergeStyles
		{
			get
			{
				object o = ViewState["MergeStyles"];
				// An unset key counts as true, so styles merge unless this is explicitly turned
				// off.
				return( o == null || (bool)o );
			}
			set
			{
				ViewState["MergeStyles"] = value;
			}
		}
        
		internal bool CausesValidation
		{
			get
			{
				object o = ViewState["CausesValidation"];
				return( o == null );
			}
			set
			{
				// True is stored as null and false as a boxed false, so the getter's null test
				// reads an explicit true the same as a never-set value.
				ViewState["CausesValidation"] = (value ? null : (object)false);
			}
		}

		public string MovableImageUrl
		{
			get
			{
				return((ViewState["MovableImageUrl"]==null)? (string)(null): (string)ViewState["MovableImageUrl"]);
			}
			set
			{
				ViewState["MovableImageUrl"] = value;
			}
		}

		public bool Movable
		{
			get
			{
				object o = ViewState["Movable"];
				// Unset means false; RenderAnchors below follows the same rule.
				return( o != null && (bool)o );
			}
			set
			{
				ViewState["Movable"]=value;
			}
		}


		/// <summary>
		/// Returns or sets directory that contains Toolbars scripts, style info image files, etc.
		/// </summary>
		public string ImageDirectory
		{
			get
			{
				return((ViewState["ImageDirectory"]==null)? (string)(null): (string)ViewState["ImageDirectory"]);
			}
			set
			{
				ViewState["ImageDirectory"] = value;
			}
		}

		/// <summary>
		/// Returns or set a value indicating whether <b>Toolbar</b> will contain anchors around images it may render.
		/// </summary>
		public bool RenderAnchors
		{
			get
			{
				object o = ViewState["RenderAnchors"];
				return( o!=null && (bool)o );
			}
			set
			{
				ViewState["RenderAnchors"] = value;
			}
		}

		/// <summary>
		/// Returns or sets a JavaScript filename that holds menu "engine".
		/// </summary>
		public string JavaScriptFileName
		{
			get
			{
				object o = ViewState["JavaScriptFileName"];
                // Used when no file name was assigned; the default is a fixed path from the site
                // root, and JavaScriptFileNameCommon works the same way.
                return( o == null ? "/ig_common/20071/scripts/ig_webtoolbar2_2.js" : (string)o );
			}
			set
			{
				ViewState["JavaScriptFileName"] = value;
			}
		}

		/// <summary>
		/// Returns or sets a JavaScript filename that holds shared scripting functions.
		/// </summary>
		public string JavaScriptFileNameCommon
		{
			get
			{
				object o = ViewState["JavaScriptFileNameCommon"];
                return( o == null ? "/ig_common/20071/scripts/ig_shared.js" : (string)o );
			}
			set
			{
				ViewState["JavaScriptFileNameCommon"] = value;
			}
		}

		/// <summary>
		/// Returns or sets a default width of the toolbar items (applies when entire bar is vertical)
		/// </summary>
		public Unit ItemWidthDefault
		{
			get
			{
				object o = ViewState["ItemWidthDefault"];
				// Unit.Empty stands for no explicit width when nothing was assigned.
				return( o == null ? Unit.Empty : (Unit)o );
			}
			set
			{
				ViewState["ItemWidthDefault"] = value;
			}
		}

		/// <summary>
		/// Specifies an amount of space (in pixels) to add inside a item along each edge of each toolbar item.
		/// </summary>
		public int ItemPadding
		{
			get
			{
				object o = ViewState["ItemPadding"];
				return( o == null ? 0 : (int)o );
			}
			set
			{
				ViewState["ItemPadding"] = value;
			}
		}
		/// <summary>
		/// Specifies an amount of space (in pixels) to add in between each toolbar item.
		/// </summary>
		public int ItemSpacing
		{
			get
			{
				object o = ViewState["ItemSpacing"];
				// Unset spacing reads as 1 pixel, while unset padding above reads as 0.
				return( o == null ? 1 : (int)o );
			}
			set
			{
				ViewState["ItemSpacing"] = value;
			}
		}

		#endregion

		#region Section 508

		/// <summary>
		/// The view-state key for this flag is this single letter, not the property name.
		/// </summary>
		private const string Section508CompliantID = "A";

		internal bool Section508Compliant
		{
			get
			{
				object o = ViewState[Section508CompliantID];
				// The `is bool` test makes a missing or non-bool entry read as false instead of
				// throwing on the cast.
				return( o is bool && (bool)o );

			}
			set
			{
				ViewState[Section508CompliantID] = value;
			}
		}

		#endregion

		#region Class and Style properties

		/// <summary>
		/// These styles are plain fields outside the StateBag; the ones handled by the
		/// state-management members below save and load their own state.
		/// </summary>
		internal Style	toolbarStyle = new Style();
		internal Style selectedStyle = new Style("ItemSelected");
		internal Style hoverStyle = new Style("ItemHover");
		internal Style defaultStyle = new Style("Item");
		internal Style buttonStyle = new Style("Button");
		internal Style labelStyle = new Style("Label");
		internal Style textBoxStyle = new Style("TextBox");
		internal Style buttonGroupStyle = new Style("ButtonGroup");
		internal Style separatorStyle = new Style("Separator");
		
		internal string Browser = "IE5";
		internal bool IsIE = true;
		internal BrowserTarget browserTarget = BrowserTarget.Auto;
		internal ClientSideEvents clientSideEvents = new ClientSideEvents();

		//indet of submenues in number of pixels.
		internal int Indentation = 20;

		internal string Position
		{
			get
			{
				string pos = tbar.Attributes.CssStyle["POSITION"];
				// Tries the upper-case key first and falls back to the lower-case one when that
				// value is missing or shorter than three characters. For example, "ABSOLUTE" is
				// returned as "absolute", and the result is empty when neither key is set.
				if( pos == null || pos.Length < 3)
					pos = tbar.Attributes.CssStyle["position"];
				
				// Lower-casing uses the invariant culture, so comparisons against lower-case
				// literals don't depend on the server's locale.
				return pos != null ? pos.ToLower(CultureInfo.InvariantCulture) : String.Empty;
			}
		}
		internal string Left
		{
			get
			{
				string val = tbar.Attributes.CssStyle["LEFT"];
				
				// The upper-case key wins when it is non-empty; otherwise the lower-case key's
				// value is returned as is and may be null. Top uses the same rule.
				if(val != null && val.Length >= 1)
					return val;

				return tbar.Attributes.CssStyle["left"];
			}
		}
		internal string Top
		{
			get
			{
				string val = tbar.Attributes.CssStyle["TOP"];
				
				if(val != null && val.Length >= 1)
					return val;

				return tbar.Attributes.CssStyle["top"];
			}
		}

		/// <summary>
		/// Returns or set the style that specifies how selected MenuItems appear.
		/// </summary>
		[
		DefaultValue("")
		]
		internal Style SelectedStyle
		{
			set 
			{ 
				selectedStyle = value;
			}
			get 
			{
				return selectedStyle;
			}
		}

		/// <summary>
		/// Returns or set the style is applied to a MenuItem when the mouse moves over it.
		/// </summary>
		[
		DefaultValue("")
		]
		internal Style HoverStyle
		{
			set 
			{ 
				hoverStyle = value;
			}
			get 
			{
				return hoverStyle;
			}
		}

		/// <summary>
		/// Returns or sets the style that specifies how MenuItems appear by default.
		/// </summary>
		[
		DefaultValue(""),
		]
		internal Style DefaultStyle
		{
			set 
			{ 
				defaultStyle = value;
			}
			get 
			{
				return defaultStyle;
			}
		}

		internal Style ButtonStyle
		{
			set 
			{ 
				buttonStyle = value;
			}
			get 
			{
				return buttonStyle;
			}
		}

		internal Style LabelStyle
		{
			set 
			{ 
				labelStyle = value;
			}
			get 
			{
				return labelStyle;
			}
		}

		internal Style TextBoxStyle
		{
			set 
			{ 
				textBoxStyle = value;
			}
			get 
			{
				return textBoxStyle;
			}
		}

		internal Style ButtonGroupStyle
		{
			set 
			{ 
				buttonGroupStyle = value;
			}
			get 
			{
				return buttonGroupStyle;
			}
		}

		internal Style SeparatorStyle
		{
			set 
			{ 
				separatorStyle = value;
			}
			get 
			{
				return separatorStyle;
			}
		}

		internal Items Items
		{
			get
			{
				return items;
			}
		}

		internal bool ontop=true;
		

		internal ClientSideEvents ClientSideEvents
		{
			get 
			{
				return clientSideEvents;
			}
			set
			{
				clientSideEvents = value;
			}
		}
		#endregion

		#region State Management
	
		private bool IsTrackingViewState;
		private StateBag _viewState;
		[
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		protected StateBag ViewState
		{
			get
			{
				// Lazy Loading
				if (_viewState == null)
				{
					// StateBag(false) makes keys case-sensitive, so "Movable" and "movable" would
					// be separate entries.
					_viewState = new StateBag( false );

					// If tracking started before the bag existed, the new bag starts tracking now,
					// so changes made after it is created are still saved.
					if (IsTrackingViewState)
					{
						((IStateManager)_viewState).TrackViewState();
					}
				}
				return _viewState;
			}
		}

        bool IStateManager.IsTrackingViewState
		{
			get
			{ 
				return IsTrackingViewState;
			}
		}


        /// <summary>
        /// Unpacks the ten-slot array built by SaveViewState. Each slot must go back to the same
        /// object it was read from, so the order here and in SaveViewState must change together.
        /// </summary>
        void IStateManager.LoadViewState(object savedState)
		{
			object[] stateArr = null;
			object baseState = null;

			if (savedState != null)
			{
				stateArr = (object[])savedState;

				// Any other length means the state did not come from SaveViewState, and it is
				// rejected with an ArgumentException.
				if (stateArr.Length != 10)
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));
	
				baseState = stateArr[0];

			}
			((IStateManager)ViewState).LoadViewState(baseState);

			((IStateManager)(this.DefaultStyle)).LoadViewState(stateArr[1]);
			((IStateManager)(this.SelectedStyle)).LoadViewState(stateArr[2]);
			((IStateManager)(this.HoverStyle)).LoadViewState(stateArr[3]);

			((IStateManager)(this.Items)).LoadViewState(stateArr[4]);
			((IStateManager)(this.ClientSideEvents)).LoadViewState(stateArr[5]);

			((IStateManager)(this.ButtonStyle)).LoadViewState(stateArr[6]);
			((IStateManager)(this.LabelStyle)).LoadViewState(stateArr[7]);
			((IStateManager)(this.TextBoxStyle)).LoadViewState(stateArr[8]);
			((IStateManager)(this.SeparatorStyle)).LoadViewState(stateArr[9]);
        }

		/// <summary>
		/// Every child is asked for its state even when that state is null, so the result always
		/// has ten slots.
		/// </summary>
		object IStateManager.SaveViewState()
		{
			object baseState = null;
			object defaultStyleState = null;
			object selectedStyleState = null;
			object hoverStyleState = null;
			object itemState = null;
			object clientsideEventsState = null;
			object buttonState = null;
			object labelState = null;
			object textBoxState = null;
			object separatorState = null;


			// The bag is saved only if it was ever created; otherwise slot 0 stays null, and
			// LoadViewState passes that null to a fresh bag.
			if (_viewState != null)
			{
				baseState = ((IStateManager)_viewState).SaveViewState();
			}
			defaultStyleState = ((IStateManager)(this.DefaultStyle)).SaveViewState();
			selectedStyleState = ((IStateManager)(this.SelectedStyle)).SaveViewState();
			hoverStyleState = ((IStateManager)(this.HoverStyle)).SaveViewState();

			itemState = ((IStateManager)(this.Items)).SaveViewState();
			clientsideEventsState = ((IStateManager)(this.ClientSideEvents)).SaveViewState();

			buttonState = ((IStateManager)(this.ButtonStyle)).SaveViewState();
			labelState = ((IStateManager)(this.LabelStyle)).SaveViewState();
			textBoxState = ((IStateManager)(this.TextBoxStyle)).SaveViewState();
			separatorState = ((IStateManager)(this.SeparatorStyle)).SaveViewState();

			// Slot order: 0 bag, 1 default, 2 selected, 3 hover, 4 items, 5 client events, 6
			// button, 7 label, 8 text box, 9 separator.
			object[] savedState = new object[10];
			savedState[0] = baseState;
			savedState[1] = defaultStyleState;
			savedState[2] = selectedStyleState;
			savedState[3] = hoverStyleState;
			savedState[4] = itemState;
			savedState[5] = clientsideEventsState;
			savedState[6] = buttonState;
			savedState[7] = labelState;
			savedState[8] = textBoxState;
			savedState[9] = separatorState;

			return(savedState);
		}

		void IStateManager.TrackViewState()
		{
			// Set first so that a StateBag created lazily after this call also starts tracking.
			IsTrackingViewState = true;
			if (_viewState != null)
			{
				((IStateManager)_viewState).TrackViewState();
			}

			((IStateManager)(this.DefaultStyle)).TrackViewState();
			((IStateManager)(this.SelectedStyle)).TrackViewState();
			((IStateManager)(this.HoverStyle)).TrackViewState();

			((IStateManager)(this.Items)).TrackViewState();
			((IStateManager)(this.ClientSideEvents)).TrackViewState();

			((IStateManager)(this.ButtonStyle)).TrackViewState();
			((IStateManager)(this.LabelStyle)).TrackViewState();
			((IStateManager)(this.TextBoxStyle)).TrackViewState();
			((IStateManager)(this.SeparatorStyle)).TrackViewState();
		}

		#endregion

		/// <summary>
		/// Must run before members that read tbar are used; it also passes the toolbar on to the
		/// Items collection.
		/// </summary>
		internal void setReferences( UltraWebToolbar toolbar )
		{
			tbar = toolbar;
			Items.setReferences( toolbar );
		}
	}
}
