/*
 * HTML 4.0/XHTML 1.0 doctype kinds, with Unknown as zero default.
 */
namespace Infragistics.WebUI.UltraWebToolbar {
	internal enum RenderDtdType {
		Unknown,
		Other,
		Html40Transitional,
		Html40Frameset,
		Html40Strict,
		Xhtml10Transitional,
		DefaultMissing,
	}
}
