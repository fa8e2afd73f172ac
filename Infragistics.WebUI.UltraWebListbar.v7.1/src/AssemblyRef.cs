/*
 * Defines constant assembly-qualified type and assembly names as strings, so that attributes such
 * as Editor can name types in other assemblies. Each name is composed from one shared version,
 * culture and key suffix.
 */
using System;


internal class AssemblyRef
{
	/// <summary>
	/// Every assembly-level constant below appends this suffix, so changing it here updates all of
	/// those references together.
	/// </summary>
	private const string _AssemblyVersionString = "Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";

	// the signed assembly for this project
	public const string  DesignerAssembly	= "Infragistics.WebUI.UltraWebListbar.v7.1.Design, " + _AssemblyVersionString;
	public const string  Design				= "Infragistics.WebUI.Design.v7.1, " + _AssemblyVersionString;

	/// <summary>
	/// Built on DesignerAssembly, so this type name resolves only if that assembly name and suffix
	/// match what is deployed.
	/// </summary>
	public const string  Designer			= "Infragistics.WebUI.UltraWebListbar.Design.UltraWebListbarDesigner, " + AssemblyRef.DesignerAssembly;
	
	public const string GroupsEditor = "Infragistics.WebUI.UltraWebListbar.Design.GroupsEditor, " + AssemblyRef.DesignerAssembly;
	public const string  StyleEditor		= "Infragistics.WebUI.Design.StyleEditor, " + AssemblyRef.Design;

	public const string BaseResourceName = "Infragistics.WebUI.UltraWebListbar.Strings";
}
