namespace Infragistics.WebUI.UltraWebToolbar {

	/// <summary>
	/// Specifies what browser category the control should use when generating client code.
	/// </summary>
	public enum BrowserTarget
		{
		/// <summary>
		/// UpLevel if detected as an UpLevel browser (XmlHttp), otherwise DownLevel.
		/// </summary>
		Auto				= 0,

		/// <summary>
		/// Generate code for the DownLevel category of browsers such as Netscape 4
		/// or Opera 5.
		/// </summary>
		DownLevel			= 1,

		/// <summary>
		/// Generate code for the UpLevel category of browsers such as Internet Explorer
		/// 5.5 or later.
		/// </summary>
		UpLevel				= 2,
		}
}
