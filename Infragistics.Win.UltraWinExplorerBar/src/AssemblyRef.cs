using System.ComponentModel;

/// <summary>
/// Holds the names used for the explorer bar's resource strings and for rebinding serialized types
/// to the loaded explorer bar assembly.
/// </summary>
internal class AssemblyRef
{
	// The Designer will fail with a FileNotFoundException if it falls back to the Design-Time
	// UI (as may be the case with private, no-compact assemblies). If we specify the name of
	// the resource string, however, then the Designer will resort to displaying the text of the
	// GetDisplayText override without requiring the resource.
	//
	public const string BaseResourceName = "Infragistics.Win.UltraWinExplorerBar.strings";

	// The binder needs to know the assembly name to use if the name of the loaded
	// assembly cannot be obtained upon deserialization.
	//
	internal const string BinderAssemblyName = "Infragistics.Win.UltraWinExplorerBar.v5.3";
}
