#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
	/// Event arguments for the BeforeCut event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeCut"/>
	/// <seealso cref="UltraTree.AfterCut"/>
	public class BeforeCutEventArgs : CancelableNodesEventArgs
	{
		/// <summary>
		/// Constructor for the BeforeCutEventArgs class.
		/// </summary>
		/// <param name="nodes">A SelectedNodesCollection containing the nodes being cut.</param>
		public BeforeCutEventArgs( SelectedNodesCollection nodes ) : 
			base( nodes ) { }
	}
}
