namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Plug-in side of the factory chain; same members as IButtonFactory minus FactoryMethod, so it
	/// cannot chain further.
	/// </summary>
	public interface IButtonFactoryPlugIn
	{
		// creates a new button
		ITBarButton Create();
		ITBarButton Create(string btnText);

		// Used to optionally mark this button factory as utilizing caching
		bool HasCache { get; }

		// used to create a button, w/ or w/o using cache
		ITBarButton Create(string btnKey, bool useCache);
	}
}
