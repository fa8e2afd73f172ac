/*
 * Declares the factory's creation and cache members, without its plug-in setter.
 */
namespace Infragistics.WebUI.UltraWebToolbar {

	public interface IButtonFactoryPlugIn {
		bool HasCache {get; }
		ITBarButton  Create();
		ITBarButton Create(string btnText);
		ITBarButton Create(string btnKey, bool useCache);
	}
}
