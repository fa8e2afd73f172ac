#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for node events.
	/// </summary>
	public class NodeEventArgs : System.EventArgs
	{
		/// <summary>
		/// Set once in the constructor and exposed read-only; null is not rejected.
		/// </summary>
		private UltraTreeNode treeNode;

        /// <summary>
		/// Constructor for the NodeEventArgs class.
		/// </summary>
		/// <param name="treeNode">Returns the node that is involved with this event.</param>
		public NodeEventArgs( UltraTreeNode treeNode ) 
		{
			this.treeNode = treeNode;
		}

        /// <summary>
		/// Returns the node involved with this event.
		/// </summary>
		public UltraTreeNode TreeNode { get { return this.treeNode; } }
	}
}
