/*
 * Looks up the shared library's localized strings from a fixed, ordered list of resource files in
 * this assembly. One loader is created on first use, under a lock, and it holds one
 * ResourceManager per listed name. Every public overload funnels into the version that takes a
 * culture and arguments, which asks the managers in list order and returns the first match. A
 * missing key comes back as an empty string, and arguments are applied only when the text is long
 * enough to hold a placeholder.
 */
using System;
using System.Text;
using System.Resources;
using System.Reflection;
using System.Threading;
using System.Globalization;

namespace Infragistics.WebUI.Shared
{
    internal sealed class SR
    {
        private ResourceManager[] resources = null;
		private static SR loader = null;

		private SR() 
		{
			string strResourceIDs = "Infragistics.WebUI.Shared.strings;Infragistics.WebUI.Shared.ButtonStrings";
			// Names are separated by semicolons, and empty segments are skipped, so a trailing
			// semicolon adds no manager.
			string[] resourceStrings = strResourceIDs.Split(';');
			int count = 0;

			// A first pass counts the usable names so the array is sized exactly; the two names
			// here give two slots.
			foreach(string resourceName in resourceStrings)
			{
				if (resourceName == null || resourceName.Length <= 0)
					continue;

				count++;
			}
            
			resources = new ResourceManager[count];

			// Every manager reads from the assembly that contains SR.
			Assembly assembly = GetType().Assembly;

			int iResource = 0;

			foreach(string resourceName in resourceStrings)
			{
				if (resourceName == null || resourceName.Length <= 0)
					continue;

				resources[iResource++] = new System.Resources.ResourceManager(resourceName, assembly);
			}
        }
		
        private static SR GetLoader() 
		{
            // Checked once without the lock so later calls skip locking, and again inside it, so
            // concurrent first callers still create only one loader.
            if (loader == null) 
			{
				Type type = typeof(SR);
				Monitor.Enter(type); 

				try 
				{
					if (loader == null)
						loader = new SR(); 
				} 
				finally 
				{ 
					Monitor.Exit(type); 
				} 
			} 

			return loader; 
		}

        public static string GetString(string name) 
		{
			// A null culture lets each ResourceManager use the current UI culture.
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

			string resource = sys.GetString(name, culture); 
			
			if (resource == null) 
				resource = string.Empty; 
			
			// Formatting is attempted only with arguments and text longer than two characters,
			// because the shortest placeholder, "{0}", has three. If formatting fails, the error
			// is swallowed and the unformatted text is returned.
			if (args != null && args.Length > 0 && resource.Length > 2) 
			{ 
				try 
				{ 
					resource = string.Format(null, resource, args); 
				} 
				catch 
				{ 
				} 
			} 
			
			return resource; 
		}

		private string GetString(string name, CultureInfo culture) 
		{ 
			// Managers are asked in the order the constructor listed them, so the earlier file
			// wins when two files define the same key. Null means no file has the key.
			foreach ( ResourceManager resource in this.resources )
			{
				string temp = resource.GetString(name, culture);

				if (temp != null)
					return temp;
			}

			return null;
		}
	}
}
