using System;
using System.Collections;
using System.IO;

using System.Web;
using System.Web.UI;
using System.Text;

using Infragistics.WebUI.Shared;


namespace Infragistics.WebUI.Shared.Util
{

	/// <summary>
	/// Provide access to static methods to ease the registration and call of JS libraries for controls
	/// </summary>
    public class ClientScript 
	{
		#region Constants

		/// <summary>
		/// Every default script, style and form path below is built on this folder, so changing it
		/// moves all of them together.
		/// </summary>
		private const string WEB_VERSION_FOLDER = "/ig_common/20071";
		private const string	ConfigNodeName = "infragistics.web";

		public const string	JS_RootPath				= WEB_VERSION_FOLDER + "/scripts/";
		public const string CSS_DefaultPath			= WEB_VERSION_FOLDER + @"/styles/default/";
		public const string FORMS_RootPath			= WEB_VERSION_FOLDER + @"/Forms/WebSchedule/";

		private const string CSOMUrl				= WEB_VERSION_FOLDER + @"/scripts/ig_shared.js";
		public const string JS_Common_Path				= CSOMUrl;
        public const string CSOMFileName			= "ig_shared.js";
		private const string CSOMResourcePath		= "Infragistics.WebUI.Shared.JS.ig_shared.js";
		private const string CSOMKey				= "IGCSOM";

		private const string JSInclude				= "<script type=\"text/javascript\" src=\"{0}\" ></script>";
		private const string InsideOfCallBack		= "IG_IN_CALL_BACK";
		private const string ProgressIndicatorKey	= "IG_PI_IMAGE";
		private const string ProgressIndicatorMemberVariable	= "ig_pi_imageUrl";
		
		public const string ScriptPriorityAttribute = " IG_FIRST='1'";
		#endregion // Constants

		#region Methods

        /// <summary>
        /// Registers the progress-indicator image variable once per page, then the shared script
        /// include. Returns an empty string when the page is null, otherwise the include tag.
        /// </summary>
        public static string RegisterCommonScriptResource(Control control, System.Web.UI.Page p, string path)
        {
            if (p == null)
                return "";

            if (!p.IsClientScriptBlockRegistered(ProgressIndicatorKey))
            {
                // With no image directory in config this returns the empty string, since a null
                // originalPath is only returned when empty. That sends the code to the fixed
                // fallback folder.
                string imagePath = ResolveImageDirectory("", null);
                if (imagePath != null && imagePath.Length > 0)
                {
                    // Backslashes from a config value are turned into slashes because the value
                    // ends up as a browser URL. A trailing slash is ensured so the file name
                    // appends cleanly, e.g. "~/img" becomes "~/img/ig_progressIndicator.gif".
                    imagePath = imagePath.Replace('\\', '/');
                    if (imagePath[imagePath.Length - 1] != '/')
                        imagePath += '/';
                    imagePath += "ig_progressIndicator.gif";
                }
                else
                {
                    imagePath = "/ig_common/images/";
                    imagePath += "ig_progressIndicator.gif";
                }

                StringBuilder sb = new StringBuilder("<script type=\"text/javascript\">\r\n<!--\r\nvar ");
                sb.Append(ProgressIndicatorMemberVariable).Append("='").Append(imagePath).Append("';");
                // Loading the image into a throwaway Image object preloads it on the client. The
                // try/catch keeps script errors in that step from stopping the rest of the page
                // script.
                sb.Append("try{(new Image()).src=").Append(ProgressIndicatorMemberVariable).Append(";}catch(ex){}");
                sb.Append("\r\n// -->\r\n</script>");
                p.RegisterClientScriptBlock(ProgressIndicatorKey, sb.ToString() );
            }
            // An empty or null path falls back to the built-in shared script URL. A directory set
            // in config overrides both inside the called method.
            return ClientScript.ResolveAndRegisterClientScriptInclude(CSOMUrl, string.Empty, (path != null && path.Length > 0 ) ? path : CSOMUrl, CSOMFileName, p, CSOMKey);
        }

        public static string RegisterCommonScriptResource(System.Web.UI.Page p, string path)
		{
			// The page also acts as the control, so the include is registered directly on it.
			return RegisterCommonScriptResource( p, p, path );
		}
		
