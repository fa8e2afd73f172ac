namespace Infragistics.WebUI.WebControls.Buttons
{
    using System;
    using System.Collections.Specialized;
    using System.Web;
    using System.Web.UI;
    using System.ComponentModel;
    using System.ComponentModel.Design;
    using System.Web.UI.Design;
    using System.Web.UI.WebControls;
    using System.Drawing;
	using System.Drawing.Design;
    using System.Text;
    using System.Xml;
    using System.Reflection;
    using Infragistics.WebUI.Shared;
    using Infragistics.WebUI.Shared.Util;
    using Infragistics.WebUI.Design;
    using Infragistics.WebUI.Shared.Design;
    using Infragistics.WebUI.WebControls;

	/// <summary>
	/// <p class="body">
    /// <b class="one">UltraWebButton</b> class is the abstract base class for 
    /// <b class="ultra_product">Infragistics</b> button type controls.
	/// </p>
	/// </summary>
	public abstract class WebButtonBase : WebControlBase, IPostBackDataHandler, IPostBackEventHandler, IGetClientSideEvents, IUltraLicensedComponent
	{
        internal const string DefJavaScriptFile             = "ig_button.js";

        #region Base Class Overrides

        /// <summary>
        /// Not Browsable 
        /// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
        [Browsable(false)]
		public override Color BackColor
		{
			get { return base.BackColor; } 
			set { base.BackColor = value; }
		}		

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        [Browsable(false)]
		public override Color ForeColor
		{
			get { return base.ForeColor; } 
			set { base.ForeColor = value; }
		}

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [Browsable(false)]
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public override Color BorderColor
        {
            get
            {
                return base.BorderColor;
            }
            set
            {
                base.BorderColor = value;
            }
        }

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [Browsable(false)]
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public override Unit BorderWidth
        {
            get
            {
                return base.BorderWidth;
            }
            set
            {
                base.BorderWidth = value;
            }
        }

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [Browsable(false)]
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public override BorderStyle BorderStyle
        {
            get
            {
                return base.BorderStyle;
            }
            set
            {
                base.BorderStyle = value;
            }
        }

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        [Browsable(false)]
		public override string CssClass
		{
			get { return base.CssClass;	}
			set { base.CssClass = value; }
		}		

        /// <summary>
        /// Not Browsable 
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        [Browsable(false)]
		public override FontInfo Font
		{ 
			get { return base.Font;	}
		}

		#endregion Base Class Overrides

        #region View State Ids

		private const string BrowserTargetID		        = "A";
        private const string JavaScriptID                   = "B";
        private const string JavaScriptCommonID             = "C";
        private const string ImageDirectoryButtonID         = "D";
		private const string TextID			                = "E";
        private const string UseBrowserDefaultsID           = "F";
		private const string CheckedTextID			        = "H";
        private const string AutoSubmitID                   = "N";
        private const string UnderlineAccessKeyID           = "P";
        private const string ImageTextSpacingID             = "R";
        private const string DisplayModeID                  = "S";
        private const string OverflowID                     = "T";
        private const string ClickOnSpaceKeyID              = "V";
        private const string ClickOnEnterKeyID              = "W";
        private const string FocusableID                    = "U";
        private const string RegisterScriptBlockID          = "Y";

		#endregion View States

		#region Local Variables

        internal const string DefImageDirectory     = "/ig_common/images/";
        internal const string DefJavaScript         = "/ig_common/20071/scripts/ig_button.js";
        internal const string DefJavaScriptCommon   = "/ig_common/20071/scripts/ig_shared.js";
        internal const string ResJavaScript         = "";

        private const int DefSpace                  = 3;

		// Local; not persisted.

        private int postData                        = -1;
	    private int enabled0                        = 0;	

		#endregion Local Variables

		#region Constructors

		///<summary>Creates a UltraWebButton object.</summary>
		protected WebButtonBase()														
		{
            license = LicenseManager.Validate(this.GetType(), this) as UltraLicense;
        }

		///<summary>Creates a UltraWebButton object.</summary>
		///<param name="tag">HTML tag to render.</param>
		public WebButtonBase(HtmlTextWriterTag tag)										:base(tag)
		{
		}

        #endregion Constructors

        #region Properties Design Time only

		/// <summary>
        /// Shows the current version and copyright information about <b>UltraWebButton</b> control.
        /// </summary>
        [
        LocalizedCategory("LC_Design"),
        LocalizedDescription("LD_Button_About"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        EditorBrowsableAttribute(EditorBrowsableState.Never),
        ParenthesizePropertyName(true),
        DesignOnly(true),
        Editor("Infragistics.WebUI.Shared.AboutDialogEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
        ]
		public object About
		{
			get { return null; }
		}

        UltraLicense IUltraLicensedComponent.License
        {
            get { return license; }
        }

	    #endregion Properties Design Time only		
	
	    #region Properties Integration

        /// <summary>
        /// <p class="body">
        /// This property allows the <b>Button</b> to submit the form it is in. By default, 
        /// this property is true.
		/// </p>
		/// </summary>
		/// <seealso cref="WebButtonBase.UseBrowserDefaults"/>
        [
        LocalizedCategory("LC_Behavior"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_AutoSubmit")
        ]
        public bool AutoSubmit
        {
            get
            {
                Object obj =  ViewState[AutoSubmitID];
                if (obj is bool) return (bool)obj;
                return true;
            }
            set
            {
                ViewState[AutoSubmitID] = value;
            }
        }

		/// <summary>
		/// <p class="body">
		/// The appearance of the button and the type of interaction depend on the browser being 
		/// used.  Setting the <b>UseBrowserDefaults</b>	property to <b>true</b> will ensure that the 
		/// browser defaults for appearance will be used (including the browser's form submission 
		/// functionality).<br />
        /// Setting the <b>UseBrowserDefaults</b> property to <b>false</b> will ensure that 
        /// UltraWebButton will use the client-side JavaScript for appearance and behavior.<br />
        /// The browser target value set depends on the type of experience the web 
		/// page should support.
		/// </p>
		/// </summary>
		/// <seealso cref="WebControlBase.BrowserTarget"/>
        /// <seealso cref="WebButtonBase.AutoSubmit"/>
        [
        LocalizedCategory("LC_Appearance"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_UseBrowserDefaults")
        ] 
		public bool UseBrowserDefaults
		{
			get
			{ 
                Object obj =  ViewState[UseBrowserDefaultsID];
                if (obj is bool) return (bool)obj;
                return true;
			}
			set
			{
				ViewState[UseBrowserDefaultsID] = value;
			}
		}

        /// <summary>
        /// <p class="body">
        /// When <b>ClickOnEnterKey</b> property is set to <b>true</b> (the default) pressing the Enter key 
        /// while the button has focus will do the same as the button was being clicked. Set
        /// the value to <b>false</b> if you don't want the behavior above.
        /// </p>
        /// <seealso cref="WebButtonBase.ClickOnSpaceKey"/>
        /// </summary>
        [
        LocalizedCategory("LC_Behavior"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_ClickOnEnterKey")
        ]
        public bool ClickOnEnterKey
        {
            get
            {
                Object obj = ViewState[ClickOnEnterKeyID];
                if (obj is bool) return (bool)obj;
                return true;
            }
            set
            {
                ViewState[ClickOnEnterKeyID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// When <b>ClickOnSpaceKey</b> property is set to <b>true</b> (the default) pressing the space key 
        /// while the button has focus will do the same as the button was being clicked. Set
        /// the value to <b>false</b> if you don't want the behavior above.
        /// </p>
        /// <seealso cref="WebButtonBase.ClickOnEnterKey"/>
        /// </summary>
        [
        LocalizedCategory("LC_Behavior"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_ClickOnSpaceKey")
        ]
        public bool ClickOnSpaceKey
        {
            get
            {
                Object obj = ViewState[ClickOnSpaceKeyID];
                if (obj is bool) return (bool)obj;
                return true;
            }
            set
            {
                ViewState[ClickOnSpaceKeyID] = value;
            }
        }

        /// <summary>
        /// Text that is displayed on the <b>UltraWebButton</b>
        /// </summary>
        [
        LocalizedCategory("LC_Appearance"),
        Bindable(true),
        DefaultValue(""),
        LocalizedDescription("LD_Button_Text")
        ]
        public string Text 
        {
            get
            {
                Object obj = ViewState[TextID];
                if (obj is string) return (string)obj; 
                return string.Empty;
            }
            set
            {
                ViewState[TextID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// This sets the separation between the text and 
        /// the image.  The value is ignored when 
        /// <see cref="WebButtonBase.DisplayMode"/> is <b>Inline.</b>
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearance"),
        DefaultValue(DefSpace),
        LocalizedDescription("LD_Button_ImageTextSpacing")
        ]
        public virtual int ImageTextSpacing 
        {
            get
            {
                Object obj = ViewState[ImageTextSpacingID];
                if (obj is int) return (int)obj; return DefSpace;
            }
            set
            {
                ViewState[ImageTextSpacingID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// When <b>Focusable</b> property is set to <b>true</b> (the default) the browsers put 
        /// this button into the tab order. Set the value to <b>false</b> to take the button out 
        /// of the tab order. When set to <b>false</b> this button can still receive focus
        /// when you click it.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Behavior"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_Focusable")
        ]
        public virtual bool Focusable
        {
            get
            {
                Object obj =  ViewState[FocusableID];
                if (obj is bool) return (bool)obj;
                return true;
            }
            set
            {
                ViewState[FocusableID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// Property specifies whether the access key defined by the AccessKey property should 
        /// be underlined or hidden.  If this property is <b>true</b>,  then the access key 
        /// will be shown by underlining the appropriate letter on the button.  If this 
        /// property is set to <b>false</b> the access key process will happen but not be indicated 
        /// by displaying an underlined character.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearance"),
        DefaultValue(true),
        LocalizedDescription("LD_Button_UnderlineAccessKey")
        ]
        public bool UnderlineAccessKey
        {
            get
            {
                Object obj = ViewState[UnderlineAccessKeyID];
                if (obj is bool) return (bool)obj; return true;
            }
            set
            {
                ViewState[UnderlineAccessKeyID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// When <b>DisplayMode</b> is set to <b>Inline</b>, the button area is determined by either the
        /// image or Text (whichever is larger.)  If the <b>DisplayMode</b> is Block, the area of
        /// the button is defined by <see cref="WebControlBase.Width"/> and <see cref="WebControlBase.Height"/>.<br />
        /// Local <see cref="WebControlBase.Style"/> value <b>display</b> gets the priority.
        /// </p>
        /// </summary>
        /// <seealso cref="WebButtonBase.Overflow"/>
        [
        LocalizedCategory("LC_Appearance"),
        DefaultValue(ButtonDisplayMode.Inline),
        LocalizedDescription("LD_Button_DisplayMode")
        ]
        public ButtonDisplayMode DisplayMode
        {
            get
            {
                Object obj = ViewState[DisplayModeID];
                if (obj is ButtonDisplayMode) return (ButtonDisplayMode)obj;
                return ButtonDisplayMode.Inline;
            }
            set
            {
                ViewState[DisplayModeID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// When <b>DisplayMode</b> is <b>Block</b> and <b>Overflow</b> is set to <b>Scroll</b> browser 
        /// displays scrollbars if the contents does not fit the area. <br />
        /// Add n to <b>Height</b>,
        /// where n is the height of the horizontal slider. Add n to <b>Width</b> where n is the 
        /// width of the vertical slider. Local <see cref="WebControlBase.Style"/> value <b>overflow(-x, -y)</b> gets the priority. 
        /// </p>
        /// </summary>
        /// <seealso cref="WebButtonBase.DisplayMode"/>
        [
        LocalizedCategory("LC_Appearance"),
        DefaultValue(ButtonOverflow.Fixed),
        LocalizedDescription("LD_Button_Overflow")
        ]
        public ButtonOverflow Overflow
        {
            get
            {
                Object obj = ViewState[OverflowID];
                if (obj is ButtonOverflow) return (ButtonOverflow)obj;
                return ButtonOverflow.Fixed;
            }
            set
            {
                ViewState[OverflowID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// ClientSideEvents contains the client side event handlers
        /// that are defined for the <b>Button</b> control.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Behavior"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_ClientSideEvents")
        ]
        public ButtonClientSideEvents ClientSideEvents
		{
			get
            {
                if (clientSideEvents == null) clientSideEvents = new ButtonClientSideEvents(this.IsTrackingViewState);
                return clientSideEvents;
            }
        }

        /// <summary>
        /// Indicates whether browser should render ClientSideEvents property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public bool ShouldSerializeClientSideEvents()
        {
            return clientSideEvents != null && clientSideEvents.HasData();
        }

        /// <summary>
        /// Resets sub-properties of <b>ClientSideEvents</b> property to their default values.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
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
        /// <p class="body">
        /// You can use <b>Alignments</b> to adjust the location of the text 
        /// and the image on the <b>UltraWebButton</b> button face.<br />
        /// Note: if <see cref="WebButtonBase.DisplayMode"/> is <b>Inline</b>, the Image is 
        /// always aligned left and the <b>Alignments.Image</b> property is ignored.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearance"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_Alignments")
        ]
        public ButtonAlignments Alignments
        {
            get
            {
                if (alignments == null) alignments = new ButtonAlignments(this);
                return alignments;
            }
        }

        /// <summary>
        /// Indicates whether browser should render Alignments property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializeAlignments()
        {
            return alignments != null && alignments.HasData();
        }

        /// <summary>
        /// Resets sub-properties of <b>Alignments</b> property to their default values.
        /// </summary>
        [
        EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetAlignments()
        {
            if (alignments != null)
            {
                alignments.Reset();
                UpdateDesigner("Alignments");
            }
        }

        /// <summary>
        /// <p class="body">
        /// Appearance property keeps straight appearance settings. All appearances (hover, focus, pressed, disabled)
        /// are derived from this one. You can set it using the <see cref="WebControlBase.Style"/> property, which 
        /// applies the setting only to this particular control or using a preset %TIP,use a definition in set the 
        /// predefined Style collection (URL="HDRS_353.html")%TIP. <br />
        /// You can set the following properties only through this appearance:<br />
        /// <list type="bullet">
        /// <item><b>BackColor</b></item>
        /// <item><b>ForeColor</b></item>
        /// <item><b>BorderColor</b></item>
        /// <item><b>BorderWidth</b></item>
        /// <item><b>BorderStyle</b></item>
        /// <item><b>CssClass</b></item>
        /// <item><b>Font</b></item>  
        /// </list><br />
        /// All other properties are shared with other appearances.  
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearances"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_Appearance")
        ]
        public ButtonAppearance Appearance
        {
            get
            {
                if (appearance == null) appearance = new ButtonAppearance(this, "Appearance", this.IsTrackingViewState);
                return appearance;
            }
        }

        /// <summary>
        /// Indicates whether browser should render Appearance property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializeAppearance()
        {
            return appearance != null && appearance.HasData();
        }

        ///<summary>
        ///Resets sub-properties of <b>Appearance</b> property to their default values.
        ///</summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetAppearance()
        {
            if (appearance != null)
            {
                appearance.Reset();
                UpdateDesigner("Appearance");
            }
        }

        /// <summary>
        /// <p class="body">
        /// Allows you to define in what ways should appearance change if the button has focus.<br />
        /// Can be formulated using <b>Style</b> property, which sets it only for this particular control or 
        /// use a preset %TIP,using preset <b>Style</b> collection (URL="HDRS_353.html").%TIP. <br />
        /// Alternatively, you 
        /// can set the individual sub-properties.<br />
        /// You can set <see cref="ButtonAppearance.BackColor"/>, <see cref="ButtonAppearance.ForeColor"/>, <see cref="ButtonAppearance.BorderColor"/> <see cref="ButtonAppearance.BorderWidth"/>, 
        /// <see cref="ButtonAppearance.BorderStyle"/>, <see cref="ButtonAppearance.CssClass"/> and <see cref="ButtonAppearance.Font"/> only 
        /// through this appearance. <br />
        /// All other properties are shared with other appearances.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearances"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_FocusAppearance")
        ]
        public ButtonAppearance FocusAppearance
        {
            get
            {
                if (focusAppearance == null) focusAppearance = new ButtonAppearance(this, "FocusAppearance", this.IsTrackingViewState);
                return focusAppearance;
            }
        }

        /// <summary>
        /// Indicates whether browser should render FocusAppearance property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializeFocusAppearance()
        {
            return focusAppearance != null && focusAppearance.HasData();
        }

		/// <summary>
		/// Resets sub-properties of <b>FocusAppearance</b> property to their default values.
		/// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetFocusAppearance()
        {
            if (focusAppearance != null)
            {
                focusAppearance.Reset();
                UpdateDesigner("FocusAppearance");
            }
        }

		/// <summary>
		/// <p class="body">
		/// Allows you to define in what ways should appearance change if the mouse hovers over it.<br />
		/// Can be formulated using <b>Style</b> property, which sets it only for 
        /// this particular control or use a preset %TIP,using preset <b>Style</b> 
        /// collection (URL="HDRS_353.html").%TIP<br />
        /// Alternatively, you 
        /// can set the individual sub-properties.<br />
        /// You can set <see cref="ButtonAppearance.BackColor"/>, <see cref="ButtonAppearance.ForeColor"/>, <see cref="ButtonAppearance.BorderColor"/> <see cref="ButtonAppearance.BorderWidth"/>, 
		/// <see cref="ButtonAppearance.BorderStyle"/>, <see cref="ButtonAppearance.CssClass"/> and <see cref="ButtonAppearance.Font"/> only 
		/// through this appearance.<br />
        /// All other properties are shared with other appearances. 
		/// </p>
		/// </summary>
        [
        LocalizedCategory("LC_Appearances"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_HoverAppearance")
        ]
        public ButtonAppearance HoverAppearance
        {
            get
            {
                if (hoverAppearance == null) hoverAppearance = new ButtonAppearance(this, "HoverAppearance", this.IsTrackingViewState);
                return hoverAppearance;
            }
        }

        /// <summary>
        /// Indicates whether browser should render HoverAppearance property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializeHoverAppearance()
        {
            return hoverAppearance != null && hoverAppearance.HasData();
        }

        /// <summary>
        /// Resets sub-properties of <b>HoverAppearance</b> property to their default values.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetHoverAppearance()
        {
            if (hoverAppearance != null)
            {
                hoverAppearance.Reset();
                UpdateDesigner("HoverAppearance");
            }
        }

	    /// <summary>
		/// <p class="body">
		/// Allows you to define in what ways should appearance change if the button was pressed.<br />
		/// Can be formulated using <b>Style</b> property, which sets it only for 
        /// this particular control or use a preset %TIP,using preset <b>Style</b> 
        /// collection (URL="HDRS_353.html").%TIP<br />
        /// Alternatively, you 
        /// can set the individual sub-properties.<br />
        /// You can set <see cref="ButtonAppearance.BackColor"/>, <see cref="ButtonAppearance.ForeColor"/>, <see cref="ButtonAppearance.BorderColor"/> <see cref="ButtonAppearance.BorderWidth"/>, 
        /// <see cref="ButtonAppearance.BorderStyle"/>, <see cref="ButtonAppearance.CssClass"/> and <see cref="ButtonAppearance.Font"/> only 
        /// through this appearance.<br />
        /// All other properties are shared with other appearances. 
        /// </p>
        /// </summary>
        [
        PersistenceMode(PersistenceMode.InnerProperty),
        LocalizedCategory("LC_Appearances"),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_PressedAppearance")
        ]
        public ButtonAppearance PressedAppearance
        {
            get
            {
                if (pressedAppearance == null) pressedAppearance = new ButtonAppearance(this, "PressedAppearance", this.IsTrackingViewState);
                return pressedAppearance;
            }
        }

        /// <summary>
        /// Indicates whether browser should render PressedAppearance property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializePressedAppearance()
        {
            return pressedAppearance != null && pressedAppearance.HasData();
        }

        /// <summary>
        /// Resets sub-properties of <b>PressedAppearance</b> property to their default values.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetPressedAppearance()
        {
            if (pressedAppearance != null)
            {
                pressedAppearance.Reset();
                UpdateDesigner("PressedAppearance");
            }
        }

        /// <summary>
        /// <p class="body">
        /// Allows you to define appearance when the button is disabled (e.g. <b>Enabled</b> 
        /// property is set to <b>false</b>).<br />
        /// Can be formulated using Style property, which sets it only for this particular control or 
        /// use a preset %TIP,using preset <b>Style</b> collection (URL="HDRS_353.html").%TIP <br />
        /// Alternatively, you 
        /// can set the individual sub-properties.<br />
        /// You can set <see cref="ButtonAppearance.BackColor"/>, <see cref="ButtonAppearance.ForeColor"/>, <see cref="ButtonAppearance.BorderColor"/> <see cref="ButtonAppearance.BorderWidth"/>, 
        /// <see cref="ButtonAppearance.BorderStyle"/>, <see cref="ButtonAppearance.CssClass"/> and <see cref="ButtonAppearance.Font"/> only 
        /// through this appearance.<br />
        /// All other properties are shared with other appearances. 
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_Appearances"),
        PersistenceMode(PersistenceMode.InnerProperty),
        TypeConverter(typeof(ExpandableObjectConverter)),
        LocalizedDescription("LD_Button_DisabledAppearance")
        ]
        public ButtonAppearance DisabledAppearance
        {
            get
            {
                if (disabledAppearance == null) disabledAppearance = new ButtonAppearance(this, "DisabledAppearance", this.IsTrackingViewState);
                return disabledAppearance;
            }
        }

        /// <summary>
        /// Indicates whether browser should render DisabledAppearance property value.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected bool ShouldSerializeDisabledAppearance()
        {
            return disabledAppearance != null && disabledAppearance.HasData();
        }

        /// <summary>
        /// Resets sub-properties of <b>DisabledAppearance</b> property to their default values.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public void ResetDisabledAppearance()
        {
            if (disabledAppearance != null)
            {
                disabledAppearance.Reset();
                UpdateDesigner("DisabledAppearance");
            }
        }

        /// <summary>
        /// Applies a preset style. Overridden by derived controls.
        /// </summary>
        /// <param name="s">Preset style.</param>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        [Browsable(false)]
        public virtual void DoPreset(Infragistics.WebUI.Shared.Style s)
        {
        }

        #endregion Properties Integration

        #region Properties JavaScript specific

        /// <summary>
        /// <p class="body">
        /// This property contains path and name of .js file, containing client side button functions. You can
        /// however rename this file, as long as its content is maintained.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_JavaScriptFiles"),
        DefaultValue(DefJavaScript),
        LocalizedDescription("LD_Button_JavaScriptFileName")
        ]
        public string JavaScriptFileName
        {
            get
            {
                Object obj = ViewState[JavaScriptID];
                if (obj is string) return ((string)obj).Trim();
                return DefJavaScript;
            }
            set
            {
                ViewState[JavaScriptID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// This property contains path and name of .js file, containing client side functions used 
        /// by all Infragistics WebControls. You can however rename this file, as long as its content is 
        /// maintained.
        /// </p>
        /// </summary>
        [
        LocalizedCategory("LC_JavaScriptFiles"),
        DefaultValue(DefJavaScriptCommon),
        LocalizedDescription("LD_Button_JavaScriptFileNameCommon")
        ]
        public string JavaScriptFileNameCommon
        {
            get
            {
                Object obj = ViewState[JavaScriptCommonID];
                if (obj is string) return ((string)obj).Trim();
                return DefJavaScriptCommon;
            }
            set
            {
                ViewState[JavaScriptCommonID] = value;
            }
        }

        /// <summary>
        /// <p class="body">
        /// When <b>ImageDirectory</b> is not set and <b>ig_webconfig</b> is used, the image directory for 
        /// all controls is set using that file. If it is not used, <b>ImageDirectory</b> property is used, and 
        /// if not set as well, it defaults to <b>/ig_common/images</b>
        /// </p>
        /// <seealso cref="WebControlBase.ImageDirectory"/>
        /// <seealso cref="UsingWebConfig.HDR"/>
        /// </summary>
        [
        DefaultValue(DefImageDirectory)
        ]
        public override string ImageDirectory
        {
            get
            {
                Object obj = ViewState[ImageDirectoryButtonID];
                if (obj is string) return ((string)obj).Trim();
                return DefImageDirectory;
            }
            set
            {
                ViewState[ImageDirectoryButtonID] = value;
            }
        }

        #endregion Properties JavaScript specific

        #region StateManagement

        object IGetClientSideEvents.GetClientSideEvents()
        {
            return this.ClientSideEvents;
        }

        string IGetClientSideEvents.GetClientSideControlName()
        {
            return this.ID;
        }

        /// <summary>
		/// Overrides the CONTROL STATE DEFINITION. This control uses appearance viewstate for postback data. Appearance
        /// object should add custom viewstate (IsMarked and (PostData when checked)) to <paramref name="savedState"/>.
		/// </summary>
        /// <seealso cref="WebButtonBase.SaveViewState"/>     		
		protected override void LoadViewState(object savedState)
		{			
			if (savedState == null) return;
            object[] os = null;
            object o, s;
			if (savedState is Pair)
			{
                s = ((Pair)savedState).Second;
                if (s != null && s is object[])
                {
                    os = (object[])s;
                    if (os.Length == 7)
                    {
                        s = os[6];
                        os[6] = null;
                    }
                    else s = null;
                    ((Pair)savedState).Second = s;
                }
                if (((Pair)savedState).First != null || s != null) base.LoadViewState(savedState);
			}
            else if (savedState is object[])
			{
                s = savedState;
                object[] oss = (object[])s;
                if (oss.Length == 2)
				{
                    if (oss[1] is object[]) os = (object[])oss[1];
                    base.LoadViewState(oss[0]);
				}
			}
            if (os == null) return;
            object so;
            int i = 0;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)Appearance).LoadViewState(so); }
            i++;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)HoverAppearance).LoadViewState(so); }
            i++;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)FocusAppearance).LoadViewState(so); }
            i++;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)PressedAppearance).LoadViewState(so); }
            i++;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)DisabledAppearance).LoadViewState(so); }
            i++;
            if (os.Length > i) { so = os[i]; if (so != null) ((IStateManager)ClientSideEvents).LoadViewState(so); }
		}


        /// <summary>
		/// Overrides the CONTROL STATE DEFINITION. This control uses appearance viewstate for postback data. Appearance
        /// object should add custom viewstate (IsMarked and (PostData when checked)) to the saved state.
		/// </summary>
		/// <returns>Saved state of the control and its appearances, or null when there is nothing to save.</returns>
        /// <seealso cref="WebButtonBase.LoadViewState"/>     		
		protected override object SaveViewState()
		{            
            object[] os = null;
            object[] ss = new object[] { 											
             appearance == null ? null : ((IStateManager)appearance).SaveViewState(),
             hoverAppearance == null ? null : ((IStateManager)hoverAppearance).SaveViewState(),
             focusAppearance == null ? null : ((IStateManager)focusAppearance).SaveViewState(),
             pressedAppearance == null ? null : ((IStateManager)pressedAppearance).SaveViewState(),
             disabledAppearance == null ? null : ((IStateManager)disabledAppearance).SaveViewState(),
             clientSideEvents == null ? null : ((IStateManager)clientSideEvents).SaveViewState(),
             null};
            int i = ss.Length;
            while (i-- > 0) if (ss[i] != null) break;
            if (i >= 0) { os = new object[++i]; while (i-- > 0) os[i] = ss[i]; }
			 
			object soc = base.SaveViewState();
            if (soc == null) return os == null ? null : new Pair(null, os);
            if (soc is Pair)
            {
                if (((Pair)soc).Second != null) { ss[6] = ((Pair)soc).Second; ((Pair)soc).Second = ss; }
                else ((Pair)soc).Second = os;
                return soc;
            }
            return new object[] { soc, os };
		}

        /// <summary>
        /// Begins tracking of ViewState.
        /// </summary>
        /// <exclude/>
        protected override void TrackViewState()
        {
            base.TrackViewState();
            if (appearance != null) ((IStateManager)appearance).TrackViewState();
            if (hoverAppearance != null) ((IStateManager)hoverAppearance).TrackViewState();
            if (focusAppearance != null) ((IStateManager)focusAppearance).TrackViewState();
            if (pressedAppearance != null) ((IStateManager)pressedAppearance).TrackViewState();
            if (disabledAppearance != null) ((IStateManager)disabledAppearance).TrackViewState();
            if (clientSideEvents != null) ((IStateManager)clientSideEvents).TrackViewState();
        }

	    #endregion StateManagement	

        #region Methods

        /// <summary>
        /// Returns the <see cref="System.Web.UI.StateBag"/> of this control.
        /// </summary>
        /// <returns>The StateBag of this control.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public StateBag GetBag()
        {
            return base.ViewState;
        }

        #region Render

		/// <summary>
		/// Renders the control.
		/// </summary>
		/// <param name="output">The HTML Writer to render the control.</param>
		protected override void Render(HtmlTextWriter output)
		{
            if ( ClientScript.IsNullRendering(this, output)) return;

            enabled0 = 0;  
            InitID();   

            GetRenderer().Render(output);
		}

        /// <summary>
        /// Overrides the Page_PreRender event handler
        /// </summary>
        protected override void OnPreRender(EventArgs e)
        {            
            base.OnPreRender(e);

            InitID();

            Page page = Page;
            if (page == null || IsDesignMode) return;   
    
            page.RegisterRequiresRaiseEvent(this);
            page.RegisterRequiresPostBack(this);
            string pb = page.GetPostBackEventReference(this);

            string script = JSFile;
            if (script == null) return;
            
			string js = JavaScriptFileNameCommon;
            if (js.Length < 3) 
				js = DefJavaScriptCommon;
            ClientScript.RegisterCommonScriptResource(this, Page, js);

            ClientScript.ResolveAndRegisterClientScriptInclude(DefJavaScript, ResJavaScript, script, DefJavaScriptFile, this, "IG_BUT", typeof(WebButtonBase));			
        }

        internal bool IsRenderUp()  
        { 
			return BrowserTarget == WebControls.BrowserTarget.UpLevel || (Client.IsUpLevel && BrowserTarget != WebControls.BrowserTarget.DownLevel); 
		}

        private RendererBase GetRenderer()
        {
            if (renderer == null)  renderer = CreateRenderer(IsRenderUp()); return renderer;
        }

        /// <summary>
        /// Creates a renderer for this button.
        /// </summary>
        /// <param name="renderUp">True if the button should be rendered with uplevel rendering; otherwise false.</param>
        /// <returns>RenderBase instance used for rendering the button.</returns>
        protected virtual RendererBase CreateRenderer(bool renderUp)
        {
            if (!renderUp) return new ButtonRenderDown(this);
            return new ButtonRenderUp(this);
        }


        internal string JSFile
        {
            get
            {
                if (!IsRenderUp()) return null;
                string js = JavaScriptFileName;
                if (js.Length == 0) js = DefJavaScript;
                if (js.Length < 4) return null;
                return js;
            }
        }

		#endregion Render

        #region Other Methods



        private void InitID()
        {
            _htmlID = ClientID;
        }

        #endregion Other Methods

        #endregion Methods

        #region Private Variables

        private UltraLicense license = null;

        private ButtonAppearance appearance = null;
		private ButtonAppearance hoverAppearance = null;
		private ButtonAppearance focusAppearance = null;
		private ButtonAppearance disabledAppearance = null;
		private ButtonAppearance pressedAppearance = null;
		private ButtonClientSideEvents clientSideEvents = null;
		private ButtonAlignments alignments = null;

        private RendererBase renderer;
        private string webConfigImageDirectory = null;
        internal int numberOfAppearances = 5;

        /// <summary>Default button color.</summary>
        public static Color DefDisabledColor = Color.Gray;

        private string _htmlID;
        /// <summary>Element ID on the client page (meta element).</summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never),BrowsableAttribute(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string htmlID { get { return _htmlID; } }
        #endregion Private Variables

        #region IPostBackEventHandler, IPostBackDataHandler

        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            if (eventArgument == null || postData == -2) return;
            if (eventArgument.Length > 0) postData = eventArgument[0] - '0';
            if (postData < (int)ButtonAction.Nothing || postData > (int)ButtonAction.Click) postData = 0;
            OnClick(postData);
            postData = -2;
        }


        bool IPostBackDataHandler.LoadPostData(string key, NameValueCollection names)
        {
            InitID();
            postData = -1;
            string data = names[htmlID + "__" + (int)PostBackData.ButtonPostbackData];
            if (data == null) data = names[UniqueID + "__" + (int)PostBackData.ButtonPostbackData];
            string postBack = names[htmlID];
            if (postBack == null) postBack = names[UniqueID];
            if (data != null && data.StartsWith(":"))
            {
                postData = data[1] - '0'; 
                if (postData < (int)ButtonAction.Nothing || postData > (int)ButtonAction.Click) postData = 0;
                data = data.Substring(2);
            }
            if (postBack != null && postData < 0) postData = 0;
            if (data != null && data.Length > 0)
            {
                XmlDocument doc = new XmlDocument();
                doc.XmlResolver = null;
                data = data.Replace("+", "%252b");
                if (data.Length > 3)
                {
                    try
                    {
                        doc.LoadXml(HttpUtility.UrlDecode(data).Trim());
                        if (doc.HasChildNodes) ProcessXmlData(doc.FirstChild, this);

                    }
                    catch (XmlException) { }
                }
            }
            return postBack != null;
        }

        void IPostBackDataHandler.RaisePostDataChangedEvent()
        {
            OnClick(postData);
            postData = -2;
        }


        private static void ProcessXmlData(XmlNode node, Object obj)
        {
            if (node == null || obj == null) return;

            if (node.Attributes != null)
            {
                foreach (XmlAttribute att in node.Attributes)
                {
                    PropertyDescriptor pd = TypeDescriptor.GetProperties(obj).Find(att.Name, false);
                    if (pd != null && pd.PropertyType.IsValueType)
                    {
                        Object o = HttpUtility.UrlDecode(att.Value);
                        if (pd.Converter.CanConvertFrom(typeof(string)))
                            o = pd.Converter.ConvertFromString((string)o); else
                            if (pd.PropertyType != typeof(Object)) continue;
                        pd.SetValue(obj, o);
                    }
                }
            }
            if (node.ChildNodes != null)
            {
                foreach (XmlNode subNode in node.ChildNodes)
                {
                    PropertyDescriptor pd = TypeDescriptor.GetProperties(obj).Find(subNode.Name, false);
                    if (pd != null) ProcessXmlData(subNode, pd.GetValue(obj));
                }
            }
        }

		/// <summary>
		/// Overrided by derived controls.
		/// </summary>
		/// <param name="action">Button action as integer.</param>
		protected virtual void OnClick(int action)
		{
		}

        #endregion IPostBackEventHandler

        #region Integration		
		/// <summary>
		/// Converts the relative image path to full path based on <b>ImageDirectory</b> property or
		/// if the 'ig_webconfig' is used, on its value.
		/// </summary>
		/// <param name="img">Relative path to image.</param>
		/// <returns>Full path to image file.</returns>
		/// <seealso cref="WebControlBase.ImageDirectory"/>
		/// <seealso cref="UsingWebConfig.HDR"/>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public string ImagePath(string img)
		{
            StringBuilder s = new StringBuilder(img); s.Replace('\\', '/');
			int n = s.Length;
			if (n < 4) return string.Empty;
			if (s[0] == '.' || s[0] == '/' || img.IndexOf(':') > 0) return s.ToString().Replace(" ", "%20");
			if (s[0] == '~') return ClientScript.ResolveUrl(s.ToString(), this).Replace(" ", "%20");
            if (webConfigImageDirectory == null)
            {
                webConfigImageDirectory = ClientScript.GetImageDirectoryFromWebConfig();
                if (webConfigImageDirectory.Length > 0) webConfigImageDirectory = ClientScript.ResolveImageDirectory(webConfigImageDirectory, this);
            }
			string dir = webConfigImageDirectory;
			if (dir.Length == 0)
			{
				dir = ImageDirectory; n = dir.Length;
				if (DefImageDirectory.Equals(dir)) dir = ClientScript.ResolveImageDirectory(dir, this);
				else if (n > 0 && dir[0] == '~') dir = ClientScript.ResolveUrl(dir, this);
				else if (n > 1 && dir[n - 1] != '/' && dir[n - 1] != '\\') dir += "/";
			}
            return s.Insert(0, dir).ToString().Replace(" ", "%20");
		}		

		/// <summary>
		/// Called by the .NET runtime when the control is torn down. This method is called so that the control can request that its
		/// license be cached for future use. This is mandatory for design-time controls because they are continouslt
		/// created and destroyed by the designer.
		/// </summary>
		public override void Dispose()
		{
			if ( this.license != null )
				this.license.Dispose();
            this.license = null;

            base.Dispose();
		}
        #endregion Integration

        #region Properties Extension
        /// <summary>
        /// Returns appropriate appearance, or null if it was not created yet.
        /// </summary>
        /// <param name="i">Appearance index: Normal|Hover|Focus|Pressed|Disabled: 0,1,2,3,4.</param>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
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
        /// Reset top level appearance.
        /// </summary>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual void ResetAppearances()
        {
            int n;
            ButtonAppearance a;
            for (n = -1; (++n) < numberOfAppearances; ) { a = AppearanceAt(n); if (a != null) a.Reset(false); }
            if (!BackColor.IsEmpty) BackColor = Color.Empty;
            if (!ForeColor.IsEmpty) ForeColor = Color.Empty;
            if (!BorderColor.IsEmpty) BorderColor = Color.Empty;
            if (!BorderWidth.IsEmpty) BorderWidth = Unit.Empty;
            if (BorderStyle != BorderStyle.NotSet) BorderStyle = BorderStyle.NotSet;
            FontInfo f = Font;
            if (f.ShouldSerializeNames()) f.Names = new string[] { };
            if (!f.Size.IsEmpty) f.Size = FontUnit.Empty;
            if (f.Italic) f.Italic = false;
            if (f.Underline) f.Underline = false;
            if (f.Overline) f.Overline = false;
            if (f.Strikeout) f.Strikeout = false;
            if (f.Bold) f.Bold = false;
        }
        #endregion Properties Extension

        #region Button Extensions

        /// <summary>
        /// Determines if it is possible to render borders and background.
        /// </summary>
        /// <returns>True if could render boder and background, else false</returns>
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual bool CanHaveBordersAndBackground()
        {
            return true;
        }

        /// <summary>
        /// Checks if <b>AllowDefaultShift</b> value. 
        /// </summary>
        /// <returns>True if default shifting is allowed, else false</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual bool AllowDefaultShift()
        {
            return true;
        }

        /// <summary>
        /// Returns if validation is enabled.
        /// </summary>
        /// <returns>True if validation is enabled, otherwise false.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual bool IsValidationEnabled()
        {
            return false;
        }

        /// <summary>
        /// Returns the text for the button.
        /// </summary>
        /// <returns>The appropriate text with possibly underlined access key character. For Dropdown button options are appended.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetText()
        {
            return ToHtmlString(UnderlineAccess(Text));
        }

        /// <summary>Returns required path to requested image.</summary>
        /// <returns>Path to image.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetImageUrl()
        {
            string url = (!Enabled0 && disabledAppearance != null && DisabledAppearance.ShouldSerializeImage()) ?
                DisabledAppearance.Url : Appearance.Url;
            if (url.Length > 0) url = ImagePath(url);
            return url;
        }

        /// <summary>
        /// Gets the image alt.
        /// </summary>
        /// <returns>Alt for image</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetImageAlt()
        {
            string s = Appearance.Image.AlternateText;
            if (s == null || s.Length == 0) s = ToolTip;
            return ToHtmlString(s);
        }

        /// <summary>
        /// Gets current appearance, based on Enabled property.
        /// </summary>
        /// <returns>Current appearance.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual ButtonAppearance GetAppearance()
        {
            return Enabled0 ? Appearance : DisabledAppearance;
        }

        /// <summary>
        /// Gets the current state.
        /// </summary>
        /// <returns>Current state index.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual int GetState()
        {
            return Enabled0 ? 0 : 4;
        }

        /// <summary>
        /// Returns CSS class name for the button.
        /// </summary>
        /// <returns>CSS class name.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetCss()
        {
            string s = string.Empty;
            if (!Enabled0) s = DisabledAppearance.Style.CssClass;
            if (s.Length == 0) s = Appearance.Style.CssClass;
            if (s.Length == 0) s = CssClass;
            return s;
        }

        /// <summary>Not Supported</summary>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetRoundedImage() { return null; }
        /// <summary>Not Supported</summary>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual string GetRoundedImageAt(int state) { return null; }
        /// <summary>Not Supported</summary>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual int GetRoundedWidthHeight(bool width,bool max) { return 0; }
        /// <summary>Not Supported</summary>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public virtual bool IsRoundedTable() { return false; }

        /// <summary>
        /// Converts only quotes in string.
        /// </summary>
        /// <param name="s">Source string.</param>
        /// <returns>Converted string.</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public string ToHtmlString(string s)
        {
            return s.Replace("\"", "&quot;");
        }

        /// <summary>
        /// Converts access key character to underlined access key character.
        /// </summary>
        /// <param name="s">Text containing access key. For example: "Hello!" and 'H'</param>
        /// <returns>Text with underlined access key. For example: <u>H</u>ello!</returns>
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public string UnderlineAccess(string s)
        {
            int i = -1;
            if (UnderlineAccessKey && AccessKey.Length > 0) i = s.ToLower(System.Globalization.CultureInfo.InvariantCulture).IndexOf(
                char.ToLower(AccessKey[0], System.Globalization.CultureInfo.InvariantCulture)); if (i < 0) return s;
            if (i == 0) return "<u>" + s[i] + "</u>" + s.Substring(i + 1);
            if (i == s.Length - 1) return s.Substring(0, i) + "<u>" + s[i] + "</u>";
            return s.Substring(0, i) + "<u>" + s[i] + "</u>" + s.Substring(i + 1);
        }

        #endregion Button Extensions

        #region Internal Integration

		/// <summary>
		/// Determines if the button is enabled by tracking its parent controls' Enabled property.
		/// </summary>
		[EditorBrowsableAttribute(EditorBrowsableState.Never),BrowsableAttribute(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool Enabled0
        {
            get
            {
				Control parent = this;
                while (enabled0 == 0)
                {
                    if (parent == null) { enabled0 = 1; break; }
                    WebControl wc = parent as WebControl;
                    if (wc != null && !wc.Enabled) enabled0 = -1; else parent = parent.Parent;
                }
                return enabled0 >= 0;
            }
        }

	    #endregion Internal Integration		
	}

}
