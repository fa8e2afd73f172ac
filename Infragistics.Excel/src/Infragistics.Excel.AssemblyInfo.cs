using System.Reflection;
using System.Resources;

namespace Infragistics
{
	/// <summary>
	/// This class serves as a container for various assembly related constants used throughout the assembly.
	/// </summary>
	internal class AssemblyRef
	{
		/// <summary>
		/// name of the resource assembly
		/// </summary>
		public const string BaseResourceName = "Infragistics.Excel.strings";


		private const string AssemblyPrefix = "Infragistics";

		/// <summary>
		/// Assembly name specfied as target in AssemblyRef.cs.
		/// </summary>
		internal const string AssemblyName = "Infragistics.Excel.v7.1";

		/// <summary>
		/// The value for AssemblyProduct attribute.
		/// </summary>
		internal const string AssemblyProduct = AssemblyPrefix + ".Excel";

		/// <summary>
		/// Base of the value for AssemblyDescription attribute.
		/// </summary>
		internal const string AssemblyDescriptionBase = "Infragistics Excel class library";

		/// <summary>
		/// Configuration value for current build.
		/// </summary>
		internal const string Configuration = "Release";

		/// <summary>
		/// Value that will be suffix of AssemblyTitle attribute.
		/// </summary>
		internal const string ProductTitleSuffix = "";
	}
}
