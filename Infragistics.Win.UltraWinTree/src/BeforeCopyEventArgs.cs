#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
	/// Event arguments for the BeforeCopy event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeCopy"/>
	/// <seealso cref="UltraTree.AfterCopy"/>
	public class BeforeCopyEventArgs : CancelableNodesEventArgs
	{
		/// <summary>
		/// Constructor for the BeforeCopyEventArgs class.
		/// </summary>
		/// <param name="nodes">A SelectedNodesCollection containing the nodes being copied.</param>
		public BeforeCopyEventArgs( SelectedNodesCollection nodes ) : 
			base( nodes ) { }
	}
}
