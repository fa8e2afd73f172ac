/*
 * Reads the app-styling settings (enable flag, style set name, style set path, image directory)
 * from the infragistics.web section, at runtime through the configuration system and at design
 * time by finding and parsing web.config itself. The design-time subclass finds web.config by
 * walking up from the active document's folder and caches one settings record per folder in a
 * shared ConfigFileManager. It also watches that folder, so a change to web.config reloads the
 * settings and calls DesignRefresh on each registered control. A single shared watcher follows the
 * style set folder and, when a .css file there changes, evicts matching entries from
 * WebAgent.designCssFiles and refreshes controls. Controls registered through AddControl are only
 * recorded after Initialize has set WebConfigPath.
 */
using System;
using System.Collections;
using System.Web;
using System.Web.UI;
using System.Configuration;
using System.ComponentModel;
using System.Web.UI.WebControls;
using System.IO;
using System.Web.Caching;
using System.Xml;

namespace Infragistics.WebUI.Shared.AppStyling
{
	/// <summary>
	/// Provides the service used to inqure and set configuration information about AppStyleSets.
	/// </summary>
	public class AppStylingManager
	{
		#region Members,Constructors

		static internal ConfigFileManager configFileManager = null;
		public const string	  styleSetNameEditor = "Infragistics.WebUI.Design.StyleSetNameEditor, " + AssemblyRef.DesignAssembly;

		/// <summary>
		/// Set at the end of Initialize; EnsureInitialized reads it so that initialization runs
		/// lazily, once.
		/// </summary>
		protected bool		  bInitialized		= false;
		/// <summary>
		/// Set only by the design-time override's design branch; base ResolveUrlPath then skips
		/// Page.ResolveUrl.
		/// </summary>
		protected bool		  DesignMode		= false;
		internal string WebConfigPath = null;
        
		/// <summary>
		/// Loads settings immediately only while an HTTP request is in progress; otherwise they
		/// keep their defaults until EnsureInitialized or Initialize runs.
		/// </summary>
		internal AppStylingManager(WebControl control)
		{
			webControl = control;
			if ( HttpContext.Current != null )
            {
				Initialize(control, false);
            }
		}

		private WebControl					webControl;
		private bool                        enableAppStyling = false;
		private string                      styleSetName = string.Empty;
		private string                      styleSetPath = "~/ig_res/";
		private string						appRoot = string.Empty;

		private string						imageDirectoryOverride = string.Empty;
		private IServiceProvider			serviceProvider = null;

		#endregion

		#region Properties

        /// <summary>
        /// Delegates to WebAgent; no instance is created here.
        /// </summary>
        public static AppStylingManager Settings
        {
            get
            {
                return WebAgent.GetRuntimeAppStylingManager();
            }
        }

		public bool EnableAppStyling
		{
			get { return enableAppStyling; }
			set
			{ 
				if ( value != enableAppStyling )
				{
					enableAppStyling = value;
				}
			}
		}
        
		public string StyleSetName
		{
			get 
			{ 
				return styleSetName; 
			}
			set 
			{ 
				if (value != styleSetName)
				{
					// Only the exact string "Default" maps to the empty name; other casings are
					// stored as given, which is why the config readers lower-case the value before
					// comparing.
					if ( value == "Default" )
						value = "";
					styleSetName = value;
				}
			}
		}
        
		public string StyleSetPath
		{
			get { return styleSetPath; }
			set {
				if (value != styleSetPath)
				{
					// Ensures a trailing slash so a folder name can be appended directly, e.g.
					// "~/styles" becomes "~/styles/", and the design Initialize then builds
					// "~/styles/Default".
					if ( !value.EndsWith("/") )
						value = value = value + "/";
					styleSetPath = value;
				}
			}
		}

		internal string ImageDirectoryOverride
		{
			get { return imageDirectoryOverride; }
			set
			{ 
				if ( value != imageDirectoryOverride )
				{
					imageDirectoryOverride = value;
				}
			}
		}

		#endregion //Properties

		#region Methods

		internal void EnsureInitialized(Control control)
		{
			if ( ! bInitialized )
				Initialize(control, false);
		}

