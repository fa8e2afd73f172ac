using System.Runtime.InteropServices;
using System.Resources;
using Infragistics.Shared;

/// <summary>
/// Holds the singleton ResourceCustomizer used by the resource strings.
/// </summary>
internal class ResourceCustomizerLocator
{
	/// <summary>
	/// Singleton ResourceCustomizer object.
	/// </summary>
	internal static readonly ResourceCustomizer Customizer = new ResourceCustomizer();
}

namespace Infragistics.Win
{
	#region SR class
	/// <summary>
	/// Provides access to strings in the Win assembly's resource file.
	/// </summary>	
	[ComVisible(false)]
	public sealed class Resources
	{
		// private so no creating new setup
		private Resources() 
		{

		}


		/// <summary>
		/// Returns the ResourceCustomizer instance used to customize the strings returned by 
		/// GetString(string).
		/// </summary>
		public static ResourceCustomizer Customizer
		{
			get
			{	
									
				// Every access returns the same shared instance held by ResourceCustomizerLocator.
				return ResourceCustomizerLocator.Customizer;
			}
		}

		/// <summary>
		/// Returns a formatted string from the current resource file.
		/// </summary>
		/// <param name="name">Name of the resource string to retrieve</param>
		/// <param name="args">Formatting arguments</param>
		/// <returns>The formatted string from the resource file.</returns>
		public static string GetString(string name, params object[] args)
		{
			// Forwards to SR, so lookup and formatting follow SR's behaviour.
			return SR.GetString(  name, args );
		}

		/// <summary>
		/// Returns the unformatted string from the current resource file.
		/// </summary>
		/// <param name="name">Name of the resource string to retrieve</param>		
		/// <returns>The string from the resource file.</returns>
		public static string GetString(string name)
		{
			return SR.GetString(name);
		}

		/// <summary>
		/// Returns the object from the current resource file.
		/// </summary>
		/// <param name="name">Name of the resource object to retrieve</param>		
		/// <returns>The requested object from the resource file.</returns>
		public static object GetObject(string name)
		{
			return SR.GetObject(name);
		}
	}
	#endregion SR class
}
