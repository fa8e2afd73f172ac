namespace Infragistics.WebUI.UltraWebToolbar
{

	/// <summary>
	/// Controls how text will be aligned within an element.
	/// </summary>
	public enum TextAlign
	{
    
		/// <summary>
		/// Text is left-aligned.
		/// </summary>
		Left = 0,

		/// <summary>
		/// Text is center-aligned.
		/// </summary>
		Center = 1,

		/// <summary>
		/// Text is right-aligned.
		/// </summary>
		Right = 2,

		/// <summary>
		/// Text is justified.
		/// </summary>
		Justify = 3
	}
}
