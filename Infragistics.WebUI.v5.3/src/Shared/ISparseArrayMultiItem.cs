namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Represents a sparse array item that takes up more than one scroll index.
	/// </summary>
	public interface ISparseArrayMultiItem : ISparseArrayItem
	{
		/// <summary>
		/// Returns the total number of indexes the object takes up.
		/// </summary>
		int ScrollCount{ get; }

		/// <summary>
		/// Returns the specified item based on the scroll index. This could return the object in
		/// the SparseArray for the scroll index is represents (or takes up) or it might create a
		/// new object that will be used for rendering that can represent the item for that scroll index
		/// </summary>
		/// <param name="scrollIndex">The scroll index of the object to return. This index is always relative to the owner ISparseArrayMultiItem object.</param>
		/// <returns></returns>
		object GetItemAtScrollIndex( int scrollIndex );
	}
}
