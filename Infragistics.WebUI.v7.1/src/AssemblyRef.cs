/*
 * Builds the assembly-qualified strings that attributes use to name design-time types and
 * resources, combining the design assembly name with the shared version constant, a neutral
 * culture and a fixed public key token.
 */
using System;

class AssemblyRef
{
	private const string AssemblyVersionString = "Version=" + Infragistics.WebUI.Shared.AssemblyVersion.Version + ", Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";

	public const string DesignAssembly			= "Infragistics.WebUI.Design.v7.1, " + AssemblyVersionString; 
	public const string PanelDesigner			= "Infragistics.WebUI.Design.WebPanelDesigner, " + DesignAssembly; 
	/// <summary>
	/// Holds two resource names separated by a semicolon, unlike ButtonBaseResourceName, which
	/// holds one.
	/// </summary>
	public const string BaseResourceName		= "Infragistics.WebUI.Shared.strings;Infragistics.WebUI.Shared.ButtonStrings"; 
	public const string ButtonStyleEditor		= "Infragistics.WebUI.Design.StyleEditor, " + DesignAssembly;
	public const string ButtonBaseResourceName	= "Infragistics.WebUI.Shared.ButtonStrings";
	public const string ProgressIndicatorImageName = "ig_progressIndicator.gif";
}
