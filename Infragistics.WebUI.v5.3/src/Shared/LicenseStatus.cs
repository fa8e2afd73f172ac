namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Represents the status of an <see cref="UltraLicense"/>.
	/// </summary>
	[System.ComponentModel.EditorBrowsable( System.ComponentModel.EditorBrowsableState.Never )]
	public enum LicenseStatus
	{
		/// <summary>
		/// The license has not been checked.
		/// </summary>
		Unchecked,

		/// <summary>
		/// The license assembly could not be found.
		/// </summary>
		UnableToLocateLicenseAssembly,
	
		/// <summary>
		/// Security permissions were inufficient to check the license.
		/// </summary>
		InsufficientSecurityPermissions,
	
		/// <summary>
		/// Registry information was not found.
		/// </summary>
		RegKeyNotFound,
	
		/// <summary>
		/// The CD key is invalid.
		/// </summary>
		CDKeyInvalid,

		/// <summary>
		/// The license is a beta license whose period has expired.
		/// </summary>
		BetaExpired,
	
		/// <summary>
		/// The license is a beta license within its valid time period.
		/// </summary>
		BetaValid,

		/// <summary>
		/// The license is a trial license whose period has expired.
		/// </summary>
		TrialExpired,

		/// <summary>
		/// The license is an activation license whose grace period has expired.
		/// </summary>
		ActivationGracePeriodExpired,

		/// <summary>
		/// The CD key is valid.
		/// </summary>
		CDKeyValid,
	
		/// <summary>
		/// The license is a trial license within its valid time period.
		/// </summary>
		TrialValid,

		/// <summary>
		/// The license is an activation license within its grace period.
		/// </summary>
		ActivationGracePeriodValid,

		/// <summary>
		/// The license is a valid developer license.
		/// </summary>
		Licensed
	}
}