		/// <summary>
		/// Walks up the inheritance chain to the first type whose namespace starts with
		/// "Infragistics". Returns null for a null control or when only System.Object is reached.
		/// </summary>
		internal static Type GetInfragisticsBaseControlType(Control c)
		{
			Type type = null;
			if (c != null)
			{
                type = c.GetType();
				// Types with a null namespace are treated as outside Infragistics and skipped.
				while(  (type.Namespace == null || !type.Namespace.StartsWith("Infragistics")) && 
                            type != typeof(object) )
				{
					type = type.BaseType;
				}
			}

			return type != typeof(object) ? type : null;
		}

		#region ResolveAndRegisterJavascriptInclude

		/// <summary>
		/// Registers an external script include with the Page
		/// </summary>
		/// <param name="defaultValue">Default path of the external script</param>
		/// <param name="embeddedResourcePath">Path of the embedded resource</param>
		/// <param name="propertyValue">Path of the external script set on the control</param>
		/// <param name="fileName">File name of the script</param>
		/// <param name="control">Control within the page</param>
		/// <param name="key">Unique Key for registering the script block.</param>
		/// <returns>Script code needed to render HTML out to browser</returns>
		/// <remarks>Scripts will always come out BEFORE all script blocks. The order in which you 
		/// execute the methods in this class do not matter.</remarks>
		public static string ResolveAndRegisterClientScriptInclude( string defaultValue, string embeddedResourcePath, 
																    string propertyValue, string fileName, 
																    Control control, string key )
		{
			if( null == control )
				return string.Empty;
			
			Type type = control.GetType();
			return ResolveAndRegisterClientScriptInclude( defaultValue, embeddedResourcePath, 
				                  propertyValue, fileName,  control, key,  type );
		}

		/// <summary>
		/// Registers an external script include with the Page
		/// </summary>
		/// <param name="defaultValue"></param>
		/// <param name="embeddedResourcePath"></param>
		/// <param name="propertyValue"></param>
		/// <param name="fileName"></param>
		/// <param name="control"></param>
		/// <param name="key"></param>
		/// <param name="registerWithType"></param>
		/// <returns></returns>
		public static string ResolveAndRegisterClientScriptInclude( string defaultValue, string embeddedResourcePath, 
															   string propertyValue, string fileName, 
															   Control control, string key, Type registerWithType )
		{
			if( null == control )
				return string.Empty;

			string fileInclude = defaultValue;

			// If the config setting has a value, let's put that in since it's global for the site
			if( IsScriptDirectoryDefinedInConfig() )
			{
				fileInclude = ResolveJavaScriptFileName( fileName, control );
				return RegisterClientScriptInclude(fileInclude, key, control, registerWithType);
			}

			fileInclude = propertyValue;
			return RegisterClientScriptInclude(fileInclude, key, control, registerWithType);
		}

		/// <summary>
		/// Returns a string with the Script injected in the page
		/// </summary>
		/// <param name="fileName">File to inlcude</param>
		/// <param name="key">String key for the script being included</param>
		/// <param name="control">Page for rendering the script (to have to option of returning the injected string and writing it manually to the page)</param>
		/// <param name="registerWithType">Type of control registering this.</param>
		/// <remarks>Scripts will always come out BEFORE all script blocks. The order in which you 
		/// execute the methods in this class do not matter.</remarks>
		private static string RegisterClientScriptInclude( string fileName, string key, Control control, Type registerWithType)
		{
			if( null == control || null == fileName || fileName.Length <= 0 )
				return string.Empty;

			Page page = control as Page;

			if( null == page )
				page = control.Page;
			
			if( null == page )
				return string.Empty;

			// return the script in case the control wants to write this out explicitly
			page.RegisterClientScriptBlock(key, string.Format( JSInclude, fileName ));
			
			return string.Format( JSInclude, fileName );
		}
		
		/// <summary>
		/// Returns whether or not all script is being pulled from a directory specified in the config
		/// file.
		/// </summary>
		/// <returns></returns>
		public static bool IsScriptDirectoryDefinedInConfig()
		{
			if( null != ConfigSettings && ConfigSettings.Count > 0 )
			{
				string virtualDirectory = ConfigSettings["javaScriptDirectory"] as string;
				return virtualDirectory != null && virtualDirectory.Length > 0;
			}

			return false;
		}