		internal virtual void Initialize(Control control, bool bForceLoadConfig)
		{
			Hashtable config = null;

			try
			{
				// The section must come back as a Hashtable; any other result leaves every setting
				// unchanged.
				config = ConfigurationSettings.GetConfig("infragistics.web") as Hashtable;
			}
			catch ( Exception ex )
			{
				throw ex;
			}

			if (config != null)
			{
                string enableAppStyleSets = config["enableAppStyling"] as string;
				// Only a case-insensitive "true" turns styling on; nothing in this method turns it
				// off.
				if (enableAppStyleSets != null && enableAppStyleSets.ToLower() == "true")
				{
					EnableAppStyling = true;
				}
				
				string tmpstyleSetName = config["styleSetName"] as string;
				if (tmpstyleSetName != null)
				{
					// Any casing of "default" selects the default style set, stored as an empty
					// name.
					styleSetName = ( tmpstyleSetName.ToLower(System.Globalization.CultureInfo.InvariantCulture).Equals("default") ) ? (string) String.Empty : tmpstyleSetName;
				}
                
				string stylestempPath = config["styleSetPath"] as string;
				if (stylestempPath != null && stylestempPath.Length > 0 )
				{
					if (stylestempPath[stylestempPath.Length - 1] != '/' )
					{
						stylestempPath += "/";
					}
					StyleSetPath = stylestempPath;
				}

				// Assigned directly, so a missing key sets the override to null rather than empty.
				imageDirectoryOverride = config["imageDirectory"] as string;
			}
            
			bInitialized = true;
		}

		public virtual string ResolveUrlPath(string urlPath, Control control)
		{
			string url = string.Empty;
			// In design mode this base version returns an empty string; the design subclass
			// overrides the method.
			if ( ! DesignMode )
			{
				url = control.Page.ResolveUrl(urlPath);
			}
			url.Replace("//", "/");
			return url;
		}
		#endregion //Methods
    }


	/// <summary>
	/// AppStylingManager for Design-mode
	/// </summary>
    public class AppStylingManagerDesign : AppStylingManager
	{
		/// <summary>
		/// Shared by all design-time managers, so every control under the same web.config folder
		/// uses one cached settings record and one watcher; created lazily by Initialize.
		/// </summary>
		static internal ConfigFileManager configFileManager = null;

		private WebControl					webControl;

		private string						imageDirectoryOverride = string.Empty;
		private IServiceProvider			serviceProvider = null;
		private string						appRoot = string.Empty;

		/// <summary>
		/// Because Initialize is virtual, the base constructor's call (made only with an HTTP
		/// context) already runs the override; calling it again here makes the design-time setup
		/// happen without a context too.
		/// </summary>
		internal AppStylingManagerDesign(WebControl control) : base( control )
		{
			webControl = control;
			Initialize(control, false);
		}


		#region Design and Runtime mode functions

		/// <summary>
		/// Falls back to the page's site when the control itself is not sited; exceptions from
		/// reading Page are swallowed and give null.
		/// </summary>
		internal ISite GetSite(Control control)
		{
			if ( control == null )
				return null;
			ISite site = control.Site as ISite;
			try
			{
				if ( site == null && control.Page != null )
					site = ((Control)control.Page).Site as ISite;
			}
			catch {}

			return site;
		}

		/// <summary>
		/// A control counts as in design mode when either it or its page is sited in a designer
		/// that reports DesignMode.
		/// </summary>
		private bool IsDesign(Control control)
		{
			if ( control == null )
				return false;
			if ( control.Site != null && control.Site.DesignMode )
				return true;

			try
			{
				System.Web.UI.Page page = control.Page;
				if ( page != null && ((Control)page).Site  != null  && ((Control)page).Site.DesignMode )
					return true;
			}
			catch{}

			return false;
		}

