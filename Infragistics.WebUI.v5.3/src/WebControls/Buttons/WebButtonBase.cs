using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Collections.Specialized;
using System.Text;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Xml;

using Infragistics.WebUI.Shared;
using Infragistics.WebUI.WebControls.Buttons;
using Infragistics.WebUI.Design;

namespace Infragistics.WebUI.WebControls.Buttons
{
	/// <summary>
	/// This is the base class all Infragistics ASP.NET buttons inherit from.
	/// </summary>
	public abstract class WebButtonBase : WebControlBase, IPostBackDataHandler, IPostBackEventHandler, IGetClientSideEvents, IUltraLicensedComponent
	{
        #region Private Constants and Member Variables

		private const string BrowserTargetID = "A";
		private const string JavaScriptID = "B";
		private const string JavaScriptCommonID = "C";
		private const string ImageDirectoryID = "D";
		private const string TextID = "E";
		private const string UseBrowserDefaultsID = "F";
		private const string CheckedTextID = "H";
		private const string AutoSubmitID = "N";
		private const string UnderlineAccessKeyID = "P";        
		private const string ImageTextSpacingID = "R";
		private const string DisplayModeID = "S";
		private const string OverflowID = "T";
		private const string ClickOnSpaceKeyID="V";
        private const string ClickOnEnterKeyID = "W";
		private const string FocusableID="U";

		/// <summary>
		/// Default relative path to the image directory
		/// </summary>
		internal const string DefImageDirectory = "/ig_common/images/";

		/// <summary>
		/// Default relative path to ig_button.js
		/// </summary>
		internal const string DefJavaScript = "/ig_common/20053/scripts/ig_button.js";

		/// <summary>
		/// Default relative path to ig_shared.js
		/// </summary>
		internal const string DefJavaScriptCommon = "/ig_common/20053/scripts/ig_shared.js";
		internal const string DefJavaScriptFile = "ig_button.js";

		/// <summary>
		/// Default distance between text and image
		/// </summary>
		private const int DefSpace = 3;

		#endregion Private Constants and Member Variables

			#region Private Memeber Variables

		/// <summary>
		/// The Ultrawebbutton's ilicense object
		/// </summary>
		private Infragistics.WebUI.Shared.UltraLicense license;			

		/// <summary>
		/// Normal state appearance
		/// </summary>
		private ButtonAppearance appearance;

		/// <summary>
		/// Hover state appearance
		/// </summary>
		private ButtonAppearance hoverAppearance;

		/// <summary>
		/// Focus state appearance
		/// </summary>
		private ButtonAppearance focusAppearance;

		/// <summary>
		/// Disabled state appearance
		/// </summary>
		private ButtonAppearance disabledAppearance;

		/// <summary>
		/// Pressed state appearance
		/// </summary>
		private ButtonAppearance pressedAppearance;

		/// <summary>
		/// Client side event bag
		/// </summary>
		private ButtonClientSideEvents clientSideEvents;

		/// <summary>
		/// Manages alignments
		/// </summary>
		private ButtonAlignments alignments;

		/// <summary>
		/// Renderer that handles almost all final rendering details
		/// </summary>
		private RendererBase renderer;

		/// <summary>
		/// Current HTML ID
		/// </summary>
		private string _htmlID;

		/// <summary>
		/// Number of appearances for the particular instance of the class
		/// </summary>
		internal int numberOfAppearances = 5;

		/// <summary>
		/// Stores and determines which command was clicked
		/// </summary>
		private int postData = -1;
		#endregion Private Members Variables

		#region Constructor  

		/// <summary>
		/// Default constructor; validates the license.
		/// </summary>
		protected WebButtonBase()
		{
			license = LicenseManager.Validate(this.GetType(), this) as Infragistics.WebUI.Shared.UltraLicense;
		}

		public WebButtonBase(HtmlTextWriterTag tag) : base(tag)
		{
		}

		#endregion

