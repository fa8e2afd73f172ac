namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Defines an object that maintains a reference to an owner object.
	/// </summary>
	public interface ICollectionObject
	{
		/// <summary>
		/// Called when the object is removed from the collection.
		/// </summary>
		/// <param name="owner">The owner object.</param>
		void OnRemovedFromCollection( WebObjectsCollectionBase owner );

		/// <summary>
		/// Called before the object is added to the collection.
		/// </summary>
		/// <param name="owner">The owner object.</param>
		void OnAddedToCollection( WebObjectsCollectionBase owner );
	}
}
