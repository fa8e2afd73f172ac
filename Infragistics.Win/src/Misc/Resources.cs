#region Infragistics Source Cleanup (Region)

#region Using directives

using System.Runtime.InteropServices;
using System.Resources;

using Infragistics.Shared;



#endregion // Using directives

#region AssemblyRef

internal class AssemblyRef
{
	/// <summary>
	/// Base name of the string table that localized lookups in this assembly read from.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Win.Misc.strings";
}

#endregion // AssemblyRef

#region ResourceCustomizerLocator

internal class ResourceCustomizerLocator
{
	/// <summary>
	/// One shared customizer for the whole assembly, made when the class is first used, so custom
	/// strings apply to every control.
	/// </summary>
	internal static readonly ResourceCustomizer Customizer = new ResourceCustomizer();
}

#endregion // ResourceCustomizerLocator

namespace Infragistics.Win.Misc
{
	#region Resources class

	/// <summary>
	/// Provides access to the localizable resources of this assembly.
	/// </summary>
	[ComVisible(false)]
	public sealed class Resources
	{
		/// <summary>
		/// The private constructor prevents instances; all members are static.
		/// </summary>
		private Resources()
		{
		}
		#region Customizer
		/// <summary>
		/// Gets a reference to the <see cref="ResourceCustomizer"/> for localization.
		/// </summary>
		/// <remarks>
		/// <p class="note"><b>Note: </b>Although it is a read/write property, the ResourceCustomizer class isn't designed to be read. Therefore, you should not attempt to reference it from your application's code.</p>
		/// </remarks>
		public static ResourceCustomizer Customizer { get { return global::ResourceCustomizerLocator.Customizer; } }
		#endregion // Customizer

		#region GetString
		/// <summary>
		/// Get string resource identified by 'name' look in the local resource
		/// cache before loading the ResourceManager.
		/// </summary>
		/// <param name="name">string resource identifier </param>
		public static string GetString(string name
			, params object[] args)
		{
			// Args are passed on so SR can put them into the resource's format placeholders.
			return SR.GetString(name, args);
		}
		/// <summary>
		/// Get string resource identified by 'name' look in the local resource
		/// cache before loading the ResourceManager.
		/// </summary>
		/// <param name="name">string resource identifier </param>
		public static string GetString( string name )
		{
			return SR.GetString(name);
		}
		#endregion // GetString
		#region GetObject
		/// <summary>
		/// Get object resource identified by 'name' look in the local resource
		/// cache before loading the ResourceManager.
		/// </summary>
		/// <param name="name">object resource identifier </param>
		public static object GetObject( string name )
		{
			return SR.GetObject(name);
		}		
		#endregion // GetObject
	}
	#endregion // Resources Class
}
#endregion Infragistics Source Cleanup (Region)
