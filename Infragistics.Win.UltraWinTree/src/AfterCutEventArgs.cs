#region Using directives

using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterCut event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeCut"/>
	/// <seealso cref="UltraTree.AfterCut"/>
	/// <seealso cref="BeforeCutEventArgs"/>
	public class AfterCutEventArgs : NodesEventArgs
	{
		/// <summary>
		/// Constructor for the AfterCutEventArgs class.
		/// </summary>
		/// <param name="nodes">A SelectedNodesCollection containing the nodes being cut.</param>
		public AfterCutEventArgs( SelectedNodesCollection nodes ) : 
			base( nodes ) { }
	}
}
