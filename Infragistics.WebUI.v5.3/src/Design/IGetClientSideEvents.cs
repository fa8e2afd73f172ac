namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// An interface used to extract client side events from a given class
	/// </summary>
	public interface IGetClientSideEvents
	{
		/// <summary>
		/// Returns the client-side events object for this instance.
		/// </summary>
		object GetClientSideEvents();
		/// <summary>
		/// Returns the name used for the control on the client side.
		/// </summary>
		string GetClientSideControlName();
	}
}
