/*
 * Names a before/after init phase; Unknown is the zero default.
 */
namespace Infragistics.WebUI.UltraWebToolbar {
	internal enum InitLifecycle {
		Unknown,
		PreInit,
		PostInit
	}
}
