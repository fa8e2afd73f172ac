namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// Describes the valid types of files the uddt can use in a combobox
	/// </summary>
	public enum FileTypes
	{
		/// <summary>
		/// Script files.
		/// </summary>
		JavaScript,
		/// <summary>
		/// Image files.
		/// </summary>
		Image
	}
}
