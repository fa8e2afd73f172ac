#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeCellActivate event.
	/// </summary>
	/// <seealso cref="CancelableCellEventArgs"/>
	public class BeforeCellActivateEventArgs : CancelableCellEventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="BeforeCellActivateEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public BeforeCellActivateEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) : base( node, column ) 
		{
		}
	}
}
