namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// An interface used to obtain the html shown for an object at design time
	/// </summary>
	public interface IProvideDesignTimeHtml
	{
		/// <summary>
		/// Returns the html to render inside the designer.
		/// </summary>
		/// <returns></returns>
		string GetDesignTimeHtml();
	}
}
