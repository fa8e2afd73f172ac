namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Version information for this release.
	/// </summary>
	public class AssemblyVersion
	{
		public const string CompanyName				= "Infragistics Inc.";
		public const string EndCopyrightYear		= "2007";
		/// <summary>
		/// AssemblyRef hard-codes this same major.minor in the design assembly name, so the two
		/// must change together.
		/// </summary>
		public const string MajorMinor				= "7.1";
		public const string Build					= "20071";
		public const string Revision				= "1055";
		/// <summary>
		/// For example, "7.1" + "." + "20071" + "." + "1055" gives "7.1.20071.1055".
		/// </summary>
		public const string Version					= MajorMinor + "." + Build + "." + Revision;
		// 3.0 is the contract version
		// following that possible the roll up version for the CLR 1.1 satellite assemblies
		public const string SatelliteContractVersion		= "3.0" + ".5000." + "0";
		public const string ToolBoxBitmapFolder		= "ToolboxBitmaps.CLR1.";
		public const string Configuration			= "Release";	// AssemblyConfigurationAttribute value
	}
}
