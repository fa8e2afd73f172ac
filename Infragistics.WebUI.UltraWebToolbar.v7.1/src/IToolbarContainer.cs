/*
 * Host contract: return the toolbar, report iconification, accept view-state-loaded calls.
 */
namespace Infragistics.WebUI.UltraWebToolbar {
	public interface IToolbarContainer {
		UltraWebToolbar GetToolbar();
		bool IsIconified { get; }
		void ViewStateLoaded();
	}
}
