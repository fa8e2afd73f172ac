namespace Infragistics.Win.UltraWinListBar
{
	/// <summary>
	/// A specifier for how a group of list bar items is to be displayed.
	/// Sets the layout orientation to either sideways (horizontal) or 
	/// down (vertical).
	/// </summary>
	public enum Orientation
	{

		/// <summary>Items will be displayed and sized vertically.</summary>
		Vertical,

		/// <summary>
		/// Items will be displayed and sized horizontally.
		/// </summary>
		Horizontal

	}
	
	/// <summary>
	/// Identifies the set of commands available when the 'ShowContextMenus' property is true and using the default
	/// shortcut menu.
	/// </summary>
	public enum ContextMenuAction
	{
		/// <summary>
		/// The order of these values follows no pattern; adding new ones at the end keeps the
		/// existing numeric values unchanged.
		/// </summary>
		RemoveGroup,
		AddGroup,
		RemoveItem,
		AddItem,
		LargeIcons,
	}
	
	public enum PropertyIds
	{
		/// <summary>
		/// Numbering starts at 1, so 0 matches no property; later members count up from it, and
		/// inserting one shifts every value after it.
		/// </summary>
		Orientation = 1,
		Groups,
		Group,
		Items,
		Item,
		Selected,
		Style,
		Appearance,
		ItemAppearance,
		Text,
		LargeImageIndex,
		SmallImageIndex,
		HeaderAppearance,
		Appearances,
		BorderStyle,
		DefaultIcon,
		DefaultStyle,
		SmallImageList,
		LargeImageList,
		GroupButtonStyle,
		ItemButtonStyle,
		ShowContextMenus,
		GroupHeadersVisible,
	}


		
	public enum Style
	{
		LargeIcons,
		SmallIcons
	}
}