		/// <summary>
		/// The config section is read only once per AppDomain, and a missing section stays cached
		/// as null. Changes to web.config reach it only through an application restart.
		/// </summary>
		private static bool CheckedForConfig = false;
		private static System.Collections.Hashtable configSettings = null;

		/// <summary>
		/// Returns the config settings for this site or null, if none exist
		/// </summary>
		internal static System.Collections.Hashtable ConfigSettings
		{
			get
			{
				if( !CheckedForConfig )
				{
					CheckedForConfig = true;
					configSettings =  System.Configuration.ConfigurationSettings.GetConfig( ConfigNodeName ) as System.Collections.Hashtable;
				}

				return configSettings;
			}
		}
		
		/// <summary>
		/// This method returns a fully qualified name for a file include for runtime and designtime.
		/// </summary>
		/// <param name="originalPath">Currently this must be a virtual directory style path</param>
		/// <param name="control">Control instance</param>
		/// <returns></returns>
		public static string ResolveJavaScriptFileName( string originalPath, Control control)
		{
			string newFullyQualifiedName = originalPath; 

			if( null != ConfigSettings && ConfigSettings.Count > 0 )
			{
				string virtualDirectory = ConfigSettings["javaScriptDirectory"] as string;
				// Currently, we are only taking virtual folder wide files. We probably want to 
				// move on to wwwroot-based files.
				if( virtualDirectory != null && virtualDirectory.Length > 0 )
				{
					string filename = System.IO.Path.GetFileName( originalPath );
					
					char pathSeparatorChar = GetPathSeparatorChar(virtualDirectory);

					if ( virtualDirectory[virtualDirectory.Length - 1] != pathSeparatorChar )
						virtualDirectory += pathSeparatorChar;
					
					return ClientScript.ResolveUrl(virtualDirectory + filename, control);
				}
			}

			return ClientScript.ResolveUrl( newFullyQualifiedName, control );
		}

		/// <summary>
		/// Returns the javascript directory if it exists
		/// </summary>
		/// <returns></returns>
		public static string GetJavaScriptDirectoryFromConfig()
		{
			if( null != ConfigSettings && ConfigSettings.Count > 0 )
			{
				string virtualDirectory = ConfigSettings["javaScriptDirectory"] as string;
				return virtualDirectory;
			}

			return null;
		}

		#endregion // ResolveAndRegisterJavascriptInclude

		#region Resolve Method Related Methods

		/// <summary>
		/// Returns a site only in design mode, falling back to the page's site. Runtime sites are
		/// discarded so that callers can treat a non-null result as the designer.
		/// </summary>
		internal static System.ComponentModel.ISite GetDesignSite( Control control )
		{
			if (control == null)
			{
				return null;
			}

			System.ComponentModel.ISite site = control.Site;
			if (site == null && control.Page != null)
			{
				site = control.Page.Site;
			}

			if (site != null && !site.DesignMode)
				site = null;

			return site;
		}

		/// <summary>
		/// Ensures the path is resolved.
		/// </summary>
		/// <param name="url">This value will be returned as is unless it starts with tilde(~).</param>
		/// <param name="control">This will be used in determining whether it is within
		/// a design mode site.</param>
		/// <returns></returns>
		public static string ResolveUrl(string url, Control control)
		{
			return ResolveUrl(url, control, false);
		}

		/// <summary>
		/// Ensures the path is resolved.
		/// </summary>
		/// <param name="url">This value will be returned as is unless it starts with tilde(~).</param>
		/// <param name="control">This will be used in determining whether it is within
		/// a design mode site.</param>
		/// <param name="bypassFilter">Not used in resolving the path.</param>
		/// <returns></returns>
		public static string ResolveUrl(string url, Control control, bool bypassFilter)
		{
			if (url == null || url.Length == 0 || url[0] != '~')
				return url;
			if ((System.Web.HttpContext.Current != null) && (System.Web.HttpContext.Current.Request != null))
			{
				string applicationPath = System.Web.HttpContext.Current.Request.ApplicationPath;
				if (applicationPath == null || applicationPath.Length == 0)
					return url;

				string retVal = applicationPath + url.Substring(1);
				retVal = retVal.Replace(@"//", @"/");
				return retVal;
			}
			// With no HTTP context, such as in the designer, resolution falls back to project or
			// IIS paths.
			return ResolveUrlDesignTime(url, control);
		}

