using System.Web.UI;
using System.ComponentModel;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Implemented by objects that can be serialized and deserialized and contain an id key.
	/// </summary>
	public interface IKeyedStateObject : IStateObject
	{
		/// <summary>
		/// An identifier used to find in the object
		/// </summary>
		[DefaultValue(null)]
		string Key
		{ get; set; }
	}
}
