namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Specifies the way the buttons appere by moving its content towards the selected direction
	/// This moves both image and content. For example:
	/// <u>Left</u> will move the content to the left
	/// </summary>
	/// <seealso cref="Appearance.ShiftContent"></seealso>
	public enum ButtonContentShiftType
	{
		/// <summary>
		/// Bits 1, 2, 4 and 8 mean up, right, down and left; the diagonals are sums such as UpLeft
		/// = 9.
		/// </summary>
		NotSet = -1,
		None = 0,
		Up = 1,
		Left = 8,
		/// <summary>
		/// Left 8 plus Up 1 gives 9.
		/// </summary>
		UpLeft = Left + Up,
		Down = 4,
		Right = 2,
		/// <summary>
		/// Right 2 plus Down 4 gives 6.
		/// </summary>
		DownRight = Right + Down,
		UpRight = Right + Up,
		DownLeft = Down + Left
	}
}
