/*
 * Exposes a TBarButton; every factory Create method returns this interface.
 */
namespace Infragistics.WebUI.UltraWebToolbar {

	public interface ITBarButton {
		TBarButton Button {get; }
	}
}