		/// <summary>
		/// The design branch locates web.config from the active document, reuses cached settings
		/// for that folder or parses the file, points the CSS watcher at the style set folder and
		/// derives appRoot from the document URL. bForceLoadConfig forces this branch and a fresh
		/// parse, as ConfigFileWatcher does after web.config changes.
		/// </summary>
		internal override void Initialize(Control control, bool bForceLoadConfig)
		{
			if ( bForceLoadConfig || IsDesign(control) )
			{
				DesignMode = true;
				if ( configFileManager == null )
					configFileManager = new ConfigFileManager();
				ISite site = GetSite( control );
				serviceProvider = site;

				string path	= this.getConfigFilePath(serviceProvider, "web.config");
				if ( path == null )
					return;
				// Normalizes to forward slashes so the slash checks and concatenations below deal
				// with one separator.
				path = path.Replace("\\", "/");
                
				string pathNoSlash = path;
				if ( pathNoSlash.EndsWith("/") )
					pathNoSlash = pathNoSlash.Substring(0, path.Length-1);

				// GetSettings copies cached values and returns true for a folder seen before; on
				// first sight it registers this manager with a new watcher and returns false, so
				// the file gets parsed.
				if ( bForceLoadConfig || ! configFileManager.GetSettings(this, path) )
				{
					LoadConfig(pathNoSlash + "/web.config");
				}

				WebConfigPath = path;
				string stylePath = StyleSetPath;
				string styleName = StyleSetName;
				// An empty name means the default style set, whose folder is named Default.
				if ( styleName.Length == 0 )
					styleName = "Default";
				stylePath = stylePath + styleName;
				// Example: StyleSetPath "~/ig_res/" and an empty name give "~/ig_res/Default",
				// then "/ig_res/Default", and with pathNoSlash "C:/Site" the folder
				// "C:/Site/ig_res/Default".
				if ( stylePath.StartsWith("~") ) // stp is "relative" either from webApp root or "relative" from app/
				{
					stylePath = stylePath.Substring(1);
					stylePath = pathNoSlash + stylePath;
				}
				else if ( stylePath.StartsWith("/") ) // stp is "absolute" from http://localhost/
				{
					// we need to cut the virtual path off so get the drive IIS is running in
					stylePath = "/Inetpub/wwwroot" + stylePath;
				}
				else // stp is "relative" and should be realtive to web.config
				{
					stylePath = path + stylePath;
				}
				// The CSS watcher is shared by all instances, so it ends up following the style
				// set folder of the most recent Initialize.
				ResetDesignCssFileWatcher(this, stylePath);

				// now get the application path
				// from the document URL, cut back to the last slash
				System.Web.UI.Design.IWebFormsDocumentService docService = null;
				if ( site != null )
					docService = site.GetService(typeof(System.Web.UI.Design.IWebFormsDocumentService)) as System.Web.UI.Design.IWebFormsDocumentService;
				if ( docService != null )
				{
					// Trimming at the last slash turns a document URL ending in
					// "/App/Default.aspx" into one ending in "/App"; a slash only at index 0
					// leaves the URL unchanged.
					appRoot = docService.DocumentUrl;
					int index = appRoot.LastIndexOf('/');
					if ( index > 0 )
						appRoot = appRoot.Substring(0, index);
				}
			}
			else // Runtime or external Designer
			{
				// Unlike the base version, the name and path are read only when styling is
				// enabled.
				Hashtable config = System.Configuration.ConfigurationSettings.GetConfig("infragistics.web") as Hashtable;
				if (config != null)
				{
					string enableAppStyleSets = config["enableAppStyling"] as string;
					if (enableAppStyleSets != null && enableAppStyleSets.ToLower() == "true")
					{
						EnableAppStyling = true;
						string tmpstyleSetName = config["styleSetName"] as string;
						if (tmpstyleSetName != null)
						{
							StyleSetName = ( tmpstyleSetName.ToLower(System.Globalization.CultureInfo.InvariantCulture).Equals("default") ) ? (string) String.Empty : tmpstyleSetName;
						}
                
						string stylestempPath = config["styleSetPath"] as string;
						if (stylestempPath != null && stylestempPath.Length > 0 )
						{
							if (stylestempPath[stylestempPath.Length - 1] != '/' )
							{
								stylestempPath += "/";
							}
							StyleSetPath = stylestempPath;
						}
					}
					imageDirectoryOverride = config["imageDirectory"] as string;
				}
			}
			bInitialized = true;
		}

		/// <summary>
		/// A no-op until the shared manager exists and a watcher is registered for WebConfigPath;
		/// otherwise the control joins the list refreshed when that web.config changes.
		/// </summary>
		internal void AddControl(IProvideAppStyling control)
		{
			if ( configFileManager != null )
				configFileManager.AddControl(control, WebConfigPath);
		}

