using System;
using System.Web;
using System.Web.UI;

namespace Infragistics.WebUI.Shared.Util 
{
	/// <summary>
	/// Resolves client file locations and registers client script includes.
	/// </summary>
	public class ClientScript
	{
		#region Private Constants
		private const string ConfigNodeName				= "infragistics.web";
		#endregion
		#region Public Constants
		public const string JS_RootPath					= "/ig_common/20053/scripts/";
		public const string CSS_DefaultPath				= "/ig_common/20053/styles/default/";
		public const string FORMS_RootPath				= "/ig_common/20053/Forms/WebSchedule/";
		#endregion

		#region Private Members
		private static System.Collections.Hashtable configSettings		= null; 
		private static bool CheckedForConfig											= false;
		/// <summary>
		/// resource path, if available, else client path.
		/// </summary>
		private const string CSOMUrl = "/ig_common/20053/scripts/ig_shared.js";
		public const string JS_Common_Path = "/ig_common/20053/scripts/ig_shared.js";
		private const string CSOMFileName = "ig_shared.js";
		private const string CSOMResourcePath = "Infragistics.WebUI.Shared.JS.ig_shared.js";
		private const string CSOMKey = "IGCSOM";

		/// <summary>
		/// Tag used when adding any inteligent client reference to a page
		/// </summary>
		private const string JSInclude	= "<script type=\"text/javascript\" src=\"{0}\" ></script>";

		#endregion //Private Members

		/// <summary>
		/// Registers the 'ig_shared.js' file in common with the calling
		/// page in the appropriate manner.
		/// </summary>
		public static void RegisterCommonScriptResource(System.Web.UI.Page p, string path) 
		{
			if (null == p)
				return;
			// The default URL doubles as the property value when no path is supplied, so the
			// default path is registered unless the script directory is configured.
			ClientScript.ResolveAndRegisterClientScriptInclude(
				CSOMUrl,
				string.Empty,
				(((null != path) && (0 < path.Length)) ? path : CSOMUrl),
				CSOMFileName,
				p,
				CSOMKey
				);
		}

		/// <summary>
		/// Registers under the runtime type of the control; the overload below takes the type
		/// explicitly, though the type is not used for registration.
		/// </summary>
		public static void ResolveAndRegisterClientScriptInclude(
			string defaultValue, 
			string embeddedResourcePath, 
			string propertyValue, 
			string fileName, 
			Control control,
			string key)
		{
			if (null == control)
				return;
			System.Type controlType = control.GetType();
			ClientScript.ResolveAndRegisterClientScriptInclude(defaultValue, embeddedResourcePath, propertyValue, fileName, control, key, controlType);

		}

		public static void ResolveAndRegisterClientScriptInclude(
			string defaultValue, 
			string embeddedResourcePath, 
			string propertyValue, 
			string fileName, 
			Control control,
			string key,
			Type registerWithType)
		{
			if (null == control)
				return;
			string pathToUse = defaultValue;

			// A configured script directory overrides both the property value and the embedded
			// resource; only the file name of fileName is kept and joined to that directory.
			if (IsScriptDirectoryDefinedInConfig())
			{
				pathToUse = ClientScript.ResolveJavaScriptFileName(fileName, control);
				ClientScript.RegisterClientScriptInclude(pathToUse, key, control);
				return;
			}
			// An empty, null or default property value falls through to the resource check; if no
			// resource path is given, the property value itself is registered, so a null or empty
			// value registers nothing.
			if ((propertyValue == defaultValue) 
				|| (null == propertyValue)
				|| (0 == propertyValue.Length))
			{
				if ((null != embeddedResourcePath) && (0 < embeddedResourcePath.Length))
				{
					pathToUse = embeddedResourcePath;
					return;
				}

			}
			pathToUse = propertyValue; 
			ClientScript.RegisterClientScriptInclude(pathToUse, key, control);


		}

		private static void RegisterClientScriptInclude(string fileName, string key, Control control)
		{
			if ((null == control) || (null == fileName) || (0 >= fileName.Length))
				return;
			
			// The control may itself be the page; otherwise its Page is used, and a control not
			// yet on a page registers nothing.
			System.Web.UI.Page p = control as System.Web.UI.Page;
			if (null == p)
				p = control.Page;
			if (null == p)
				return;

			// Registration is keyed, so a second call with the same key on the same page adds the
			// include only once.
			p.RegisterClientScriptBlock(key, string.Format(JSInclude, fileName));

		}


