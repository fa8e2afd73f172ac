namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// TBarButton interface
	/// </summary>
	public interface ITBarButton
	{
		// Returns a reference to the underlying TBarButton object
		TBarButton Button { get; }
	}
}
