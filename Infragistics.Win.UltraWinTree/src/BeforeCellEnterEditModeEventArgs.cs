#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeCellEnterEditMode event.
	/// </summary>
	/// <seealso cref="CancelableCellEventArgs"/>
    /// <seealso cref="CellEventArgs"/>
	public class BeforeCellEnterEditModeEventArgs : CancelableCellEventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="BeforeCellEnterEditModeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public BeforeCellEnterEditModeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) : base( node, column ) 
		{
		}
	}
}
