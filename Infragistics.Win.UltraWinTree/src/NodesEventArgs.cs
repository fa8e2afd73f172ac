using System;
using Infragistics.Shared;

using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
	#region NodesEventArgs
	/// <summary>
	/// Event arguments used for the AfterSelect and AfterCheck events
	/// </summary>
    public class NodesEventArgs : EventArgs
	{
        /// <summary>
        /// Carries the selected nodes to AfterSelect and AfterCheck handlers.
        /// </summary>
        private SelectedNodesCollection nodes;
        
        /// <summary>
		/// The nodes collection which is passed as the argument to the event
		/// </summary>
		public NodesEventArgs( SelectedNodesCollection nodes ) : base()
		{
			this.nodes = nodes;
		}

		/// <summary>
		/// The nodes collection that is being operated on during the event
		/// </summary>
        public SelectedNodesCollection Nodes { get { return this.nodes; } }
	}
	#endregion
}