		/// <summary>
		/// Parses the file with external references left unresolved and returns false when it
		/// cannot be loaded; in that case no property is changed.
		/// </summary>
		private bool LoadConfig(string uri)
		{
			XmlTextReader reader = null;
			XmlDocument document = null;
			bool success = true;
			try
			{
				reader = new XmlTextReader(uri);
				reader.XmlResolver = null;
				reader.WhitespaceHandling = WhitespaceHandling.None;
				document = new XmlDocument();
				document.Load(reader);
			}
			catch ( Exception )
			{
				success = false;
			}
			finally
			{
				if ( reader != null )
				{
					reader.Close();
					reader = null;
				}
			}
			
			// process document
			// read app styling sections
			try
			{
				// Uses the first infragistics.web element anywhere in the document; without one,
				// settings stay unchanged and false is returned.
				XmlNode node = document.SelectSingleNode("//infragistics.web");
				if ( node == null )
					return false;
				XmlAttribute attr = node.Attributes["enableAppStyling"];
				// Here the match is case-sensitive and an absent or different value turns styling
				// off.
				if ( attr != null && attr.Value == "true" )
					EnableAppStyling = true;
				else
					EnableAppStyling = false;

				attr = node.Attributes["styleSetName"];
				string styleSetName = string.Empty;
				if ( attr != null )
				{
					styleSetName = attr.Value;
					if ( styleSetName == null || styleSetName.ToLower(System.Globalization.CultureInfo.InvariantCulture).Equals("default") )  // default is no part of style set name
						styleSetName = string.Empty;
				}
				StyleSetName = styleSetName;

				// get the styleSetPath attribute
				attr = node.Attributes["styleSetPath"];
				// A missing attribute resets to the default folder; the setter appends the slash,
				// giving "~/ig_res/".
				if ( attr != null )
					StyleSetPath = attr.Value;
				else
					StyleSetPath = "~/ig_res";
				// get the imageDirectory attribute
				attr = node.Attributes["imageDirectory"];
				// A missing attribute keeps the previous override.
				if ( attr != null )
					ImageDirectoryOverride = attr.Value;
			}
			catch ( Exception ) {}

			return success;
		}

		// VS.NET's DTE Automation OM  Helper code

		private static Type envType = null;
		/// <summary>
		/// Both caches are static, so every instance shares one automation object once one has been
		/// found.
		/// </summary>
		private static object envDte = null; // really a Visual Studio DTE object
        
		/// <summary>
		/// Resolves a COM type from a fixed CLSID and asks the provider for a service of that type;
		/// a null result is not cached, so each later call tries again.
		/// </summary>
		private static object GetDTE(IServiceProvider provider)
		{
			if ( envDte != null )
				return envDte;

			// Try the VS.NET accessor
			Guid vsdteGuid = new Guid("04a72314-32e9-48e2-9b87-a63603454f3e");
			envType = Type.GetTypeFromCLSID(vsdteGuid, false);
			if ( envType != null )
			{
				envDte = provider.GetService(envType);
				if ( envDte != null )
					return envDte;
			}

			return null;
		}

		/// <summary>
		/// Reads ActiveDocument and then its Path through late-bound reflection; any missing step
		/// yields an empty string, never null.
		/// </summary>
		public static string GetActiveDocumentPath(IServiceProvider provider)
		{
			string filename = null;

			if ( AppStylingManagerDesign.GetDTE(provider) != null )
			{
				Type type = envType;
				object activeDocument = type.InvokeMember("ActiveDocument", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.GetProperty, null, envDte, new object[0]);
				if ( activeDocument != null )
				{
					object documentPath = activeDocument.GetType().InvokeMember("Path", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.GetProperty, null, activeDocument, new object[0]);

					filename = documentPath as string;
					if ( filename == null || filename.Length == 0 )
						return string.Empty;
					return filename;
				}
			}
			return string.Empty;

		}
        