		/// <summary>
		/// Resolves a url at designtime
		/// </summary>
		/// <param name="url"></param>
		/// <param name="control"></param>
		/// <returns></returns>
		public static string ResolveUrlDesignTime(string url, Control control)
		{
			System.Reflection.BindingFlags flags;
			string resolvedUrl;

			bool relativePath = url.IndexOf('~') == 0;
			System.ComponentModel.ISite site = ClientScript.GetDesignSite(control);

			if ( null == site )
			{
				// Outside the designer, "~" becomes "." so that the path stays relative.
				if ( relativePath )
					return "." + url.Substring(1);
				return url;
			}

			if ( relativePath )
			{
				flags = System.Reflection.BindingFlags.GetProperty | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Instance;
				resolvedUrl = url.Remove(0, 1);

				System.Reflection.Assembly envdteasm = System.Reflection.Assembly.LoadWithPartialName("EnvDTE");

				Type dte = envdteasm.GetType("EnvDTE.DTE");
				Type doc = envdteasm.GetType("EnvDTE.Document");
				Type prjItem = envdteasm.GetType("EnvDTE.ProjectItem");
				Type prj = envdteasm.GetType("EnvDTE.Project");

				object vsdte;
				object activeDoc;
				object docProject;
				object contProject;

				vsdte = ((IServiceProvider)site).GetService(dte);

				activeDoc = dte.InvokeMember("ActiveDocument", flags, null, vsdte, new object[0]);
				docProject = doc.InvokeMember("ProjectItem", flags, null, activeDoc, new object[0]);
				contProject = prjItem.InvokeMember("ContainingProject", flags, null, docProject, new object[0]);

				string prjFolder = (string) prj.InvokeMember("FileName", flags, null, contProject, new object[0]);

				// Cuts at the first dot, which drops the project file extension. A dot anywhere
				// earlier in the folder path would cut the path there as well.
				prjFolder = prjFolder.Split(new char[] { '.' })[0];

				char delmType = '/';
				int pos = prjFolder.LastIndexOf(delmType) + 1;

				if ( pos == 0 )
				{
					delmType = '\\';
					pos = prjFolder.LastIndexOf(delmType) + 1;
				}

				// A trailing separator would leave the project name empty, so it is stripped
				// before the name is taken.
				if ( pos == prjFolder.Length )
				{
					prjFolder = prjFolder.Remove(prjFolder.Length - 1, 1);
					pos = prjFolder.LastIndexOf(delmType) + 1;
				}

				string prjName = prjFolder.Substring(pos, prjFolder.Length - pos);

				string activeDocPath = (string) doc.InvokeMember("Path", flags, null, activeDoc, new object[0]);
				
				// The document path is truncated right after the project name and the "~"-relative
				// remainder is appended with backslashes. If the name is not found, IndexOf
				// returns -1 and the cut lands at name length minus one.
				pos = activeDocPath.IndexOf(prjName) + prjName.Length;
				resolvedUrl = activeDocPath.Remove(pos, activeDocPath.Length - pos) + "\\" + resolvedUrl.Replace("/","\\");

				return resolvedUrl;
			}
	
			// Rooted URLs are mapped to physical paths through the local IIS metabase, starting
			// from site 1. On any failure the original url is returned unchanged.
			if ( url.StartsWith("/") || url.StartsWith("\\"))
			{
				try 
				{
					System.DirectoryServices.DirectoryEntry ide = new System.DirectoryServices.DirectoryEntry("IIS://localhost/W3SVC/1/Root");
					string unResolvedPath = url.Replace("/","\\");
					string[] folders = unResolvedPath.Split(new char[]{'\\'});

					System.Text.StringBuilder fQName = new System.Text.StringBuilder();
					fQName.Append((string)ide.Properties["Path"].Value);

					System.DirectoryServices.DirectoryEntry systemdir = null;

					for (int i = 0; i < folders.Length; i++)
					{
						if ( folders[i].Length > 0 )
						{
							// We need to dig into the sub directories
							if ( null == systemdir )
							{
								systemdir = ide.Children.Find(folders[i], string.Empty);

								// The following is a hack which caters for the case
								// where the virtual directory is different than the
								// physical root.
								try
								{
									// Reading the first virtual directory's Path replaces the site
									// root. If that fails, its AppFriendlyName is tried, and after
									// that the folder name itself.
									systemdir.Properties.Contains("Path");
									fQName.Remove(0, fQName.Length);
									fQName.Append((string)systemdir.Properties["Path"].Value);
								}
								catch(Exception)
								{
									try
									{
										systemdir.Properties.Contains("AppFriendlyName");
										fQName.Append("\\");
										fQName.Append((string)systemdir.Properties["AppFriendlyName"].Value);
									}
									catch(Exception)
									{
										fQName.Append("\\");
										fQName.Append(folders[i]);
									}
								}

								continue;
							}
						    
							fQName.Append("\\");
							fQName.Append(folders[i]);
						}
					}

					url = fQName.ToString();
				}
				catch(Exception)
				{
				}
			}

			return url;
		}

