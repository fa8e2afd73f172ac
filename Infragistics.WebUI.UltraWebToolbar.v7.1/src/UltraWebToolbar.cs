/*
 * Server-side ASP.NET web control that renders a toolbar of buttons, button groups, labels, text
 * boxes and custom items, and turns browser postbacks back into server events. Nearly every
 * setting lives in the shared render-properties object rp. The control saves and restores rp with
 * view state and hands it to an up-level or down-level renderer, chosen from the request's browser
 * and BrowserTarget. During OnPreRender it registers for postback handling, detects the page
 * DOCTYPE, drops empty custom items, builds hidden input fields and registers client scripts;
 * Render then passes output to the chosen renderer. On postback, LoadPostData applies posted XML
 * to the items through reflection, RaisePostDataChangedEvent raises location and state-change
 * events, and RaisePostBackEvent handles button up and down clicks. When an app-styling agent is
 * attached, InitializeStyles registers global and item styles with it and reads back merged CSS
 * class names.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
    using System;
    using System.Collections;
    using System.Collections.Specialized;
    using System.ComponentModel;
    using System.Drawing;
    using System.Drawing.Design;
    using System.IO;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Xml;
    using Infragistics.WebUI.Design;
    using Infragistics.WebUI.Shared;
    using Infragistics.WebUI.Shared.AppStyling;
    using Infragistics.WebUI.Shared.Util;
    using Infragistics.WebUI.Util.Serialization;
    using Infragistics.WebUI.WebControls;

    /// <summary>
    /// Wires the control into the toolbox and designer: it sets the markup emitted when the control
    /// is dropped, the design-time designer, the license provider, ButtonClicked as the default
    /// event and Items as the default property.
    /// </summary>
    [ToolboxData("<{0}:UltraWebToolbar runat='server'></{0}:UltraWebToolbar>"), Designer("Infragistics.WebUI.UltraWebToolbar.Design.UltraToolbarDesigner, Infragistics.WebUI.UltraWebToolbar.v7.1.Design, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb"), DefaultProperty("Items"), LicenseProvider(typeof(UltraLicenseProvider)), UltraLicense("UltraWebToolbar"), DefaultEvent("ButtonClicked"), IntellisenseTargetNamespace("http://schemas.toolbar.example/ASPNET/WebControls/UltraWebToolbar")]
    public class UltraWebToolbar : WebControl, IPostBackEventHandler, IPostBackDataHandler, IUltraLicensedComponent, IProvideAppStyling, IProvideStyleSheet, IProvideImageDirectoryResolution, IButtonFactory, IProvideDesignTimeHtml, ISupportPresetSerialization, IGetClientSideEvents
    {
        /// <summary>
        /// Set from outside. The first time IsOverriden is read while this is non-null, it inspects
        /// the namespace of this object's type.
        /// </summary>
        public object toolbarDesigner = null;
        /// <summary>
        /// Embedded toolbar script name, passed to the script registration in OnPreRender together
        /// with the configured JavaScriptFileName.
        /// </summary>
        internal const string JS_FileNameDef = "ig_webtoolbar2_2.js";
        internal const string ImageDirectoryDef = "/ig_common/images/";

        /// <summary>
        /// Default for JavaScriptFileName, and also the value the JavaScriptFileName setter writes
        /// when it is given the one older script path it recognises.
        /// </summary>
        internal const string JavaScriptFileNameDefault = "/ig_common/20071/scripts/ig_webtoolbar2_2.js";

        internal const string JavaScriptFileNameCommonDef = "/ig_common/20071/scripts/ig_shared.js";

        /// <summary>
        /// Delegate chains behind the four public events. Whether ButtonClicked or
        /// GroupButtonClicked has any handler also sets PostBackButton and PostBackGroupButton,
        /// which are written into the client init script.
        /// </summary>
        private UltraWebToolbar.ButtonClickedEventHandler buttonClickedHandler;
        private UltraWebToolbar.LocationChangedEventHandler locationChangedHandler;
        private UltraWebToolbar.GroupButtonClickedEventHandler groupButtonClickedHandler;
        private UltraWebToolbar.VisibleChangingEventHandler visibleChangingHandler;
        /// <summary>
        /// Preset filter document cached by the first successful read of FilterDocument.
        /// </summary>
        private XmlDocument filterDoc;
        /// <summary>
        /// Render properties shared with the renderers. Most public properties read and write
        /// straight through to this object, and it is tracked, saved and restored as the second
        /// slot of the view state array.
        /// </summary>
        internal RenderProps rp;
        internal string _value;
        /// <summary>
        /// Markup for the hidden input named ClientID plus '_hidden', built in OnPreRender;
        /// LoadPostData reads the posted value of that same field.
        /// </summary>
        internal string hiddenField;
        private bool isOverriden;
        private bool designTimeOverrideCheck;
        private UltraLicense license;
        /// <summary>
        /// Markup for the hidden ClientID plus '_position' input, built only for movable toolbars
        /// with an up-level renderer.
        /// </summary>
        internal string locationField;
        /// <summary>
        /// Optional container that is told once view state has been restored; it is set only
        /// through LoadViewStateListener.
        /// </summary>
        private IToolbarContainer loadViewStateListener;
        /// <summary>
        /// Result of IdentifyDocumentType, computed again on each pre-render.
        /// </summary>
        private RenderDtdType documentType;
        internal bool TrialShown;
        /// <summary>
        /// Cleared in OnInit.
        /// </summary>
        internal bool HasNotInitialized;
        /// <summary>
        /// View state keys for TabIndex, EnableAppStyling, StyleSetName and StyleSetPath. Changing
        /// a key makes values saved under the old key unreadable.
        /// </summary>
        private const string TabIndexID = "T_I";
        private const string EnableAppStylingID = "A3";
        private const string StyleSetNameID = "B5";
        private const string StyleSetPathID = "C5";
        /// <summary>
        /// Returned by both the IProvideAppStyling and IProvideStyleSheet StyleSheetFileName
        /// getters; both setters throw.
        /// </summary>
        private const string DefaultStyleSheetFileName = "ig_toolbar.css";
        private const string StylePrefixStr = "igtb_";
        /// <summary>
        /// Set only through GraduateAgent. IsAppStyling treats a null agent as app styling
        /// disabled.
        /// </summary>
        private WebAgent _webAgent;
        /// <summary>
        /// The parent control the agent was created for. It is passed to HandleAppStylingOnInit and
        /// compared with this toolbar in SendGlobalStylesToRepository.
        /// </summary>
        private WebControl _controlRegisteredWithAgent;
        private IProvideStyleSheet styleSheetProvider;
        /// <summary>
        /// Three-state cache read by IsAppStyling. It is reset to Unknown in OnInit and whenever
        /// EnableAppStyling is assigned, so the decision is made again.
        /// </summary>
        private AppStylingStatus _isAppStyling;

        #region UISerializationHelperRegion
        /// <summary>
        /// Loads the preset mask XML embedded in this assembly and caches it in filterDoc. A
        /// missing resource returns null without caching, so the next read tries again. Any
        /// exception while loading is swallowed and leaves filterDoc null, so the getter also
        /// returns null. The reader and stream are closed in finally on every path, including the
        /// early return.
        /// </summary>
        XmlDocument ISupportPresetSerialization.FilterDocument
        {
            get
            {
                if (this.filterDoc != null)
                {
                    return this.filterDoc;
                }
                XmlDocument document = null;
                Stream stream = null;

                XmlTextReader xmlTextReader = null;
                try
                {
                    stream = typeof(UltraWebToolbar).Assembly.GetManifestResourceStream("Infragistics.WebUI.UltraWebToolbar.UltraWebToolbarPresetMask.xml");
                    if (stream == null)
                    {
                        return null;
                    }

                    xmlTextReader = new XmlTextReader(stream);
                    if (xmlTextReader != null)
                    {
                        document = new XmlDocument();
                        document.Load(xmlTextReader);
                    }
                    // Cached only after Load succeeded; a throw from Load skips this assignment.
                    this.filterDoc = document;
                }
                catch (Exception)
                { }
                finally
                {
                    if (xmlTextReader != null)
                    {
                        xmlTextReader.Close();
                    }
                    xmlTextReader = null;
                    if (stream != null)
                    {
                        stream.Close();
                    }
                    stream = null;
                }
                return this.filterDoc;
            }
        }

        ///<summary>
        /// Saves the a preset to an existing file.
        ///</summary>
        ///<param name="filePath">The path to the existing file.</param>		
        ///<param name="name">The name to save in the file.</param>		
        ///<param name="desc">The description to save in the file.</param>
        ///<param name="presetType">Serialize diffrent properties depending on the preset type.</param>
        public void SavePreset(string filePath, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, filePath, name, desc, presetType);
        }

        ///<summary>
        /// Saves the a preset to a TextWriter output stream 
        ///</summary>
        ///<param name="textWriter">The TextWriter output stream.</param>		
        ///<param name="name">The name to save in the preset.</param>		
        ///<param name="desc">The description to save in the preset.</param>
        ///<param name="presetType">Serialize diffrent properties depending on the preset type.</param>
        public void SavePreset(TextWriter textWriter, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, textWriter, name, desc, presetType);
        }

        ///<summary>
        /// Saves the a preset to a stream.
        ///</summary>
        ///<param name="stream">The  stream.</param>		
        ///<param name="name">The name to save in the preset.</param>		
        ///<param name="desc">The description to save in the preset.</param>
        ///<param name="presetType">Serialize diffrent properties depending on the preset type.</param>
        public void SavePreset(Stream stream, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, stream, name, desc, presetType);
        }

        ///<summary>
        /// Loads a preset object from a file and assigns its property values.
        ///</summary>
        ///<param name="filePath">Path to the file to load from.</param>
        ///<param name="reset">If this parameter is set to true than all properties will be cleared 
        ///					otherwise they will be loaded and overwritten from the preset. </param>
        public void LoadPreset(string filePath, bool reset)
        {
            Serializer.LoadPreset(this, filePath, reset);
        }

        /// <summary>
        /// Stream and TextReader forms of the file-path LoadPreset; all three pass the work to
        /// Serializer with this control as the target.
        /// </summary>
        public void LoadPreset(Stream stream, bool reset)
        {
            Serializer.LoadPreset(this, stream, reset);
        }

        public void LoadPreset(TextReader reader, bool reset)
        {
            Serializer.LoadPreset(this, reader, reset);
        }
        #endregion

        #region AppStyling

        /// <summary>
        /// The agent created by GraduateAgent, or null when none was created.
        /// </summary>
        internal WebAgent Agent
        {
            get { return _webAgent; }
        }

        private void SetAgent(WebAgent agent)
        {
            _webAgent = agent;
        }

        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool IsAppStyling
        {
            // Decides once and caches the result. App styling is Active only when EnableAppStyling
            // is not False, an agent exists and the agent reports app styling as enabled;
            // otherwise it is Disabled, so Default defers to the agent. The cache is cleared only
            // by OnInit and the EnableAppStyling setter, so other changes made after the first
            // read are not seen.
            get
            {
                if (_isAppStyling == AppStylingStatus.Unknown)
                {
                    if (EnableAppStyling != Shared.DefaultableBoolean.False &&
                        _webAgent != null &&
                        _webAgent.EnableAppStylingResolved)
                    {
                        _isAppStyling = AppStylingStatus.Active;
                    }
                    else
                    {
                        _isAppStyling = AppStylingStatus.Disabled;
                    }
                }

                return _isAppStyling == AppStylingStatus.Active;
            }
        }

        private void SetIsAppStyling(AppStylingStatus state)
        {
            _isAppStyling = state;
        }
        #endregion AppStyling

        /// <summary>
        /// Synchronized accessors lock on the instance while the delegate chain is rebuilt, so
        /// concurrent subscriptions cannot lose each other's handlers. The same pattern backs all
        /// four events.
        /// </summary>
        public event ButtonClickedEventHandler ButtonClicked
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.buttonClickedHandler = (UltraWebToolbar.ButtonClickedEventHandler)Delegate.Combine(this.buttonClickedHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.buttonClickedHandler = (UltraWebToolbar.ButtonClickedEventHandler)Delegate.Remove(this.buttonClickedHandler, value);
            }
        }

        public event LocationChangedEventHandler LocationChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.locationChangedHandler = (UltraWebToolbar.LocationChangedEventHandler)Delegate.Combine(this.locationChangedHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.locationChangedHandler = (UltraWebToolbar.LocationChangedEventHandler)Delegate.Remove(this.locationChangedHandler, value);
            }
        }

        public event GroupButtonClickedEventHandler GroupButtonClicked
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.groupButtonClickedHandler = (UltraWebToolbar.GroupButtonClickedEventHandler)Delegate.Combine(this.groupButtonClickedHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.groupButtonClickedHandler = (UltraWebToolbar.GroupButtonClickedEventHandler)Delegate.Remove(this.groupButtonClickedHandler, value);
            }
        }

        public event VisibleChangingEventHandler VisibleChanging
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.visibleChangingHandler = (UltraWebToolbar.VisibleChangingEventHandler)Delegate.Combine(this.visibleChangingHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.visibleChangingHandler = (UltraWebToolbar.VisibleChangingEventHandler)Delegate.Remove(this.visibleChangingHandler, value);
            }
        }

        /// <summary>
        /// Fixed order: register for postback handling; detect the DOCTYPE, choose the renderer and
        /// drop empty custom items; let the app-styling agent run; build the hidden fields;
        /// register the scripts. The hidden fields are built only at run time and only with an
        /// up-level renderer.
        /// </summary>
        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            // Runs first. It registers this control so the page calls LoadPostData and
            // RaisePostBackEvent on the next postback.
            this.PreRenderToolbar3(this, e);
            // Goes through PreRenderToolbar2, which sets documentType, creates the renderer if
            // none exists yet and removes custom items that have no child controls.
            this.PreRenderToolbar(this, e);

            if (this.IsAppStyling)
            {
                this.Agent.HandleAppStylingPreRender();
            }

            if (this.Page != null)
            {
                if (this.Site == null || !this.Site.DesignMode)
                {
                    // Calling getRenderer again re-inspects the browser and, outside design mode,
                    // reassigns the renderer field. The result is used only to test for the
                    // up-level type.
                    RenderUpLevelToolBar toolBar = getRenderer() as RenderUpLevelToolBar;
                    if (toolBar != null)
                    {
                        string id = ClientID;

                        hiddenField = "<input type=\"hidden\" name=\"" + id + "_hidden\" id=\"" + id + "_hidden\" value=\"\" />";
                        if (this.Movable)
                        {
                            string left, top;
                            // Left and top come from the inline CSS style, which the Position
                            // setter fills on postback; a missing or empty value falls back to
                            // '0'. The field value is written top first, so LEFT 120px and TOP
                            // 45px give '45px,120px'.
                            left = base.Attributes.CssStyle["LEFT"];
                            top = base.Attributes.CssStyle["TOP"];
                            left = left != null && left.Length > 0 ? left : "0";
                            top = top != null && top.Length > 0 ? top : "0";
                            locationField = "<input type=\"hidden\" name=\"" + id + "_position\" id=\"" + id + "_position\" value=\"" + top + "," + left + "\" />";
                        }
                    }
                }
            }



            // Empty key passed to the script include registration.
            string yourKey = string.Empty;

            // The shared script is registered before the toolbar script. The toolbar script is
            // resolved from the default path, the JavaScriptFileName setting and the embedded file
            // name JS_FileNameDef.
            Infragistics.WebUI.Shared.Util.ClientScript.RegisterCommonScriptResource(this, this.Page, this.rp.JavaScriptFileNameCommon);
            Infragistics.WebUI.Shared.Util.ClientScript.ResolveAndRegisterClientScriptInclude(
                UltraWebToolbar.JavaScriptFileNameDefault,
                yourKey,
                this.rp.JavaScriptFileName,
                JS_FileNameDef,
                this,
                "IGToolbar",
                typeof(UltraWebToolbar));
        }

        /// <summary>
        /// The client-side name used for event wiring is the server ID, not ClientID.
        /// </summary>
        string IGetClientSideEvents.GetClientSideControlName()
        {
            return this.ID;
        }

        object IGetClientSideEvents.GetClientSideEvents()
        {
            return this.ClientSideEvents;
        }



        #region methods that should have been in the base class


        /// <summary>
        /// Returns an instance of <see cref="Style"/> that contains the style attributes of this web server control. </summary>
        /// <returns> The style. </returns>
        protected override System.Web.UI.WebControls.Style CreateControlStyle()
        {
            Style style = new Style();
            // Left matches the DefaultValue attribute on TextAlign and the value ResetTextAlign
            // restores.
            style.TextAlign = TextAlign.Left;
            return style;
        }

        /// <summary>
        /// Gets the <see cref="Style"/> object that specifies the control׳s style. </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual Style ControlStyle
        {
            get
            {
                // Hides the base property to return the toolbar's Style type; the cast relies on
                // CreateControlStyle having built that type.
                return (Style)base.ControlStyle;
            }
        }

        /// <summary>
        /// Releases all resources used by the <see cref="UltraWebToolbar"/>.
        /// </summary>
        public override void Dispose()
        {
            // The license is disposed at most once: the field is nulled, so a second Dispose skips
            // it.
            if (this.license != null)
            {
                this.license.Dispose();
                this.license = null;
            }

            base.Dispose();
        }


        UltraLicense IUltraLicensedComponent.License
        {
            get { return this.license; }
        }


        #endregion

        #region LocalizedProperties

        [LocalizedCategory("LC_Design"),
        LocalizedDescription("LD_UltraWebToolbar_P_Aboutgetreturn"),
        DesignOnly(true),
        Editor("Infragistics.WebUI.Shared.AboutDialogEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
        ParenthesizePropertyName(true),
        EditorBrowsable(EditorBrowsableState.Never), // whidbey attribute to hide this property from view
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public object About
        {
            // Design-time only. The value is always null; the property exists so the about-dialog
            // editor has something to attach to.
            get
            {
                return null;
            }

        }


        /// <summary>
        /// Stored in rp. When true and the renderer is up-level, OnPreRender also emits the hidden
        /// _position field.
        /// </summary>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_UltraWebToolbar_P_Movable")]
        [DefaultValue(false)]
        public bool Movable
        {
            get
            {
                return this.rp.Movable;
            }
            set
            {
                this.rp.Movable = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetMovable()
        {
            this.rp.Movable = false;
        }

        /// <summary>
        /// When true, SelectedStyleMerged and HoverStyleMerged fill unset values from DefaultStyle;
        /// when false, they return the raw styles.
        /// </summary>
        [DefaultValue(true), LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraWebToolbar_P_MergeStyles")]
        public bool MergeStyles
        {
            get
            {
                return this.rp.MergeStyles;
            }
            set
            {
                this.rp.MergeStyles = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetMergeStyles()
        {
            this.rp.MergeStyles = true;
        }

        [LocalizedCategory("LC_Behavior"), DefaultValue(false), LocalizedDescription("LD_UltraWebToolbar_P_RenderAnchors")]
        public bool RenderAnchors
        {
            get
            {
                return this.rp.RenderAnchors;
            }
            set
            {
                this.rp.RenderAnchors = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetRenderAnchors()
        {
            this.rp.RenderAnchors = false;
        }

        [LocalizedCategory("LC_Appearance"),
        DefaultValue(""),
        LocalizedDescription("LD_UltraWebToolbar_P_ItemWidthDefault")]
        public Unit ItemWidthDefault
        {
            get
            {
                return this.rp.ItemWidthDefault;
            }
            set
            {
                this.rp.ItemWidthDefault = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetItemWidthDefault()
        {
            // An empty Unit, matching DefaultValue("").
            this.rp.ItemWidthDefault = new Unit("");
        }

        [LocalizedCategory("LC_Appearance"), DefaultValue(0), LocalizedDescription("LD_UltraWebToolbar_P_ItemPadding")]
        public int ItemPadding
        {
            get
            {
                return this.rp.ItemPadding;
            }
            set
            {
                this.rp.ItemPadding = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetItemPadding()
        {
            this.rp.ItemPadding = 0;
        }

        [LocalizedCategory("LC_Appearance"), DefaultValue(1), LocalizedDescription("LD_UltraWebToolbar_P_ItemSpacing")]
        public int ItemSpacing
        {
            get
            {
                return this.rp.ItemSpacing;
            }
            set
            {
                this.rp.ItemSpacing = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetItemSpacing()
        {
            this.rp.ItemSpacing = 1;
        }

        /// <summary>
        /// Kept on ControlStyle rather than rp, so it is saved in the third view state slot and
        /// copied into rp.toolbarStyle at render time.
        /// </summary>
        [LocalizedCategory("LC_Appearance"), DefaultValue(TextAlign.Left), LocalizedDescription("LD_UltraWebToolbar_P_TextAlign")]
        public TextAlign TextAlign
        {
            get
            {
                Style tmp = ControlStyle;
                return tmp.TextAlign;
            }
            set
            {
                Style tmp = ControlStyle;
                tmp.TextAlign = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetTextAlign()
        {
            this.TextAlign = TextAlign.Left;
        }

        /// <summary>
        /// Also kept on ControlStyle. ResetBackgroundImage writes 'none' instead of clearing the
        /// value.
        /// </summary>
        [LocalizedCategory("LC_Appearance"),
        LocalizedDescription("LD_UltraWebToolbar_P_BackgroundImage"),
        Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor))]
        public string BackgroundImage
        {
            get
            {
                Style tmp = ControlStyle;
                return tmp.BackgroundImage;
            }
            set
            {
                Style tmp = ControlStyle;
                tmp.BackgroundImage = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetBackgroundImage()
        {
            string defaultValue = "none";
            BackgroundImage = defaultValue;
        }


        /// <summary>
        /// True when at least one ButtonClicked handler is attached. The value is written into the
        /// client init script properties; PostBackGroupButton below does the same for group clicks.
        /// </summary>
        internal bool PostBackButton
        {
            get { return this.buttonClickedHandler != null; }
        }
        internal bool PostBackGroupButton
        {
            get { return this.groupButtonClickedHandler != null; }
        }

        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_UltraWebToolbar_P_Enabled")]
        [PersistenceMode(PersistenceMode.Attribute)]
        [NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override bool Enabled
        {
            get
            {
                return base.Enabled;
            }
            set
            {
                // SetItemsEnabled receives the negated value, so disabling saves each button's
                // enabled state and enabling restores it. Only TBarButton items and the buttons
                // inside TBButtonGroup items are touched. ResetEnabled assigns base.Enabled
                // directly, so it neither saves nor restores button states.
                base.Enabled = value;
                this.SetItemsEnabled(!value);
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetEnabled()
        {
            base.Enabled = true;
        }

        /// <summary>
        /// Lets SetItemsEnabled pick the save step or the load step once, then apply it to every
        /// button.
        /// </summary>
        delegate void SnapshotPropertyDelegate(TBarButton btn);

        private void SaveButtonEnabled(TBarButton btn)
        {
            btn.SaveEnabled();
        }

        private void LoadButtonEnabled(TBarButton btn)
        {
            btn.LoadEnabled();
        }

        /// <summary>
        /// shouldSave true applies SaveEnabled and false applies LoadEnabled. Example: three
        /// top-level buttons and one group of two give five calls. Labels, text boxes and custom
        /// items are skipped, as is a null Items or a group with null Buttons.
        /// </summary>
        private void SetItemsEnabled(bool shouldSave)
        {
            SnapshotPropertyDelegate setBtnValues;
            Items items = this.Items;
            if (items != null)
            {
                setBtnValues = shouldSave ? new SnapshotPropertyDelegate(this.SaveButtonEnabled) : new SnapshotPropertyDelegate(this.LoadButtonEnabled);
                for (int i = 0, count = items.Count; i < count; i++)
                {
                    object obj = items[i];

                    if (obj is TBarButton)
                    {
                        setBtnValues(obj as TBarButton);
                    }
                    else if (obj is TBButtonGroup)
                    {
                        TBButtonGroup tbg = obj as TBButtonGroup;
                        CheckItems cis = tbg.Buttons;
                        if (cis != null)
                        {
                            for (int j = 0, countC = cis.Count; j < countC; j++)
                            {
                                setBtnValues(cis[j]);
                            }
                        }
                    }
                }
            }
        }

        [LocalizedCategory("LC_Behavior"), LocalizedDescription("LD_UltraWebToolbar_P_OnTop"), DefaultValue(true)]
        public bool OnTop
        {
            get
            {
                return this.rp.ontop;
            }
            set
            {
                this.rp.ontop = value;
            }
        }

        /// <summary>
        /// Stored in rp and emitted as the last entry of the init script properties array.
        /// </summary>
        [LocalizedCategory("LC_Behavior"), LocalizedDescription("LD_UltraWebToolbar_P_CausesValidation"), DefaultValue(true)]
        public bool CausesValidation
        {
            get
            {
                return this.rp.CausesValidation;
            }
            set
            {
                this.rp.CausesValidation = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetOnTop()
        {
            this.rp.ontop = true;
        }

        /// <summary>
        /// Auto lets getRenderer choose from the request's browser; DownLevel and UpLevel force a
        /// renderer.
        /// </summary>
        [LocalizedCategory("LC_Behavior"), LocalizedDescription("LD_UltraWebToolbar_P_BrowserTarget"), DefaultValue(BrowserTarget.Auto)]
        public BrowserTarget BrowserTarget
        {
            get
            {
                return this.rp.browserTarget;
            }
            set
            {
                this.rp.browserTarget = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetBrowserTarget()
        {
            this.rp.browserTarget = BrowserTarget.Auto;
        }

        [LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraWebToolbar_P_MovableImage"), Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor))]
        public string MovableImage
        {
            get
            {
                return this.rp.MovableImageUrl;
            }
            set
            {
                this.rp.MovableImageUrl = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetMovableImage()
        {
            this.rp.MovableImageUrl = null;
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal Style SelectedStyleMerged
        {
            // With merging on, a new Style is built so rp.SelectedStyle itself is not changed, and
            // MergeWith copies from DefaultStyle only the values the selected style left unset.
            // Example: if selected sets BackColor and default sets BackColor and Font, the result
            // keeps the selected BackColor and takes the default Font.
            get
            {
                if (!this.rp.MergeStyles)
                {
                    return this.rp.SelectedStyle;
                }
                Style style = new Style();
                style.CopyFrom(this.rp.SelectedStyle);

                if (this.HasSelectedStyle)
                {
                    style.MergeWith(this.rp.DefaultStyle, true);
                }
                return style;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        internal Style HoverStyleMerged
        {
            // Same merge as SelectedStyleMerged, using rp.HoverStyle.
            get
            {
                if (!this.rp.MergeStyles)
                {
                    return this.rp.HoverStyle;
                }
                Style style = new Style();
                style.CopyFrom(this.rp.HoverStyle);

                if (this.HasHoverStyle)
                {
                    style.MergeWith(this.rp.DefaultStyle, true);
                }
                return style;
            }
        }

        [LocalizedCategory("LC_Styles"), TypeConverter(typeof(ExpandableObjectConverter)), LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle"), NotifyParentProperty(true), PersistenceMode(PersistenceMode.InnerProperty), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style DefaultStyle
        {
            get
            {
                return this.rp.defaultStyle;
            }
            set
            {
                this.rp.defaultStyle = value;
            }
        }

        private bool HasDefaultStyle
        {
            get
            {
                return null != this.rp.DefaultStyle;
            }
        }

        [LocalizedCategory("LC_Styles"), PersistenceMode(PersistenceMode.InnerProperty), NotifyParentProperty(true), TypeConverter(typeof(ExpandableObjectConverter)), LocalizedDescription("LD_UltraWebToolbar_P_HoverStyle"), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style HoverStyle
        {
            get
            {
                return this.rp.hoverStyle;
            }
            set
            {
                this.rp.hoverStyle = value;
            }
        }

        private bool HasHoverStyle
        {
            get
            {
                return null != this.rp.HoverStyle;
            }
        }

        [LocalizedCategory("LC_Styles"), TypeConverter(typeof(ExpandableObjectConverter)), PersistenceMode(PersistenceMode.InnerProperty), NotifyParentProperty(true), LocalizedDescription("LD_UltraWebToolbar_P_SelectedStyle"), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style SelectedStyle
        {
            get
            {
                return this.rp.selectedStyle;
            }
            set
            {
                this.rp.selectedStyle = value;
            }
        }

        private bool HasSelectedStyle
        {
            get
            {
                return null != this.rp.SelectedStyle;
            }
        }

        /// <summary>
        /// A non-empty explicit CssClass wins; otherwise the name is ClientID plus the suffix.
        /// Example: ClientID 'Toolbar1' with no CssClass on DefaultStyle gives 'Toolbar1def'; hover
        /// and selected use 'hov' and 'sel'.
        /// </summary>
        private string getClsName(string cssClass, string suffix)
        {
            if (cssClass != null && 0 < cssClass.Length)
            {
                return cssClass;
            }
            return ClientID + suffix;
        }

        internal string GetDefStyleClsName()
        {
            return getClsName(DefaultStyle.CssClass, "def");
        }

        internal string GetHovStyleClsName()
        {
            return getClsName(HoverStyle.CssClass, "hov");
        }

        internal string GetSelStyleClsName()
        {
            return getClsName(SelectedStyle.CssClass, "sel");
        }

        [LocalizedCategory("LC_JavaScript"), Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor)), LocalizedDescription("LD_UltraWebToolbar_P_JavaScriptFN"), DefaultValue(UltraWebToolbar.JavaScriptFileNameDefault)]
        public string JavaScriptFileName
        {
            get
            {
                return this.rp.JavaScriptFileName;
            }
            set
            {
                // One specific older script path is rewritten to JavaScriptFileNameDefault; any
                // other value, including null, is stored as given.
                if (value == "/ig_webbars2_scripts/ig_webtoolbar.js")
                {
                    this.rp.JavaScriptFileName = JavaScriptFileNameDefault;
                    return;
                }
                this.rp.JavaScriptFileName = value;
            }
        }

        [LocalizedCategory("LC_JavaScript"), LocalizedDescription("LD_UltraWebToolbar_P_JavaScriptFNCommon"), Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor)), DefaultValue(UltraWebToolbar.JavaScriptFileNameCommonDef)]
        public string JavaScriptFileNameCommon
        {
            get
            {
                return this.rp.JavaScriptFileNameCommon;
            }
            set
            {
                this.rp.JavaScriptFileNameCommon = value;
            }
        }

        /// <summary>
        /// Read by both image resolution paths; ResetImageDirectory restores './'.
        /// </summary>
        [LocalizedCategory("LC_Behavior"), LocalizedDescription("LD_UltraWebToolbar_P_ImageDirectory"), DefaultValue("./")]
        public string ImageDirectory
        {
            get
            {
                return this.rp.ImageDirectory;
            }
            set
            {
                this.rp.ImageDirectory = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetImageDirectory()
        {
            this.rp.ImageDirectory = "./";
        }

        [PersistenceMode(PersistenceMode.InnerProperty), LocalizedCategory("LC_Data"), LocalizedDescription("LD_UltraWebToolbar_P_Items"), Editor(typeof(ToolbarEditor), typeof(UITypeEditor))]
        public Items Items
        {
            // Get-only. The collection lives in rp, so it belongs to rp's view state and is the
            // same object the renderers read.
            get
            {
                return this.rp.items;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never), NotifyParentProperty(true), DefaultValue(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public bool IsOverriden
        {
            // Unless the flag is already true, checks toolbarDesigner once: if the namespace of
            // its type does not end with 'UltraWebToolbar', the flag becomes true.
            // designTimeOverrideCheck stops repeat checks after the first one made with a non-null
            // designer. The setter can force the value either way.
            get
            {
                if (!this.isOverriden)
                {
                    if (!this.designTimeOverrideCheck && this.toolbarDesigner != null)
                    {
                        string toolBarDesignerNamespace = this.toolbarDesigner.GetType().Namespace;
                        if (!toolBarDesignerNamespace.EndsWith("UltraWebToolbar"))
                        {
                            this.isOverriden = true;
                        }
                        this.designTimeOverrideCheck = true;
                    }
                }

                return this.isOverriden;
            }
            set { this.isOverriden = value; }
        }

        [PersistenceMode(PersistenceMode.InnerProperty), LocalizedCategory("LC_Behavior"), TypeConverter(typeof(ExpandableObjectConverter)), LocalizedDescription("LD_UltraWebToolbar_P_ClientSideEvents"), NotifyParentProperty(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public ClientSideEvents ClientSideEvents
        {
            get
            {
                return this.rp.clientSideEvents;
            }
            set
            {
                this.rp.clientSideEvents = value;
            }
        }

        [LocalizedCategory("LC_Behavior"), LocalizedDescription("LD_UltraWebToolbar_P_Section508Compliant"), DefaultValue(false)]
        public bool Section508Compliant
        {
            get
            {
                return this.rp.Section508Compliant;
            }
            set
            {
                this.rp.Section508Compliant = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetSection508Compliant()
        {
            this.rp.Section508Compliant = false;
        }

        /// <summary>
        /// Stored in view state under T_I instead of in the base. Anything that is not a boxed
        /// short reads as -1, and ResetTabIndex clears the entry so the getter falls back to -1.
        /// </summary>
        [DefaultValue((short)-1)]
        public override short TabIndex
        {
            get
            {
                object tabIndexObj = this.ViewState[TabIndexID];
                return tabIndexObj is short ? (short)tabIndexObj : (short)-1;
            }
            set
            {
                this.ViewState[TabIndexID] = value;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetTabIndex()
        {
            this.ViewState[TabIndexID] = null;
        }

        // Our implementation of AccessKey seemed to differ from how .NET expected us to implement
        // this and couldn't click the toolbar anchors with the AccessKey.  Changed this from
        // using our own setting to calling our base class implementation.
        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public override string AccessKey
        {
            get { return base.AccessKey; }
            set { base.AccessKey = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetAccessKey()
        {
            base.AccessKey = String.Empty;
        }
        #endregion LocalizedProperties

        /// <summary>
        /// Created lazily by PreRenderToolbar2 or Render and reused afterwards; getRenderer also
        /// reassigns it outside design mode.
        /// </summary>
        private ToolBarRendererBase renderer;

        /// <summary>
        /// Chooses the up-level or down-level renderer. With no page, or in design mode, it never
        /// reads the request: DownLevel gives the down-level renderer, anything else gives
        /// up-level, and the field is not assigned. Otherwise it parses the browser version and
        /// sets rp.IsIE and rp.Browser before applying BrowserTarget. The renderer's UserAgent is
        /// set only in the Auto branch; forced targets leave it null.
        /// </summary>
        private ToolBarRendererBase getRenderer()
        {
            ToolBarRendererBase r;
            
            if (this.Page == null || (this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode))
            {
                if (this.BrowserTarget == Infragistics.WebUI.UltraWebToolbar.BrowserTarget.DownLevel)
                {
                    rp.Browser = "Nav4";
                    r = new RenderDownLevelToolbar(rp);
                    return r;
                }

                r = new RenderUpLevelToolBar(rp);
                return r;
            }

            string ua = null;

            string browser = this.Page.Request.Browser.Browser;
            string v = this.Page.Request.Browser.Version;
            string platform = this.Page.Request.Browser.Platform;

            // Major version and first minor digit. Example: '3.6' gives ver 3 and minorVer 6, so
            // Firefox is tagged 'Firefox36'; '6.0' from IE gives ver 6.
            int ver = Convert.ToInt32((v.Substring(0, v.IndexOf('.'))));
            int minorVer = Convert.ToInt32((v.Substring(v.IndexOf('.') + 1, 1)));

            // IsIE is true for any browser name containing 'IE'. rp.Browser is left unchanged for
            // exactly 'IE' on a non-Mac platform.
            rp.IsIE = (browser.IndexOf("IE") >= 0);
            if (browser != "IE")
            {
                rp.Browser = browser + ver + minorVer;
            }
            else if (platform.StartsWith("Mac"))
            {
                rp.Browser = "Mac/IE";
            }

            if (this.BrowserTarget == Infragistics.WebUI.UltraWebToolbar.BrowserTarget.DownLevel)
            {
                rp.Browser = "Nav4";
                renderer = new RenderDownLevelToolbar(rp);
            }
            else if (this.BrowserTarget == Infragistics.WebUI.UltraWebToolbar.BrowserTarget.UpLevel)
            {
                renderer = new RenderUpLevelToolBar(rp);
            }
            else
            {
                if (this.Page == null || (this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode))
                {
                    return renderer = new RenderUpLevelToolBar(rp);
                }
                ua = this.Page.Request.UserAgent;
                // Auto rules: IE and Netscape at major version 5 or later, and Firefox at any
                // version, get up-level; IE and Netscape below 5 and every other browser get
                // down-level.
                if (browser == "IE" || browser == "Netscape")
                {
                    if (ver >= 5)
                    {
                        renderer = new RenderUpLevelToolBar(rp);
                    }
                    else
                    {
                        renderer = new RenderDownLevelToolbar(rp);
                    }
                }
                else if (browser == "Firefox")
                {
                    renderer = new RenderUpLevelToolBar(rp);
                }
                else
                {
                    renderer = new RenderDownLevelToolbar(rp);
                }
            }
            renderer.UserAgent = ua;
            return renderer;
        }

        internal RenderDtdType DocumentType
        {
            get { return this.documentType; }
        }

        /// <summary>
        /// Reads the DOCTYPE from the page's first control, which must be a LiteralControl;
        /// otherwise the result stays Unknown. Matching is case-insensitive, and each search starts
        /// after the previous match. Example: a doctype with '-//W3C//DTD XHTML 1.0
        /// Transitional//EN' gives Xhtml10Transitional. '-//W3C//DTD HTML 4.01//EN' has no
        /// Transitional or Frameset but does have a later '//', so it gives Html40Strict. XHTML
        /// Strict and anything unrecognised give Other.
        /// </summary>
        internal void IdentifyDocumentType(Page p)
        {
            documentType = RenderDtdType.Unknown;
            LiteralControl headControl = null;
            if (p != null && p.Controls != null && p.Controls.Count > 0)
            {
                headControl = p.Controls[0] as LiteralControl;
                if (headControl != null)
                {
                    string headText = headControl.Text;
                    int doctypeIndex = headText.ToLower().IndexOf("<!DOCTYPE html".ToLower());
                    if (doctypeIndex > -1)
                    {
                        int w3cIndex = headText.ToLower().IndexOf("-//W3C//DTD ".ToLower(), doctypeIndex);
                        if (w3cIndex > -1)
                        {
                            // The offset 12 skips past the matched DTD marker and 9 skips past the
                            // version text, so each later search looks only further along.
                            int xhtmlIndex = headText.ToLower().IndexOf("XHTML 1.0".ToLower(), w3cIndex + 12/*"-//W3C//DTD ".Length*/);
                            if (xhtmlIndex > -1)
                            {
                                if (headText.ToLower().IndexOf("Transitional".ToLower(), xhtmlIndex + 9/*"XHTML 1.0 ".Length*/) != -1)
                                {
                                    // Transitional
                                    documentType = RenderDtdType.Xhtml10Transitional;
                                }
                                else if (headText.ToLower().IndexOf("Strict".ToLower(), xhtmlIndex + 9/*"XHTML 1.0 ".Length*/) != -1)
                                {
                                    // strict
                                    documentType = RenderDtdType.Other;
                                }
                                else
                                {
                                    documentType = RenderDtdType.Other;
                                }
                            }
                            else
                            {
                                int html40Index = headText.ToLower().IndexOf("HTML 4.01".ToLower(), w3cIndex + 12/*"-//W3C//DTD ".Length*/);
                                if (html40Index > -1)
                                {
                                    if (headText.ToLower().IndexOf("Transitional".ToLower(), html40Index + 9/*"HTML 4.01 ".Length*/) != -1)
                                    {
                                        // Transitional
                                        documentType = RenderDtdType.Html40Transitional;
                                    }
                                    else if (headText.ToLower().IndexOf("Frameset".ToLower(), html40Index + 9/*"HTML 4.01 ".Length*/) != -1)
                                    {
                                        // frameset
                                        documentType = RenderDtdType.Html40Frameset;
                                    }
                                    else if (headText.ToLower().IndexOf("//".ToLower(), html40Index + 9/*"HTML 4.01 ".Length*/) != -1)
                                    {
                                        // strict
                                        documentType = RenderDtdType.Html40Strict;
                                    }
                                    else
                                    {
                                        documentType = RenderDtdType.Other;
                                    }
                                }
                                else
                                {
                                    documentType = RenderDtdType.Other;
                                }
                            }
                        }
                        else
                        {
                            documentType = RenderDtdType.Other;
                        }
                    }
                    else
                    {
                        // Flagging it as missing issues a bunch of detrimental work in the
                        // render toolbar phase
                        documentType = RenderDtdType.DefaultMissing;
                    }
                }
            }
        }

        /// <summary>
        /// Public entry that forwards to PreRenderToolbar2. OnPreRender already calls it, so
        /// calling it again repeats the DOCTYPE detection and the empty-item removal.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never), Obsolete("This method should not be used from applications."), Browsable(false)]
        public void PreRenderToolbar(object sender, EventArgs e)
        {
            this.PreRenderToolbar2(sender, e);
        }

        private void PreRenderToolbar2(object sender, EventArgs e)
        {
            // Does nothing without a page, so neither documentType nor the renderer is set on this
            // path.
            if (this.Page == null)
            {
                return;
            }
            IdentifyDocumentType(this.Page);

            if (renderer == null)
            {
                renderer = getRenderer();
            }

            // Empty custom items are collected first and removed in a second pass, so Items is not
            // changed while it is being enumerated.
            ArrayList removedBtns = new ArrayList();

            foreach (object o in Items)
            {
                if (o is TBCustom)
                {
                    TBCustom btn = (TBCustom)o;
                    if (btn.Children.Count == 0)
                    {
                        removedBtns.Add(btn);
                    }
                }
            }

            if (removedBtns != null)
            {
                foreach (TBCustom btn in removedBtns)
                {
                    Items.Remove(btn);
                }
            }
        }

        private void PreRenderToolbar3(object sender, EventArgs e)
        {
            // RegisterRequiresRaiseEvent makes the page call RaisePostBackEvent on this control.
            // RegisterRequiresPostBack makes it call LoadPostData even when no form field matches
            // the UniqueID. GetPostBackEventReference makes the page emit its postback script.
            // Page must be non-null here.
            this.Page.RegisterRequiresRaiseEvent(this);
            this.Page.RegisterRequiresPostBack(this);
            this.Page.GetPostBackEventReference(this);
        }

        protected override void Render(System.Web.UI.HtmlTextWriter output)
        {
            // Reuses the renderer from pre-render if there is one. The control style is copied
            // into rp.toolbarStyle on every render, so the renderer sees TextAlign,
            // BackgroundImage and the other ControlStyle values.
            if (renderer == null)
            {
                renderer = getRenderer();
            }
            rp.toolbarStyle.CopyFrom(ControlStyle);
            renderer.Render(output);
        }

        protected virtual void OnGroupButtonClicked(TBButtonGroup group, TBarButton button)
        {
            // With no handler attached this does nothing; the same holds for OnButtonClicked and
            // OnLocationChanged below.
            if (groupButtonClickedHandler != null)
            {
                groupButtonClickedHandler(this, new GroupButtonEvent(group, button));
            }
        }

        protected virtual void OnButtonClicked(TBarButton button, bool bDepressed)
        {
            if (buttonClickedHandler != null)
            {
                buttonClickedHandler(this, new ButtonEvent(button, bDepressed));
            }
        }

        protected virtual void OnLocationChanged(Point newLocation)
        {
            if (locationChangedHandler != null)
            {
                locationChangedHandler(this, new LocationChangedEvent(newLocation));
            }
        }

        internal bool OnVisibleChanging(TBarButton source, bool proposedVisibility)
        {
            // Returns whether the change may go ahead: true when there is no handler, otherwise
            // the negation of Cancel as the handlers left it. Example: a handler that sets Cancel
            // to true makes this return false.
            bool result = true;
            if (visibleChangingHandler != null)
            {
                VisibleChangingEvent vce = new VisibleChangingEvent(source, proposedVisibility);
                visibleChangingHandler(this, vce);
                result = !vce.Cancel;
            }
            return result;
        }

        private TBarButton getButtonFromID(string id)
        {
            // Uses the third '_'-separated segment as an index into Items. Example: 'p_q_4'
            // returns Items[4], which must be a TBarButton for the cast to succeed.
            string[] ids = id.Split('_');
            return (TBarButton)this.Items[Int16.Parse(ids[2])];
        }

        private TBarButton getGroupButtonFromID(string id)
        {
            // The third segment selects the group in Items and the fourth selects the button
            // within it. Example: 'p_q_2_1' returns button 1 of the group at Items[2].
            string[] ids = id.Split('_');
            TBButtonGroup group = (TBButtonGroup)this.Items[Int16.Parse(ids[2])];
            return group.Buttons[Int16.Parse(ids[3])];
        }

        public void RaisePostBackEvent(string eventArgument)
        {
            // The argument is colon-separated: an element id, then GROUP, UP or DOWN, and for
            // GROUP an UP or DOWN state. string.IsInterned returns the interned instance or null,
            // so an unknown word matches no case and nothing happens. Example:
            // 'p_q_2_1:GROUP:DOWN' selects button 1 of group 2 and raises GroupButtonClicked.
            // Items whose postChangeState is not Off are skipped here; RaisePostDataChangedEvent
            // reports them when the toolbar's own state is On.
            string[] parts = eventArgument.Split(':');
            if (parts[0] != null && parts[1] != null)
            {
                switch (string.IsInterned(parts[1]))
                {
                    case "GROUP":
                        {
                            TBarButton btn = getGroupButtonFromID(parts[0]);
                            if (btn == null)
                            {
                                break;
                            }
                            TBButtonGroup btnGroup = (TBButtonGroup)btn.Parent;
                            // Enum.Parse of 'Off' yields PostChange.Off. The group must exist and
                            // be in that state for the click to be handled.
                            if (btnGroup == null || btnGroup.postChangeState != (PostChange)Enum.Parse(typeof(PostChange), "Off"))
                            {
                                break;
                            }
                            switch (string.IsInterned(parts[2]))
                            {
                                case "UP":
                                    {
                                        // Releasing a toggle button in a group clears the group's
                                        // selection; releasing a plain button selects it.
                                        if (btn.ToggleButton)
                                        {
                                            btnGroup.SelectedButton = null;
                                        }
                                        else
                                        {
                                            btnGroup.SelectedButton = btn;
                                        }
                                        break;
                                    }
                                case "DOWN":
                                    {
                                        btnGroup.SelectedButton = btn;
                                        break;
                                    }
                            }
                            if (groupButtonClickedHandler != null)
                            {
                                this.OnGroupButtonClicked(btnGroup, btn);
                            }
                            break;
                        }
                    case "UP":
                        {
                            TBarButton btn = getButtonFromID(parts[0]);
                            // Buttons inside a group are ignored on this path, as are toggle
                            // buttons whose state is not Off.
                            if (btn == null || btn.Parent is TBButtonGroup || btn.ToggleButton && btn.postChangeState != (PostChange)Enum.Parse(typeof(PostChange), "Off"))
                            {
                                break;
                            }
                            // A plain UP always unselects the button and reports bDepressed as
                            // false.
                            btn.Selected = false;
                            if (buttonClickedHandler != null)
                            {
                                this.OnButtonClicked(btn, false);
                            }
                            break;
                        }
                    case "DOWN":
                        {
                            TBarButton btn = getButtonFromID(parts[0]);
                            if (btn == null || btn.Parent is TBButtonGroup || btn.ToggleButton && btn.postChangeState != (PostChange)Enum.Parse(typeof(PostChange), "Off"))
                            {
                                break;
                            }
                            // Only toggle buttons record the pressed state; the event still fires
                            // for plain buttons with bDepressed true.
                            if (btn.ToggleButton)
                            {
                                btn.Selected = true;
                            }
                            if (buttonClickedHandler != null)
                            {
                                this.OnButtonClicked(btn, true);
                            }
                            break;
                        }
                }
            }
        }

        public virtual void RaisePostDataChangedEvent()
        {
            // The page calls this after LoadPostData returns true. -11111 in either coordinate
            // means no position, so LocationChanged fires only when both coordinates differ from
            // it. State events are raised only when the toolbar's postChangeState is On. A group
            // whose own state is exactly On raises GroupButtonClicked for its first button whose
            // state is not Off. A button whose state is not Off raises ButtonClicked with its
            // current Selected value.
            if (postChangePosition.X != -11111 && postChangePosition.Y != -11111)
            {
                this.OnLocationChanged(postChangePosition);

            }

            if (postChangeState == PostChange.On)
            {
                // Go through the children of this control and figure out which ones changed state
                // and raise events accordingly
                foreach (object o in Items)
                {
                    if (o is TBObject)
                    {
                        if (((TBObject)o).postChangeState != PostChange.Off)
                        {
                            if (o is TBButtonGroup)
                            {
                                if (((TBObject)o).postChangeState == PostChange.On)
                                {
                                    foreach (TBarButton b in ((TBButtonGroup)o).Buttons)
                                    {
                                        if (b.postChangeState != PostChange.Off)
                                        {
                                            this.OnGroupButtonClicked((TBButtonGroup)o, b);
                                            break;
                                        }
                                    }
                                }
                            }
                            else if (o is TBarButton)
                            {
                                this.OnButtonClicked((TBarButton)o, ((TBarButton)o).Selected);
                            }
                        }
                    }
                }
            }
        }

        public bool LoadPostData(string postDataKey, NameValueCollection values)
        {
            // Reads the hidden field posted as ClientID plus '_hidden'. A null value, or one of at
            // most one character, is ignored and returns false; returning true makes the page call
            // RaisePostDataChangedEvent later.
            string json = values[this.ClientID + "_hidden"];
            if (json != null && json.Length > 1)
            {
                XmlDocument doc = new XmlDocument();
                // With no resolver, external DTDs and entities are not fetched while the posted
                // XML is parsed.
                doc.XmlResolver = null;
                try
                {
                    // An escaped percent sign followed by two hex digits becomes an XML character
                    // reference before URL-decoding, so the doubly encoded character reaches the
                    // parser as a reference. Example: '%2526' becomes '&#x26;', which LoadXml
                    // reads as '&'.
                    string encodedAllButAmpersand = Regex.Replace(json, @"%25([0-9A-Fa-f]{2})", "&#x${1};");
                    string jsonDecoded = HttpUtility.UrlDecode(encodedAllButAmpersand).Trim();
                    doc.LoadXml(jsonDecoded);
                }
                catch (XmlException)
                {
                    // we couldnt decode the XML properly so we just "do nothing".
                    return false;
                }
                // if we got this far, we need to ge through the posted data (which is
                // encoded in XML) and set it's members to the corresponding object
                // instance.
                if (doc.HasChildNodes)
                {
                    // postChangeValidate is On only while the posted values are applied, and back
                    // to Off once ProcessXmlData returns.
                    postChangeValidate = PostChange.On;
                    ProcessXmlData(doc.FirstChild, this);
                    postChangeValidate = PostChange.Off;

                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Applies one XML node to one object by reflection and recurses. For a list, each child
        /// node's name carries an index and the child is applied to that list entry. For any other
        /// object, each attribute sets the property of the same name, and each child element
        /// recurses into the current value of the property of that name. A null node or null object
        /// ends the branch, and unknown names are skipped.
        /// </summary>
        private static void ProcessXmlData(XmlNode node, object obj)
        {
            if (node == null)
            {
                return;
            }

            if (obj == null)
            {
                return;
            }

            if (obj is IList)
            {
                // iterate over the child nodes
                foreach (XmlNode child in node.ChildNodes)
                {
                    // parse out the index
                    string name = child.Name;
                    int idx;
                    // Finds the first digit in the node name; the rest of the name must be all
                    // digits. Example: 'i3' gives idx 1 and item 3, and 'b12' gives 12. 'abc' has
                    // no digit and is skipped; 'i3x' fails to parse and becomes -1.
                    for (idx = -1; ++idx < name.Length && !Char.IsDigit(name, idx); ) ;

                    if (idx < name.Length)
                    {
                        // idx will now contain the item index.
                        int item;
                        try
                        {
                            item = Convert.ToInt32(name.Substring(idx));
                        }
                        catch (ArgumentException)
                        {
                            item = -1;
                        }
                        catch (FormatException)
                        {
                            item = -1;
                        }

                        // An index outside 0 to Count-1 is ignored instead of thrown on.
                        if (item >= 0 && item < ((IList)obj).Count)
                        {
                            ProcessXmlData(child, ((IList)obj)[item]);
                        }
                    }
                }
            }
            else
            {
                // take care of our attributes
                if (node.Attributes != null)
                {
                    // Each '+' is swapped for a random GUID string before UrlDecode, which would
                    // otherwise decode '+' as a space, and swapped back afterwards. Example:
                    // 'a+b%20c' becomes 'a+b c'.
                    string randomGuid = Guid.NewGuid().ToString("N");
                    foreach (XmlAttribute attribute in node.Attributes)
                    {
                        // The property lookup is case-sensitive because ignoreCase is false.
                        PropertyDescriptor prop = TypeDescriptor.GetProperties(obj).Find(attribute.Name, false);
                        if (prop != null)
                        {
                            string safeValue = attribute.Value;
                            safeValue = safeValue.Replace("+", randomGuid);
                            object value = HttpUtility.UrlDecode(safeValue).Replace(randomGuid, "+");
                            // The value is converted from string when the property's converter
                            // allows it. Otherwise the attribute is skipped, unless the property
                            // is typed object, in which case it receives the decoded string
                            // itself.
                            if (prop.Converter.CanConvertFrom(typeof(string)))
                            {
                                value = prop.Converter.ConvertFromString((string)value);
                            }
                            else if (prop.PropertyType != typeof(object))
                            {
                                continue;
                            }
                            prop.SetValue(obj, value);
                        }
                    }
                }

                // child nodes of other objects
                if (node.ChildNodes != null)
                {
                    foreach (XmlNode child in node.ChildNodes)
                    {
                        PropertyDescriptor prop = TypeDescriptor.GetProperties(obj).Find(child.Name, false);
                        if (prop != null)
                        {
                            // Recurses into the property's existing value, so nested objects are
                            // updated in place; a null property value ends that branch.
                            ProcessXmlData(child, prop.GetValue(obj));
                        }
                    }
                }
            }
        }


        /// <summary>
        /// The getter always returns an empty string. The setter expects left and top separated by
        /// 'i'. Example: '120i45' stores left 120 and top 45 in postChangePosition for
        /// LocationChanged and writes LEFT 120px, TOP 45px and absolute positioning into the inline
        /// style, which OnPreRender reads back for the _position field. A value shorter than three
        /// characters, with no 'i', or with a part that does not parse, changes nothing.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string Position
        {
            get
            {
                return "";
            }
            set
            {

                if (value == null || value.Length < 3)
                {
                    return;
                }

                // break it down
                string[] parts = value.Split('i');
                if (parts.Length < 2)
                {
                    return;
                }

                // attempt to parse the left
                int left = 0;
                int top = 0;

                try
                {
                    left = Convert.ToInt32(parts[0]);
                }
                catch (ArgumentException)
                {
                    return;
                }
                catch (FormatException)
                {
                    return;
                }

                // attempt to parse the top
                try
                {
                    top = Convert.ToInt32(parts[1]);
                }
                catch (ArgumentException)
                {
                    return;
                }
                catch (FormatException)
                {
                    return;
                }
                postChangePosition.X = left;
                postChangePosition.Y = top;
                base.Attributes.CssStyle["LEFT"] = left + "px";
                base.Attributes.CssStyle["TOP"] = top + "px";
                base.Attributes.CssStyle["POSITION"] = "absolute";
            }
        }

        /// <summary>
        /// LoadPostData sets this to On only while posted XML is applied.
        /// </summary>
        internal PostChange postChangeValidate;
        /// <summary>
        /// Toolbar-level state checked by RaisePostDataChangedEvent; item events there fire only
        /// when it is On.
        /// </summary>
        internal PostChange postChangeState;
        /// <summary>
        /// Position taken from the posted Position value and compared with -11111 in
        /// RaisePostDataChangedEvent.
        /// </summary>
        private Point postChangePosition;

        private string clientID;

        public static string GetClientID(string candidateID)
        {
            // Replaces every '_' and ':' with 'x'. Example: 'ctl00_Toolbar1' becomes
            // 'ctl00xToolbar1'.
            return candidateID.Replace('_', 'x').Replace(':', 'x');
        }

        public override string ClientID
        {
            get
            {
                // Computed from UniqueID on the first read and cached, so later changes to the ID
                // or naming container are not seen. The result never contains '_', which leaves
                // '_' free as the separator in names such as the _hidden and _position fields.
                if (this.clientID == null)
                {
                    clientID = UltraWebToolbar.GetClientID(this.UniqueID);
                }
                return this.clientID;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected override void TrackViewState()
        {
            // rp starts tracking together with the control, so changes to the render properties
            // after this point are saved.
            base.TrackViewState();
            ((IStateManager)rp).TrackViewState();
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected override Object SaveViewState()
        {
            // Returns a three-slot array of the base state, rp's state and the control style's
            // state, or null when all three are null; LoadViewState depends on this layout. On the
            // first request the loop visits top-level buttons and each group's selected button,
            // and assigns Selected again where it is already true.
            object itemsView = base.SaveViewState();

            // Check to see if any child controls selected state is out of sync with the parent
            if (this.Page != null && !this.Page.IsPostBack)
            {
                foreach (object o in Items)
                {
                    TBarButton btn = o as TBarButton;
                    if (btn == null && o is TBButtonGroup)
                    {
                        btn = ((TBButtonGroup)o).SelectedButton;
                    }

                    if (btn != null && btn.Selected)
                    {
                        btn.Selected = true;
                    }
                }
            }

            object rpSaved = ((IStateManager)rp).SaveViewState();
            // The control style is saved in its own slot, separate from rp, which is how TextAlign
            // and BackgroundImage persist.
            object tmp = ((IStateManager)ControlStyle).SaveViewState();

            if (itemsView != null || rpSaved != null || tmp != null)
            {
                return new object[3] { itemsView, rpSaved, tmp };
            }
            return null;

        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected override void LoadViewState(Object savedState)
        {
            // Captured before any state is restored; the loop further down copies Tag from the
            // current Items entry onto this earlier reference at the same index.
            Items tmp = this.Items;

            object itemsState = null;
            object[] aryViewState = null;

            // A null state still calls the base with null. Any array whose length is not three
            // throws.
            if (savedState != null)
            {
                aryViewState = (object[])savedState;
                if (aryViewState.Length != 3)
                {
                    throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));
                }
                itemsState = aryViewState[0];
            }

            base.LoadViewState(itemsState);


            if (aryViewState != null && aryViewState[1] != null)
            {
                ((IStateManager)rp).LoadViewState(aryViewState[1]);
            }

            if (aryViewState != null && aryViewState[2] != null)
            {
                Style tmp1 = ControlStyle;
                ((IStateManager)tmp1).LoadViewState(aryViewState[2]);
            }


            for (int i = 0, count = tmp.Count; i < count; i++)
            {
                // Only indices where both sides hold a TBCustom are touched; other item types keep
                // their Tag.
                if (tmp[i] is TBCustom && this.Items[i] is TBCustom)
                {
                    TBCustom o = tmp[i] as TBCustom;
                    o.Tag = (this.Items[i] as TBCustom).Tag;
                }
            }
            // Re-establishes rp's references to this control after its state has been restored.
            // The listener is notified only after that, once all state is in place.
            rp.setReferences(this);

            // if there is a listener to this event, notify it
            // that the view state has been loaded
            if (this.loadViewStateListener != null)
            {
                this.loadViewStateListener.ViewStateLoaded();
            }
        }



        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        public IToolbarContainer LoadViewStateListener
        {
            set
            {
                // A value that is not IUltraLicensedComponent is not stored, so a null or
                // unlicensed container leaves any earlier listener in place. Any Control value is
                // also checked for a navigation-bar type, which can create the app-styling agent.
                if (value is IUltraLicensedComponent)
                {
                    this.loadViewStateListener = value;
                }

                if (value != null && value is Control)
                {
                    GraduateAgent(value as Control);
                }

            }
        }

        #region IButtonFactory registration methods
        IButtonFactoryPlugIn buttonFactory;
        bool IButtonFactory.HasCache
        {
            get
            {
                // False when no plug-in factory is set.
                if (buttonFactory == null)
                {
                    return false;
                }

                return buttonFactory.HasCache;
            }
        }

        ITBarButton IButtonFactory.Create()
        {
            // Without a plug-in, buttons are created directly; with one, creation is passed to it.
            // The text overload below follows the same rule.
            if (buttonFactory == null)
            {
                return new TBarButton();
            }

            return buttonFactory.Create();
        }

        ITBarButton IButtonFactory.Create(string text)
        {
            if (buttonFactory == null)
            {
                return new TBarButton(text);
            }

            return buttonFactory.Create(text);
        }


        ITBarButton IButtonFactory.Create(string key, bool useCache)
        {
            ITBarButton btn;


            // Without a plug-in, a key starting with '#cache:' is not assigned to the new button
            // and useCache is ignored; any other key becomes the button's Key.
            if (buttonFactory != null)
            {
                btn = buttonFactory.Create(key, useCache);
            }
            else
            {
                TBarButton button = new TBarButton();
                if (!key.StartsWith("#cache:"))
                {
                    button.Key = key;
                }

                btn = button;
            }

            return btn;
        }

        IButtonFactoryPlugIn IButtonFactory.FactoryMethod
        {
            // Setting null returns all the Create methods to direct creation.
            set { this.buttonFactory = value; }
        }

        #endregion IButtonFactory registration methods

        protected override void OnInit(EventArgs e)
        {
            // Attaches custom items to the page and the control tree, starts the items' lifecycle,
            // and clears cached CSS strings, parsed styles and the app-styling decision so each
            // request computes them again. Only then is the registered parent passed to the agent.
            base.OnInit(e);
            this.ValidateOwners();

            this.HasNotInitialized = false;

            this.Items.InitializeLifetime((int)InitLifecycle.PreInit);
            this.cssStrings = null;
            this.SetIsAppStyling(AppStylingStatus.Unknown);

            this.globalCssRendered = false;

            this.parsedStyles = null;

            this.Agent.HandleAppStylingOnInit(_controlRegisteredWithAgent);
        }

        private bool IsInsideNavBar(Control parentControl)
        {
            // Walks the given control's own type and its base types, not its parents in the
            // control tree, looking for a type named 'WebNavBar'. Example: a class derived from
            // WebNavBar matches on its base type.
            bool found = false;
            if (parentControl != null)
            {
                Type type = parentControl.GetType();
                while ((type != typeof(object)) && (!found))
                {
                    if (type.Name == "WebNavBar")
                    {
                        found = true;
                    }
                    else
                    {
                        type = type.BaseType;
                    }
                }
            }

            return found;
        }

        private void GraduateAgent(Control parentControl)
        {
            // Creates the agent for the given control only when IsInsideNavBar matches; otherwise
            // the agent and the registered control stay as they were.
            if (parentControl != null)
            {
                if (IsInsideNavBar(parentControl))
                {
                    this.SetAgent(new WebAgent(parentControl));
                    _controlRegisteredWithAgent = parentControl as WebControl;
                }
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            // Owners are checked again before the base load, so custom items added after OnInit
            // also get the page and a place in Controls.
            this.ValidateOwners();
            base.OnLoad(e);
        }

        private void ValidateOwners()
        {
            // Gives each TBCustom item and its children the current page and adds the item to this
            // control's Controls. The Contains check prevents a second add, since this runs in
            // both OnInit and OnLoad.
            for (int i = 0; i < Items.Count; i++)
            {
                object o = Items[i];
                if (o is TBCustom)
                {
                    TBCustom toolbarItem = (TBCustom)o;
                    toolbarItem.Page = this.Page;
                    if (!this.Controls.Contains(toolbarItem))
                    {
                        this.Controls.Add(toolbarItem);
                    }
                    if (toolbarItem.HasControls())
                    {
                        for (int j = 0; j < toolbarItem.Children.Count; j++)
                        {
                            toolbarItem.Children[j].Page = this.Page;
                        }
                    }
                }
            }
        }

        DesignTimeHtmlProvider dthp;

        string IProvideDesignTimeHtml.GetDesignTimeHtml()
        {
            // The provider is created once, and app styles are initialized only at that point;
            // later calls reuse the provider.
            if (dthp == null)
            {
                dthp = new DesignTimeHtmlProvider(this);
                ((IProvideAppStyling)this).InitializeStyles();
            }
            return ((IProvideDesignTimeHtml)dthp).GetDesignTimeHtml();
        }

        #region INIT_SCRIPT

        [EditorBrowsable(EditorBrowsableState.Never)]
        public string RenderInitScriptItems(StringBuilder s, char terminationChar)
        {
            // Appends a bracketed, comma-separated array of each item's properties from
            // RenderUpLevelToolBar.RenderItemProps, then the termination character unless it is
            // '\0'. The return value is the whole builder contents, not only the part appended
            // here. Example: two items with terminator ',' append '[A,B],'.
            s.Append("[");
            for (int i = 0; i < rp.tbar.Items.Count; i++)
            {
                s.Append(RenderUpLevelToolBar.RenderItemProps(rp, null, rp.tbar.Items[i], ""));
                if (i < rp.tbar.Items.Count - 1)
                {
                    s.Append(",");
                }
            }

            s.Append(']');
            if (terminationChar != '\0')
            {
                s.Append(terminationChar);
            }
            return s.ToString();
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public string RenderInitScriptProps(StringBuilder s, char terminationChar)
        {
            // The order is fixed: on top, enabled, post back on button click, post back on group
            // click, causes validation. bool.ToString gives 'True', so each value is lowercased
            // into a script literal. Example: defaults plus a ButtonClicked handler give
            // '[true,true,true,false,true]'.
            s.Append("[");
            s.Append(rp.ontop.ToString().ToLower()).Append(",");
            s.Append(rp.tbar.Enabled.ToString().ToLower()).Append(",");
            s.Append(rp.tbar.PostBackButton.ToString().ToLower()).Append(",");
            s.Append(rp.tbar.PostBackGroupButton.ToString().ToLower()).Append(",");
            s.Append(rp.tbar.CausesValidation.ToString().ToLower());
            s.Append("]");

            if (terminationChar != '\0')
            {
                s.Append(terminationChar);
            }
            return s.ToString();
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public string RenderInitScriptEvents(StringBuilder s, char terminationChar)
        {
            // Five quoted handler names in the fixed order Click, InitializeToolbar, MouseOut,
            // MouseOver, Move.
            s.Append("[");
            s.Append("\"").Append(rp.ClientSideEvents.Click).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.InitializeToolbar).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.MouseOut).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.MouseOver).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.Move).Append("\"");
            s.Append("]");
            if (terminationChar != '\0')
            {
                s.Append(terminationChar);
            }
            return s.ToString();
        }

        private string RenderInitScriptArguments()
        {
            // Builds the full argument list: quoted client ID, properties array, items array and
            // events array, separated by commas. The events array is written inline in the same
            // order as RenderInitScriptEvents, with no trailing terminator.
            StringBuilder s = new StringBuilder(1024);
            s.Append("'");
            s.Append(rp.tbar.ClientID);
            s.Append("',");
            RenderInitScriptProps(s, ',');
            RenderInitScriptItems(s, ',');
            s.Append("[");
            s.Append("\"").Append(rp.ClientSideEvents.Click).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.InitializeToolbar).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.MouseOut).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.MouseOver).Append("\",");
            s.Append("\"").Append(rp.ClientSideEvents.Move).Append("\"");
            s.Append("]");
            return s.ToString();
        }
        #endregion INIT_SCRIPT

        #region Implementation of IProvideAppStyling

        [LocalizedCategory("LC_AppStyling")]
        [DefaultValue(Shared.DefaultableBoolean.Default)]
        [LocalizedDescription("LD_UltraWebToolbar_P_EnableAppStyling")]
        [PersistenceMode(PersistenceMode.Attribute)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)] // explicitly needed to overcome base designer behavior
        public Shared.DefaultableBoolean EnableAppStyling
        {
            get
            {
                // Anything other than a stored DefaultableBoolean reads as Default.
                object tabIndexObj = this.ViewState[EnableAppStylingID];
                return (tabIndexObj is Shared.DefaultableBoolean) ?
                    (Shared.DefaultableBoolean)tabIndexObj :
                    Shared.DefaultableBoolean.Default;
            }
            set
            {
                // Default removes the entry instead of storing it. Any assignment also clears
                // cssStrings and resets the cached decision, so IsAppStyling decides again.
                if (value == Shared.DefaultableBoolean.Default &&
                    this.ViewState[EnableAppStylingID] != null)
                {
                    this.ViewState.Remove(EnableAppStylingID);
                }
                else
                {
                    this.ViewState[EnableAppStylingID] = value;
                }

                this.cssStrings = null;
                this._isAppStyling = AppStylingStatus.Unknown;
            }
        }

        [DefaultValue("")]
        [LocalizedCategory("LC_AppStyling")]
        [LocalizedDescription("LD_UltraWebToolbar_P_StyleSetName")]
        [Editor("Infragistics.WebUI.Design.StyleSetNameEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",
            typeof(UITypeEditor))]
        public string StyleSetName
        {
            get
            {
                object tabIndexObj = this.ViewState[StyleSetNameID];
                return (tabIndexObj is string) ? (string)tabIndexObj : String.Empty;
            }
            set
            {
                // Assigning the current value returns early and leaves parsedStyles intact; a real
                // change clears parsedStyles. An empty string removes the view state entry instead
                // of storing it.
                if (this.StyleSetName != value)
                {
                    this.parsedStyles = null;
                }
                else
                {
                    return;
                }

                if (value == String.Empty &&
                    this.ViewState[StyleSetNameID] != null)
                {
                    this.ViewState.Remove(StyleSetNameID);
                }
                else
                {
                    this.ViewState[StyleSetNameID] = value;
                }
            }
        }

        [DefaultValue("")]
        [LocalizedCategory("LC_AppStyling")]
        [LocalizedDescription("LD_UltraWebToolbar_P_StyleSetPath")]
        public string StyleSetPath
        {
            get
            {
                object tabIndexObj = this.ViewState[StyleSetPathID];
                return (tabIndexObj is string) ? (string)tabIndexObj : String.Empty;
            }
            set
            {
                // Same rules as StyleSetName, under its own view state key.
                if (this.StyleSetPath != value)
                {
                    this.parsedStyles = null;
                }
                else
                {
                    return;
                }
                if (value == String.Empty &&
                    this.ViewState[StyleSetPathID] != null)
                {
                    this.ViewState.Remove(StyleSetPathID);
                }
                else
                {
                    this.ViewState[StyleSetPathID] = value;
                }
            }
        }

        #region StyleSheetSettings

        #region StyleSheetSettings - IProvideAppStyling
        string IProvideAppStyling.StyleSheetFileName
        {
            get { return DefaultStyleSheetFileName; }
            // Assigning throws NotSupportedException, as do the StylePrefix and IProvideStyleSheet
            // setters.
            set { throw new NotSupportedException(); }
        }

        ParsedStyleCollection IProvideAppStyling.ParsedStyles
        {
            // Shares the parsedStyles field with IProvideStyleSheet.ParsedStyles, so each
            // interface sees what the other set.
            get { return this.parsedStyles; }
            set { this.parsedStyles = value; }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string StylePrefix
        {
            get { return StylePrefixStr; }
            set { throw new NotSupportedException(); }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        void IProvideAppStyling.DesignRefresh(bool enableAppStyling, string styleSetName, string styleSetPath)
        {
            this.Agent.HandleDesignRefresh(enableAppStyling, styleSetName, styleSetPath);
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        string IProvideAppStyling.ResolveImageUrl(string url)
        {
            // Returns the URL unchanged when no agent exists.
            return (_webAgent != null) ? this.Agent.ResolveImageUrl(url) : url;
        }

        string IProvideAppStyling.StyleSetPathResolved
        {
            get { return this.Agent.StyleSetPathResolved; }
        }

        #endregion

        #region AppStyling Rendering Helper Methods

        private static void InitializeButtonStyle(WebAgent agent, TBarButton btn)
        {
            // Registers only the styles the button actually has, each under a role name with the
            // role it derives from: default from Item, hover and pressed from Button.
            if (btn.HasDefaultStyle)
            {
                agent.InitializeStyle(btn.DefaultStyle, "Button", "Item", 7);
            }

            if (btn.HasHoverStyle)
            {
                agent.InitializeStyle(btn.HoverStyle, "ButtonHover", "Button", 17);
            }

            if (btn.HasSelectedStyle)
            {
                agent.InitializeStyle(btn.SelectedStyle, "ButtonPressed", "Button", 27);
            }
        }

        private static void ReceiveButtonClass(WebAgent agent, TBarButton btn)
        {
            // Reads back class strings only for styles the button has; class names for missing
            // styles keep whatever value they had.
            if (btn.HasDefaultStyle)
            {
                btn.DefaultClassName = agent.GetStyleClassString(btn.DefaultStyle);
            }

            if (btn.HasHoverStyle)
            {
                btn.HoverClassName = agent.GetStyleClassString(btn.HoverStyle);
            }

            if (btn.HasSelectedStyle)
            {
                btn.SelectedClassName = agent.GetStyleClassString(btn.SelectedStyle);
            }
        }

        private static void SendGlobalStylesToRepository(WebAgent agent, UltraWebToolbar toolbar)
        {
            // Registers the toolbar's eight styles under fixed role numbers: control 0, default 1,
            // button 2, hover 3, selected 4, label 5, text box 6, separator 7.
            if (toolbar == toolbar._controlRegisteredWithAgent)
            {
                agent.InitializeStyleRole(toolbar.ControlStyle, 0);

                agent.InitializeStyleRole(toolbar.DefaultStyle, 1);

                agent.InitializeStyleRole(toolbar.ButtonStyle, 2);

                agent.InitializeStyleRole(toolbar.LabelStyle, 5);

                agent.InitializeStyleRole(toolbar.TextBoxStyle, 6);

                agent.InitializeStyleRole(toolbar.SeparatorStyle, 7);

                agent.InitializeStyleRole(toolbar.SelectedStyle, 4);

                agent.InitializeStyleRole(toolbar.HoverStyle, 3);
            }
            else
            {
                agent.InitializeStyleRole(toolbar.ControlStyle, 0);

                agent.InitializeStyleRole(toolbar.DefaultStyle, 1);

                agent.InitializeStyleRole(toolbar.ButtonStyle, 2);

                agent.InitializeStyleRole(toolbar.LabelStyle, 5);

                agent.InitializeStyleRole(toolbar.TextBoxStyle, 6);

                agent.InitializeStyleRole(toolbar.SeparatorStyle, 7);

                agent.InitializeStyleRole(toolbar.SelectedStyle, 4);

                agent.InitializeStyleRole(toolbar.HoverStyle, 3);
            }
        }

        private static void SendItemStylesToRepository(WebAgent agent, Items toolbarItems)
        {
            // Walks top-level items and the buttons inside groups. Labels and text boxes register
            // only a default style, and entries that are not TBObject are skipped.
            for (int i = 0, count = toolbarItems.Count; i < count; i++)
            {
                TBObject item = toolbarItems[i] as TBObject;

                if (item != null)
                {
                    if (item is TBButtonGroup)
                    {
                        TBButtonGroup buttonGroup = (TBButtonGroup)item;

                        for (int j = 0, childCount = buttonGroup.Buttons.Count; j < childCount; j++)
                        {
                            InitializeButtonStyle(agent, buttonGroup.Buttons[j]);
                        }
                    }
                    else if (item is TBarButton)
                    {
                        InitializeButtonStyle(agent, (TBarButton)item);
                    }
                    else if (item is TBLabel)
                    {
                        TBLabel label = (TBLabel)item;

                        if (label.HasDefaultStyle)
                        {
                            agent.InitializeStyle(label.DefaultStyle, "Label", "Item", 7);
                        }
                    }
                    else if (item is TBTextBox)
                    {
                        TBTextBox textBox = (TBTextBox)item;

                        if (textBox.HasDefaultStyle)
                        {
                            agent.InitializeStyle(textBox.DefaultStyle, "TextBox", "Item", 7);
                        }
                    }
                }
            }
        }

        private static void ReceiveGlobalClassesFromRepository(WebAgent agent, UltraWebToolbar toolbar)
        {
            // Fills the toolbar's class name fields from the agent; MergeItemClassesWithGlobals
            // later adds them to each item's classes.
            toolbar.ControlClassName = agent.GetStyleClassString(toolbar.ControlStyle);
            toolbar.DefaultClassName = agent.GetStyleClassString(toolbar.DefaultStyle);
            toolbar.ButtonClassName = agent.GetStyleClassString(toolbar.ButtonStyle);
            toolbar.LabelClassName = agent.GetStyleClassString(toolbar.LabelStyle);
            toolbar.TextBoxClassName = agent.GetStyleClassString(toolbar.TextBoxStyle);
            toolbar.SeparatorClassName = agent.GetStyleClassString(toolbar.SeparatorStyle);
            toolbar.SelectedClassName = agent.GetStyleClassString(toolbar.SelectedStyle);
            toolbar.HoverClassName = agent.GetStyleClassString(toolbar.HoverStyle);
        }

        private static string ExtractMergedItemClass(
            string itemBaseClass,
            string globalBaseClass,
            string globalDerivedClass)
        {
            // Null inputs count as empty. The item classes are split on spaces and trimmed, then
            // each global class not already in that list is appended. The result is the original
            // item class string followed by each list entry, trimmed at both ends. Example: item
            // 'btn', global 'def' and derived 'b' give the list btn, def, b. An empty input splits
            // to a single empty entry, which the Contains check keeps from being added twice.
            itemBaseClass = (itemBaseClass == null) ? "" : itemBaseClass;
            globalBaseClass = (globalBaseClass == null) ? "" : globalBaseClass;
            globalDerivedClass = (globalDerivedClass == null) ? "" : globalDerivedClass;

            IList itemClasses = new ArrayList(itemBaseClass.Split(' '));
            string[] globalClasses = (String.Format("{0} {1}",
                globalBaseClass,
                globalDerivedClass).Split(' '));

            // attempt to remove whitespace for comparison
            for (int i = 0, count = itemClasses.Count; i < count; i++)
            {
                string compoundClass = itemClasses[i] as string;

                if (compoundClass != null)
                {
                    compoundClass = compoundClass.Trim();
                    itemClasses[i] = compoundClass;
                }
            }

            for (int i = 0; i < globalClasses.Length; i++)
            {
                string compoundClass = globalClasses[i].Trim();

                if (!itemClasses.Contains(compoundClass))
                {
                    itemClasses.Add(compoundClass);
                }
            }

            StringBuilder cb = new StringBuilder(itemBaseClass);

            foreach (string st in itemClasses)
            {
                cb.Append(' ');
                cb.Append(st);
            }

            return cb.ToString().Trim();
        }

        private static string ExtractMergedItemClass(
            string itemBaseClass,
            string globalBaseClass,
            string globalDerivedClass,
            string globalDerivedClass2)
        {
            // Joins the two derived classes with a space and defers to the three-argument form.
            // Example: a hover class merges with the toolbar's hover class and then 'button
            // default'.
            globalDerivedClass = (globalDerivedClass == null) ? "" : globalDerivedClass;
            globalDerivedClass2 = (globalDerivedClass2 == null) ? "" : globalDerivedClass2;

            return ExtractMergedItemClass(
                itemBaseClass,
                globalBaseClass,
                String.Format("{0} {1}", globalDerivedClass, globalDerivedClass2));
        }

        private static void MergeItemClassesWithGlobals(TBarButton btn, UltraWebToolbar toolbar)
        {
            // A button's default class gains the toolbar's default and button classes; its hover
            // and selected classes gain their own toolbar class plus the button and default
            // classes.
            btn.DefaultClassName =
                ExtractMergedItemClass(
                btn.DefaultClassName,
                toolbar.DefaultClassName,
                toolbar.ButtonClassName);

            btn.HoverClassName =
                ExtractMergedItemClass(
                btn.HoverClassName,
                toolbar.HoverClassName,
                toolbar.ButtonClassName,
                toolbar.DefaultClassName);

            btn.SelectedClassName =
                ExtractMergedItemClass(
                btn.SelectedClassName,
                toolbar.SelectedClassName,
                toolbar.ButtonClassName,
                toolbar.DefaultClassName);
        }

        private static void MergeItemClassesWithGlobals(TBLabel label, UltraWebToolbar toolbar)
        {
            // A label combines with the toolbar's default and label classes; the text box overload
            // below does the same with the text box class.
            label.DefaultClassName =
                ExtractMergedItemClass(
                label.DefaultClassName,
                toolbar.DefaultClassName,
                toolbar.LabelClassName);
        }

        private static void MergeItemClassesWithGlobals(TBTextBox textBox, UltraWebToolbar toolbar)
        {
            textBox.DefaultClassName =
                ExtractMergedItemClass(
                textBox.DefaultClassName,
                toolbar.DefaultClassName,
                toolbar.TextBoxClassName);
        }

        private static void ReceiveItemClassesFromRepository(
            WebAgent agent,
            Items toolbarItems)
        {
            // For each button, label or text box, class names are read back first and then merged
            // with the globals of the toolbar the item reports, so
            // ReceiveGlobalClassesFromRepository must already have run. A label or text box
            // without its own style starts from an empty class.
            for (int i = 0, count = toolbarItems.Count; i < count; i++)
            {
                TBObject item = toolbarItems[i] as TBObject;

                if (item != null)
                {
                    if (item is TBButtonGroup)
                    {
                        TBButtonGroup buttonGroup = (TBButtonGroup)item;

                        for (int j = 0, childCount = buttonGroup.Buttons.Count; j < childCount; j++)
                        {
                            ReceiveButtonClass(agent, buttonGroup.Buttons[j]);
                            MergeItemClassesWithGlobals(buttonGroup.Buttons[j], item.ToolBar);
                        }
                    }
                    else if (item is TBarButton)
                    {
                        ReceiveButtonClass(agent, (TBarButton)item);
                        MergeItemClassesWithGlobals((TBarButton)item, item.ToolBar);
                    }
                    else if (item is TBLabel)
                    {
                        TBLabel label = (TBLabel)item;

                        label.DefaultClassName = (label.HasDefaultStyle) ?
                            agent.GetStyleClassString(label.DefaultStyle) :
                            "";

                        MergeItemClassesWithGlobals(label, item.ToolBar);
                    }
                    else if (item is TBTextBox)
                    {
                        TBTextBox textBox = (TBTextBox)item;

                        textBox.DefaultClassName = (textBox.HasDefaultStyle) ?
                            agent.GetStyleClassString(textBox.DefaultStyle) :
                            "";

                        MergeItemClassesWithGlobals(textBox, item.ToolBar);
                    }
                }
            }
        }

        #endregion AppStyling Rendering Helper Methods

        [EditorBrowsable(EditorBrowsableState.Never)]
        void IProvideAppStyling.InitializeStyles()
        {
            // Runs only when an agent exists and app styling is active. The order is fixed: the
            // agent prepares, all global and item styles are sent, then global classes are read
            // back before item classes, because item merging reads the toolbar's global class
            // names.
            if (this.Agent != null && this.IsAppStyling)
            {
                this.Agent.HandleAppStylingInitializeStyles();

                // send all styles to AppStyling runtime
                this.Agent.StyleInfoName =
                    StyleInfoNames.Control;

                // register global styles
                SendGlobalStylesToRepository(this.Agent, this);

                // register item styles
                SendItemStylesToRepository(this.Agent, this.Items);

                // receive all global styles
                ReceiveGlobalClassesFromRepository(this.Agent, this);

                // receive all item styles
                ReceiveItemClassesFromRepository(this.Agent, this.Items);
            }
        }

        #endregion StyleSheetSettings - IProvideAppStyling
        #region StyleSheetSettings - IProvideImageDirectoryResolution
        string IProvideImageDirectoryResolution.ImageDirectory
        {
            get
            {
                return this.ImageDirectory;
            }
        }

        string IProvideImageDirectoryResolution.ImageDirectoryResolved
        {
            get
            {
                // Resolved on every read; nothing is cached.
                return Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(this.ImageDirectory, this);
            }
        }

        string IProvideImageDirectoryResolution.ResolveImageUrl(string url)
        {
            // With app styling, the agent resolves the URL. Otherwise a null or empty URL is
            // returned as is. A URL that does not start with '~' or '.' is placed under the
            // resolved ImageDirectory after backslashes become slashes and one leading slash is
            // dropped. With no ImageDirectory, or a '~' or '.' URL, the page resolves it. Example:
            // a directory resolving to '/img/' and 'icons\a.gif' give '/img/icons/a.gif'.
            if (this.IsAppStyling)
            {
                return this.Agent.ResolveImageUrl(url);
            }

            if (url == null ||
                url.Length == 0)
            {
                return url;
            }

            string currentUrl = url;
            string imageDir = this.ImageDirectory;
            char firstChar = currentUrl[0]; // array index takes less time than substring comparison

            if (imageDir != null && imageDir.Length > 0 &&
                firstChar != '~' && firstChar != '.')
            {
                imageDir = Shared.Util.ClientScript.ResolveImageDirectory(imageDir, this);
                currentUrl = url.Replace("\\", "/");
                if (currentUrl[0] == '/') currentUrl = currentUrl.Substring(1);
                return imageDir + currentUrl;
            }

            return Shared.Util.ClientScript.ResolveUrl(url, this);
        }
        #endregion StyleSheetSettings - IProvideImageDirectoryResolution
        #region StyleSheetSettings - IProvideStyleSheet
        string IProvideStyleSheet.StyleSheetFileName
        {
            get { return DefaultStyleSheetFileName; }
            set { throw new NotSupportedException(); }
        }

        string IProvideStyleSheet.StyleSheetDirectory
        {
            // The style sheet directory is the StyleSetPath setting.
            get { return this.StyleSetPath; }
            set { throw new NotSupportedException(); }
        }

        ParsedStyleCollection IProvideStyleSheet.ParsedStyles
        {
            get { return this.parsedStyles; }
            set { this.parsedStyles = value; }
        }

        #endregion StyleSheetSettings - IProvideStyleSheet
        #endregion StyleSheetSettings

        #region NTPS

        [LocalizedCategory("LC_Styles"),
        LocalizedDescription("LD_UltraWebToolbar_P_ButtonStyle"),
        NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",
            typeof(UITypeEditor)),
        TypeConverter(typeof(ExpandableObjectConverter)),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style ButtonStyle
        {
            get
            {
                // Kept in rp. Under app styling it is registered as role 2 and merged into each
                // button's classes.
                return this.rp.buttonStyle;
            }
            set
            {
                this.rp.buttonStyle = value;
            }
        }

        private bool HasButtonStyle
        {
            get
            {
                return null != this.rp.ButtonStyle;
            }
        }

        [LocalizedCategory("LC_Styles"),
        LocalizedDescription("LD_UltraWebToolbar_P_LabelStyle"),
        NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",
            typeof(UITypeEditor)),
        TypeConverter(typeof(ExpandableObjectConverter)),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style LabelStyle
        {
            get
            {
                return this.rp.labelStyle;
            }
            set
            {
                this.rp.labelStyle = value;
            }
        }

        private bool HasLabelStyle
        {
            get
            {
                return null != this.rp.LabelStyle;
            }
        }

        [LocalizedCategory("LC_Styles"),
        LocalizedDescription("LD_UltraWebToolbar_P_TextBoxStyle"),
        NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",
            typeof(UITypeEditor)),
        TypeConverter(typeof(ExpandableObjectConverter)),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style TextBoxStyle
        {
            get
            {
                return this.rp.textBoxStyle;
            }
            set
            {
                this.rp.textBoxStyle = value;
            }
        }

        private bool HasTextBoxStyle
        {
            get
            {
                return null != this.rp.TextBoxStyle;
            }
        }

        [LocalizedCategory("LC_Styles"),
        LocalizedDescription("LD_UltraWebToolbar_P_SeparatorStyle"),
        NotifyParentProperty(true),
        PersistenceMode(PersistenceMode.InnerProperty),
        Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",
            typeof(UITypeEditor)),
        TypeConverter(typeof(ExpandableObjectConverter)),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Style SeparatorStyle
        {
            get
            {
                return this.rp.separatorStyle;
            }
            set
            {
                this.rp.separatorStyle = value;
            }
        }

        private bool HasSeparatorStyle
        {
            get
            {
                return null != this.rp.SeparatorStyle;
            }
        }
        #endregion NTPS

        public void RenderSpecificJavaScript(StringBuilder str)
        {
            // Appends nothing unless the current renderer is up-level.
            RenderUpLevelToolBar aRenderer = renderer as RenderUpLevelToolBar;
            if (aRenderer != null) aRenderer.RenderSpecificJavaScript(str);
        }

        /// <summary>
        /// Handler signatures for the four events; each handler receives this toolbar as sender.
        /// </summary>
        public delegate void ButtonClickedEventHandler(object sender, ButtonEvent be);

        public delegate void GroupButtonClickedEventHandler(object sender, GroupButtonEvent e);

        public delegate void LocationChangedEventHandler(object sender, LocationChangedEvent lce);

        public delegate void VisibleChangingEventHandler(object sender, VisibleChangingEvent vce);

        #region AppStyling enumeration
        /// <summary>
        /// Defines whether App Styling is active or not
        /// </summary>
        internal enum AppStylingStatus
        {
            /// <summary>
            /// App Styling is disabled
            /// </summary>
            Disabled = -1,

            /// <summary>
            /// The run-time impact of App Styling has not been determined
            /// </summary>
            Unknown,

            /// <summary>
            /// App Styling is active and in effect
            /// </summary>
            Active
        }
        #endregion AppStyling enumeration

        #region Legacy AppStyling Rendering Code (ASRC)

        /// <summary>
        /// Class names read back from the app-styling agent by ReceiveGlobalClassesFromRepository
        /// and merged into item classes; null until app styling has run.
        /// </summary>
        internal string ControlClassName;
        internal string DefaultClassName;
        internal string ButtonClassName;
        internal string LabelClassName;
        internal string TextBoxClassName;
        internal string SeparatorClassName;
        internal string SelectedClassName;
        internal string HoverClassName;

        /// <summary>
        /// Reset to false in OnInit.
        /// </summary>
        internal bool globalCssRendered;

        internal string[] cssStrings; // may return null even if a developer requests this collection

        /// <summary>
        /// Parsed style-set cache shared by both style sheet interfaces; cleared in OnInit and
        /// whenever StyleSetName or StyleSetPath changes.
        /// </summary>
        internal ParsedStyleCollection parsedStyles;
        #endregion
    }
}
