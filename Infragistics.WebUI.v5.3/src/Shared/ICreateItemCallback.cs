namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Private callback interface for creating rows and columns.
	/// </summary>
	public interface ICreateItemCallback 
	{
		/// <summary>
		/// Called to create a new item in the SparseArray.
		/// </summary>
		/// <param name="array">The owner array reference</param>
		/// <param name="relativeIndex">The index relative to the beginning of the SparseArray.</param>
		/// <returns></returns>
		object CreateItem( SparseArray array, int relativeIndex );
	}
}
