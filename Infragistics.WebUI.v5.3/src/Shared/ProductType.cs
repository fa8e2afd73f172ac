namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Defines the available platforms that the product supports.
	/// </summary>
	[System.ComponentModel.EditorBrowsable( System.ComponentModel.EditorBrowsableState.Never )]
	public enum ProductType
	{
		/// <summary>
		/// Windows Forms
		/// </summary>
		WinFormsComponent,

		/// <summary>
		/// Web Forms
		/// </summary>
		WebFormsComponent
	}
}
