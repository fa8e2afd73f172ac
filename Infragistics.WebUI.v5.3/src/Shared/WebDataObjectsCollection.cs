namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Represents a collection of <see cref=" WebDataObject"/> objects.
	/// </summary>
	public abstract class WebDataObjectsCollection : KeyedWebObjectsCollectionBase
	{
		/// <summary>
		/// Initializes a new instance of the WebDataObjectsCollection class.
		/// </summary>
		public WebDataObjectsCollection() : base()
		{
		}
	}
}
