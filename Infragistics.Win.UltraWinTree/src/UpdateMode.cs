using System;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Enumeration that defines constants used to determine when to update values in the ultra tree.
	/// </summary>
    [Serializable()]
	public enum UpdateMode
	{
		/// <summary>
		/// Changes are applied to the data source when the active node is changed.
		/// </summary>
		OnActiveNodeChange = 0,

		/// <summary>
		/// Changes are applied to the data source when the active node is changed, or when the ultra tree loses focus.
		/// </summary>
		OnActiveNodeChangeOrLostFocus = 1,

		/// <summary>
		/// Changes are applied to the data source when the active cell is changed.
		/// </summary>
		OnActiveCellChange = 2,

		/// <summary>
		/// Changes are applied to the data source when the active cell is changed or when the ultra tree loses focus.
		/// </summary>
		OnActiveCellChangeOrLostFocus = 3

	}
}
