/*
 * Resolves CSS class names, style-sheet paths and image URLs for one web control, and registers
 * its styles with a shared CSS builder. Settings cascade from the control to a page-level control
 * found through a static list of weak references, then to the app styling manager. Most style
 * methods act only once the builder field has been filled, which happens through the StyleRepo
 * property, normally in HandleAppStylingOnInit. After HandleAppStylingPreRender, the style set
 * name and style directory are cached. At design time, HandleInitRender redirects rendering into a
 * memory buffer. HandlePostRender then rewrites class attributes in that buffer into inline style
 * attributes, using parsed CSS files cached in a static table.
 */
using System;
using System.Data;
using System.IO;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Text;
using System.Windows.Forms;

using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Shared.AppStyling;
using Infragistics.WebUI.WebControls;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Keeps per-control styling state; one agent belongs to one control, though
	/// HandleAppStylingOnInit can rebind it to another control.
	/// </summary>
	public class WebAgent
	{
		/// <summary>
		/// Prefix for shared (base role) class names; role-specific names use the control's own
		/// StylePrefix instead.
		/// </summary>
		private const string Prefix = "ig_";
		private System.Web.UI.Control control;
		/// <summary>
		/// Until this names a style info that the catalog can return, StyleInfo throws.
		/// </summary>
		private Infragistics.WebUI.Shared.AppStyling.StyleInfoNames styleInfoName = Infragistics.WebUI.Shared.AppStyling.StyleInfoNames.NotSet;
		/// <summary>
		/// Only the StyleRepo property fills this field, yet most methods read the field directly,
		/// so they do nothing until StyleRepo has been touched.
		/// </summary>
		private CssBuilder styleRepo;
		/// <summary>
		/// Cached style directory with a trailing slash; it is filled only after pre-render and
		/// cleared by HandleAppStylingOnInit and HandleDesignRefresh.
		/// </summary>
		private string appStylePathResolved;
		private const string ImageDirectoryDefault = "/ig_common/images/";
		private const string ImageSubDirectoryDefault = "images/";
		/// <summary>
		/// Shared by every agent and keyed by the full CSS path, so each design-time style file is
		/// parsed once.
		/// </summary>
		internal static System.Collections.Hashtable designCssFiles;
		/// <summary>
		/// Design-time capture chain: markup goes into _htmlWriter, then _streamWriter, then
		/// _stream, and HandlePostRender later copies it to _targetWriter.
		/// </summary>
		private MemoryStream _stream;
		private StreamWriter _streamWriter;
		private HtmlTextWriter _htmlWriter;
		private HtmlTextWriter _targetWriter;
		/// <summary>
		/// 0 means not yet checked, 1 means design mode and -1 means runtime; IsDesignMode
		/// re-checks on both 0 and -1, so only a positive result is reused.
		/// </summary>
		private int designMode = 0;
		private Infragistics.WebUI.Shared.AppStyling.AppStyleInfo styleInfo;
		private string styleSetName;
		/// <summary>
		/// Set by HandleAppStylingPreRender and reset on init; while true, StyleSetNameResolved
		/// returns the cached name and GetAppStylePath may cache the directory.
		/// </summary>
		private bool afterPreRender = false;
		private bool compatibilityMode = false;
		/// <summary>
		/// Weak references to page-level controls whose styling settings act as defaults for other
		/// controls on the same page; access is guarded by pageControlsLock.
		/// </summary>
		private static ArrayList pageControls;
		private static readonly object pageControlsLock = new object();

		public WebAgent(System.Web.UI.Control control)
		{
			this.control = control;
		}

		public WebAgent(System.Web.UI.Control control, StyleInfoNames styleInfoName)
		{
			this.control = control;
			this.styleInfoName = styleInfoName;
		}

		public System.Web.UI.Control Control
		{
			get
			{
				return control;
			}
		}

		public bool CompatibilityMode
		{
			set
			{
				compatibilityMode = value;
			}
			get
			{
				return compatibilityMode;
			}
		}

		public Infragistics.WebUI.Shared.AppStyling.StyleInfoNames StyleInfoName
		{
			get
			{
				return this.styleInfoName;
			}
			set
			{
				this.styleInfoName = value;
				// Clearing the cached info makes the next StyleInfo read look up the new name.
				this.styleInfo = null;
			}
		}

		public Infragistics.WebUI.Shared.AppStyling.AppStyleInfo StyleInfo
		{
			get
			{
				if (styleInfo == null)
				{
					styleInfo = Infragistics.WebUI.Shared.AppStyling.StyleInfoCatalog.GetAppStyleInfo(this.styleInfoName);
					if (styleInfo == null)
					{
						throw new System.MemberAccessException("StyleInfo in WebAgent is undefined. Please set valid StyleInfoName before any access to AppStyleInfo.");
					}
				}
				return styleInfo;
			}
		}

		public Infragistics.WebUI.Shared.AppStyling.AppStylingManager AppStylingManager
		{
			get
			{
				CssBuilder styleRepo = this.StyleRepo;
				if (styleRepo == null)
					return null;
				if (IsDesignMode)
					styleRepo.Asm.EnsureInitialized(this.Control);
				return styleRepo.Asm;
			}
		}

		private CssBuilder StyleRepo
		{
			get
			{
				if (styleRepo == null)
				{
					styleRepo = CssBuilder.GetCssBuilder(control, IsDesignMode);
				}
				return styleRepo;
			}
		}

		public void InitializeStyleRole(Style style, int roleIndex, string key)
		{
            Infragistics.WebUI.Shared.AppStyling.RoleInfo[] roleInfos = this.StyleInfo.RoleInfo;
			// An index past the role table leaves the style untouched.
			if (roleIndex >= roleInfos.Length)
				return;
            // The CSS key joins the key and the index, for example "r" and 3 give "r3".
            style.cssKey = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}{1}", key, roleIndex);
            RoleInfo ri = roleInfos[roleIndex];
			string baseRoleNameMapped = Infragistics.WebUI.Shared.AppStyling.StyleInfoCatalog.GetBaseRoleName(ri.BaseRoleName);
			this.InitializeStyle(style, ri.RoleName, baseRoleNameMapped, ri.Selector, ri.Priority);
		}

		public void InitializeStyleRole(Style style, int roleIndex)
		{
			this.InitializeStyleRole(style, roleIndex, "r");
		}

		public void InitializeStyle(Style style, string localAndSharedStyle, int priority)
		{
			this.InitializeStyle(style, localAndSharedStyle, localAndSharedStyle, priority);
		}

		public virtual void InitializeStyle(Style style, string roleName, string baseRoleName, int priority)
		{
			if (style == null)
				return;
			// Cleared first so that no earlier class name survives when app styling is off.
			style.internalClassDefault = null;
			if (EnableAppStylingResolved)
			{
				// A null base role becomes empty so that the Length test below is safe.
				if (baseRoleName == null)
					baseRoleName = string.Empty;
				else if (baseRoleName.Length > 0)
					style.internalClassDefault = string.Format(
						System.Globalization.CultureInfo.InvariantCulture, 
						"{0}{1}{2}",
						Prefix, StyleSetNameResolved, baseRoleName);
				// Example with style set "Blue", base "Control", control prefix "p_" and role
				// "Item": the result is "ig_BlueControl p_BlueItem"; with an empty base it is just
				// "p_BlueItem".
				if (roleName != null && roleName.Length > 0)
				{
					if (baseRoleName.Length > 0)
					{
						style.internalClassDefault = string.Format(System.Globalization.CultureInfo.InvariantCulture,
							"{0} {1}{2}{3}",
							style.internalClassDefault, ((Infragistics.WebUI.Shared.IProvideAppStyling)Control).StylePrefix, StyleSetNameResolved, roleName); 
					}
					else
					{
						style.internalClassDefault = string.Format(System.Globalization.CultureInfo.InvariantCulture,
							"{0}{1}{2}", 
							((Infragistics.WebUI.Shared.IProvideAppStyling)Control).StylePrefix, StyleSetNameResolved, roleName); 
					}
				}
            }
			// A negative priority computes class names without registering the style; registration
			// also needs a builder to exist already.
			if (priority >= 0 && styleRepo != null)
				styleRepo.AddStyle(control, style, priority);
		}

		public virtual void InitializeStyle(Style style, string roleName, string baseRoleName, string literalSelector, int priority)
		{
			this.InitializeStyle(style, roleName, baseRoleName, priority);
			style.internalLiteralSelector = literalSelector;
		}

        /// <summary>
        /// Key and selector are set before the core call so they are already on the style when
        /// AddStyle registers it.
        /// </summary>
        public virtual void InitializeStyle(Style style, string roleName, string baseRoleName, string literalSelector, int priority, string key)
        {
            style.internalLiteralSelector = literalSelector;
            style.cssKey = key;
            this.InitializeStyle(style, roleName, baseRoleName, priority);
        }

        /// <summary>
        /// Registers the style as is, without computing any app-styling class names.
        /// </summary>
        public void InitializeStyle(Style style, int priority)
		{
            if (style != null && styleRepo != null)
				styleRepo.AddStyle(control, style, priority);
		}

        public void InitializeStyle(Style style, int priority, string key)
        {
            if (style != null && styleRepo != null)
            {
                style.cssKey = key;
                styleRepo.AddStyle(control, style, priority);
            }
        }

        public void AddExtraCssBlock(string formattedCss)
		{
			if (styleRepo != null)
				styleRepo.AddExtraCss(formattedCss);
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public System.Text.StringBuilder GetStyleBlock()
		{
			// Returns null when no builder exists yet.
			if (styleRepo != null)
				return styleRepo.AppendStyles();
			return null;
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void SetUseRender()
		{
			if (styleRepo != null)
				styleRepo.useRender = true;
		}

		public virtual bool IsDesignMode
		{
			get
			{
				if (this.designMode == -1 || this.designMode == 0)
				{
					if (this.control != null)
					{
                        // The control's own site is checked first, then its page's site.
                        this.designMode = ((this.control.Site != null
                            && this.control.Site.DesignMode) ||
                            (this.control.Page != null
                            && this.control.Page.Site != null
                            && this.control.Page.Site.DesignMode))
                            ? 1 : -1;
					}
				}
				// A null control leaves the state unchanged, so the result is false.
				return this.designMode > 0;
			}
		}

		internal static AppStylingManager GetRuntimeAppStylingManager()
		{
			CssBuilder styleBuilder = CssBuilder.GetRuntimeCssBuilder();

			if (styleBuilder != null)
				return styleBuilder.Asm;

			return null;
		}

		public virtual void HandleAppStylingOnInit(System.Web.UI.WebControls.WebControl control)
		{
			if (control == null)
				return;
			this.control = control;
			// Captures the builder before rebinding, so a builder tied to another page can be
			// swapped out.
			CssBuilder cssBuilder = styleRepo;
			bool isDesignMode = IsDesignMode;
			// Make sure the page stored in styleRepo is the same as the page for control.
			if (!isDesignMode && cssBuilder != null
				&& control.Page != null
				&& !cssBuilder.IsPageCorrect(control.Page))
				styleRepo = CssBuilder.GetCssBuilder(control, false);
			// The property creates the builder if none exists and then lets it initialize for the
			// control.
			cssBuilder = StyleRepo;
			if (cssBuilder != null)
				cssBuilder.OnInit(control);
			// The cast assumes that in design mode the manager is the design-time variant.
			if (isDesignMode)
				((AppStylingManagerDesign)AppStylingManager).AddControl(control as IProvideAppStyling);
			afterPreRender = false;
			// Cached path and name are dropped so they are resolved again for this request.
			this.appStylePathResolved = null;
			this.styleSetName = null;
		}

		public virtual void HandleAppStylingPreRender()
		{
			// The flag is set before the builder's pre-render, so anything resolved from here on
			// can use or fill the caches.
			afterPreRender = true;
			if (styleRepo != null)
				styleRepo.OnPreRender(control, false);
		}

		public virtual void HandleAppStylingInitializeStyles()
		{
			// Dropping the cached name forces the class-name builders to resolve it again.
			styleSetName = null;
			//  Use the reference to our canonical style repository rather
			//	than checking the AppStylingManager directly. In the case
			//	when the repository is null, we implicitly turn off styling,
			//	so check that first.
			if (styleRepo == null
				|| !EnableAppStylingResolved)
				return;
			RegisterCssLinkFiles();
		}

		public virtual void RegisterCssLinkFiles()
		{
			if (styleRepo == null)
				return;
			// Links the control's style sheet URL, then ig_shared.css from the same directory; for
			// example "/res/Blue/grid.css" also yields "/res/Blue/ig_shared.css".
			string cssPath = this.Control.Page.ResolveUrl(this.FullStyleSheetPath);
			styleRepo.AddCssLink(cssPath, true);
			string generic = Path.GetFileName(cssPath);
			cssPath = cssPath.Replace(generic, "ig_shared.css");
			styleRepo.AddCssLink(cssPath, false);
		}

		public virtual void HandleAppStylingRender(HtmlTextWriter htmlWriter)
		{
			if (IsDesignMode)
			{
				// Design mode forces the builder into existence; at runtime rendering happens only
				// if init already created it.
				this.StyleRepo.OnRender(control, htmlWriter);
				return;
			}
			if (styleRepo != null)
				styleRepo.OnRender(control, htmlWriter);
		}

		public virtual string GetStyleInternalClassString(Style style)
		{
			if (style == null)
				return string.Empty;
			return style.internalClass;
		}

		public virtual string GetStyleClassString(Style style)
		{
			if (style == null)
				return string.Empty;
			// The shared class counts only when app styling is enabled or compatibility mode is
			// on.
			string sharedClass = (EnableAppStylingResolved || CompatibilityMode) ? style.internalClassDefault : null;
			string localClass = style.internalClass;
			string cssClass = style.CssClass;

			// Parts are joined as shared, local, then user CssClass, and empty parts are skipped;
			// for example shared "ig_BlueControl", no local class and CssClass "mine" give
			// "ig_BlueControl mine".
			if (sharedClass == null || sharedClass.Length == 0)
			{
			    if (localClass == null || localClass.Length == 0)
                	return cssClass;
				else if (cssClass.Length == 0)
					return localClass ?? string.Empty; // null check here 
                else
				    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0} {1}", localClass, cssClass);
			}
            if (localClass == null || localClass.Length == 0)
            {
				if (cssClass.Length == 0)
					return sharedClass;
                else
                	return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0} {1}", sharedClass, cssClass);
            }
                
			if (cssClass.Length == 0)
			    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0} {1}", sharedClass, localClass);
            else
			    return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0} {1} {2}", 
					sharedClass, localClass, cssClass);
		}

		public string GetStyleClassString(string style)
		{
			return GetStyleClassString(style, null);
		}

		public string GetStyleClassString(string localStyle, string sharedStyle)
		{
			// With no shared name, the local name is returned with the control prefix and style
			// set, even if the local name is empty.
			if (sharedStyle == null || sharedStyle.Length == 0)
				return string.Format(System.Globalization.CultureInfo.InvariantCulture,
					"{0}{1}{2}",
                    ((Infragistics.WebUI.Shared.IProvideAppStyling)Control).StylePrefix, StyleSetNameResolved, localStyle);
			if (localStyle == null || localStyle.Length == 0)
				return string.Format(System.Globalization.CultureInfo.InvariantCulture, 
					"{0}{1}{2}",
					Prefix, StyleSetNameResolved, sharedStyle);       
			// With both names, the shared name ("ig_" prefix) comes first, then the local name
			// with the control's prefix.
			return string.Format(System.Globalization.CultureInfo.InvariantCulture, 
				"{0}{1}{2} {3}{4}{5}",
                Prefix, StyleSetNameResolved, sharedStyle, ((Infragistics.WebUI.Shared.IProvideAppStyling)Control).StylePrefix, StyleSetNameResolved, localStyle);       
		}

        public string GetStyleClassString(int roleIndex)
        {
            Infragistics.WebUI.Shared.AppStyling.RoleInfo[] roleInfos = this.StyleInfo.RoleInfo;
            // An out-of-range role gives an empty class string rather than an exception.
            if (roleIndex >= roleInfos.Length)
                return string.Empty;
            RoleInfo ri = roleInfos[roleIndex];
            string baseRoleNameMapped = Infragistics.WebUI.Shared.AppStyling.StyleInfoCatalog.GetBaseRoleName(ri.BaseRoleName);
            return GetStyleClassString(ri.RoleName, baseRoleNameMapped);
        }

		public virtual HtmlTextWriter HandleInitRender(HtmlTextWriter targetWriter)
		{
			// At runtime the caller keeps the original writer; at design time it must render into
			// the returned buffer and then call HandlePostRender.
			if (this.control == null || !this.IsDesignMode)
				return targetWriter;
			_targetWriter = targetWriter;
			_stream = new MemoryStream();
			_streamWriter = new StreamWriter(_stream);
			_htmlWriter = new HtmlTextWriter(_streamWriter);
			return _htmlWriter;
		}

		public void HandlePostRender()
		{
			if (this.control == null || !this.IsDesignMode)
				return;
			styleSetName = null;
			ArrayList styles = null;
			if (this.styleRepo != null)
			{
				// The builder's design-time styles for this control supply the second group of
				// inline rules.
				styles = this.styleRepo.GetControlDesignStyles(this.control);
			}

			IProvideAppStyling provider = this.control as IProvideAppStyling;
			if(provider == null || _targetWriter == null)
				return;
			// Each writer in the chain is flushed so that all rendered text reaches the stream,
			// which is then rewound for reading.
			this._htmlWriter.Flush();
			this._streamWriter.Flush();
			this._stream.Flush();
			this._stream.Seek(0, SeekOrigin.Begin);

			// Parsed styles are built once per control until HandleDesignRefresh clears them;
			// ig_shared.css is added before the control's own file.
			if(provider.ParsedStyles == null)
			{

				// init the parsed file
				string fullPath = this.FullStyleSheetPath;
				string fileName = Path.GetFileName(fullPath);
				string sharedPath = fullPath.Replace(fileName, "ig_shared.css");
				if(designCssFiles == null)
					designCssFiles = new System.Collections.Hashtable();

                ParsedStyleCollection sc = designCssFiles[sharedPath] as ParsedStyleCollection;
                if (sc == null)
				{
					CSSParser parser = new CSSParser();
					parser.LoadStyleFile(this.GetSite(this.control), sharedPath);
                    designCssFiles[sharedPath] = sc = parser.ParsedItems;
				}
				provider.ParsedStyles = new ParsedStyleCollection();

				provider.ParsedStyles.AddRange(sc);

				sc = designCssFiles[fullPath] as ParsedStyleCollection;
                if (sc == null)
				{
					string cssFilePath = fullPath;
					SmartWebControl control = this.control as SmartWebControl;
					// With app styling off, a SmartWebControl's CssFile value replaces the
					// resolved file, although the cache key stays fullPath.
					if(control != null && !this.EnableAppStylingResolved)
					{
						cssFilePath = control.GetValue("CssFile", fullPath) as string;
					}

					CSSParser parser = new CSSParser();
					parser.LoadStyleFile(this.control as IProvideStyleSheet, this.GetSite(this.control), cssFilePath );

					designCssFiles[fullPath] = sc = parser.ParsedItems;
				}
				provider.ParsedStyles.AddRange(sc);
			}

			StreamReader reader = new StreamReader(this._stream);
			
			string content = reader.ReadToEnd();

			// Class attributes in the captured markup get inline style text so the design surface
			// shows the styles.
			content = this.ReplaceCssByInlineStyle(content, styles, provider.ParsedStyles);

			if(styles != null && styles.Count > 0)
				styles.Clear();

			// The rewritten markup goes to the real writer, and the capture chain is then closed.
			this._targetWriter.Write(content);
			this._htmlWriter.Close();
			this._streamWriter.Close();
			this._stream.Close();
		}

		public virtual bool EnableAppStylingResolved
		{
			get
			{
				IProvideAppStyling provider = control as IProvideAppStyling;
				if (provider == null)
					return false;
				// An explicit setting on the control wins; otherwise the page-level control
				// decides, then the global manager, and false is the default.
				if (provider.EnableAppStyling != Infragistics.WebUI.Shared.DefaultableBoolean.NotSet)
					return provider.EnableAppStyling == Infragistics.WebUI.Shared.DefaultableBoolean.True;
				IProvideAppStyling providerPage = GetPageControl(control);
				if(providerPage != null)
				{
					switch(providerPage.EnableAppStyling)
					{
						case Infragistics.WebUI.Shared.DefaultableBoolean.NotSet:
							break; 
						case Infragistics.WebUI.Shared.DefaultableBoolean.True:
							return true;
						default:
							return false;
					}
				}

				//  Check for a null style repository here, because we blow up on
				//	AppStylingManager off of a null style repository, so short-circuit.
				//
				if (styleRepo != null && AppStylingManager != null
					&& AppStylingManager.EnableAppStyling == true)
					return true;

				//  Default to false if neither control nor page are set.
				return false;
			}
		}

		public virtual string StyleSetNameResolved
		{
			get
			{
				// Once pre-render has run, the first resolved name is reused.
				if (afterPreRender && styleSetName != null)
					return styleSetName;
				IProvideAppStyling provider = control as IProvideAppStyling;
				string styleSetNameControl = provider.StyleSetName;
				if (styleSetNameControl != null && styleSetNameControl.Length > 0)
				{
					// "default" in any letter case maps to the empty name; when it is set on the
					// control itself, the empty name is returned without checking the page.
					if (styleSetNameControl.ToLower(System.Globalization.CultureInfo.InvariantCulture).Equals("default"))
						styleSetNameControl = string.Empty;
					styleSetName = styleSetNameControl;
					return styleSetNameControl;
				}
				IProvideAppStyling providerPage = GetPageControl(control);
				if(providerPage != null)
				{
					styleSetNameControl = providerPage.StyleSetName;
					if (styleSetNameControl.ToLower(System.Globalization.CultureInfo.InvariantCulture).Equals("default"))
						styleSetNameControl = string.Empty;
					styleSetName = styleSetNameControl;
					// An empty page-level name falls through to the manager's name, which is still
					// cached.
					if (styleSetNameControl.Length > 0)
						return styleSetNameControl;
				}

                if (styleRepo != null)
					styleSetName = AppStylingManager.StyleSetName;
				else
					styleSetName = string.Empty;
				return styleSetName;
			}
		}

		public string StyleSetPathResolved
		{
			get
			{
				IProvideAppStyling provider = control as IProvideAppStyling;
				// The control's path wins, then the page control's path, then the manager's; an
				// empty string is returned when none is set.
				if(provider != null && provider.StyleSetPath != null && provider.StyleSetPath.Length > 0)
					return provider.StyleSetPath;
				IProvideAppStyling providerPage = this.GetPageControl(control);
				if (providerPage != null )
				{
					string path = providerPage.StyleSetPath;
					if (path.Length > 0)
						return path;
				}
				if (styleRepo != null && AppStylingManager.StyleSetPath != null && AppStylingManager.StyleSetPath.Length > 0)
					return AppStylingManager.StyleSetPath;
				return string.Empty;
			}
		}

		private string AppStylePathResolved
		{
			get
			{
				return this.GetAppStylePath(false);
			}
		}

		public string FullStyleSheetPath
		{
			get
			{
				return this.GetAppStylePath(true);
			}
		}

		/// <summary>
		/// With css true this returns the style sheet file URL; with css false it returns its
		/// directory with a trailing slash.
		/// </summary>
		private string GetAppStylePath(bool css)
		{
			if(!css && appStylePathResolved != null)
				return appStylePathResolved;
			IProvideAppStyling provider = control as IProvideAppStyling;
			if(provider == null)
				return null;

			SmartWebControl swc = control as SmartWebControl;
			// With app styling off, a SmartWebControl's non-empty CssFile value is returned as is
			// in both modes.
			if(swc != null && !this.EnableAppStylingResolved)
			{
				string cssPath = swc.GetValue("CssFile", string.Empty) as String;
				if(cssPath != null && cssPath.Length != 0)
				{
					return cssPath;
				}
			}

            string styleSetPath = provider.StyleSetPath;
			// A StyleSetPath ending in ".css" names the file directly; for example
			// "~/styles/my.css" gives that file and directory "~/styles/", and a path with no
			// slash is dropped so normal resolution runs.
			if (styleSetPath != null && styleSetPath.EndsWith(".css"))
			{
                if(styleSetPath.IndexOf('\\') >= 0)
                    styleSetPath = styleSetPath.Replace("\\", "/");

                int index = styleSetPath.LastIndexOf('/');
                if(index < 0)
                    styleSetPath = null;
                else
                {
                    if(appStylePathResolved == null && afterPreRender)
                        appStylePathResolved = styleSetPath.Substring(0, index + 1);

                    if (css)
                            return styleSetPath;
                    else if(appStylePathResolved != null)
                        return appStylePathResolved;
                    else
                        return styleSetPath.Substring(0, index + 1);
                }
			}
            string styleSheetFileName = provider.StyleSheetFileName;
			// A cached directory is combined with the control's style sheet file name.
			if(appStylePathResolved != null)
			{
				if(!css)
					return appStylePathResolved;
				else
					return appStylePathResolved + styleSheetFileName;
			}
            // With no path on the control, the page-level path is used, then the manager's path.
            if (styleSetPath == null || styleSetPath.Length == 0)
			{
				IProvideAppStyling providerPage = GetPageControl(control);
				if(providerPage != null)
				{
					styleSetPath = providerPage.StyleSetPath;
					if(styleSetPath.Length == 0)
						styleSetPath = AppStylingManager.StyleSetPath;
				}
				else
	                styleSetPath = AppStylingManager.StyleSetPath;

			}
			if(!styleSetPath.EndsWith("/"))
				styleSetPath += "/";
			// Example: path "~/res", no style set name and file "grid.css" give
			// "~/res/Default/grid.css" before URL resolution; the directory is everything up to
			// the last slash.
			string styleSetName = this.StyleSetNameResolved;
			if(styleSetName.Length == 0)
				styleSetName = "Default";
			styleSetPath = AppStylingManager.ResolveUrlPath(styleSetPath + styleSetName + "/" + styleSheetFileName, this.Control);
			styleSetPath = styleSetPath.Replace("\\", "/");
            int ind = styleSetPath.LastIndexOf('/');
			// The directory is cached only after pre-render, when the style settings are final for
			// the request.
			if(appStylePathResolved == null && afterPreRender)
                appStylePathResolved = styleSetPath.Substring(0, ind + 1);

			if(css)
				return styleSetPath;
			else if (appStylePathResolved != null)
				return appStylePathResolved;
			else
				return styleSetPath.Substring(0, ind + 1);
        }

		public void HandleDesignRefresh(bool enableAppStyling, string styleSetName, string styleSetPath)
		{
			IProvideAppStyling provider = this.control as IProvideAppStyling;
			//Bind the properties to updated and not cached values.
			if(provider != null)
				provider.ParsedStyles = null;
			this.styleSetName = null;
			this.appStylePathResolved = null;
			// The property creates the builder if needed so the manager can take the new settings
			// before the control is redrawn.
			if(StyleRepo != null)
			{
				AppStylingManager.EnableAppStyling = enableAppStyling;
				AppStylingManager.StyleSetName = styleSetName;
				AppStylingManager.StyleSetPath = styleSetPath;
			}
			this.RefreshDesignTimeControl();
		}

		public void RefreshDesignTimeControl()
		{

			ISite site = this.GetSite(this.control);
			if(site == null)
				return;
			IDesignerHost host = site.GetService(typeof(IDesignerHost)) as IDesignerHost;
			if(host != null)
			{
				// Asks the control's designer to rebuild its design-time HTML; nothing happens
				// without a site or designer host.
				System.Web.UI.Design.ControlDesigner designer = host.GetDesigner(this.Control) as System.Web.UI.Design.ControlDesigner;
				if(designer != null)
					designer.UpdateDesignTimeHtml();
			}
		}

		public void RefreshDesignTimeControls(System.Web.UI.Page page)
		{
			if(!this.IsDesignMode)
				return;
			AppStylingManagerDesign.configFileManager.UpdateAllDesignControls(page);
		}

		public string ImageDirectoryOverride
		{
			get
			{
				return this.AppStylingManager.ImageDirectoryOverride;
			}
		}

		public string ImageDirectoryResolved()
		{
			IProvideAppStyling provider = this.control as IProvideAppStyling;
			// The control's own ImageDirectory wins; with app styling off, the manager's override
			// comes next.
			if(provider != null && provider.ImageDirectory != null && provider.ImageDirectory.Length > 0)
				return this.control.Page.ResolveUrl(provider.ImageDirectory);

			if (this.EnableAppStylingResolved == false
				&& this.ImageDirectoryOverride != null
				&& this.ImageDirectoryOverride.Length > 0)
				return this.control.Page.ResolveUrl(this.ImageDirectoryOverride);

			// With app styling on, images live under the style directory, for example "/res/Blue/"
			// gives "/res/Blue/images/".
			if(this.EnableAppStylingResolved)
				return GetAppStylePath(false) + ImageSubDirectoryDefault;
			else
				return this.control.Page.ResolveUrl(ImageDirectoryDefault);
		}

		public string ResolveImageUrl(string imageUrl)
		{
			if(imageUrl == null || imageUrl.Length == 0)
				return imageUrl;
			// Rooted, relative, dotted or scheme-bearing URLs are resolved by the manager; a bare
			// name gets the image directory, for example "a.gif" becomes "/res/Blue/images/a.gif".
			if(imageUrl.StartsWith("~") || imageUrl.StartsWith("/") || imageUrl.StartsWith("\\") || imageUrl.StartsWith(".") || imageUrl.IndexOf(":") != -1)
				return AppStylingManager.ResolveUrlPath(imageUrl, control);
			string directory = this.ImageDirectoryResolved();
			if(imageUrl.StartsWith(directory))
				return imageUrl;
			return directory + imageUrl;
		}

		private string ReplaceCssByInlineStyle(string html, ArrayList styles, ParsedStyleCollection parsedStyles)
		{
			int pos = html.Length;
			// A null style list or markup under ten characters is returned unchanged.
			if(styles == null || pos < 10)
				return html;

			int index;
			int count;
			int pos1 = pos;
			StringBuilder sb = new StringBuilder(html);
            Hashtable ht = this.GetAllCss(styles, parsedStyles);
            ArrayList arr = new ArrayList();

			// Scans backward for ` class="` attributes, so each insertion into sb lands after
			// every position still to be visited and those positions stay valid.
			while(pos > 7 && (pos1 = html.LastIndexOf(" class=\"", pos1 - 10)) > 0)
			{
				int index1 = html.IndexOf('"', pos1 + 8);
				if(index1 < pos1 + 8)
					continue;
				// The enclosing tag starts at the nearest '<' before the attribute.
				int index2 = html.LastIndexOf('<', pos1-2);
				if(index2 < 0)
					break;
				// The tag's '>' must lie before the previously processed tag, and pos then narrows
				// the window to end at this tag's start.
				int index3 = html.IndexOf('>', index1, pos - index1);
				pos = index2;
				if(index3 < index2)
					continue;
                string className = html.Substring(pos1 + 8, index1 - pos1 - 8);
                string[] classes = className.Split(' ');
                arr.Clear();
                count = 0;
                for(index=0;index<classes.Length;index++)
                {
                    if(classes[index].Length == 0)
                        continue;
                    DesignCssItem css = ht[classes[index]] as DesignCssItem;
                    if(css == null)
                        continue;

                    // Insertion sort keeps the matched rules in ascending Order.
                    int i = count;
					int order = css.Order;
                    while(i-- > 0)
                    {
                        if(((DesignCssItem)arr[i]).Order < order)
                            break;
                    }
                    if((i = i + 1) == count)
                        arr.Add(css);
                    else
                        arr.Insert(i, css);
                    count ++;
                }
                if(count < 1)
                    continue;
				// Add style="" if there's no style
				int pos2 = html.IndexOf(" style=\"", index2 + 2, index3 - index2 - 9);
				if(pos2 < index2)
				{
					sb.Insert(pos1, " style=\"\"");
					pos2 = pos1;
				}
				// Inserting from the highest Order down leaves the lowest first, so higher-order
				// rules and the tag's own inline style come later and override.
				while(count-- > 0)
				{
					sb.Insert(pos2 + 8, ((DesignCssItem)arr[count]).Value);
				}
			}
			return sb.ToString();
		}

		private string FixImageUrl(string css, string cssPath)
		{
			int pos = css.Length;
			// Scans url(...) references from the end so that splicing does not shift the ones
			// still to visit.
			while((pos = css.LastIndexOf("url(", pos - 4)) > 0)
			{
				int pos1 = css.IndexOf(')', pos + 4);
				if(pos1 < pos + 2)
					continue;
				string str = css.Substring(pos + 4, pos1 - pos - 4);
				// Surrounding spaces and quotes are stripped; a URL already under cssPath is left
				// alone.
				str = str.Trim(' ', '\'', '"');
				// If it's a relative url, then use the C-SASS root
				// otherwise, assume it is absolute path
				if(!str.StartsWith(cssPath))
				{
					bool blnLocalImage = false;
					if(EnableAppStylingResolved)
					{
						// With app styling on, "./images/x" becomes "images/x", and bare names
						// starting with a letter or underscore and having no colon count as local
						// to the style directory.
						if(str.IndexOf("./images/") == 0)
						{
							str = str.Substring(2);
							blnLocalImage = true;
						}
						else if(str[0] == '_' || (char.IsLetter(str[0]) && str.IndexOf(':') < 0))
						{
							blnLocalImage = true;
						}
					}
					else if(this.control is SmartWebControl)
					{
						if(str.IndexOf("./images/") == 0)
							str = str.Substring(2);
						// When no app styling, only image url's without a path reference should 
						// be resolved to our C-SASS folder
						if(str.IndexOf(ImageSubDirectoryDefault) == 0)
							blnLocalImage = true;
					}
					if(blnLocalImage)
						str = this.GetAppStylePath(false) + str;
					else
						str = ResolveImageUrl(str);
					css = css.Substring(0, pos + 4) + str + css.Substring(pos1);
				}
			}


			// Double quotes become single quotes because the text is inserted inside a
			// double-quoted style attribute.
			return css.Replace('"', '\'');
		}


        private Hashtable GetAllCss(ArrayList styles, ParsedStyleCollection parsedStyles)
        {
            Hashtable ht = new Hashtable();
            int order = 0;
			string s;
            string path = this.GetAppStylePath(false);
            if(parsedStyles != null)
            {
                // File rules get orders 0, 1, 2 and so on, and the first rule with a given name
                // wins, so ig_shared.css overrides the control's file.
                foreach(ParsedStyle ps in parsedStyles)
                {
					s = ps.Value;
					if(s == null)
						continue;
					s = s.Trim();
					if(s.Length <= 0)
						continue;
					if(ht.Contains(ps.Name) == false)
					{
						ht.Add(ps.Name, new DesignCssItem(this.FixImageUrl(s, path), order++));
					}
                }
            }

            // The gap of 10 keeps control styles after file rules; for example, with 4 file rules
            // and 3 styles, style index 1 at priority 2 gets 14 + 1 + 7 × 3 = 36.
            order += 10;

            if(styles != null)
            {
                for(int n=0; n<styles.Count; n++)
                {
                    StyleWrapper sw = styles[n] as StyleWrapper;
					if(sw == null)
						continue;

                    Style style = sw.Style;

                    StringBuilder sb = new StringBuilder();
                    style.AppendStyle(sb, control);
					if(sb.Length == 0)
						continue;
					s = sb.ToString().Trim();
					if(s.Length <= 0)
						continue;
					// Hashtable.Add throws if this class name is already a key, whether from the
					// files or an earlier style, and also on a null key.
					ht.Add(style.internalClass, new DesignCssItem(this.FixImageUrl(s, path),
						order + n + (sw.Priority+5) * styles.Count));
                }
            }
            return ht;
        }

		private ISite GetSite(System.Web.UI.Control control)
		{
			if (control == null)
				return null;
			ISite site = control.Site;
			try
			{
				// Falls back to the page's site; any exception while reading it is ignored and the
				// site found so far is returned.
				if (site == null && control.Page != null)
					site = control.Page.Site;
			}
			catch
			{
			}
			return site;
		}

		private IProvideAppStyling GetPageControl(System.Web.UI.Control control)
		{
			if(pageControls == null || control.Page == null)
				return null;
			System.Web.UI.Page page = control.Page;
			lock(pageControlsLock)
			{
				// Returns the first live registered control on the same page; it is null if that
				// control does not provide app styling.
				foreach(WeakReference wr in pageControls)
				{
					System.Web.UI.Control ctl = wr.Target as System.Web.UI.Control;
					if(ctl != null && ctl.Page == page)
						return ctl as IProvideAppStyling;
				}
			}
			return null;
		}

		public void RegisterPageControl(System.Web.UI.WebControls.WebControl control)
		{
			lock(pageControlsLock)
			{
				if(pageControls == null)
					pageControls = new ArrayList();
				// Dead references are pruned first, so the shared list does not grow with controls
				// from finished pages.
				for(int i = pageControls.Count - 1; i >= 0; i--)
				{
					if(!((WeakReference)pageControls[i]).IsAlive)
						pageControls.RemoveAt(i);
				}
				pageControls.Add(new WeakReference(control));
			}
		}
	}

    /// <summary>
    /// One inline rule block plus its sort order, used by ReplaceCssByInlineStyle.
    /// </summary>
    internal class DesignCssItem
    {
        internal string Value;
        internal int Order = 0;
        
        internal DesignCssItem(string val, int order)
        {
			// A trailing semicolon lets blocks be concatenated into one declaration list; callers
			// pass only non-empty text, which this indexing requires.
			if(val[val.Length-1] != ';')
				val += ";";
            this.Value = val;
            this.Order = order;
        }
    }
}
