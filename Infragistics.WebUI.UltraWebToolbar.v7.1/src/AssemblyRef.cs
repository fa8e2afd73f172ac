using System;
using Infragistics.WebUI.UltraWebToolbar;
namespace Infragistics.WebUI.UltraWebToolbar
{
	// This class is used so that any change in version number will cause
	// a need to change the string below, so we don't get mismatch assembly
	// problems.
	internal class AssemblyRef
	{
		/// <summary>
		/// Every public string below appends this suffix, so a version or key change is made here
		/// once and all type references follow.
		/// </summary>
		private const string AssemblyVersionString = "Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
		public const string Design = "Infragistics.WebUI.Design.v7.1" + ", " + AssemblyVersionString;

		/// <summary>
		/// Assembly-qualified type name resolved by reflection at design time; the type and
		/// assembly parts must match the shipped design assembly exactly.
		/// </summary>
		public const string Designer = "Infragistics.WebUI.UltraWebToolbar.Design.UltraToolbarDesigner" + ", " + "Infragistics.WebUI.UltraWebToolbar.v7.1.Design" + ", " + AssemblyVersionString;
		public const string StyleEditor = "Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1" + ", " + AssemblyVersionString;

		public const string BaseResourceName = "Infragistics.WebUI.UltraWebToolbar.Strings";
	}
}
