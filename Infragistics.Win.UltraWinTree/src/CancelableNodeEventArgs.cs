#region Using directives

using System.ComponentModel;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for cancelable node events.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeCheck"/>
	/// <seealso cref="UltraTree.AfterCheck"/>
	public class CancelableNodeEventArgs : CancelEventArgs
	{
		/// <summary>
		/// Set once in the constructor; no setter exists, so the node cannot be swapped by a
		/// handler.
		/// </summary>
		private UltraTreeNode treeNode;

        /// <summary>
		/// Constructor for the CancelableNodeEventArgs class.
		/// </summary>
		/// <param name="treeNode">Returns the node that is being checked or unchecked.</param>
		public CancelableNodeEventArgs( UltraTreeNode treeNode ) 
		{
			// A null node is stored as given; nothing here checks it.
			this.treeNode = treeNode;
		}

        /// <summary>
		/// Returns the node being checked or unchecked.
		/// </summary>
		public UltraTreeNode TreeNode { get { return this.treeNode; } }
	}
}