		/// <summary>
		/// Returns the nearest folder, starting at the active document's folder and moving up, that
		/// contains the named file, or an empty string if none is found.
		/// </summary>
		private string getConfigFilePath(IServiceProvider provider, string webConfigName)
		{
			string projectPath = GetActiveDocumentPath(provider);

			if ( projectPath.Length > 0 )
			{
				// This first probe joins the names without a separator, so it only finds the file
				// when the path already ends with one.
				if ( File.Exists(projectPath + webConfigName) )
				{
					return(projectPath);
				}

				// Changes the process-wide current directory as a side effect, here and on every
				// step up.
				System.IO.Directory.SetCurrentDirectory(projectPath);

				// Get the next-higher directory, if it exists
				while ( projectPath.Length > 0 )
				{
					try
					{
						// If we find the web.config file then, we found the
						// Path that we're searching for
						if ( File.Exists(projectPath + Path.AltDirectorySeparatorChar + webConfigName) )
						{
							return projectPath;
						}
						else
						{
							// At a drive root GetParent returns null, the next line then throws,
							// and the catch ends the search with an empty string.
							System.IO.DirectoryInfo info = System.IO.Directory.GetParent(projectPath);

							// Not on the current level, go up one
							projectPath = info.FullName;
							System.IO.Directory.SetCurrentDirectory(projectPath);
						}
					}
					catch ( Exception )
					{
						return string.Empty;
					}
				}
			}
			return string.Empty;
		}

		public override string ResolveUrlPath(string urlPath, Control control)
		{
			// Only "~"-prefixed URLs are mapped; absolute and relative ones pass through
			// unchanged.
			if ( urlPath != null && urlPath.Length > 0 && urlPath[0] == '~' )
				return ResolveUrlDesignTime(urlPath, control);
			else
				return urlPath;
		}

		private string ResolveUrlDesignTime(string url, Control control)
		{
			if ( url.IndexOf('~') == 0 )
			{
				if ( appRoot == null || appRoot.Length <= 0 )
					return url;
				// Example: appRoot "root/App" and "~/img/a.gif" give "root/App/img/a.gif"; with no
				// appRoot the URL is returned as given.
				string absolute = appRoot + url.Substring(1);
				absolute.Replace("//", "/");

				return absolute;
			}
			return url;
		}

		#endregion // Design and Runtime mode functions

		/// <summary>
		/// One watcher for all design-time managers, kept bound to the manager that created it.
		/// </summary>
		static DesignCssFileWatcher designCssFileWatcher = null;
		private void ResetDesignCssFileWatcher(AppStylingManager asm, string styleSetPath)
		{
			try
			{
				if ( designCssFileWatcher == null )
				{
					designCssFileWatcher = new DesignCssFileWatcher(asm, styleSetPath );
				}
				else
				{
					// Raising is paused while the folder changes; if the new folder cannot be
					// watched, the catch drops the watcher, so the next call builds a new one.
					designCssFileWatcher.EnableRaisingEvents = false;
					designCssFileWatcher.Path = styleSetPath;
					designCssFileWatcher.EnableRaisingEvents = true;
				}
			}
			catch ( Exception )
			{
				designCssFileWatcher = null;
			}
		}
	}

	/// <summary>
	/// Ties a web.config folder path to the manager that first loaded it and to the watcher for
	/// that folder.
	/// </summary>
	internal class ConfigFile
	{
		private string path;
		private AppStylingManager styleManager;
		private ConfigFileWatcher fileWatcher;

		internal ConfigFile(string path, AppStylingManager asm, ConfigFileWatcher cfw)
		{ 
			this.path = path;
			StyleManager = asm;
			FileWatcher = cfw;
		}

		internal string Path
		{
			get { return (path);} 
			set { path = value; }
		}
		internal AppStylingManager StyleManager
		{
			get { return (styleManager); }
			set { styleManager = value; }
		}

		internal ConfigFileWatcher FileWatcher
		{
			get { return (fileWatcher); }
			set { fileWatcher = value; }
		}
        
	} // ConfigFile

