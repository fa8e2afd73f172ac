namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Defines an interface used by licensed components to get at the underlying license
	/// </summary>
	[System.ComponentModel.EditorBrowsable( System.ComponentModel.EditorBrowsableState.Never )]
	public interface IUltraLicensedComponent
	{
		/// <summary>
		/// The license for this component.
		/// </summary>
		UltraLicense License { get; }
	}
}
