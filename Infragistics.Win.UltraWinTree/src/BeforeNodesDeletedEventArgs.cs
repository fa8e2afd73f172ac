#region Using directives

using System.ComponentModel;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeNodesDeleted and AfterNodesDeleted events.
	/// </summary>
	public class BeforeNodesDeletedEventArgs : CancelEventArgs
	{
		/// <summary>
		/// The array reference is stored as given, so a handler that changes its elements changes
		/// the array the caller passed in.
		/// </summary>
		private UltraTreeNode[] nodes;
		/// <summary>
		/// Unlike the node array, this flag has a setter, so handlers can change it after
		/// construction.
		/// </summary>
		private bool displayPromptMsg;

        /// <summary>
		/// Constructor for the BeforeNodesDeletedEventArgs class.
		/// </summary>
		/// <param name="nodes">Returns a UltraTreeNode[] containing the nodes that are being deleted.</param>
		/// <param name="displayPromptMsg">Returns the whether this operation generated a prompt message dialog.</param>
		public BeforeNodesDeletedEventArgs( UltraTreeNode[] nodes, bool displayPromptMsg )
		{
			this.nodes = nodes;
			this.displayPromptMsg = displayPromptMsg;
		}
    
        /// <summary>
		/// Returns a UltraTreeNode[] containing the nodes that are being deleted.
		/// </summary>
		public UltraTreeNode[] Nodes { get { return this.nodes; } }

        /// <summary>
		/// Returns the whether this delete operation generated a prompt message.
		/// </summary>
		/// <seealso cref="UltraTree.DisplayPromptMsgBeforeDeletingNodes"/>
		public bool DisplayPromptMsg 
		{ 
			get { return this.displayPromptMsg; } 
			set { this.displayPromptMsg = value; } 
		}
    }
}
