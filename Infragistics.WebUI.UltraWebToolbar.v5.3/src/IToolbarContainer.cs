namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Interface for controls that host a toolbar
	/// </summary>
	public interface IToolbarContainer
	{
		// returns the hosted toolbar
		UltraWebToolbar GetToolbar();

		// whether the container is shown as an icon
		bool IsIconified { get; }

		// called once the view state has been loaded
		void ViewStateLoaded();
	}
}
