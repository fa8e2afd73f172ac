namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Defines the interface used by the SparseArray.
	/// </summary>
	public interface ISparseArrayItem
	{
		/// <summary>
		/// Implemented to return an item that can be used to track the location of the cell in the array.
		/// </summary>
		/// <returns>The owner data for the object. This can later be useful in retrieving the cell object from the cell if thats we are given is the owner cell.</returns>
		object GetOwnerData( SparseArray context );

		/// <summary>
		/// Implemented to save the owner data.
		/// </summary>
		/// <param name="ownerData">The owner data.</param>
		void SetOwnerData( object ownerData, SparseArray context );
	}
}
