#region Using directives

using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for cancelable node events.
	/// </summary>
	public class CancelableNodesEventArgs : CancelEventArgs
	{
		/// <summary>
		/// Read-only after construction; handlers can cancel the operation but cannot replace the
		/// collection.
		/// </summary>
		private SelectedNodesCollection nodes;

        /// <summary>
		/// Constructor for the CancelableNodesEventArgs class.
		/// </summary>
		/// <param name="nodes">Returns a SelectedNodesCollection containing the nodes that are being copied, cut or pasted.</param>
		public CancelableNodesEventArgs( SelectedNodesCollection nodes )
		{
			// Null is stored unchecked and is returned by Nodes as is.
			this.nodes = nodes;
		}

        /// <summary>
		/// Returns a SelectedNodesCollection containing the nodes that are being copied, cut or pasted.
		/// </summary>
		public SelectedNodesCollection Nodes { get { return this.nodes; } }
	}
}
