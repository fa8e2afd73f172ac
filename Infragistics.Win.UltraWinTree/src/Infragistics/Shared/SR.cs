using System;
using System.Resources;
using System.Globalization;
using System.Reflection;
using System.Security.Permissions;

namespace Infragistics.Shared
{
	/// <summary>
	/// Lazily created singleton that looks up strings and objects in this assembly's resources,
	/// after an optional customizer has been checked.
	/// </summary>
	internal sealed class SR 
	{		
		private ResourceManager[] resources = null;

        private SR()
		{
            string resourceName = @"Infragistics.Win.UltraWinTree.strings";

            // The name may list several resource bases separated by semicolons. Empty parts are
            // counted out so the array holds no null managers.
            string[] resourceNames = resourceName.Split( ';' );

            int resNamesCount = 0;

            foreach ( string resName in resourceNames )
                if ( resName != null && resName.Length > 0 )
                    resNamesCount++;

            this.resources = new ResourceManager[ resNamesCount ];

            // ok ... assume calling assembly is the same as that which
            // contains the managed string resource. this is probably 
            // always true.
            Assembly assem = this.GetType( ).Assembly;

            int resIdx = 0;
            foreach ( string resName in resourceNames )
                if ( resName != null && resName.Length > 0 )
                    this.resources[ resIdx++ ] = new ResourceManager( resName, assem );
        }
		
		
		private static SR GetLoader() 
		{
			// Double-checked lock on the type object: the first check skips locking once the
			// loader exists, and the second stops two threads both creating it.
			if (loader == null) 
			{
				System.Type clsType = typeof(SR); 
	            System.Threading.Monitor.Enter(clsType); 
				try 
				{
					if (loader == null) 
						loader = new SR(); 
				}
				finally 
				{ 
                    System.Threading.Monitor.Exit(clsType); 
				} 
			}

			return loader;
		}
		

		// Helper functions
		public static string GetString(string name) 
		{
			return GetString((CultureInfo)null, name);
		}
		

		public static string GetString(string name, params object[] args)
		{
			return GetString((CultureInfo)null, name, args);
		}
		

		public static string GetString(CultureInfo culture, string name) 
		{
            return GetString(culture, name, (object[])null);
		}

		public static string GetString(CultureInfo culture, string name, params object[] args)
		{
			return GetStringHelper(true, culture, name, args);
		}

        private static string GetStringHelper( bool allowCustomizedStrings, CultureInfo culture, string name, params object[] args )
        {
            // Check if we should be getting string from some external source.
            // 
            string result;
            if ( allowCustomizedStrings )
                result = global::ResourceCustomizerLocator.Customizer.GetCustomizedString( name );
            else
                result = null;


            if ( null == result )
            {
                // Our default is to load from a resource file that was
                // loaded in this assembly.

                SR loader = SR.GetLoader();
                if ( null == loader )
                    return String.Empty;

                result = loader.GetString( name, culture );
            }


			if (result == null)
				result = String.Empty;

			// Formatting is attempted only when arguments were given and the text is longer than 2
			// characters. A format error is swallowed and the unformatted text is returned.
			if (args!=null && args.Length>0 && result.Length>2)
			{
				try
				{
					result = String.Format(null, result, args);
				}
				catch{}
			}

			return result;
		}

		private string GetString(string name, CultureInfo culture) 
		{
			string ret;
			// Resource managers are tried in the order the names were listed, and the first
			// non-null match wins.
			foreach ( ResourceManager rm in this.resources )
			{
				ret = rm.GetString( name, culture );

				if ( ret != null )
					return ret;
			}

			return null;
		}

        /// <summary>
        /// Returns a string from the resource file but not customized. This means that even if 
        /// a resource customizer is set, the returned string will not be one that would
        /// have probably been replaced.
        /// </summary>
        /// <param name="name"></param>		
        public static string GetUncustomizedString( string name )
        {
            return SR.GetUncustomizedString( (CultureInfo)null, name );
        }

