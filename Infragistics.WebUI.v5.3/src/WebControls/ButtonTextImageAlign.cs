namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Specifies the way the image and the text of a cell are aligned.
	/// </summary>
	public enum ButtonTextImageAlign
	{
		/// <summary>
		/// Align the image to the left of the text
		/// </summary>
		ImageLeft,

		/// <summary>
		/// Align the image to the right of the text
		/// </summary>
		ImageRight,

		/// <summary>
		/// Align the image above the text
		/// </summary>
		ImageTop,

		/// <summary>
		/// Align the image below the text
		/// </summary>
		ImageBottom,

		/// <summary>
		/// Align the text to the right of the image
		/// </summary>
		TextRightImageLeft,

		/// <summary>
		/// Align the text to the left of the image
		/// </summary>
		TextLeftImageRight
	}
}