		/// <summary>
		/// Returns whether there is a script directory specified in the web.config.
		/// The script handler will return CSOM as well.
		/// </summary>
		/// <returns></returns>
		public static bool IsScriptDirectoryDefinedInConfig()
		{
			if (null != ConfigSettings && 0 < ConfigSettings.Count)
			{
				string configPath = ConfigSettings["javaScriptDirectory"] as string;
				if (null != configPath && configPath.Length > 0)
				{ 
					return true;
					
				}
			}
			return false;
		}


		/// <summary>
		/// Returns the config settings as a hashtable
		/// </summary>
		private static System.Collections.Hashtable ConfigSettings
		{
			// Read once per process: the flag is set before the lookup, so a missing section
			// yields null for every later call and config changes are not picked up without a
			// restart.
			get
			{
				if (!CheckedForConfig)
				{
					CheckedForConfig = true;
					configSettings = System.Configuration.ConfigurationSettings.GetConfig(ConfigNodeName) as System.Collections.Hashtable;
				}
				return configSettings;
			}
		}

		/// <summary>
		/// Called by the control to resolve the javaScriptDirectory, if defined.
		/// If javaScriptDirectory is defined, the fileName is combined with it.
		/// If not, the property value is returned.
		/// </summary>
		/// <param name="originalPath">The fileName</param>
		/// <param name="control">The control registering the include</param>
		/// <returns></returns>
		public static string ResolveJavaScriptFileName(string originalPath, System.Web.UI.Control control)
		{
			if (null != ConfigSettings && 0 < ConfigSettings.Count)
			{
				string configPath = ConfigSettings["javaScriptDirectory"] as string;
				if (null != configPath && configPath.Length > 0)
				{
					// Only the last segment of originalPath survives; for "~/scripts/ig_shared.js"
					// with directory "~/js" the result resolves "~/js/ig_shared.js".
					string fileName = System.IO.Path.GetFileName(originalPath);
					// The separator is taken from the configured path itself, so a directory
					// written with backslashes gets a backslash appended rather than a slash.
					char separatorChar = GetPathSeparatorChar(configPath);
					if (configPath[configPath.Length-1] != separatorChar)
						configPath = configPath + separatorChar;
					return ResolveUrl(configPath + fileName, control);
				}
			}

			return ResolveUrl(originalPath, control);

		}



		/// <summary>
		/// Resolves urls that start with '~'. Used by the various CSS-PATH properties.
		/// </summary>
		/// <param name="url">The url to resolve.</param>
		/// <param name="control">The control registering the include</param>
		/// <returns></returns>
		public static string ResolveUrl(string url, System.Web.UI.Control control)
		{
			if (null == url || url.Length <= 0)
				return url;
			if (url[0] != '~')
				return url;

			string appPath;
			string applicationPath;

			//First try the HttpContext.Current property- don't need a control for this
			if(System.Web.HttpContext.Current != null && System.Web.HttpContext.Current.Request != null)
			{
				appPath = System.Web.HttpContext.Current.Request.ApplicationPath;
			
				if(appPath == null || appPath.Length <= 0)
					return url;

				// With ApplicationPath "/" and url "~/img/a.gif" this gives "//img/a.gif", and
				// collapsing double slashes turns it into "/img/a.gif".
				applicationPath = appPath + url.Substring(1);
				//If user contorl is used as a subcontrol in app- the relative path exists
				//in Request.Path, but not Request.FilePath- need to remove
				applicationPath = applicationPath.Replace("//", "/");
				return applicationPath;
			}
			
			//Then look for a valid control, with a site and DocumentUrl.
			string appUrl = string.Empty;
				

			//Get the control site
			while(control != null && control.Site == null)
				control = control.Parent;
			// Without any sited control, "~/x/y.js" becomes "x/y.js": the tilde and the character
			// after it are both dropped.
			if(control == null)
				return url.Substring(url.IndexOf('~') + 2);
			

			System.Web.UI.Design.IWebFormsDocumentService service =
				control.Site.GetService(typeof(System.Web.UI.Design.IWebFormsDocumentService))
				as System.Web.UI.Design.IWebFormsDocumentService;
			
			if(service != null)
			{
				appUrl = service.DocumentUrl;
				if(appUrl == null || appUrl.Length <= 0)
					return url;

				// The document URL is cut at its last slash so the page name is removed and only
				// its folder is prefixed; a slash at index 0 is kept.
				int nameIndex = appUrl.LastIndexOf('/');

				if(nameIndex > 0)
				{
					appUrl = appUrl.Substring(0,nameIndex);
				}

				//Append together and remove and ~
				string appPathWithCorrectedDir = appUrl + url.Substring(1);
				appPathWithCorrectedDir = appPathWithCorrectedDir.Replace("//", "/");
				return appPathWithCorrectedDir;
			}
			//Leave it alone!
			else
				return url;
		}

