#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeCellExitEditMode event.
	/// </summary>
	/// <seealso cref="CancelableCellEventArgs"/>
	public class BeforeCellExitEditModeEventArgs : CancelableCellEventArgs
	{
		/// <summary>
		/// The constructor always overwrites this default of true with the value passed in.
		/// </summary>
		private bool applyChanges = true;

        /// <summary>
		/// Initializes a new instance of the <see cref="BeforeCellExitEditModeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		/// <param name="applyChanges">True if the value in the cell is to be applied.</param>
		public BeforeCellExitEditModeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, bool applyChanges ) : base( node, column ) 
		{
			this.applyChanges = applyChanges;
		}
	
        /// <summary>
		/// Gets or sets a value indicating whether cell changes should be applied.
		/// </summary>
		public bool ApplyChanges
		{ 
			get { return this.applyChanges; } 
			// A handler can set this to false so the edit is discarded.
			set { this.applyChanges = value; }
		}
	}
}