	class ConfigFileManager
	{
		/// <summary>
		/// Searched linearly by exact string, so the same folder spelled differently gets its own
		/// entry.
		/// </summary>
		ArrayList configFiles = new ArrayList();


        
		/// <summary>
		/// On a hit, copies the cached manager's four settings onto the caller and returns true; on
		/// a miss, registers the caller as the cache for this path and returns false.
		/// </summary>
		internal bool GetSettings( AppStylingManager styleManager, string path )
		{
			ConfigFile configFile = GetConfigFile(path);
			if ( configFile != null )
			{
				AppStylingManager tempStyleManager	= configFile.StyleManager;
				styleManager.EnableAppStyling	= tempStyleManager.EnableAppStyling;
				styleManager.StyleSetName		= tempStyleManager.StyleSetName;
				styleManager.StyleSetPath		= tempStyleManager.StyleSetPath;
				styleManager.ImageDirectoryOverride = tempStyleManager.ImageDirectoryOverride;
				return true;
			}
			else
			{
				AddConfig(styleManager, path);
			}
			
			return false;
		}

		internal void AddConfig( AppStylingManager styleManager, string path)
		{
			try
			{
				// If the watcher cannot be created, nothing is recorded, so a later GetSettings
				// for this path misses again and the file is parsed again.
				ConfigFileWatcher cfw = new ConfigFileWatcher( styleManager as AppStylingManagerDesign, path );
			
				configFiles.Add( new ConfigFile(path, styleManager, cfw));
			}
			catch ( Exception )
			{
			}
		}

		internal void AddControl( IProvideAppStyling control, string path  )
		{
			ConfigFile configFile = GetConfigFile(path);
			if ( configFile != null )
			{
				configFile.FileWatcher.AddControl(control);
			}
	
		}

		internal ConfigFile GetConfigFile(string path)
		{
			foreach ( ConfigFile configFile in configFiles )
			{
				if ( configFile.Path == path )
					return configFile;
			}

			return null; 
		}

		internal void UpdateAllDesignControls()
		{
			UpdateAllDesignControls(null);
		}

		internal void UpdateAllDesignControls( Page page ) // null is all pages
		{
			// Clears the shared CSS cache first, so refreshed controls see the current CSS files.
			if ( WebAgent.designCssFiles != null )
				WebAgent.designCssFiles.Clear( );
			foreach( ConfigFile configFile in configFiles )
			{
				configFile.FileWatcher.UpdateAllDesignControls( page );
			}
		}
	} // ConfigFileManager

	/// <summary>
	/// Watches web.config and refreshes the registered design-time controls.
	/// </summary>
	internal class ConfigFileWatcher : System.IO.FileSystemWatcher
	{
		/// <summary>
		/// The manager whose settings are reloaded and passed to the controls on each change.
		/// </summary>
		AppStylingManagerDesign asm = null;
		/// <summary>
		/// Controls to refresh on a change; AddControl keeps it free of duplicates.
		/// </summary>
		ArrayList refreshList;
		System.Windows.Forms.TextBox _invokerControl = new System.Windows.Forms.TextBox();
		/// <summary>
		/// Time of the last handled change; events within one second of it are ignored to collapse
		/// bursts of Changed events. Set at construction, so changes in the first second are
		/// ignored too.
		/// </summary>
		DateTime timeStamp = System.DateTime.Now;

		/// <summary>
		/// Watches the folder that holds web.config for last-write changes; the handler filters by
		/// file name.
		/// </summary>
		public ConfigFileWatcher(AppStylingManagerDesign asm, string path) : base()
		{
			this.asm = asm;
			this.NotifyFilter = System.IO.NotifyFilters.LastWrite;
			this.Path = path;
			this.EnableRaisingEvents = true;
			this.Changed += new System.IO.FileSystemEventHandler(OnConfigChanged);

			refreshList = new ArrayList();
		}

		internal void AddControl(IProvideAppStyling control)
		{
			if ( ! refreshList.Contains(control) )
				refreshList.Add(control);
		}

		protected void OnConfigChanged(object source, System.IO.FileSystemEventArgs e)
		{
			// Look only for Changes in web.config
			if ( (e.Name.ToLower() == "web.config"))
			{
				DateTime now = System.DateTime.Now;
				TimeSpan timeSpan = now - timeStamp;
				// Example: with the last handled change at 0.0 s, an event at 0.4 s is dropped and
				// one at 1.2 s is handled and becomes the new stamp.
				if ( timeSpan < TimeSpan.FromSeconds(1) )
					return;
				timeStamp = now;

				this.cleanRefreshList();
				if ( this.refreshList.Count > 0)
				{
					// The first remaining control supplies the site that the forced Initialize
					// needs to find web.config; with no control left, nothing is reloaded.
					WebControl control = refreshList[0] as WebControl;
					this.asm.Initialize(control, true);
				}
				this.UpdateAllDesignControls();
			}
		}

