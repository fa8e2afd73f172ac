#region Using directives


#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterCopy event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeCopy"/>
	/// <seealso cref="UltraTree.AfterCopy"/>
	/// <seealso cref="BeforeCopyEventArgs"/>
	public class AfterCopyEventArgs : NodesEventArgs
	{
		/// <summary>
		/// Constructor for the AfterCopyEventArgs class.
		/// </summary>
		/// <param name="nodes">A SelectedNodesCollection containing the nodes that were just copied.</param>
		public AfterCopyEventArgs( SelectedNodesCollection nodes ) : 
			base( nodes ) { }
	}
}
