namespace Infragistics.WebUI.Shared
{
    using System;
    using System.Reflection;

    /// <summary>
	/// Simply a helper class to encapsulate the the assembly version used by all Infragistics assemblies.
	/// </summary>
	public class AssemblyVersion
	{
		/// <summary>
		/// The Major and Minor values of the assembly version used by all Infragistics assemblies.
		/// </summary>
		public const string MajorMinor	= "5.3";
		/// <summary>
		/// The Build of the assembly version used by all Infragistics assemblies.
		/// </summary>
		public const string Build		= "20053";
		/// <summary>
		/// The Revision of the assembly version used by all Infragistics assemblies.
		/// </summary>
		public const string Revision	= "1057";
		/// <summary>
		/// The full assembly version used by all Infragistics assemblies.
		/// </summary>
		public const string Version	= AssemblyVersion.MajorMinor +"."+ AssemblyVersion.Build +"."+ AssemblyVersion.Revision;
	}		
}
