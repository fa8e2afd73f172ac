namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Contract for toolbar button creation; a set FactoryMethod lets this factory pass creation on
	/// to another, forming a chain.
	/// </summary>
	public interface IButtonFactory
	{
		// creates a new button
		ITBarButton Create();
		/// <summary>
		/// Overload taking the button text; the useCache overload takes a key instead.
		/// </summary>
		ITBarButton Create(string btnText);

		// Used to optionally mark this button factory as utilizing caching
		bool HasCache { get; }

		// provides a means of chaining your button factory with the toolbar's button factory
		IButtonFactoryPlugIn FactoryMethod { set; }

		// used to create a button, w/ or w/o using cache
		ITBarButton Create(string btnKey, bool useCache);
	}
}