		// remove controls no longer Sited
		void cleanRefreshList()
		{
			// Collects removals first and works on a snapshot, so the list is not changed while it
			// is being enumerated.
			ArrayList toRemove = new ArrayList();
			foreach( IProvideAppStyling control in this.refreshList.ToArray())
			{
				WebControl webControl = control as WebControl;
				if ( asm.GetSite(webControl) == null )
					toRemove.Add(webControl);
			}

			foreach (object control in toRemove )
			{
				this.refreshList.Remove( control );
			}
		}

		// from configFileManager
		internal void UpdateAllDesignControls(Page page) // null is all pages
		{
			// Iterates a snapshot so the list can change during DesignRefresh; a non-null page
			// limits the refresh to that page's controls.
			foreach( IProvideAppStyling control in this.refreshList.ToArray())
			{
				if ( page != null )
				{
					WebControl webControl = control as WebControl;
					if ( page == webControl.Page )
						control.DesignRefresh(asm.EnableAppStyling, asm.StyleSetName, asm.StyleSetPath );
				}
				else
					control.DesignRefresh(asm.EnableAppStyling, asm.StyleSetName, asm.StyleSetPath );
			}
		}

		internal void UpdateAllDesignControls() // update this config file's controls only
		{
			UpdateAllDesignControls(null);
		}
	}


	/// <summary>
	/// Watches the style set's .css files at design time.
	/// </summary>
    class DesignCssFileWatcher : FileSystemWatcher
    {
		AppStylingManager asm = null;
		System.DateTime timeStamp = System.DateTime.Now;

        /// <summary>
        /// Any failure while setting up, such as a missing folder, is swallowed, leaving a watcher
        /// that raises no events.
        /// </summary>
        public DesignCssFileWatcher(AppStylingManager asm, string path) : base()
        {
			this.asm = asm;
			try
			{
				this.Path = path;
				this.NotifyFilter = System.IO.NotifyFilters.LastWrite;
				this.EnableRaisingEvents = true;
				this.Changed += new System.IO.FileSystemEventHandler(OnCssChanged);
			}
			catch ( Exception )
			{
			}
        }

        protected void OnCssChanged(object source, System.IO.FileSystemEventArgs e)
        {
			// Look only for Changes in .css

			// here we need to find out which .css file changed and only invalidate those
			string name = e.Name;
			// Nothing to evict while the shared CSS cache does not exist.
			if (name == null || null == WebAgent.designCssFiles)
				return;
			name = name.ToLower(System.Globalization.CultureInfo.InvariantCulture);
			if ( ! name.EndsWith(".css") )
				return;

			DateTime now = System.DateTime.Now;
			TimeSpan timeSpan = now - timeStamp;
			// Same one-second filter as the config watcher, tracked separately for CSS changes.
			if ( timeSpan < TimeSpan.FromSeconds(1) )
				return;
			timeStamp = now;


			// The lower-cased file name is matched against cache keys after either slash kind,
			// case-sensitively, e.g. "site.css" matches a key ending in "/site.css".
			string unixTail = @"\"+name;
			string dosTail = "/" + name;
			ArrayList toRemove = null;
			// Matches are collected first and removed after the loop, so the cache is not changed
			// while its keys are enumerated.
			foreach (string aName in WebAgent.designCssFiles.Keys)
			{
				if (aName != null && (aName.EndsWith(dosTail) || aName.EndsWith(unixTail)))
				{
					if(null == toRemove)
						toRemove = new ArrayList();
					toRemove.Add(aName);
				}
			}

			// If no cached entry matches, no control is refreshed.
			if ( null == toRemove)
				return;

			foreach(string aName in toRemove)
			{
				WebAgent.designCssFiles.Remove(aName);
			}
			// Goes through the shared ConfigFileManager, which clears designCssFiles entirely and
			// refreshes every control of every config file.
			AppStylingManagerDesign.configFileManager.UpdateAllDesignControls();
        }
    }
}
