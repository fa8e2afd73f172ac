/// <summary>
/// Holds assembly-qualified names built by appending one shared version, culture and key suffix to
/// each name, so attributes such as the Editor on ClientSideEvents can name design-time types by
/// string alone.
/// </summary>
internal class AssemblyRef
{
	private const string AssemblyVersionString = "Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
	public const string DesignerAssembly = "Infragistics.WebUI.UltraWebListbar.v5.3.Design, " + AssemblyVersionString;
	public const string Design = "Infragistics.WebUI.Design.v5.3, " + AssemblyVersionString;
	public const string Designer = "Infragistics.WebUI.UltraWebListbar.Design.UltraWebListbarDesigner, " + DesignerAssembly;
	public const string GroupsEditor = "Infragistics.WebUI.UltraWebListbar.Design.GroupsEditor, " + DesignerAssembly;
	public const string StyleEditor = "Infragistics.WebUI.Design.StyleEditor, " + Design;
	public const string BaseResourceName = "Infragistics.WebUI.UltraWebListbar.Strings";
}
