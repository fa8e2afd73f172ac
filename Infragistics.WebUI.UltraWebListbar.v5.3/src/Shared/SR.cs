/*
 * Looks up localized strings through a single lazily created SR instance that holds one
 * ResourceManager per non-empty semicolon-separated base name. Every public GetString overload
 * forwards to the culture-and-args version, which tries each manager in order, keeps the first
 * non-null hit and turns a miss into string.Empty. A null culture is passed straight to
 * ResourceManager, which then uses the current UI culture.
 */
using System;
using System.Reflection;
using System.Resources;
using System.Globalization;

namespace Infragistics.WebUI.Shared
{
	sealed class SR
	{
		/// <summary>
		/// The names are counted first so the array is sized exactly, then a manager is created for
		/// each non-empty name against this assembly, in list order.
		/// </summary>
		private SR()
		{
			string resNames = "Infragistics.WebUI.UltraWebListbar.Strings";
			string[] names = resNames.Split(';');
			int n = 0;
			foreach(string name in names)
			{
				if(name != null && name.Length > 0)
					n ++;
			}
			resources = new ResourceManager [n];
			Assembly a = this.GetType().Assembly;
			int i = 0;
			foreach(string name in names)
			{
				if(name != null && name.Length > 0)
					resources[i++] = new ResourceManager(name, a);
			}
		}
		private static SR GetLoader()
		{
			if (loader == null) 
			{
				lock (typeof(SR)) 
				{
					if (loader == null) 
					{
						loader = new SR();
					}
				}
			}
			return loader;
		}
		public static string GetString(string name)
		{
			return GetString(null, name);
		}
		public static string GetString(string name, params object[] args)
		{
			return GetString(null, name, args);
		}
		public static string GetString(CultureInfo culture, string name)
		{
			return GetString(culture, name, null);
		}
		public static string GetString(CultureInfo culture, string name, params object[] args)
		{
			SR sys = GetLoader();
			if (sys == null)
				return string.Empty;

			string res = sys.GetString(name, culture);
			if (res == null)
				res = string.Empty;

			// Formatting runs only with at least one argument and a string longer than two
			// characters; if string.Format throws, the unformatted resource text is returned.
			if (args != null && args.Length > 0)
			{
				if(res.Length > 2)
				{
					try
					{
						res = string.Format(null, res, args);
					}
					catch
					{
					}
				}				
			}
			return res;
		}
        
		
		private string GetString(string name, CultureInfo culture)
		{
			foreach(ResourceManager rm in resources)
			{
				string s = rm.GetString(name, culture);
				if(s != null)
					return s;
			}
			return null;
		}
		
		static SR loader = null;
		ResourceManager [] resources = null;
						

	}
}