        /// <summary>
        /// Returns a string from the resource file but not customized. This means that even if 
        /// a resource customizer is set, the returned string will not be one that would
        /// have probably been replaced.
        /// </summary>
        /// <param name="name"></param>		
        /// <param name="args"></param>		
        public static string GetUncustomizedString( string name, params object[] args )
        {
            return GetUncustomizedString( (CultureInfo)null, name, args );
        }

        /// <summary>
        /// Returns a string from the resource file but not customized. This means that even if 
        /// a resource customizer is set, the returned string will not be one that would
        /// have probably been replaced.
        /// </summary>
        /// <param name="culture"></param>		
        /// <param name="name"></param>		
        public static string GetUncustomizedString( CultureInfo culture, string name )
        {
            return SR.GetUncustomizedString( culture, name, (object[])null );
        }

        /// <summary>
        /// Returns a string from the resource file but not customized. This means that even if 
        /// a resource customizer is set, the returned string will not be one that would
        /// have probably been replaced.
        /// </summary>
        /// <param name="culture"></param>		
        /// <param name="name"></param>		
        /// <param name="args"></param>		
        public static string GetUncustomizedString( CultureInfo culture, string name, params object[] args )
        {
            // Bypasses the customizer. The design-time attributes below use this path so their
            // text always comes from the resources.
            return GetStringHelper( false, culture, name, args );
        }

		// Functions which grab objects
		public static object GetObject(string name) 
		{
			return GetObject((CultureInfo)null, name);
		}

        /// <summary>
        /// Gets an object by the specified name using the specified culture if applicable.
        /// </summary>
        /// <param name="culture">The culture information to use when retrieving the object</param>
        /// <param name="name">The name of the resource to get.</param>
        /// <returns></returns>
		public static object GetObject(CultureInfo culture, string name) 
		{
			SR loader = GetLoader();
			if (loader == null)
				return null;

			return loader.GetObject(name, culture);
		}

		private object GetObject( string name, CultureInfo culture )
		{
			object ret;
			foreach ( ResourceManager rm in this.resources )
			{
				ret = rm.GetObject( name, culture );

				if ( ret != null )
					return ret;
			}

			return null;
		}
		
		static SR loader;
	} // SR

	[AttributeUsage(AttributeTargets.All, AllowMultiple = false, Inherited = true)]
	internal sealed class LocalizedCategoryAttribute : System.ComponentModel.CategoryAttribute
	{
		public LocalizedCategoryAttribute(string category) : base(category)
		{
		}

		protected override string GetLocalizedString(string value)
		{
			return SR.GetUncustomizedString((CultureInfo)null, value);
		}
	}

	[AttributeUsage(AttributeTargets.All, AllowMultiple = false, Inherited = true)]
	internal sealed class LocalizedDescriptionAttribute : System.ComponentModel.DescriptionAttribute
	{
		private bool loaded = false;

		public LocalizedDescriptionAttribute(string description) : base(description)
		{
		}

		public override string Description
		{
			get
			{
				// The lookup runs once. The result replaces DescriptionValue, so later reads
				// return the localized text without looking it up again.
				if (!this.loaded)
				{
					this.loaded = true;
					this.DescriptionValue = SR.GetUncustomizedString((CultureInfo)null, base.Description);
				}

				return base.Description;
			}
		}
	}

	[AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
	internal sealed class LocalizedUltraPropertyPageAttribute : UltraPropertyPageAttribute
	{
		public LocalizedUltraPropertyPageAttribute(string tabCaption, Type ultraPropControlType) : base(tabCaption, ultraPropControlType)
		{
		}

		public LocalizedUltraPropertyPageAttribute(string tabCaption, string ultraPropControlType) : base(tabCaption, ultraPropControlType)
		{
		}

		public override string TabCaption
		{
			get
			{
				// Not cached: the caption is looked up again on every read.
				return SR.GetUncustomizedString((CultureInfo)null, base.TabCaption);
			}
		}
	}
	
} // namespace Infragistics.Shared
