namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Determines how the grid should behave when there isn't enough room to display a whole item.
	/// </summary>
	public enum ButtonOverflow
	{
		/// <summary>
		/// Indicates that the grid should use the current width of the item to draw it, hiding the overflowing cells.
		/// </summary>
		Fixed,
		/// <summary>
		/// Indicates that the grid should not wrap the text of the cells that doesn't fit in the current display area.
		/// </summary>
		NoWordWrap,
		/// <summary>
		/// Indicates that the grid should wrap the text of the cells that doesn't fit in the current display area. This option only has effect if the cells are displaying text.
		/// </summary>
		WordWrap
	}
}
