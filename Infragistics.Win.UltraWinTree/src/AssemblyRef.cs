/// <summary>
/// Holds string constants naming the design-time assembly, the base resource name, and the assembly
/// name that serialization binding falls back to.
/// </summary>
internal class AssemblyRef
{
	public const string Design = "Infragistics.Win.UltraWinTree.v5.3.Design, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
	public const string BaseResourceName = "Infragistics.Win.UltraWinTree.strings";
	internal const string BinderAssemblyName = "Infragistics.Win.UltraWinTree.v5.3";

	public AssemblyRef()
	{
	}
}
