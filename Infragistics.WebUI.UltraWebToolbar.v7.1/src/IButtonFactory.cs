/*
 * Declares button creation by text or cached key, with an assignable plug-in.
 */
namespace Infragistics.WebUI.UltraWebToolbar {

	public interface IButtonFactory {
		bool HasCache {get; }
		IButtonFactoryPlugIn FactoryMethod {set; }
		ITBarButton  Create();
		ITBarButton Create(string btnText);
		ITBarButton Create(string btnKey, bool useCache);
	}
}