			#region Properties 

		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override Color BackColor
		{
			get{ return base.BackColor; }
			set{ base.BackColor = value; }
		}

		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override Color ForeColor
		{
			get{ return base.ForeColor; }
			set{ base.ForeColor = value; }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override Color BorderColor
		{
			get{ return base.BorderColor; }
			set{ base.BorderColor = value; }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override Unit BorderWidth
		{
			get{ return base.BorderWidth; }
			set{ base.BorderWidth = value; }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override BorderStyle BorderStyle
		{
			get{ return base.BorderStyle; }
			set{ base.BorderStyle = value; }
		}

		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override string CssClass
		{
			get{ return base.CssClass; }
			set{ base.CssClass = value; }
		}

		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override FontInfo Font
		{
			get{ return base.Font; }
		}
		
		/// <summary>
		/// Tells if automatic submitting of the form is wanted.
		/// </summary>
		/// <remarks><para>If set to true, the browser will post back the page on click.</para>
		/// <para>Note: If set to false, the server side script must call the <a href="JavaScript:top.ShowHelp('Infragistics2.WebUI.WebControls.WebButtonBase.Page_Is_Valid_Method_.htm');">Page.IsValid</a>
		/// property on click.</para></remarks>
		[LocalizedDescription("LD_Button_AutoSubmit")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		public bool AutoSubmit
		{
			get
			{
				object o = ViewState[AutoSubmitID];
				if(o is bool)
					return (bool) o;

				return true;
			}
			set{ ViewState[AutoSubmitID] = value;}
		}

		/// <summary>
		/// Specifies whether default browser behaviour should be used (not implemented yet).
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Button_UseBrowserDefaults")]
		[DefaultValue(true)]
		public bool UseBrowserDefaults
		{
			get
			{
				object o = ViewState[UseBrowserDefaultsID];
				if(o is bool)
					return (bool) o;

				return true;
			}
			set
			{
				ViewState[UseBrowserDefaultsID] = value;
			}
		}

		/// <summary>
		/// Tells whether to do a click on pressing the enter key while the control has focus.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		[LocalizedDescription("LD_Button_ClickOnEnterKey")]
		public bool ClickOnEnterKey 
		{
			get{
				object o = ViewState[ClickOnEnterKeyID];
				if(o is bool)
					return (bool) o;

				return true;
			}
			set{ ViewState[ClickOnEnterKeyID] = value;}
		}

		/// <summary>
		/// Tells whether to do a click on pressing the space key while the control has focus.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		[LocalizedDescription("LD_Button_ClickOnSpaceKey")]
		public bool ClickOnSpaceKey
		{
			get{
				object o = ViewState[ClickOnSpaceKeyID];
				if(o is bool)
					return (bool) o;

				return true;
			}
			set{ ViewState[ClickOnSpaceKeyID] = value;}
		}

		/// <summary>
		/// Gets or sets the text displayed on the button
		/// </summary>
		/// <remarks><para>If the character '&' is 
		/// encountered, the following character will be underlined, and 
		/// activated with the Alt key. As a result, for a text where an 
		/// ampersand should not be underlined, it must be followed by two ampersands.</para></remarks>
		[LocalizedDescription("LD_Button_Text")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue("")]
		[Bindable(true)]
		public string Text 
		{
			get
			{
				object o = ViewState[TextID];
				return (o is string) ? (string) o : string.Empty;
			}
			set{ ViewState[TextID] = value;}
		}

		/// <summary>
		/// Determines the spacing between the text and the image.
		/// </summary>
		[LocalizedDescription("LD_Button_ImageTextSpacing")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(DefSpace)]
		public virtual int ImageTextSpacing
		{
			get
			{
				object o = ViewState[ImageTextSpacingID];
				if(o is int)
					return (int) o;

				return DefSpace;
			}
			set{ ViewState[ImageTextSpacingID] = value;}
		}

		/// <summary>
		/// Property in which we can set whether we want the button to be focusable or not. Its a different
		/// thing entirely from the AccessKey - button is not focusable is AccessKey is not set
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Button_Focusable")]
		[DefaultValue(true)]
		public virtual bool Focusable
		{
			get{
				object o = ViewState[FocusableID];
				if(o is bool)
					return (bool) o;
				
				return true;
			}
			set{ ViewState[FocusableID] = value; }
		}

		/// <summary>
		/// Specifies whether to underline the current AccessKey in the Text.
		/// </summary>
		[LocalizedDescription("LD_Button_UnderlineAccessKey")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(true)]
		public bool UnderlineAccessKey
		{
			get
			{
				object o = ViewState[UnderlineAccessKeyID];
				if(o is bool)
					return (bool) o;

				return true;
			}
			set
			{
				ViewState[UnderlineAccessKeyID] = value;
			}
		}

		/// <summary>
		/// Defines how the image is related to the text
		/// </summary>
		[LocalizedDescription("LD_Button_DisplayMode")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(ButtonDisplayMode.Inline)]
		public ButtonDisplayMode DisplayMode 
		{
			get
			{
				object o = ViewState[DisplayModeID];
				if(o is ButtonDisplayMode)
					return (ButtonDisplayMode) o;

				return ButtonDisplayMode.Inline;
			}
			set{ ViewState[DisplayModeID] = value;}
		}

		/// <summary>
		/// Specifies button overflow behaviour (not implemented yet).
		/// </summary>
		[LocalizedDescription("LD_Button_Overflow")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(ButtonOverflow.Fixed)]
		public ButtonOverflow Overflow 
		{
			get
			{
				object o = ViewState[OverflowID];
				if(o is ButtonOverflow)
					return (ButtonOverflow) o;

				return  ButtonOverflow.Fixed;
			}
			set{ ViewState[OverflowID] = value;}
		}

		/// <summary>
		/// Returns a reference to the ClientSideEvents property group
		/// </summary>
		/// <remarks><para>Client side events allow the developer to call a script when certain events are raised.</para></remarks>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Button_ClientSideEvents")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public ButtonClientSideEvents ClientSideEvents 
		{
			get
			{
				if(clientSideEvents == null)
				{
					clientSideEvents = new ButtonClientSideEvents(IsTrackingViewState);
				}

				return clientSideEvents;
			}
		}

		/// <summary>
		/// Determines whether client side events are required.
		/// </summary>
		/// <returns>True if there are client side events</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeClientSideEvents() 
		{ 
			return (clientSideEvents != null && clientSideEvents.HasData());
		}

		/// <summary>
		/// Erases all client events
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public void ResetClientSideEvents() 
		{
			if (clientSideEvents != null)
			{
				clientSideEvents.Reset();
				UpdateDesigner("ClientSideEvents");
			}
		}

		internal bool MayHaveClientSideEvents()
		{
			return ButtonClientSideEvents.IsDataPossible(clientSideEvents);
		}

		/// <summary>
		/// Sets and gets button's alignment properties
		/// </summary>
		[LocalizedDescription("LD_Button_Alignments")]
		[LocalizedCategory("LC_Appearance")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public virtual ButtonAlignments Alignments
		{
			get
			{
				if(alignments == null)
				{
					alignments = new ButtonAlignments(this);
				}

				return alignments;
			}
		}

		/// <summary>
		/// Determines if the current alignment should be serialied.
		/// </summary>
		/// <returns>True if there is valid data.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeAlignments()
		{
			return (alignments != null && alignments.HasData());
		}

		/// <summary>
		/// Resets the alignment back to its defaults.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetAlignments()
		{
			if(alignments != null)
			{
				alignments.Reset();
				UpdateDesigner("Alignments");
			}
		}

		/// <summary>
		/// Returns a reference to the Appearance property group
		/// </summary>
		[LocalizedCategory("LC_Appearances")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedDescription("LD_Button_Appearance")]
		public ButtonAppearance Appearance
		{
			get
			{
				if (appearance == null)
				{
					appearance = new ButtonAppearance(this, "Appearance", IsTrackingViewState);
				}

				return appearance;
			}
		}

		/// <summary>
		/// Determines whether appearance should be persisted to view state.
		/// </summary>
		/// <returns>True if there are any values.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeAppearance() 
		{ 
			return appearance != null && appearance.HasData();
		}

		/// <summary>
		/// Resets the appearance back to its defaults.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetAppearance() 
		{
			if (appearance != null)
			{
				appearance.Reset();
				UpdateDesigner("Appearance");
			}
		}

		/// <summary>
		/// Returns a reference to the FocusAppearance property group
		/// </summary>
		[LocalizedDescription("LD_Button_FocusAppearance")]
		[LocalizedCategory("LC_Appearances")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public ButtonAppearance FocusAppearance
		{
			get
			{
				if (focusAppearance == null)
				{
					focusAppearance = new ButtonAppearance(this, "FocusAppearance", IsTrackingViewState);
				}

				return focusAppearance;
			}
		}

		/// <summary>
		/// Determines whether focus appearance should be persisted.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeFocusAppearance()
		{
			return focusAppearance != null && focusAppearance.HasData();
		}

		/// <summary>
		/// Returns the focus appearance back to its orignal state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetFocusAppearance() 
		{
			if (focusAppearance != null)
			{
				focusAppearance.Reset();
				UpdateDesigner("FocusAppearance");
			}
		}

		/// <summary>
		/// Gets the mouse over apperance.
		/// </summary>
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedCategory("LC_Appearances")]
		[LocalizedDescription("LD_Button_HoverAppearance")]
		public ButtonAppearance HoverAppearance
		{
			get
			{
				if (hoverAppearance == null)
				{
					hoverAppearance = new ButtonAppearance(this, "HoverAppearance", IsTrackingViewState);
				}

				return hoverAppearance;
			}
		}

		/// <summary>
		/// Determines whether hover appearance should persist data to view state.
		/// </summary>
		/// <returns>True if valid data is present</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeHoverAppearance() 
		{ 
			return hoverAppearance != null && hoverAppearance.HasData();
		}

		/// <summary>
		/// Resets hover appearance back to its intial state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetHoverAppearance() 
		{
			if (hoverAppearance != null)
			{
				hoverAppearance.Reset();
				UpdateDesigner("HoverAppearance");
			}
		}

		/// <summary>
		/// Returns a reference to the PressedAppearance property group
		/// </summary>
		/// <remarks>This is the appearance when the button is pressed by the mouse</remarks>
		[LocalizedCategory("LC_Appearances")]
		[LocalizedDescription("LD_Button_PressedAppearance")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		public ButtonAppearance PressedAppearance
		{
			get
			{
				if (pressedAppearance == null)
				{
					pressedAppearance = new ButtonAppearance(this, "PressedAppearance", IsTrackingViewState);
				}

				return pressedAppearance;
			}
		}

		/// <summary>
		/// Determines whether pressed appearance should be persisted.
		/// </summary>
		/// <returns>True if valid data is present.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePressedAppearance()
		{
			return pressedAppearance != null && pressedAppearance.HasData();
		}

		/// <summary>
		/// Resets pressed appearance back to its initial state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetPressedAppearance()
		{
			if (pressedAppearance != null)
			{
				pressedAppearance.Reset();
				UpdateDesigner("PressedAppearance");
			}
		}

		/// <summary>
		/// Returns a reference to the disabled appearance property group.
		/// </summary>
		/// <remarks>Used for a disabled button.</remarks>
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedCategory("LC_Appearances")]
		[LocalizedDescription("LD_Button_DisabledAppearance")]
		public ButtonAppearance DisabledAppearance
		{
			get
			{
				if (disabledAppearance == null)
				{
					disabledAppearance = new ButtonAppearance(this, "DisabledAppearance", IsTrackingViewState);
				}

				return disabledAppearance;
			}
		}

		/// <summary>
		/// Determines whether the disabled appearance should be persisted.
		/// </summary>
		/// <returns>True if data is present.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeDisabledAppearance() 
		{ 
			return disabledAppearance != null && disabledAppearance.HasData();
		}

		/// <summary>
		/// Resets disabled appearance back to its initial state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetDisabledAppearance() 
		{
			if (disabledAppearance != null)
			{
				disabledAppearance.Reset();
				UpdateDesigner("DisabledAppearance");
			}
		}

		/// <summary>
		/// Called to initialize the object to a preset look.
		/// </summary>
		/// <param name="s">WebStyle object used for the preset appearance</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual void DoPreset(Infragistics.WebUI.Shared.Style s)
		{
		}

		/// <summary>
		/// Retrieves information about the license.
		/// </summary>
		[LocalizedCategory("LC_Design")]
		[LocalizedDescription("LD_Button_About")]
		[EditorAttribute("Infragistics.WebUI.Shared.AboutDialogEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[EditorBrowsable( EditorBrowsableState.Never )]
		[DesignOnly( true )]
		[ParenthesizePropertyName(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object About
		{
			get {return null;}
		}

		Infragistics.WebUI.Shared.UltraLicense IUltraLicensedComponent.License
		{
			get{return this.license;}
		}	

		/// <summary>
		/// Name of the javascript that implements rollover behaviour.
		/// </summary>
		/// <remarks><para>The default file is 'ig_button.js'. JavaScriptFileNameCommon dictates which file contains 'javascript' behind server controls.</para></remarks>
		[DefaultValue(DefJavaScript)]
		[LocalizedCategory("LC_JavaScriptFiles")]
		[LocalizedDescription("LD_Button_JavaScriptFileName")]
		public string JavaScriptFileName
		{
			get
			{
				object o = ViewState[JavaScriptID];
				if(o is string)
				{
					string s = ((string)o).Trim();
					return s;
				}
				else
					return DefJavaScript;
			}
			set{ViewState[JavaScriptID] = value;}
		}
		/// <summary>
		/// Name of the file for the javascript that implements basic ASP.NET behaviour. 
		/// </summary>
		[LocalizedDescription("LD_Button_JavaScriptFileNameCommon")]
		[LocalizedCategory("LC_JavaScriptFiles")]
		[DefaultValue(DefJavaScriptCommon)]
		public string JavaScriptFileNameCommon
		{
			get
			{
				object o = ViewState[JavaScriptCommonID];
				if(o is string)
				{
					string s = ((string)o).Trim();
					return s;
				}
				else
					return DefJavaScriptCommon;
			}
			set{ViewState[JavaScriptCommonID] = value;}
		}

		/// <summary>
		/// Relative path to combined button images.
		/// </summary>
		[DefaultValue(DefImageDirectory)]
		public override string ImageDirectory
		{ 
			get
			{
				object o = ViewState[ImageDirectoryID];
				if(o is string)
				{
					string s = ((string)o).Trim();
					return s;
				}
				else
					return DefImageDirectory;
			}
			set{ViewState[ImageDirectoryID] = value;}
		}

		#endregion Properties

		#region Methods				

		#region IGetClientSideEvents Members
		object IGetClientSideEvents.GetClientSideEvents()
		{
			return ClientSideEvents;
		}
		string IGetClientSideEvents.GetClientSideControlName()
		{
			return this.ID;
		}
		#endregion

		/// <summary>
		/// Loads the saved values.
		/// </summary>
		/// <param name="savedState">Object that stores the saved state</param>
		protected override void LoadViewState(object savedState)
		{
			if (savedState == null)
				return;
			
			object[] liftMe = null; // pull up while loading
			object liftAppearances;
			if (savedState is Pair)
			{
				liftAppearances = ((Pair) savedState).Second;
				if (liftAppearances != null  &&  liftAppearances is object[])
				{
					if ((liftMe = (object[]) liftAppearances) .Length == 7) // need lift 
					{
						liftAppearances = liftMe[6];
						liftMe[6] = null;
					}
					else
						liftAppearances = null;

					((Pair) savedState).Second = liftAppearances;
				}
				if (((Pair) savedState).First != null  ||  liftAppearances != null)
					base.LoadViewState(savedState);
			}
			else if (savedState is object[])
			{
				object[] derivedSaved = (object[]) savedState;
				if (derivedSaved.Length == 2)
				{
					if (derivedSaved[1] is object[]) //lift
						liftMe = (object[]) derivedSaved[1];

					base.LoadViewState(derivedSaved[0]);
				}
			}
			
			if (liftMe == null)
				return;

			object o;
			int i = 0;
			
			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) Appearance).LoadViewState(o);}
			++i;

			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) HoverAppearance).LoadViewState(o);}
			++i;

			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) FocusAppearance).LoadViewState(o);}
			++i;

			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) PressedAppearance).LoadViewState(o);}
			++i;

			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) DisabledAppearance).LoadViewState(o);}
			++i;

			if (liftMe.Length > i) {if ((o = liftMe[i]) != null) ((IStateManager) ClientSideEvents).LoadViewState(o);}
				
		}
		
		/// <summary>
		/// Retrieves an object with saved state to be stored in <see>ViewState</see>
		/// </summary>
		/// <returns>A StateBag that holds information about <see cref="ClientSideEvents">Client Side Event</see> properties</returns>
		protected override object SaveViewState()
		{
			object[] pair = null;
			object[] state = new object[7];
			int n = 0;

			state[n++] = (appearance == null) ? null : ((IStateManager) appearance).SaveViewState();
			state[n++] = (hoverAppearance == null) ? null : ((IStateManager) hoverAppearance).SaveViewState();
			state[n++] = (focusAppearance == null) ? null : ((IStateManager) focusAppearance).SaveViewState();
			state[n++] = (pressedAppearance == null) ? null : ((IStateManager) pressedAppearance).SaveViewState();
			state[n++] = (disabledAppearance == null) ? null : ((IStateManager) disabledAppearance).SaveViewState();
			state[n++] = (clientSideEvents == null) ? null : ((IStateManager) clientSideEvents).SaveViewState();

			while (n-- > 0)
				if (state[n] != null)
					break;

			if (n >= 0)
			{
				pair = new object[(uint) (n = n + 1)];
				while (n-- > 0)
					pair[n] = state[n];
			}
			
			object baseSaved = base.SaveViewState();

			if (baseSaved == null)		// little chance, we should have at least
			{							// background
				if (pair == null)
					return null;
				return new Pair(null, pair);
			}

			if (baseSaved is Pair)
			{
				if (((Pair) baseSaved).Second != null)
				{
					state[6] = ((Pair) baseSaved).Second;
					((Pair) baseSaved).Second = state;
				}
				else
					((Pair) baseSaved).Second = pair;

				return baseSaved;
			}

			return new object[] {baseSaved, pair};
		}

		/// <summary>
		/// Tracks view state changes made to the object so they can be persisted.
		/// </summary>
		protected override void TrackViewState()
		{
			base.TrackViewState ();

			if (appearance != null)
				((IStateManager) appearance).TrackViewState ();

			if (hoverAppearance != null)
				((IStateManager) hoverAppearance).TrackViewState ();

			if (focusAppearance != null)
				((IStateManager) focusAppearance).TrackViewState ();

			if (pressedAppearance != null)
				((IStateManager) pressedAppearance).TrackViewState ();

			if (disabledAppearance != null)
				((IStateManager) disabledAppearance).TrackViewState ();

			if (clientSideEvents != null)
				((IStateManager) clientSideEvents).TrackViewState ();
		}

		/// <summary>
		/// Retrieves a reference to the StateBag being used to store data properties
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public StateBag GetBag()
		{
			return this.ViewState;
		}

		/// <summary>
		/// Handles the rendering of the button to the response stream.
		/// </summary>
		/// <param name="output"></param>
		protected override void Render(HtmlTextWriter output)
		{
			base.Render (output);
			InitID();
            GetRenderer().Render(output);
		}

		/// <summary>
		/// Performs pre-rendering tasks including script registration.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnPreRender(EventArgs e)
		{
			base.OnPreRender (e);	

			this.InitID();
			
			Page page = this.Page;

			if (page == null || this.IsDesignMode)
				return;


			page.RegisterRequiresRaiseEvent (this);
			page.RegisterRequiresPostBack (this);

			string js;
			js = page.GetPostBackEventReference(this);
		
			js = JSFile;
			if ( null == js)
				return;

			string jsCommon = JavaScriptFileNameCommon;
			if (jsCommon.Length < 4)
				jsCommon = DefJavaScriptCommon;

			Util.ClientScript.RegisterCommonScriptResource(page, jsCommon);
				
			Util.ClientScript.ResolveAndRegisterClientScriptInclude(DefJavaScript, string.Empty, js,
				DefJavaScriptFile, this, "IGBut");

			page.RegisterStartupScript("IGBut0", "<script type=\"text/javascript\">igbut_evt(0);</script>");

		
		}

		/// <summary>
		/// Determines whether the component is supported on the current client.
		/// </summary>
		/// <returns>True if supported</returns>
		internal bool IsRenderUp()
		{
			return (BrowserTarget == BrowserTarget.UpLevel) ||
				(Client.IsUpLevel && (this.BrowserTarget != BrowserTarget.DownLevel));
		}

		/// <summary>
		/// Gets a reference to current renderer.
		/// </summary>
		/// <returns>RendererBase object that handles rendering of the button.</returns>
		private RendererBase GetRenderer()
		{
			if (this.renderer == null)
				this.renderer = this.CreateRenderer(this.IsRenderUp());
			return this.renderer;
		}

		/// <summary>
		/// Creates a renderer on demand.
		/// </summary>
		/// <param name="renderUp">True if the browser supports the current releases of the component.</param>
		/// <returns>The Renderer Base class</returns>
		protected virtual RendererBase CreateRenderer(bool renderUp)
		{
			if (!renderUp)
				return new ButtonRenderDown(this);
			else
				return new ButtonRenderUp(this);
		}
		
		/// <summary>
		/// This property will have a value only when we are either a rendering a buttpn or treeview
		/// </summary>
		internal string JSFile
		{
			get
			{
				if (this.IsRenderUp()  == false)
					return null;

				string js = JavaScriptFileName;
				if (js.Length == 0)
					js = DefJavaScript;

				if (js.Length >= 4)
					return js;
				else
					return null;
			}
		}

		/// <summary>
		/// Gets the HTML ID that will be rendered.
		/// </summary>
		private void InitID()
		{
			this._htmlID = this.ClientID;
		}

        /// <summary>
        /// Gets the client ID of the tag to be rendered.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [Browsable(false)]
        public string htmlID
        {
            get
            {
                return this._htmlID;
            }
        }

		#region IPostBackEventHandler Members

		void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
		{
			if (eventArgument == null || postData == -2)
				return;
			if (eventArgument.Length > 0)
				postData = eventArgument[0] - '0';
			if (postData < 0 || postData > 4)
				postData = 0;		// if anything went wrong, use disabled appearance
			
			OnClick(postData);
			
			postData = -2; // we may be called twice - once explicitly (if we have custom client action 
					// or when we use __doPostBack() and once when (server) control set is enumerated.  
					// We have to place this sentinel to prevent firing the event twice.
		}

		#endregion

		#region IPostBackDataHandler Members

		bool System.Web.UI.IPostBackDataHandler.LoadPostData(string key, NameValueCollection names)
		{
			InitID();
			postData = -1;
			
			string s;
			s = names[htmlID + "__10"];
			if (s == null)
				s = names[this.UniqueID + "__10"];

			string form = names[htmlID];
			if (form == null)
				form = names[this.UniqueID];

			if (s != null  &&  s.StartsWith(":"))
			{
				postData = s[1] - '0';
				if (postData < 0  ||  postData > 4)
					postData = 0;		// if anything went wrong, use disabled appearance

				s = s.Substring(2);
			}

			if (form != null  &&  postData < 0)
				postData = 0;
			
			if (s != null  &&  s.Length > 0)
			{
				XmlDocument xd = new XmlDocument();
				xd.XmlResolver = null;
				s = s.Replace("+", "%252b");
				try
				{
					xd.LoadXml(HttpUtility.UrlDecode(s).Trim());
					if (xd.HasChildNodes)
						ProcessXmlData(xd.FirstChild, this);
				}
				catch (XmlException) {}
			}

			return form != null;		// true means we want to participate in OnChanged event
		}

		void System.Web.UI.IPostBackDataHandler.RaisePostDataChangedEvent()
		{
			OnClick(postData);
			postData = -2; // we may be called twice - once explicitly (if we have custom client action 
			// or when we use __doPostBack() and once when (server) control set is enumerated.  
			// We have to place this sentinel to prevent firing the event twice.
		}

		private static void ProcessXmlData(XmlNode node, object obj)
		{
			if (node == null ||  obj == null)
				return;

			PropertyDescriptor pd;
			object o;
			if (node.Attributes != null)
				foreach (XmlAttribute xa in node.Attributes)
				{
					if ((pd = TypeDescriptor.GetProperties(obj).Find(xa.Name, false)) == null || !pd.PropertyType.IsValueType)
						continue;
					
					o = HttpUtility.UrlDecode(xa.Value);

					if (pd.Converter.CanConvertFrom(typeof(string)))
						o = pd.Converter.ConvertFromString((string) o);
					else if (pd.PropertyType != typeof(object))
						continue;

					pd.SetValue(obj, o);
				}

			if (node.ChildNodes != null)
				foreach (XmlNode xn in node.ChildNodes)
				{
					pd = TypeDescriptor.GetProperties(obj).Find(xn.Name, false);
					if (pd != null)
						ProcessXmlData(xn, pd.GetValue(obj));
				}
		}

		#endregion

		/// <summary>
		/// Called when the button has been clicked (either interactively, or using keyboard
		/// </summary>
		/// <param name="action">Parameter that points which button has been clicked</param>
		protected virtual void OnClick(int action)
		{
		}

		/// <summary>
		/// Makes a proper link to a button image
		/// </summary>
		/// <param name="img">Virtual path of the image</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string ImagePath(string img)
		{
			// get rid of back slashes
			StringBuilder s = new StringBuilder(img);
			s.Replace('\\', '/');

			int len = s.Length;

			// if the image string is too short, it can't be an image path
			if (len < 4)
				return string.Empty;

			// if the path starts with dot, slash or has a colon,
			// it already points to an existing resource directly
			if (s[0] == '.' || s[0] == '/' || img.IndexOf(':') > 0)
				return s.ToString();

			// if the path starts with tilde,
			// determinate the correct physical path
			if (s[0] == '~')
				return Util.ClientScript.ResolveUrl(s.ToString(), this);

			string idir = ImageDirectory;

			// if the path simply points to 'ig_common',
			// determine the correct physical path
			if (DefImageDirectory.Equals(idir))
				idir = Util.ClientScript.ResolveImageDirectory(idir, this);
			else if (idir.Length > 0  &&  idir[0] == '~')
				idir = Util.ClientScript.ResolveUrl(idir, this);

			// append the path of the image directory
			return s.Insert(0, idir).ToString();
		}

		/// <summary>
		/// Releases resources owned by the component.
		/// </summary>
		public override void Dispose()
		{
			if (license != null)
				license.Dispose();
			license = null;
			base.Dispose ();
		}


		/// <summary>
		/// Accesses appearances by the internal index so that they can be accessed in loops
		/// </summary>
		/// <param name="i"></param>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual ButtonAppearance AppearanceAt(int i) 
		{
			switch (i)
			{
				case 0: return appearance;
				case 1: return hoverAppearance;
				case 2: return focusAppearance;
				case 3: return pressedAppearance;
				case 4: return disabledAppearance;
			}

			return null;
		}


		/// <summary>
		/// Resets all persisted properties that belong to <a href="Infragistics2.WebUI.WebControls.AppearanceHelper.Appearance_Property.htm">Appearance</a> property group 
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetAppearances() 
		{
			int n = -1;
			ButtonAppearance appearance;
			while (++n < this.numberOfAppearances)
			{
				appearance = this.AppearanceAt(n);
				if (appearance != null)
					appearance.Reset(false);
			}
				
			if (!BackColor.IsEmpty)
				BackColor = Color.Empty;

			if (!ForeColor.IsEmpty)
				ForeColor = Color.Empty;

			if (!BorderColor.IsEmpty)
				BorderColor = Color.Empty;

			if (!BorderWidth.IsEmpty)
				BorderWidth = Unit.Empty;

			if (BorderStyle != BorderStyle.NotSet)
				BorderStyle = BorderStyle.NotSet;

			FontInfo fi = Font;

			if (fi.ShouldSerializeNames())
				fi.Names = new string[] {};

			if (!fi.Size.IsEmpty)
				fi.Size = FontUnit.Empty;

			if (fi.Italic)
				fi.Italic = false;

			if (fi.Underline)
				fi.Underline = false;

			if (fi.Overline)
				fi.Overline = false;

			if (fi.Strikeout)
				fi.Strikeout = false;

			if (fi.Bold)
				fi.Bold = false;
		}

		/// <summary>
		/// Forces <a href="Infragistics2.WebUI.WebControls.WebButton.htm">WebButton</a> not to have background and borders (it's a static object)
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool CanHaveBordersAndBackground()
		{	
			return true;
		}

		/// <summary>
		/// Specifies whether default shift is allowed for the control.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool AllowDefaultShift()
		{
			return true;
		}

		/// <summary>
		/// Determines whether the <see cref="Button">components</see> require validation.
		/// </summary>
		/// <remarks>If <a href="Infragistics2.WebUI.WebControls.WebButton.AutoSubmit_Property.htm">AutoSubmit</a> property is false, 
		/// this routine decides whether executing this validation will be required</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsValidationEnabled()
		{
			return false;
		}


		/// <summary>
		/// Gets the text that will be rendered in the browser.
		/// </summary>
		/// <returns></returns>
		/// <remarks>Underlines a character indictating the underlying accesskey</remarks>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetText()
		{			
			return ToHtmlString(UnderlineAccess(Text));
		}
		
		/// <summary>
		/// Gets the url of the specified image
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetImageUrl()
		{
			string s = (!Enabled  &&  disabledAppearance != null  &&  DisabledAppearance.ShouldSerializeImage())
				? DisabledAppearance.Url
				: Appearance.Url;

			if (s.Length > 0)
				s = ImagePath(s);

			return s;
		}
		
		/// <summary>
		/// Returns the image alt (alternate text)
		/// </summary>
		/// <returns>String representing image alt</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetImageAlt()
		{
			return ToHtmlString(Appearance.Image.AlternateText);
		}

		/// <summary>
		/// Returns the appropriate appearance instance based whether the control is enabled.
		/// </summary>
		/// <returns>The appropriate button appearance</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual ButtonAppearance GetAppearance()
		{
			return Enabled ? Appearance : DisabledAppearance;
		}

		/// <summary>
		/// Represents an integer to determine the state of the button
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual int GetState()
		{
			return Enabled ? 0 : 4;
		}
	
		/// <summary>
		/// Gets the actual css class being rendered
		/// </summary>
		/// <returns>String representing a css class</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetCss()
		{
			string s = string.Empty;
			
			if (!Enabled)
				s = DisabledAppearance.Style.CssClass;
			
			if (s.Length == 0)
				s = Appearance.Style.CssClass;

			return s.Length == 0 ? CssClass : s;
		}


		/// <summary>
		/// Derived classes initialize this if rendering rounded buttons
		/// string bundled images - all !!! yet  images
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetRoundedImage()
		{
			return null;
		}

		/// <summary>
		/// Gets the rounded image as state
		/// </summary>
		/// <param name="state"></param>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual string GetRoundedImageAt(int state)
		{
			return null;
		}

		/// <summary>
		/// retrieves the height or width of the rounded image
		/// </summary>
		/// <param name="width"></param>
		/// <param name="max"></param>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual int GetRoundedWidthHeight(bool width, bool max)
		{
			return 0;
		}

		/// <summary>
		/// Determines whether the control has rounded corners.
		/// </summary>
		/// <returns>True if yes, otherwise false</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsRoundedTable()
		{
			return false;
		}


		/// <summary>
		/// Converts a string to an HTML string.
		/// </summary>
		/// <param name="s">Original string.</param>
		/// <returns>Converted string.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string ToHtmlString(string s)
		{
			return s.Replace("\"", "&quot;");		// string for <,> are converted by HtmlWriter itself
		}


		/// <summary>
		/// Underlines access key
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string UnderlineAccess(string s) 
		{
			// let's find the underline char
			int n = -1; // flags no underline
			if (UnderlineAccessKey  &&  AccessKey.Length > 0)
				n = s.ToLower(CultureInfo.InvariantCulture).IndexOf (char.ToLower(AccessKey[0], CultureInfo.InvariantCulture));
			if (n < 0)
				return s;
			
			// return underlined string
			if (n == 0)
				return "<u>" + s[n] + "</u>" + s.Substring(n + 1);
			if (n == s.Length - 1)
				return s.Substring(0, n) + "<u>" + s[n] + "</u>";
			return s.Substring(0, n) + "<u>" + s[n] + "</u>" + s.Substring(n + 1);
		}

        #endregion Methods

        public static Color DefDisabledColor = Color.Gray;

    }
}
