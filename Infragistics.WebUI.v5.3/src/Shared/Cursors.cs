namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// An enumeration of the mouse cursors that can be displayed over an element.
	/// </summary>
	public enum Cursors
	{
		/// <summary>
		/// No cursor is specified.
		/// </summary>
		NotSet = 0,
		/// <summary>
		/// The default cursor.
		/// </summary>
		Default = 1,
		/// <summary>
		/// The cursor is determined by the browser.
		/// </summary>
		Auto = 2,
		/// <summary>
		/// A hand cursor.
		/// </summary>
		Hand = 3,
		/// <summary>
		/// A move cursor.
		/// </summary>
		Move = 4,
		/// <summary>
		/// A crosshair cursor.
		/// </summary>
		Crosshair = 5,
		/// <summary>
		/// A text cursor.
		/// </summary>
		Text = 6,
		/// <summary>
		/// A wait cursor.
		/// </summary>
		Wait = 7,
		/// <summary>
		/// A help cursor.
		/// </summary>
		Help = 8
	}
}