		/// <summary>
		/// Called by the control to resolve the imageDirectory, if defined.
		/// If imageDirectory is defined, the originalPath is combined with it.
		/// If not, the resolved original path is returned.
		/// </summary>
		/// <param name="originalPath">The original imageUrl or image directory</param>
		/// <param name="control">The control registering the include</param>
		/// <returns></returns>
		public static string ResolveImageDirectory(string originalPath, System.Web.UI.Control control)
		{
			if (null != ConfigSettings && 0 < ConfigSettings.Count)
			{
				string configPath = ConfigSettings["imageDirectory"] as string;
				if (null != configPath && configPath.Length > 0)
				{
					char separatorChar = GetPathSeparatorChar(configPath);
					if (configPath[configPath.Length-1] != separatorChar)
						configPath = configPath + separatorChar;
					// When an image directory is configured, the original path is ignored entirely
					// and the directory itself is returned with a trailing separator.
					return ResolveUrl(configPath, control);
				}
			}
			//Check passed in path for blank path
			if (originalPath == null || originalPath.Length == 0)
				return originalPath;
				
			return ResolveUrl(originalPath, control);
		}

		/// <summary>
		/// Called by the control to resolve the CSS Directory, if defined.
		/// If cssDirectory is defined, the original path is ignored, and the config path
		/// is resolved and returned.
		/// If not, the resolved original path is returned.
		/// </summary>
		/// <param name="originalPath">The original CSS file or dir</param>
		/// <param name="control">The control registering the include</param>
		/// <returns></returns>
		public static string ResolveCSSDirectory(string originalPath, System.Web.UI.Control control)
		{
			//Just return the config path if it exists
			string configPath = ClientScript.GetConfigSetting("cssDirectory", control);
			if(configPath != null && configPath.Length > 0)
				return configPath;
				
			//Check passed in path for blank path 
			if (originalPath == null || originalPath.Length == 0)
				return originalPath;

			return ResolveUrl(originalPath, control);
		}



		/// <summary>
		/// Called by the style editor to resolve the forms Directory, if defined.
		/// If formsDirectory is defined, the original path is ignored, and the config path
		/// is returned.
		/// If not, the resolved original path is returned.
		/// </summary>
		/// <param name="originalPath">The original forms directory</param>
		/// <param name="control">The control registering the include</param>
		/// <returns></returns>
		public static string ResolveFormsDirectory(string originalPath, System.Web.UI.Control control)
		{
			//Just return the config path if it exists
			string configPath = ClientScript.GetConfigSetting("formsDirectory", control);
			if(configPath != null && configPath.Length > 0)
				return configPath;
				
			//Check passed in path for blank path 
			if (originalPath == null || originalPath.Length == 0)
				return originalPath;
				
			return ResolveUrl(originalPath, control);
		}

		private static string GetConfigSetting(string key, System.Web.UI.Control control)
		{
			if (null != ConfigSettings && 0 < ConfigSettings.Count)
			{
				string configPath = ConfigSettings[key] as string;
				if (null != configPath && configPath.Length > 0)
				{
					char separatorChar = GetPathSeparatorChar(configPath);
					if (configPath[configPath.Length-1] != separatorChar)
						configPath = configPath + separatorChar;
					return ResolveUrl(configPath, control);
				}
			}
			// Returns empty rather than null when unset, which the CSS and forms resolvers treat
			// as "no config path".
			return string.Empty;
		}
		

		private static char GetPathSeparatorChar(string path)
		{
			char unix = '/';
			char win	=	'\\';

			if(path == null || path.Length == 0)
				return unix;

			// Any backslash anywhere in the path selects the Windows separator; empty or null
			// paths default to a slash.
			if(path.IndexOf(win) != -1)
				return win;
        
			return unix;
		}

	}
}