		#endregion // Resolves and Related Methods
		
		#region ResolveImageDirectory and related methods

		/// <summary>
		/// Returns a root level directory as ResolveUrl for the image if all images are located
		/// in the same folder as specified in the WebConfig.
		/// </summary>
		/// <param name="originalPath"></param>
		/// <param name="control"></param>
		/// <returns></returns>
		public static string ResolveImageDirectory(string originalPath, Control control )
		{
			return ResolveImageDirectory(originalPath, control, false);
		}

		/// <summary>
		/// Returns a root level directory as ResolveUrl for the image if all images are located
		/// in the same folder as specified in the WebConfig.
		/// </summary>
		/// <param name="originalPath"></param>
		/// <param name="control"></param>
		/// <param name="bypassFilter">Passed on to ResolveUrl when the original path is resolved.</param>
		/// <returns></returns>
		public static string ResolveImageDirectory( string originalPath, Control control, bool bypassFilter )
		{
			string virtualDirectory = GetImageDirectoryFromWebConfig();
			// A configured image directory ignores originalPath entirely and returns the directory
			// only, with a trailing separator.
			if (virtualDirectory.Length > 0)
			{
				// if there is a trailing '/' then we need that to be the folder seperator char
                char pathSeparatorChar = GetPathSeparatorChar(virtualDirectory);

				if( virtualDirectory[virtualDirectory.Length-1] != pathSeparatorChar )
					virtualDirectory += pathSeparatorChar;

				return ClientScript.ResolveUrl(virtualDirectory, control);
			}

			// if there is an orginalPath provided then use it
			if( null == originalPath || originalPath.Length == 0 ) 
				return originalPath;

			return ClientScript.ResolveUrl( originalPath, control, bypassFilter );
		}

		/// <summary>
		/// Returns a string representing the image directory in the config file, if any.
		/// </summary>
		/// <returns></returns>
		public static string GetImageDirectoryFromWebConfig()
		{
			System.Collections.Hashtable config = ConfigSettings;
			if(  null != config  && config.Count > 0 )
			{
				string virtualDirectory = config["imageDirectory"] as string;
				if( null != virtualDirectory )
					return virtualDirectory;
			}

			return string.Empty;
		}

		/// <summary>
		/// Unlike the script and image methods, the config value here is returned already resolved
		/// and with a trailing separator.
		/// </summary>
		public static string ResolveCSSDirectory( string originalPath, Control control )
		{
			string cssValue = GetConfigSetting("cssDirectory", control);

			// If a css directory is specified use this value
			if ( null != cssValue && cssValue.Length>0 )
				return cssValue;

			if(  null == originalPath || originalPath.Length == 0 ) 
				return originalPath;
			
			return
				ClientScript.ResolveUrl(originalPath, control);
		}

		/// <summary>
		/// Returns a root level directory as ResolveUrl for the formsDirectory if it exists in the config file.
		/// </summary>
		/// <param name="originalPath"></param>
		/// <param name="control"></param>
		/// <returns></returns>
		public static string ResolveFormsDirectory( string originalPath, Control control )
		{
			// If a forms directory is specified use this value
			string formsValue = GetConfigSetting("formsDirectory", control);
			if ( null != formsValue && formsValue.Length > 0 )
				return formsValue;

			if(  null == originalPath || originalPath.Length == 0 ) 
				return originalPath;
			
			return
				ClientScript.ResolveUrl(originalPath, control);
		}

