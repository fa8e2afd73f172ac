#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterCellExitEditMode event.
	/// </summary>
	/// <seealso cref="CellEventArgs"/>
	public class AfterCellExitEditModeEventArgs : CellEventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="AfterCellExitEditModeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public AfterCellExitEditModeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) : base( node, column ) 
		{
		}
	}
}
