namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// An enumeration that defines the shading pattern when rendering a gradient.
	/// </summary>
	public enum GradientType
	{
		/// <summary>
		/// The shade pattern is Left To Right. i.e.: The main color/shaded color better to the left side of the element and shades to the right.
		/// </summary>
		LeftToRight,
		/// <summary>
		/// The shade pattern is Top To Bottom. i.e.: The main color/shaded color better to the top of the element and shades to the bottom.
		/// </summary>
		TopToBottom
	}
}
