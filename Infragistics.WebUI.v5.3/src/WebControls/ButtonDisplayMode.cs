namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// An enumeration that describes how the button is rendered.
	/// </summary>
	public enum ButtonDisplayMode
	{
		/// <summary>
		/// Renders the button as an inline element (&lt;SPAN&gt;)
		/// </summary>
		Inline,
		/// <summary>
		/// Renders the button as an block element (shortcut DIV)
		/// </summary>
		Block
	}
}
