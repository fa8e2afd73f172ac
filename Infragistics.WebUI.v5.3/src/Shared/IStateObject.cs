using System.Web.UI;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Extends the IStateManager interface and allows objects 
	/// to participate in the ViewState mechanism within the ASP.NET framework.
	/// </summary>
	public interface IStateObject : IStateManager
	{ 
		/// <summary>
		/// Creates an instance of an object that supports IStateManager and is of the specified type.
		/// </summary>
		/// <param name="typeID">An identifier of an IStateManager-derived object.</param>
		/// <returns>An object that implements a ViewState.</returns>
		IStateManager CreateSubObject(string typeID);

		/// <summary>
		/// Returns a value indicating if an object has made any changes that need to be encoded 
		/// for storage in a persistent medium. An implementing object must mark all its properties 
		/// that do not contribute to the current state of the object using an unmarked state, or 
		/// otherwise the dirty flags will always be set.
		/// </summary>
		/// <param name="id">Identifies the specific PropertyKey (in the WebObjectBase class) that this method should check for. If 'id' is null, the entire state object is checked.</param>
		/// <returns>True if changes need to be persisted, false if not.</returns>
		bool IsDirty( string id );
	}
}
