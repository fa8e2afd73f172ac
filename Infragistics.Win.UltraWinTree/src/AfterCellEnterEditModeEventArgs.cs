#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterCellEnterEditMode event.
	/// </summary>
	/// <seealso cref="CellEventArgs"/>
	/// <seealso cref="CancelableCellEventArgs"/>
	public class AfterCellEnterEditModeEventArgs : CellEventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="AfterCellEnterEditModeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public AfterCellEnterEditModeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) : base( node, column ) 
		{
		}
	}
}
