using System;
using System.Windows.Forms;
using System.Drawing.Design;

/// <summary>
/// A helper class which encapsulates assemby references.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// All version strings here must stay in step with AssemblyVersion; a mismatch in version or
	/// public key token stops the named types from loading.
	/// </summary>
	private const string AssemblyVersionString = "Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";

	public const string DesignAssembly = "Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
	public const string PanelDesigner  = "Infragistics.WebUI.Design.WebPanelDesigner, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
	// used for the Panel and LayoutPanelSystem. Ext will derive the resource name from the field name
	public const string BaseResourceName = "Infragistics.WebUI.Shared.strings;Infragistics.WebUI.Shared.ButtonStrings";

	/// <summary>
	/// Assembly-qualified name, resolved by type name at design time, so the assembly name and
	/// version must match the deployed design assembly exactly.
	/// </summary>
	public const string ButtonStyleEditor = "Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";

	// For the Button control we need another resource.
	public const string ButtonBaseResourceName = "Infragistics.WebUI.Shared.ButtonStrings";
}
