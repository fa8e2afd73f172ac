using System.ComponentModel;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// A specialized version of <see cref="ICollectionObject"/> that also
	/// allows the object to maintain a unique identifier.
	/// </summary>
	public interface IKeyedObject
	{
		/// <summary>
		/// An identifier used to find in the object
		/// </summary>
		[DefaultValue(null)]
		string Key
		{ get; set; }

		/// <summary>
		/// Called when the object is removed from the collection.
		/// </summary>
		/// <param name="primaryCollection">The collection from which the item was removed.</param>
		void OnRemovedFromCollection(KeyedObjectCollectionBase primaryCollection);

		/// <summary>
		/// Called before the object is added to the collection.
		/// </summary>
		///<param name="primaryCollection">The collection to which the item has been added.</param>
		void OnAddedToCollection(KeyedObjectCollectionBase primaryCollection);
	}

}