		private static string GetConfigSetting(string key, Control control)
		{
			if( null != ConfigSettings && ConfigSettings.Count > 0 )
			{
				string virtualDirectory = ConfigSettings[key] as string;
				if( null != virtualDirectory && virtualDirectory.Length > 0 )
				{
					char pathSeparatorChar = GetPathSeparatorChar(virtualDirectory);

					if( virtualDirectory[virtualDirectory.Length-1] != pathSeparatorChar )
						virtualDirectory += pathSeparatorChar;

					return ClientScript.ResolveUrl(virtualDirectory, control);
				}
			}

			return string.Empty;
		}

		/// <summary>
		/// A path with any backslash is treated as backslash-separated. Empty or null input gives
		/// '/'.
		/// </summary>
		private static char GetPathSeparatorChar( string path )
		{
			const char slash		= '/';
			const char backslash	= '\\';

			if( null == path || path.Length == 0 )
				return slash;


			if( path.IndexOf(backslash) != -1 )
				return backslash;

			return slash;
		}

		#endregion // ResolveImageDirectory and related methods

		#region CallBack
		
		/// <summary>
		/// An empty script block under a fixed key serves as a per-request marker that
		/// IsInsideOfCallBack checks.
		/// </summary>
		public static void SetInsideOfCallBack( Control control )
		{
			Page page = control.Page;
			
			if( null == page || IsInsideOfCallBack(control) )
				return;

			// mark the page so that later checks know we are in the context of a callback
			page.RegisterClientScriptBlock(InsideOfCallBack, string.Empty);
		}

		/// <summary>
		/// Determines whether or not we are performing work within the context of a CallBack
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		public static bool IsInsideOfCallBack( Control control )
		{
			Page page = control.Page;
			
			// A callback is only possible on postback, so first requests always return false.
			if( null == page || !page.IsPostBack )
				return false;

			if( page.IsClientScriptBlockRegistered(InsideOfCallBack) )
				return true;

			return CallBackManager.IsAsyncPostBack(page);
		}

		#endregion // CallBack

		#region RegisterScriptBlock

		/// <summary>
		/// Registers a script at the bottom of the page, or renders it back to the caller 
		/// </summary>
		/// <param name="control"></param>
		/// <param name="type"></param>
		/// <param name="key"></param>
		/// <param name="script"></param>
		/// <returns></returns>
		/// <param name="insertTags"></param>
		/// <param name="render"></param>
		public static string RegisterScriptBlock( Control control, Type type, string key, StringBuilder script, bool insertTags, int render)
		{
			// render 2 means return without comment wrappers. render 1 means return the script.
			// Any other value registers it as a startup script. A missing page or a callback
			// forces 2, so nothing is registered on a page that will not render fully.
			Page page = control.Page;
			if( null == page )
				render = 2;

			if( IsInsideOfCallBack(control) )
				render = 2;
			
			if( insertTags )
			{
				if( render != 2 )
					script.Insert(0,"<!--\r\n").Append("\r\n//-->");

				script.Insert(0,"<script type='text/javascript'>").Append("</script>");
			}

			if( !insertTags && render != 2 )
				script.Insert(0,"\r\n");
			
			string scriptToWrite = script.ToString();
			if( render == 1 ||
				render == 2 )
				return scriptToWrite;

			// default behavior
			// register the script block.
            page.RegisterStartupScript(key, scriptToWrite);

			return string.Empty;
		}
		
		#endregion // RegisterScriptBlock

		/// <summary>
		/// Returns whether the provided HTML Text Writer is a Dummy Text Writer
		/// </summary>
		/// <param name="writer"></param>
		/// <returns></returns>
		public static bool IsNullRendering(Control control, System.Web.UI.HtmlTextWriter writer )
		{
			return control != null && CallBackManager.IsDummyRendering(control);
		}

		/// <summary>
		/// Returns whether the current post back is an async post back.
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		public static bool IsAsyncPostBack( Control control )
		{
			if (IsInsideOfCallBack(control))
				return true;

			return false;
		}

		#region ScriptManager
		/// <summary>
		/// A single shared instance serves all requests. Its cached state is static as well.
		/// </summary>
		private static ScriptManager scriptManager = new ScriptManager();
		public static ScriptManager ScriptManager
		{
			get
			{
				return scriptManager;
			}
		}

		#endregion //ScriptManager
		#endregion // Methods
	}
}
